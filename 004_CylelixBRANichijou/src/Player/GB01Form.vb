Option Strict On
Imports System.Reflection
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
''' <summary>
''' ============================================================================
''' 機能概要：GB01Form クラス
'''
'''     【用途】
'''         青色申告会の会計ソフト ブルーリターン の試用期間中に、購入して
'''         ブルーリターンのキーコードの入力を画面
'''
''' ============================================================================
''' </summary>
''' <remarks></remarks>
Public Class GB01Form

    ''' <summary>
    ''' Logger named after this form's type through reflection; every handler below writes a
    ''' METHOD_START entry on entry and a METHOD_END entry in its Finally block through this one
    ''' instance.
    ''' </summary>
    Private _logger As New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)

    '==========================================================================
    '   コンストラクタ処理
    '==========================================================================
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()

        ' この呼び出しは，Windows フォーム デザイナーで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.Text = "青色申告会の会計ソフト　ブルーリターンＡ 2019"
    End Sub

    '==========================================================================
    '   画面ロード処理
    '==========================================================================
    ''' <summary>
    ''' 画面ロード処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub GB01Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name
        ' Read from the user XML; it can be blank, or already hold an ID in either plain or
        ' hyphenated form, because the generator below saves it with hyphens.
        Dim idCode As String
        Dim idCode12 As String
        ' This empty instance is replaced at once by the result of BRAUserXml.GetUserXml, which is
        ' later modified and written back when a new ID is generated.
        Dim userXmlKuraList As New UserXmlList

        ' Any exception in the load steps is logged with ZZM499E and passed to
        ' BRAExceptionHandler, so the form still opens; the Finally block logs METHOD_END on both
        ' the normal and the error path.
        Try
            ' ロック開始ＤＢ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            userXmlKuraList = BRAUserXml.GetUserXml
            idCode = userXmlKuraList.IdCode

            '-----------------------------------------------------
            ' 【処理】 
            '   IDｺｰﾄﾞの生成
            '-----------------------------------------------------
            If Not (String.Equals(Trim(idCode), "")) Then
                ' Hyphens are removed before regrouping, so a stored "1234-5678-9012" becomes
                ' "123456789012" and is shown again as "1234-5678-9012". Fewer than 12 characters
                ' after removal makes Substring throw, and that is caught by the handler below.
                ' Trim in Visual Basic turns Nothing into "", so a missing IdCode takes the
                ' generation branch instead.
                idCode12 = idCode.Replace("-", "")
                LblIdCd.Text = idCode12.Substring(0, 4) & "-" & idCode12.Substring(4, 4) & "-" & idCode12.Substring(8, 4)
            Else
                'IDコードを生成する処理
                Dim rand As New Random(DateTime.Now.Millisecond)
                ' Holds twelve values, each from Random.Next(10), so every position is a single
                ' digit from 0 to 9.
                Dim _randomNumbers As New List(Of Integer)
                Dim kakucd As String = ""

                ' Exactly twelve digits are drawn, matching the 12-digit ID that CheckKcd indexes
                ' from position 0 to 11.
                For i = 0 To 11
                    _randomNumbers.Add(rand.Next(10))
                Next

                ' A hyphen follows j = 3 and j = 7, where (j + 1) is divisible by 4. j = 11 also
                ' passes that test but is excluded, so there is no trailing hyphen. The j = 0 test
                ' never decides anything. The result has the form dddd-dddd-dddd, 14 characters.
                For j = 0 To 11
                    If (j + 1) Mod 4 = 0 AndAlso Not j = 0 AndAlso Not j = 11 Then
                        kakucd = kakucd & _randomNumbers(j) & "-"
                    Else
                        kakucd = kakucd & _randomNumbers(j)
                    End If
                Next
                ' The label text matters beyond display: BtnJiKou_Click strips the hyphens from
                ' this label to get the ID it checks the key against.
                LblIdCd.Text = kakucd

                'UserXmlにIDコード保存
                userXmlKuraList.IdCode = kakucd
                ' Saving the new ID means the next load shows the same ID through the first
                ' branch. Without the save, a key issued for this ID would no longer match after a
                ' restart.
                BRAUserXml.SetUserXml(userXmlKuraList)
            End If

            ' The three key boxes start empty. Setting them raises TextChanged with length 0,
            ' which does not move the focus.
            TxtKcd1.Text = ""
            TxtKcd2.Text = ""
            TxtKcd3.Text = ""

            '-----------------------------------------------------
            ' 【処理】
            '   キーコード１入力にフォーカスをセットする
            '-----------------------------------------------------
            TxtKcd1.Focus()

            ' 画面のアクティベート
            Me.Activate()

        Catch ex As Exception
            ' ロジック例外
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'エラーハンドラー呼出
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            ' ロック終了ＤＢ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
        ' 画面のアクティベート
        Me.Activate()
    End Sub

    '==========================================================================
    '   実行ボタンをクリック時
    '==========================================================================
    ''' <summary>
    ''' 実行ボタンをクリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnJiKou_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnJiKou.Click

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name
        ' Built from the label rather than the XML, so the check uses exactly the ID the user
        ' sees.
        Dim idCode As String
        Dim keyCode As String
        Dim keyCodeKaku As Boolean
        ' Replaced by a fresh GetUserXml read before the success-path write.
        Dim userXmlKuraList As New UserXmlList

        ' Exceptions, for example from CheckKcd on a malformed ID, are logged with ZZM499E and
        ' shown through BRAExceptionHandler; METHOD_END is logged in Finally on every path.
        Try
            ' ロック開始ＤＢ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' The wait cursor is reset to default on the early return, on success before Close,
            ' and after the If block.
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            ' The result should be 12 digits; CheckKcd reads ID positions 0 to 11.
            idCode = LblIdCd.Text.Replace("-", "")
            ' Each box must hold at least 4 characters (checked below), so the joined key has at
            ' least 12 characters and CheckKcd's Substring(11, 1) is in range. Only the first 12
            ' characters are ever compared.
            keyCode = TxtKcd1.Text & TxtKcd2.Text & TxtKcd3.Text
            '-----------------------------------------------------
            ' 【処理】
            '   入力チェック  正しくない場合、エラーメッセージを表示し
            '   処理を終了する。
            '-----------------------------------------------------
            If (TxtKcd1.Text.Length < 4 OrElse TxtKcd2.Text.Length < 4 OrElse TxtKcd3.Text.Length < 4) Then
                'ブルーリターンのキーコードを発行されますように、もう一回
                'キーコードを入力してください。
                BRAMsgBox.Show(Me, "GBM000E")
                ' The early Return skips the cursor reset after the If block, and Finally does not
                ' reset it, so the default cursor is restored here.
                Me.Cursor = Cursors.Default
                Return
            End If

            ' A False result only shows the GBM000E message and leaves the form open, so the user
            ' can correct the boxes and press the button again.
            keyCodeKaku = CheckKcd(idCode, keyCode)
            If Not keyCodeKaku Then
                'ブルーリターンのキーコードを発行されますように、もう一回
                'キーコードを入力してください。
                BRAMsgBox.Show(Me, "GBM000E")
            Else
                '-------------------------------------------------
                ' 【処理】
                '   キーコードがユーザーユーザー情報Xmlに書き込む
                '-------------------------------------------------
                userXmlKuraList = BRAUserXml.GetUserXml()
                ' On a matching key, BraValue becomes True and NotStartCount is reset to the
                ' string "0" before saving. BtnCancel_Click reads that same counter.
                userXmlKuraList.BraValue = True
                userXmlKuraList.NotStartCount = CStr(0)
                BRAUserXml.SetUserXml(userXmlKuraList)
                '-------------------------------------------------
                ' 【処理】
                '   画面を消す
                '-------------------------------------------------
                Me.Cursor = System.Windows.Forms.Cursors.Default
                ' Closing happens only on success. The cursor reset after the If block still runs
                ' after Close returns.
                Me.Close()
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default

        Catch ex As Exception
            ' ロジック例外
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'エラーハンドラー呼出
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            ' ロック終了ＤＢ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub

    '==========================================================================
    '   キャンセルボタンをクリック時
    '==========================================================================
    ''' <summary>
    ''' キャンセルボタンをクリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name
        ' Counter read from the user XML as a string, converted here, and incremented on each
        ' cancel.
        Dim iNotStartCount As Integer
        Dim iCountDay As Integer
        Dim userXmlKuraList As UserXmlList

        Try
            ' ロック開始ＤＢ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' CType of an empty or non-numeric NotStartCount throws; the Catch below logs it and
            ' calls BRAExceptionHandler, and nothing is saved.
            userXmlKuraList = BRAUserXml.GetUserXml
            iNotStartCount = CType(userXmlKuraList.NotStartCount, Integer)

            '***********************************************************
            '* 【処理】 起動回数が残っている場合
            '***********************************************************
            If iNotStartCount <= 10 Then

                ' Days left = 10 - count. Count 3 shows 7 in GBM001I and saves 4. Count 10 shows 0
                ' and saves 11, so the next cancel takes the Else branch, which only shows
                ' GBM002E, does not close the form and saves nothing.
                iCountDay = (10 - iNotStartCount)
                'あと（               %）日使用できます
                BRAMsgBox.Show(Me, "GBM001I", CStr(iCountDay))

                'ユーザーXmlファイルに起動カウントに１を加算
                userXmlKuraList.NotStartCount = CStr(iNotStartCount + 1)
                ' Saving before Close keeps the incremented count even if the application stops
                ' right after this form.
                BRAUserXml.SetUserXml(userXmlKuraList)

                ' Close is reached only while the count is 10 or less.
                Me.Close()

            Else
                '***********************************************************
                '* 【処理】 起動回数が残っていない場合
                '*   メッセージ表示して、アプリケーションの起動を中止する．
                '***********************************************************
                'ブルーリターンのキーコードをお早めに発行されますように。
                'それでは本日はこのへんで終了させていただきます。
                BRAMsgBox.Show(Me, "GBM002E")
            End If

        Catch ex As Exception
            ' ロジック例外
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'エラーハンドラー呼出
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            ' ロック終了ルＤＢ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub

    '==========================================================================
    '   終了ボタンをクリック時
    '==========================================================================
    ''' <summary>
    ''' 終了ボタンをクリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnClose.Click

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            ' ロック開始ＤＢ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Environment.Exit ends the process at once, so the Finally block below does not run
            ' on this path and no METHOD_END entry is logged for it.
            Environment.Exit(0)

        Catch ex As Exception
            ' ロジック例外
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'エラーハンドラー呼出
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            ' ロック終了ルＤＢ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub

    '==========================================================================
    '   キーコードのチェック
    '==========================================================================
    ''' <summary>
    '''  キーコードのチェック
    ''' </summary>
    ''' <param name="idCode"></param>
    ''' <param name="keyCode"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckKcd(ByVal idCode As String, ByVal keyCode As String) _
                        As Boolean

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        ' Rethrows any failure, such as CInt on a non-digit character, to BtnJiKou_Click. Finally
        ' still logs METHOD_END whether the result is True, False or an exception.
        Try
            ' ロック開始ＤＢ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Each step computes one expected key digit as a one-character string and compares it
            ' with the same position of the entered key. The first mismatch returns False.
            Dim addKeyCode As String
            Dim tempKeyCode As String

            ' Key digits 0 to 5 use mirrored ID pairs: (0,11), (1,10), (2,9), (3,8), (4,7), (5,6).
            ' For ID 123456789012 the expected digits are 1+2=3, 2+1=3, 3+0=3, 4+9=13→3, 5+8=13→3
            ' and 6+7=13→3.
            addKeyCode = GetAddKcd1(idCode.Substring(0, 1), idCode.Substring(11, 1))
            tempKeyCode = keyCode.Substring(0, 1)
            ' String.Equals compares the strings ordinally. The expected digit comes from CStr and
            ' is an ASCII digit, so a full-width digit accepted by Char.IsDigit in the KeyPress
            ' handlers never matches.
            If String.Equals(addKeyCode, tempKeyCode) Then
            Else
                Return False
            End If

            addKeyCode = GetAddKcd1(idCode.Substring(1, 1), idCode.Substring(10, 1))
            tempKeyCode = keyCode.Substring(1, 1)
            If String.Equals(addKeyCode, tempKeyCode) Then
            Else
                Return False
            End If

            addKeyCode = GetAddKcd1(idCode.Substring(2, 1), idCode.Substring(9, 1))
            tempKeyCode = keyCode.Substring(2, 1)
            If String.Equals(addKeyCode, tempKeyCode) Then
            Else
                Return False
            End If

            addKeyCode = GetAddKcd1(idCode.Substring(3, 1), idCode.Substring(8, 1))
            tempKeyCode = keyCode.Substring(3, 1)
            If String.Equals(addKeyCode, tempKeyCode) Then
            Else
                Return False
            End If

            addKeyCode = GetAddKcd1(idCode.Substring(4, 1), idCode.Substring(7, 1))
            tempKeyCode = keyCode.Substring(4, 1)
            If String.Equals(addKeyCode, tempKeyCode) Then
            Else
                Return False
            End If

            addKeyCode = GetAddKcd1(idCode.Substring(5, 1), idCode.Substring(6, 1))
            tempKeyCode = keyCode.Substring(5, 1)
            If String.Equals(addKeyCode, tempKeyCode) Then
            Else
                Return False
            End If

            ' Key digit 6 is the last digit of the sum of ID digits 0, 1 and 2. For ID
            ' 123456789012 that is 1+2+3=6.
            addKeyCode = GetAddKcd2(idCode.Substring(0, 1), idCode.Substring(1, 1), idCode.Substring(2, 1))
            tempKeyCode = keyCode.Substring(6, 1)
            If String.Equals(addKeyCode, tempKeyCode) Then
            Else
                Return False
            End If

            ' Key digit 7 uses the next overlapping triple, ID digits 1, 2 and 3. For ID
            ' 123456789012 that is 2+3+4=9.
            addKeyCode = GetAddKcd2(idCode.Substring(1, 1), idCode.Substring(2, 1), idCode.Substring(3, 1))
            tempKeyCode = keyCode.Substring(7, 1)
            If String.Equals(addKeyCode, tempKeyCode) Then
            Else
                Return False
            End If

            ' Key digits 8 to 10 switch to adjacent ID pairs (2,3), (3,4) and (4,5). For ID
            ' 123456789012 that gives 3+4=7, 4+5=9 and 5+6=11→1.
            addKeyCode = GetAddKcd1(idCode.Substring(2, 1), idCode.Substring(3, 1))
            tempKeyCode = keyCode.Substring(8, 1)
            If String.Equals(addKeyCode, tempKeyCode) Then
            Else
                Return False
            End If

            addKeyCode = GetAddKcd1(idCode.Substring(3, 1), idCode.Substring(4, 1))
            tempKeyCode = keyCode.Substring(9, 1)
            If String.Equals(addKeyCode, tempKeyCode) Then
            Else
                Return False
            End If

            addKeyCode = GetAddKcd1(idCode.Substring(4, 1), idCode.Substring(5, 1))
            tempKeyCode = keyCode.Substring(10, 1)
            If String.Equals(addKeyCode, tempKeyCode) Then
            Else
                Return False
            End If

            ' Key digit 11 is the last digit of (ID5 + ID6) * ID0. For ID 123456789012 that is
            ' (6+7)*1=13→3, so the full accepted key is 3333-3369-7913. An ID starting with 0
            ' always needs 0 here.
            addKeyCode = GetAddKcd3(idCode.Substring(5, 1), idCode.Substring(6, 1), idCode.Substring(0, 1))
            tempKeyCode = keyCode.Substring(11, 1)
            If String.Equals(addKeyCode, tempKeyCode) Then
            Else
                Return False
            End If

            ' Reached only when all twelve positions match. A key longer than 12 digits is still
            ' accepted if its first 12 match.
            Return True

        Catch
            Throw

        Finally
            ' ロック終了ロＤＢ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Function


    '==========================================================================
    '   計算１キーコードのIDｺｰﾄﾞの右側の１桁を返す
    '==========================================================================
    ''' <summary>
    '''   計算１キーコードのIDｺｰﾄﾞの右側の１桁を返す
    ''' </summary>
    ''' <param name="keyCode1"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetAddKcd1(ByVal keyCode1 As String, ByVal keyCode2 As String) _
                        As String

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            ' ロック開始ＤＢ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim tempKeyCode As String

            ' Each argument is a one-character digit string. The last character of the decimal sum
            ' is the sum mod 10, for example 7+8=15 gives "5". Two digits sum to at most 18.
            tempKeyCode = CStr(CInt(keyCode1) + CInt(keyCode2))
            Return tempKeyCode.Substring(tempKeyCode.Length - 1, 1)

        Catch
            ' Rethrow keeps the original exception for CheckKcd's caller to log. A non-numeric
            ' argument makes CInt throw InvalidCastException.
            Throw

        Finally

            ' ロック終了ロＤＢ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Function

    '==========================================================================
    '   計算2キーコードのIDｺｰﾄﾞの右側の１桁を返す
    '==========================================================================
    ''' <summary>
    '''   計算2キーコードのIDｺｰﾄﾞの右側の１桁を返す
    ''' </summary>
    ''' <param name="keyCode1"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetAddKcd2(ByVal keyCode1 As String, ByVal keyCode2 As String, ByVal keyCode3 As String) _
                        As String

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            ' ロック開始ＤＢ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim tempKeyCode As String

            ' Sum of three digits, from 0 to 27. The last character is the sum mod 10, for example
            ' 9+9+9=27 gives "7".
            tempKeyCode = CStr(CInt(keyCode1) + CInt(keyCode2) + CInt(keyCode3))
            Return tempKeyCode.Substring(tempKeyCode.Length - 1, 1)

        Catch
            Throw

        Finally

            ' ロック終了ロＤＢ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Function

    '==========================================================================
    '   ３キーコードのIDｺｰﾄﾞの右側の１桁を返す
    '==========================================================================
    ''' <summary>
    '''   ３キーコードのIDｺｰﾄﾞの右側の１桁を返す
    ''' </summary>
    ''' <param name="keyCode1"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetAddKcd3(ByVal keyCode1 As String, ByVal keyCode2 As String, ByVal keyCode3 As String) _
                        As String

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            ' ロック開始ＤＢ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim tempKeyCode As String

            ' (a + b) * c ranges from 0 to 162 and is never negative, so the last character is
            ' always a digit. Example: (6+7)*1=13 gives "3"; any c of 0 gives "0".
            tempKeyCode = CStr((CInt(keyCode1) + CInt(keyCode2)) * CInt(keyCode3))
            Return tempKeyCode.Substring(tempKeyCode.Length - 1, 1)

        Catch
            Throw

        Finally
            ' ロック終了ロＤＢ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Function

    '==========================================================================
    '   キーコード１のテキストボックスに桁４数入力されたら、キーコード２にフォーカス移動
    '==========================================================================
    ''' <summary>
    ''' キーコード１のテキストボックスに桁４数入力されたら、キーコード２にフォーカス移動
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TxtKcd1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKcd1.TextChanged

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try

            ' Runs on every text change, including the programmatic clearing in GB01Form_Load.
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim txt1 As String
            txt1 = TxtKcd1.Text

            ' The test is for exactly 4, not 4 or more, so focus moves only at the moment the
            ' fourth character arrives. Deleting back to 3 and retyping moves it again.
            If txt1.Length = 4 Then
                '-----------------------------------------------------
                ' 【処理】
                ' 入力された文字列の数４以上の場合、入力カーソルが
                ' 次のコントロールに移動する
                '-----------------------------------------------------
                TxtKcd2.Focus()
            End If

        Catch ex As Exception
            ' ロジック例外
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'エラーハンドラー呼出
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            ' ロック終了ルＤＢ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub

    '==========================================================================
    '   キーコード2のテキストボックスに桁４数入力されたら、キーコード3にフォーカス移動
    '==========================================================================
    ''' <summary>
    ''' キーコード2のテキストボックスに桁４数入力されたら、キーコード3にフォーカス移動
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TxtKcd2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKcd2.TextChanged

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try

            ' Same auto-advance as for the first box, moving from the second key box to the third.
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim txt1 As String
            txt1 = TxtKcd2.Text

            ' Exactly four characters in the second box sends the focus to TxtKcd3.
            If txt1.Length = 4 Then
                '-----------------------------------------------------
                ' 【処理】
                ' 入力された文字列の数４以上の場合、入力カーソルが
                ' 次のコントロールに移動する
                '-----------------------------------------------------
                TxtKcd3.Focus()
            End If

        Catch ex As Exception
            ' ロジック例外
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'エラーハンドラー呼出
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            ' ロック終了ルＤＢ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub

    '==========================================================================
    '   キーコード3のテキストボックスに桁４数入力されたら、実行ボタンにフォーカス移動
    '==========================================================================
    ''' <summary>
    '''  キーコード3のテキストボックスに桁４数入力されたら、実行ボタンにフォーカス移動
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TxtKcd3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKcd3.TextChanged

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try

            ' Last box of the chain; focus goes to the run button rather than another text box.
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim txt1 As String
            txt1 = TxtKcd3.Text

            ' With the fourth character in the third box, the focus lands on BtnJiKou, so pressing
            ' Enter or Space runs the check.
            If txt1.Length = 4 Then
                '-----------------------------------------------------
                ' 【処理】
                ' 入力された文字列の数４以上の場合、入力カーソルが
                ' 次のコントロールに移動する
                '-----------------------------------------------------
                BtnJiKou.Focus()
            End If

        Catch ex As Exception
            ' ロジック例外
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'エラーハンドラー呼出
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            ' ロック終了ルＤＢ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub

    '==========================================================================
    '   キーコード1のテキストボックスに数以外入力された場合、入力は禁止
    '==========================================================================
    ''' <summary>
    ''' キーコード1のテキストボックスに数以外入力された場合、入力は禁止
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TxtKcd1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles TxtKcd1.KeyPress

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try

            ' Filters each typed character before it reaches the text box; only digits and
            ' Backspace get through.
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Char.IsDigit accepts any Unicode decimal digit, and Chr(Keys.Back) is the Backspace
            ' character (code 8). Or evaluates both sides, which is harmless here.
            If Char.IsDigit(e.KeyChar) = True Or e.KeyChar = Chr(Keys.Back) Then
                '-----------------------------------------------------
                ' 【処理】                            
                '  押されたキーが数字か判定
                '    数字もしくはBackspaceの場合、入力を有効にする
                '-----------------------------------------------------
                e.Handled = False
            Else
                ' Handled = True discards the character, so letters, symbols and other control
                ' characters never appear in the box.
                e.Handled = True
            End If

        Catch ex As Exception
            ' ロジック例外
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'エラーハンドラー呼出
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            ' ロック終了ルＤＢ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub

    '==========================================================================
    '   キーコード2のテキストボックスに数以外入力された場合、入力は禁止
    '==========================================================================
    ''' <summary>
    ''' キーコード2のテキストボックスに数以外入力された場合、入力は禁止
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TxtKcd2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles TxtKcd2.KeyPress

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try

            ' Same digit-or-Backspace filter as TxtKcd1_KeyPress, applied to the second key box.
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            If Char.IsDigit(e.KeyChar) = True Or e.KeyChar = Chr(Keys.Back) Then
                '-----------------------------------------------------
                ' 【処理】                            
                '  押されたキーが数字か判定
                '    数字もしくはBackspaceの場合、入力を有効にする
                '-----------------------------------------------------
                e.Handled = False
            Else
                ' Discarding the character here keeps non-digits out of the second box, and so out
                ' of the key string joined in BtnJiKou_Click.
                e.Handled = True
            End If

        Catch ex As Exception
            ' ロジック例外
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'エラーハンドラー呼出
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            ' ロック終了ルＤＢ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub

    '==========================================================================
    '   キーコード3のテキストボックスに数以外入力された場合、入力は禁止
    '==========================================================================
    ''' <summary>
    ''' キーコード3のテキストボックスに数以外入力された場合、入力は禁止
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TxtKcd3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles TxtKcd3.KeyPress

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try

            ' Same digit-or-Backspace filter, applied to the third key box.
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            If Char.IsDigit(e.KeyChar) = True Or e.KeyChar = Chr(Keys.Back) Then
                '-----------------------------------------------------
                ' 【処理】                            
                '  押されたキーが数字か判定
                '    数字もしくはBackspaceの場合、入力を有効にする
                '-----------------------------------------------------
                e.Handled = False
            Else
                ' Discarding the character keeps the third group digits-only as typed, so CheckKcd
                ' compares only digit characters from this box.
                e.Handled = True
            End If

        Catch ex As Exception
            ' ロジック例外
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'エラーハンドラー呼出
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            ' ロック終了ルＤＢ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub

End Class
End Namespace
