' Event handlers for FB01Form's entry boxes keep the start and end range inputs consistent. They
' move focus forward once a box reaches its full length, limit the TxtKjKmkHj boxes to digits, and
' check codes typed into the TxtKjKmkCode and TxtKjKmkHjCode boxes against the rows in _knjKmkTbl,
' then fill the matching labels and enable or disable the sub-code box. Non-numeric text in a
' TxtKjKmkCode box opens a KeyWordKmkDialogForm held in the shared field _keyWordKmkObj. While
' that field is set, TextChanged calls raised by the handler's own writes only restore the
' dialog's InputValue and return. A code box must be filled before its paired TxtKjKmkHjCode box,
' because the sub-code lookup reads the code box's current text. Every handler logs METHOD_START
' and METHOD_END and passes any exception to BRAExceptionHandler.Execute, so no exception leaves
' the event.
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player

Imports System.Text.RegularExpressions

Namespace Player
Partial Public Class FB01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

#Region "イベントプロシージャ"
    ''' <summary>伝票№開始テキスト変更処理</summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub TxtDnpyNoStart_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtDnpyNoStart.TextChanged

        ' The method name is resolved once and passed to every log call, so the start, end and
        ' error entries for one event carry the same tag.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            '開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ''入力文字数が全部入ったら次項目へ
            If (TxtDnpyNoStart.Text.Length = 5) Then
                ' This fires only when the length is exactly 5, so typing the fifth character
                ' moves focus to TxtDnpyNoEnd. Deleting back to 4 characters and typing again
                ' fires it again.
                TxtDnpyNoEnd.Focus()
            End If

        Catch ex As Exception
            'キャッチした例外のログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            'キャッチした例外の制御
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            '終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>伝票№終了テキスト変更処理</summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub TxtDnpyNoEnd_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtDnpyNoEnd.TextChanged

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            '開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ''入力文字数が全部入ったら次項目へ
            If (TxtDnpyNoEnd.Text.Length = 5) Then
                ' Same rule as the start box: at exactly 5 characters, focus jumps to
                ' TxtKjKmkCodeStart, which keeps the range entries in order.
                TxtKjKmkCodeStart.Focus()
            End If

        Catch ex As Exception
            'キャッチした例外のログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            'キャッチした例外の制御
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            '終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>補助科目コード開始キープレス処理</summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub TxtKjKmkHjCodeStart_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtKjKmkHjCodeStart.KeyPress

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            '開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ''0-9、BACKKEYは無変換、入力後のイベントも継続
            If Char.IsDigit(e.KeyChar) OrElse e.KeyChar = ChrW(Keys.Back) Then
                ' Char.IsDigit accepts any Unicode decimal digit, so full-width digits also pass.
                ' Backspace stays allowed so a code can be corrected, and Handled = True drops
                ' every other key before it reaches the box.
                e.Handled = False
            Else
                ''それ以外は入力イベントを無視する
                e.Handled = True
            End If

        Catch ex As Exception
            'キャッチした例外のログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            'キャッチした例外の制御
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            '終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>補助科目コード終了キープレス処理</summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub TxtKjKmkHjCodeEnd_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtKjKmkHjCodeEnd.KeyPress

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            '開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ''0-9、BACKKEYは無変換、入力後のイベントも継続
            If Char.IsDigit(e.KeyChar) OrElse e.KeyChar = ChrW(Keys.Back) Then
                ' Same filter as TxtKjKmkHjCodeStart, so both ends of the range accept the same
                ' characters.
                e.Handled = False
            Else
                ''それ以外は入力イベントを無視する
                e.Handled = True
            End If

        Catch ex As Exception
            'キャッチした例外のログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            'キャッチした例外の制御
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            '終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>勘定科目コード開始テキスト変更処理</summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub TxtKjKmkCodeStart_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtKjKmkCodeStart.TextChanged

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' Matches text whose first character is in the half-width katakana block U+FF61–U+FF9F;
        ' anything may follow it.
        Dim reFrom As New Regex("^[\uFF61-\uFF9F].*")
        ' Matches only a non-empty string made entirely of ASCII letters and digits. Combined with
        ' Not IsNumeric below, it picks out codes that contain a letter: "12A" opens the dialog,
        ' "123" does not, and "" matches neither pattern.
        Dim reFrom2 As New Regex("^[A-Za-z0-9]+$")
        Dim cnd As String

        Try
            '開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            'キーワード検索モーダルを開いている場合
            cnd = TxtKjKmkCodeStart.Text
            ' _keyWordKmkObj is set only between the dialog's creation and its disposal below.
            ' Writes to TxtKjKmkCodeStart.Text during that window re-enter this handler, which
            ' then writes back InputValue and exits without opening a second dialog. Finally still
            ' logs METHOD_END on this exit.
            If (_keyWordKmkObj IsNot Nothing) Then
                TxtKjKmkCodeStart.Text = _keyWordKmkObj.InputValue
                Exit Sub
            End If

            '半角カナが入力されたor英数字入力の場合
            If (reFrom.IsMatch(cnd) OrElse (reFrom2.IsMatch(cnd) AndAlso (Not IsNumeric(cnd)))) Then
                ' The modal dialog takes focus from the box. Detaching TxtKjKmkCodeStart_LostFocus
                ' first stops that handler from running for this focus change, and it is
                ' reattached as soon as ShowDialog returns.
                RemoveHandler TxtKjKmkCodeStart.LostFocus, AddressOf TxtKjKmkCodeStart_LostFocus

                'キーワード検索モーダルに値を引き継ぐ
                _keyWordKmkObj = New KeyWordKmkDialogForm()
                ' The typed text becomes the dialog's starting InputValue, and all of _knjKmkTbl
                ' is handed over as the list to search.
                _keyWordKmkObj.InputValue = cnd
                _keyWordKmkObj.KnjKmkList = _knjKmkTbl

                'キーワード検索モーダルを開く
                _keyWordKmkObj.ShowDialog()

                AddHandler TxtKjKmkCodeStart.LostFocus, AddressOf TxtKjKmkCodeStart_LostFocus

                'キーワード検索モーダルにより、勘定科目が選択された場合
                If (_keyWordKmkObj.SelectedKnjKmkInfo IsNot Nothing) Then
                    '取得した勘定科目を設定する
                    _keyWordKmkObj.InputValue = _keyWordKmkObj.SelectedKnjKmkInfo.KnjKmkCd
                    ' InputValue was set to the chosen code on the line above, so the nested
                    ' TextChanged raised by this assignment writes the same code back instead of
                    ' the original keyword.
                    TxtKjKmkCodeStart.Text = _keyWordKmkObj.SelectedKnjKmkInfo.KnjKmkCd
                    LblKjKmkNameStart.Text = _keyWordKmkObj.SelectedKnjKmkInfo.KnjKmkMei

                    ' The code box must be filled first. This assignment raises
                    ' TxtKjKmkHjCodeStart_TextChanged, which looks up the pair using
                    ' TxtKjKmkCodeStart's current text, and by now that text is the chosen code.
                    ' The label on the next line then takes the dialog's HjkmkMei.
                    TxtKjKmkHjCodeStart.Text = _keyWordKmkObj.SelectedKnjKmkInfo.HjkmkCd
                    LblKjKmkHjNameStart.Text = _keyWordKmkObj.SelectedKnjKmkInfo.HjkmkMei
                Else    'キーワード検索モーダルにより、勘定科目が選択されなかった場合
                    '科目コードをクリアする
                    _keyWordKmkObj.InputValue = ""
                    ' InputValue was cleared above, so the nested handler run by this assignment
                    ' restores an empty box rather than the keyword.
                    TxtKjKmkCodeStart.Text = ""
                    LblKjKmkNameStart.Text = ""

                    '補助科目コードをクリアし、入力不可にする
                    TxtKjKmkHjCodeStart.Text = ""
                    ' With no code chosen there is nothing to pair a sub-code with, so
                    ' TxtKjKmkHjCodeStart stays locked until a code with sub-code rows is entered.
                    TxtKjKmkHjCodeStart.Enabled = False

                    LblKjKmkHjNameStart.Text = ""
                End If

                'キーワード検索モーダルを閉じたので、初期化する
                _keyWordKmkObj.Dispose()
                ' Clearing the field ends the re-entrancy guard, so later edits to either code box
                ' are handled normally. Execution then continues to the 3-character check with
                ' whatever text the dialog left in the box.
                _keyWordKmkObj = Nothing
            End If

            '科目コードに3桁入力された場合
            If TxtKjKmkCodeStart.Text.Length = 3 Then
                Dim inputCode As String
                Dim kmkMeiList As List(Of String)
                Dim hjMeiList As List(Of T002_knjkmk)

                inputCode = TxtKjKmkCodeStart.Text
                ' Each _knjKmkTbl row whose Kmk_code equals the box text contributes its Kmk_mei.
                ' A code with several rows gives several names, and only the first is shown below.
                kmkMeiList = (From n In _knjKmkTbl
                              Where n.Kmk_code = inputCode
                              Select n.Kmk_mei).ToList()

                ' Keeps only the rows for this code that carry a non-empty Hjkmk_code. Whether
                ' this list is empty decides whether TxtKjKmkHjCodeStart is enabled. For example,
                ' a code whose rows all hold Nothing or "" in Hjkmk_code gives 0 entries, so the
                ' sub-code box is disabled.
                hjMeiList = (From n In _knjKmkTbl
                             Where n.Kmk_code = inputCode AndAlso
                                   n.Hjkmk_code IsNot Nothing AndAlso
                                   Not String.Equals(n.Hjkmk_code, "")
                             Select n).ToList()

                '勘定科目名称が見つからない場合
                If kmkMeiList.Count = 0 Then
                    '科目コード、名称をクリアする
                    TxtKjKmkCodeStart.Text = ""
                    LblKjKmkNameStart.Text = ""

                    '補助科目コード、名称をクリアし、入力不可にする
                    TxtKjKmkHjCodeStart.Text = ""
                    ' The assignments that emptied TxtKjKmkCodeStart and TxtKjKmkHjCodeStart
                    ' re-raise their TextChanged handlers with empty text. That text fails every
                    ' pattern and length check, so those nested calls change nothing.
                    LblKjKmkHjNameStart.Text = ""

                    ' Disabled so that no sub-code can be entered against a code that has no row
                    ' in _knjKmkTbl.
                    TxtKjKmkHjCodeStart.Enabled = False

                    '科目コードにフォーカスを設定する
                    TxtKjKmkCodeStart.Focus()

                Else
                    '補助情報を持たない科目の場合
                    If hjMeiList.Count = 0 Then
                        '補助科目コードを入力不可にする
                        TxtKjKmkHjCodeStart.Enabled = False

                        '勘定科目名称を設定する
                        LblKjKmkNameStart.Text = kmkMeiList(0)

                        '補助科目コード、名称をクリアする
                        TxtKjKmkHjCodeStart.Text = ""
                        ' Any sub-code typed earlier is dropped, since this code has no sub-code
                        ' rows to match it against.
                        LblKjKmkHjNameStart.Text = ""

                        '勘定科目検索ボタンにフォーカスを設定する
                        BtnKjKmkStart.Focus()

                    Else    '補助情報を持つ科目の場合
                        '補助科目コードを入力可能にする
                        TxtKjKmkHjCodeStart.Enabled = True

                        '勘定科目名称を設定する
                        LblKjKmkNameStart.Text = kmkMeiList(0)

                        '補助科目コードに既に値が入っている場合
                        If Not String.Equals(TxtKjKmkHjCodeStart.Text, "") Then
                            '補助科目コードを取得する
                            Dim inputHjCode As String
                            Dim hjCodeList As List(Of T002_knjkmk)

                            inputHjCode = TxtKjKmkHjCodeStart.Text
                            ' Searches only hjMeiList, so a sub-code already in the box is kept
                            ' only if a row pairs it with the newly entered code. A sub-code left
                            ' over from an earlier code is cleared when no such row exists.
                            hjCodeList = (From n In hjMeiList
                                          Where n.Hjkmk_code = inputHjCode
                                          Select n).ToList()

                            '補助科目名称が取得できた場合
                            If hjCodeList.Count <> 0 Then
                                TxtKjKmkHjCodeStart.Text = inputHjCode
                                ' The label shows the Kmk_mei of the first row that matches both
                                ' codes.
                                LblKjKmkHjNameStart.Text = hjCodeList(0).Kmk_mei

                                '補助科目コードにフォーカスを設定する
                                TxtKjKmkHjCodeStart.Focus()
                            Else    '補助科目名称が取得できない場合
                                '補助科目コード、名称をクリアする
                                TxtKjKmkHjCodeStart.Text = ""
                                LblKjKmkHjNameStart.Text = ""

                                '科目コードにフォーカスを設定する
                                TxtKjKmkCodeStart.Focus()
                            End If
                        End If

                        '補助科目コードにフォーカスを設定する
                        TxtKjKmkHjCodeStart.Focus()
                    End If
                End If
            End If

        Catch ex As Exception
            'キャッチした例外のログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            'キャッチした例外の制御
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            '終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>勘定科目コード終了テキスト変更処理</summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub TxtKjKmkCodeEnd_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtKjKmkCodeEnd.TextChanged

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' Same two patterns as the start handler: text beginning with half-width katakana, or an
        ' all-ASCII alphanumeric string that IsNumeric rejects.
        Dim reFrom As New Regex("^[\uFF61-\uFF9F].*")
        Dim reFrom2 As New Regex("^[A-Za-z0-9]+$")
        Dim cnd As String

        Try
            '開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            'キーワード検索モーダルを開いている場合
            cnd = TxtKjKmkCodeEnd.Text
            ' Shares the _keyWordKmkObj guard with the start handler. While either dialog's result
            ' is being applied, edits to TxtKjKmkCodeEnd only restore that dialog's InputValue.
            If (_keyWordKmkObj IsNot Nothing) Then
                TxtKjKmkCodeEnd.Text = _keyWordKmkObj.InputValue
                Exit Sub
            End If

            '半角カナが入力されたor英数字入力の場合
            If (reFrom.IsMatch(cnd) OrElse (reFrom2.IsMatch(cnd) AndAlso (Not IsNumeric(cnd)))) Then
                ' Mirrors the start box: TxtKjKmkCodeEnd_LostFocus is detached only while the
                ' modal dialog is shown.
                RemoveHandler TxtKjKmkCodeEnd.LostFocus, AddressOf TxtKjKmkCodeEnd_LostFocus

                'キーワード検索モーダルに値を引き継ぐ
                _keyWordKmkObj = New KeyWordKmkDialogForm()
                _keyWordKmkObj.InputValue = cnd
                _keyWordKmkObj.KnjKmkList = _knjKmkTbl

                'キーワード検索モーダルを開く
                _keyWordKmkObj.ShowDialog()

                AddHandler TxtKjKmkCodeEnd.LostFocus, AddressOf TxtKjKmkCodeEnd_LostFocus

                'キーワード検索モーダルにより、勘定科目が選択された場合
                If (_keyWordKmkObj.SelectedKnjKmkInfo IsNot Nothing) Then
                    '取得した勘定科目を設定する
                    _keyWordKmkObj.InputValue = _keyWordKmkObj.SelectedKnjKmkInfo.KnjKmkCd
                    ' InputValue was updated just before this line, so the nested TextChanged from
                    ' this assignment restores the chosen code.
                    TxtKjKmkCodeEnd.Text = _keyWordKmkObj.SelectedKnjKmkInfo.KnjKmkCd
                    LblKjKmkNameEnd.Text = _keyWordKmkObj.SelectedKnjKmkInfo.KnjKmkMei

                    ' Raises TxtKjKmkHjCodeEnd_TextChanged, whose lookup reads TxtKjKmkCodeEnd,
                    ' which was set one line above. The label is then overwritten with the
                    ' dialog's HjkmkMei.
                    TxtKjKmkHjCodeEnd.Text = _keyWordKmkObj.SelectedKnjKmkInfo.HjkmkCd
                    LblKjKmkHjNameEnd.Text = _keyWordKmkObj.SelectedKnjKmkInfo.HjkmkMei
                Else    'キーワード検索モーダルにより、勘定科目が選択されなかった場合
                    '科目コードをクリアする
                    _keyWordKmkObj.InputValue = ""
                    TxtKjKmkCodeEnd.Text = ""
                    LblKjKmkNameEnd.Text = ""

                    '補助科目コードをクリアし、入力不可にする
                    TxtKjKmkHjCodeEnd.Text = ""
                    ' Locked again until a code with sub-code rows is entered.
                    TxtKjKmkHjCodeEnd.Enabled = False

                    LblKjKmkHjNameEnd.Text = ""
                End If

                'キーワード検索モーダルを閉じたので、初期化する
                _keyWordKmkObj.Dispose()
                ' The guard is released, and a code chosen in the dialog still goes through the
                ' 3-character lookup below.
                _keyWordKmkObj = Nothing
            End If

            '科目コードに3桁入力された場合
            If TxtKjKmkCodeEnd.Text.Length = 3 Then
                Dim inputCode As String
                Dim kmkMeiList As List(Of String)
                Dim hjMeiList As List(Of T002_knjkmk)

                inputCode = TxtKjKmkCodeEnd.Text
                ' Same lookup as the start side, but using TxtKjKmkCodeEnd, so each end of the
                ' range is resolved independently.
                kmkMeiList = (From n In _knjKmkTbl
                              Where n.Kmk_code = inputCode
                              Select n.Kmk_mei).ToList()

                hjMeiList = (From n In _knjKmkTbl
                             Where n.Kmk_code = inputCode AndAlso
                                   n.Hjkmk_code IsNot Nothing AndAlso
                                   Not String.Equals(n.Hjkmk_code, "")
                             Select n).ToList()

                '勘定科目名称が見つからない場合
                If kmkMeiList.Count = 0 Then
                    '科目コード、名称をクリアする
                    TxtKjKmkCodeEnd.Text = ""
                    LblKjKmkNameEnd.Text = ""

                    '補助科目コード、名称をクリアし、入力不可にする
                    TxtKjKmkHjCodeEnd.Text = ""
                    LblKjKmkHjNameEnd.Text = ""

                    ' Both boxes were cleared, which re-raised their handlers with empty text;
                    ' those calls pass no check and change nothing.
                    TxtKjKmkHjCodeEnd.Enabled = False

                    '科目コードにフォーカスを設定する
                    TxtKjKmkCodeEnd.Focus()

                Else
                    '補助情報を持たない科目の場合
                    If hjMeiList.Count = 0 Then
                        '補助科目コードを入力不可にする
                        TxtKjKmkHjCodeEnd.Enabled = False

                        '勘定科目名称を設定する
                        LblKjKmkNameEnd.Text = kmkMeiList(0)

                        '補助科目コード、名称をクリアする
                        TxtKjKmkHjCodeEnd.Text = ""
                        ' There is no sub-code to type for this code, so focus moves on to
                        ' BtnKjKmkEnd.
                        LblKjKmkHjNameEnd.Text = ""

                        '勘定科目検索ボタンにフォーカスを設定する
                        BtnKjKmkEnd.Focus()

                    Else    '補助情報を持つ科目の場合
                        '補助科目コードを入力可能にする
                        TxtKjKmkHjCodeEnd.Enabled = True

                        '勘定科目名称を設定する
                        LblKjKmkNameEnd.Text = kmkMeiList(0)

                        '補助科目コードに既に値が入っている場合
                        If Not String.Equals(TxtKjKmkHjCodeEnd.Text, "") Then
                            '補助科目コードを取得する
                            Dim inputHjCode As String
                            Dim hjCodeList As List(Of T002_knjkmk)

                            inputHjCode = TxtKjKmkHjCodeEnd.Text
                            ' Checks a previously typed sub-code only against the rows of the new
                            ' code.
                            hjCodeList = (From n In hjMeiList
                                          Where n.Hjkmk_code = inputHjCode
                                          Select n).ToList()

                            '補助科目名称が取得できた場合
                            If hjCodeList.Count <> 0 Then
                                TxtKjKmkHjCodeEnd.Text = inputHjCode
                                ' The label shows the Kmk_mei of the first row that matches both
                                ' codes.
                                LblKjKmkHjNameEnd.Text = hjCodeList(0).Kmk_mei

                                '補助科目コードにフォーカスを設定する
                                TxtKjKmkHjCodeEnd.Focus()
                            Else    '補助科目名称が取得できない場合
                                '補助科目コード、名称をクリアする
                                TxtKjKmkHjCodeEnd.Text = ""
                                LblKjKmkHjNameEnd.Text = ""

                                '科目コードにフォーカスを設定する
                                TxtKjKmkCodeEnd.Focus()
                            End If
                        End If

                        '補助科目コードにフォーカスを設定する
                        TxtKjKmkHjCodeEnd.Focus()
                    End If
                End If
            End If

        Catch ex As Exception
            'キャッチした例外のログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            'キャッチした例外の制御
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            '終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>補助科目コード開始テキスト変更処理</summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub TxtKjKmkHjCodeStart_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtKjKmkHjCodeStart.TextChanged

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim hjCodeStart As String
        Dim kjkmkCodeStart As String
        Dim kmkMeiList As List(Of String)

        Try
            '開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            '補助科目コードに3桁入力された場合
            If TxtKjKmkHjCodeStart.Text.Length = 3 Then
                '各コードを取得
                kjkmkCodeStart = Trim(TxtKjKmkCodeStart.Text)
                ' Both codes are trimmed before comparison, but the length check uses the
                ' untrimmed text. So "12 " in the sub-code box passes the 3-character test and is
                ' then looked up as "12".
                hjCodeStart = Trim(TxtKjKmkHjCodeStart.Text)

                '補助科目名称を取得
                kmkMeiList = (From n In _knjKmkTbl
                              Where n.Kmk_code = kjkmkCodeStart AndAlso
                                    n.Hjkmk_code = hjCodeStart
                              Select n.Kmk_mei).ToList()

                '補助科目名称が取得できない場合
                If kmkMeiList.Count = 0 Then
                    '以降の処理は行わない

                    '補助科目コード、名称をクリアする
                    TxtKjKmkHjCodeStart.Text = ""
                    ' A match needs both Kmk_code and Hjkmk_code. If TxtKjKmkCodeStart is empty or
                    ' holds an unknown code, any 3-digit sub-code finds no row and is cleared
                    ' here, and that clearing re-raises this handler with length 0, which does
                    ' nothing.
                    LblKjKmkHjNameStart.Text = ""

                    '補助科目コードにフォーカスを設定する
                    TxtKjKmkHjCodeStart.Focus()

                Else    '補助科目名称が取得できた場合

                    '補助科目名称を設定する
                    LblKjKmkHjNameStart.Text = kmkMeiList(0)

                    '勘定科目検索ボタンにフォーカスを設定する
                    BtnKjKmkStart.Focus()
                End If
            End If

        Catch ex As Exception
            'キャッチした例外のログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            'キャッチした例外の制御
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            '終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>補助科目コード終了テキスト変更処理</summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub TxtKjKmkHjCodeEnd_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtKjKmkHjCodeEnd.TextChanged

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' hjCodeStart receives TxtKjKmkCodeEnd's text and is compared with Kmk_code, while
        ' kjkmkCodeStart receives TxtKjKmkHjCodeEnd's text and is compared with Hjkmk_code.
        Dim hjCodeStart As String
        Dim kjkmkCodeStart As String
        Dim kmkMeiList As List(Of String)

        Try
            '開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            '補助科目コードに3桁入力された場合
            If TxtKjKmkHjCodeEnd.Text.Length = 3 Then
                '各コードを取得
                hjCodeStart = Trim(TxtKjKmkCodeEnd.Text)
                kjkmkCodeStart = Trim(TxtKjKmkHjCodeEnd.Text)

                '補助科目名称を取得
                kmkMeiList = (From n In _knjKmkTbl
                              Where n.Kmk_code = hjCodeStart AndAlso
                                    n.Hjkmk_code = kjkmkCodeStart
                              Select n.Kmk_mei).ToList()

                '補助科目名称が取得できない場合
                If kmkMeiList.Count = 0 Then
                    '以降の処理は行わない

                    '補助科目コード、名称をクリアする
                    TxtKjKmkHjCodeEnd.Text = ""
                    ' No row pairs the end code with this sub-code, so the sub-code is cleared and
                    ' focus stays on TxtKjKmkHjCodeEnd for another attempt.
                    LblKjKmkHjNameEnd.Text = ""

                    '補助科目コードにフォーカスを設定する
                    TxtKjKmkHjCodeEnd.Focus()

                Else    '補助科目名称が取得できた場合

                    '補助科目名称を設定する
                    LblKjKmkHjNameEnd.Text = kmkMeiList(0)

                    '勘定科目検索ボタンにフォーカスを設定する
                    BtnKjKmkEnd.Focus()
                End If
            End If

        Catch ex As Exception
            'キャッチした例外のログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            'キャッチした例外の制御
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            '終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>摘要テキストフォーカス処理</summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub TxtTkyoSelect_GotFocus(sender As System.Object, e As System.EventArgs) Handles TxtTkyoSelect.GotFocus

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            '開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)


            '終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        Catch ex As Exception
            'キャッチした例外のログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            'キャッチした例外の制御
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            '終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>摘要テキスト変更処理</summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub TxtTkyoSelect_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtTkyoSelect.TextChanged

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            '開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ''入力文字数が全部入ったら次項目へ
            If (TxtTkyoSelect.Text.Length = 28) Then
                ' At exactly 28 characters, focus moves to BtnTkyoSsyo; a shorter entry leaves
                ' focus in the box.
                BtnTkyoSsyo.Focus()
            End If

        Catch ex As Exception
            'キャッチした例外のログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            'キャッチした例外の制御
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            '終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>日付Txt_テキストをすべて選択</summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub TxtDateSelectAll(sender As System.Object, e As System.EventArgs) _
        Handles TxtKkStartYear.Click, TxtKkEndYear.Click,
                TxtKkStartMonth.Click, TxtKkEndMonth.Click,
                TxtKkStartDay.Click, TxtKkEndDay.Click,
                TxtKkStartYear.GotFocus, TxtKkEndYear.GotFocus,
                TxtKkStartMonth.GotFocus, TxtKkEndMonth.GotFocus,
                TxtKkStartDay.GotFocus, TxtKkEndDay.GotFocus

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try

            '開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Works on Me.ActiveControl rather than sender, and does nothing when the active
            ' control is not a TextBox. Handling Click as well as GotFocus selects the whole value
            ' again after a mouse click, so the old year, month or day can be typed over.
            If (TypeOf Me.ActiveControl Is TextBox) Then
                'テキストを全選択
                TryCast(Me.ActiveControl, TextBox).SelectAll()
            End If

        Catch ex As Exception
            'キャッチした例外のログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            'キャッチした例外の制御
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            '終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

#End Region

#Region "ファンクションキー制御"

    ''' <summary>F4ボタンクリック処理</summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub BtnF4_Click(sender As System.Object, e As System.EventArgs) Handles BtnF4.Click

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            '開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Keeps a reference to the current conditions while the session entry is replaced by a
            ' new, empty FB01List, so FB01Form_Load runs without them.
            Dim sonCond As FB01List = _fb01List

            '条件を一時的にクリア
            BRASession.SetAttribute("NCJ.IF_FB01List", New FB01List())

            ' FB01Form_Load is called directly with Nothing for both sender and e, so it must not
            ' depend on either argument.
            Call FB01Form_Load(Nothing, Nothing)

            'フォームロード処理で破棄された検索条件を元に戻す
            BRASession.SetAttribute("NCJ.IF_FB01List", sonCond)
            ' Both the session key "NCJ.IF_FB01List" and _fb01List are reset to the saved object
            ' after the reload. If FB01Form_Load throws, these lines are skipped and the session
            ' keeps the empty FB01List.
            _fb01List = sonCond

        Catch ex As Exception
            'キャッチした例外のログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            'キャッチした例外の制御
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            '終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

#End Region

End Class
End Namespace
