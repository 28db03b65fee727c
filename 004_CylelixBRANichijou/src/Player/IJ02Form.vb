Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports System.Security.Cryptography
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player
''' <summary>
''' Password prompt that shows the owner name, fiscal year and data file location, checks a
''' four-character PIN against a stored hash, and reports the result for IJ-05 through the session
''' flag NCJ.NCJ_IF_PswConformFlg. Load resets the flag to Nothing. BtnEnter and the hidden click
''' set it to True, BtnEsc sets False, and FormClosing turns a remaining Nothing into False, so the
''' flag holds a Boolean once the form has closed.
''' </summary>
Public Class IJ02Form

    ''' <summary>
    ''' Logger tagged with this class name. Each handler writes METHOD_START and METHOD_END (the
    ''' latter in Finally), and handlers that catch exceptions also log them under ZZM499E.
    ''' </summary>
    Dim _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    ''' <summary>
    ''' Record read from session key NCJ.IF_KhnjhTbl in Load. Jgynusi_mei and Kaik_nend fill the
    ''' labels, and Pswd_cd is the stored hash the PIN is compared with, so Load must run before any
    ''' check.
    ''' </summary>
    Private _khnjhTbl As T000_khnjh

    ''' <summary>
    ''' システムの[×]ボタンをクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub IJ02Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'シャットダウン対応
        If e.CloseReason = CloseReason.WindowsShutDown Then
            ' On a Windows shutdown, the stored file path is cleared only when the database
            ' connection is already closed; an open connection leaves it as is.
            If DBConnection.GetConnectionState = ConnectionState.Closed Then
                UserInfo.SdfFilePath = String.Empty
            End If
        End If
        'パスワード一致確認
        Dim objPswdFlg As Object = BRASession.GetAttribute("NCJ.NCJ_IF_PswConformFlg")
        ' Nothing here means no confirm path has set the flag since Load reset it, for example
        ' when the [×] button is used, so it is recorded as False. A True or False set before
        ' Close() is left untouched, because Close raises this event only after that.
        If objPswdFlg Is Nothing Then
            BRASession.SetAttribute("NCJ.NCJ_IF_PswConformFlg", False)
        End If
    End Sub

    ''' <summary>
    ''' ロード処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub IJ02Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Any failure while reading the session record or splitting the path skips the remaining
        ' label, focus and Activate steps and goes to the Catch.
        Try
            Me._logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' If the session holds no record, the field reads in the label assignments below throw
            ' a NullReferenceException, which the Catch logs and hands to the exception handler.
            Me._khnjhTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            'パスワード一致確認、初期化
            BRASession.SetAttribute("NCJ.NCJ_IF_PswConformFlg", Nothing)

            'ファイルパスとファイル名の取得
            Dim fileStr As String = UserInfo.SdfFilePath
            Dim fName As String
            Dim fPath As String

            ' The path is split at the last backslash, so "C:\data\a.sdf" gives name "a.sdf" and
            ' path "C:\data". A blank or whitespace-only value leaves both labels empty. A
            ' non-blank value with no backslash makes Substring(0, -1) throw, which ends in the
            ' Catch.
            If "".Equals(NXStringUtil.Trim(fileStr)) Then
                fName = ""
                fPath = ""
            Else
                fName = fileStr.Substring(fileStr.LastIndexOf("\") + 1)
                fPath = fileStr.Substring(0, fileStr.LastIndexOf("\"))
            End If

            '事業主名・会計年度設定
            Me.LblJgynusiMei.Text = Me._khnjhTbl.Jgynusi_mei
            ' The year is shown with the suffix 年, so a Kaik_nend of 5 displays as "5年".
            Me.LblKaikNend.Text = Me._khnjhTbl.Kaik_nend.ToString() & "年"

            'ファイル名・ファイルパスを設定
            Me.LblFileName.Text = fName
            Me.LblFilePath.Text = fPath

            ' The box is cleared and focused before the form is brought to the front.
            Me.TxtPswd.Text = ""
            Me.TxtPswd.Focus() ' フォーカスをtxtPswdに設定

            Me.Activate()

        Catch ex As Exception
            Me._logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' 確定ボタンをクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnter.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            Me._logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            '処理中にIJ-02画面のカーソルを変更する
            Me.Cursor = Cursors.WaitCursor
            Me.BtnEnter.Focus()

            'パスワードのチェック
            If Me.CheckOnBtnEnterClick() Then

                'IJ-05連携用のフラグを設定
                BRASession.SetAttribute("NCJ.NCJ_IF_PswConformFlg", True)

                '画面を閉じる
                Me.Cursor = Cursors.Default
                ' The flag is set before Close because Close raises FormClosing, which would
                ' otherwise find Nothing and store False.
                Me.Close()
            End If
            ' On a failed check the dialog stays open. CheckOnBtnEnterClick has already shown its
            ' message and refocused the box.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me._logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 閉じるボタンをクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEsc.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' An explicit False is stored before closing, so FormClosing leaves it unchanged.
            Me._logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            'IJ-05連携用のフラグを設定
            BRASession.SetAttribute("NCJ.NCJ_IF_PswConformFlg", False)

            '画面を閉じる
            Me.Close()

        Catch ex As Exception
            Me._logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 入力エリアをクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TxtPswd_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TxtPswd.MouseDown
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            Me._logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            'shift+alt+ctrlキー同時押している状態でのクリック
            If (Control.ModifierKeys And Keys.Shift) = Keys.Shift AndAlso _
               (Control.ModifierKeys And Keys.Alt) = Keys.Alt AndAlso _
               (Control.ModifierKeys And Keys.Control) = Keys.Control Then

                'BRAメッセージボックス処理
                Dim rtnInfo As DialogResult = BRAMsgBox.Show(Me, "IJM004I")
                ' Clicking the box while holding Shift, Alt and Ctrl asks for confirmation with
                ' IJM004I. Only a Yes answer plus a passing password check sets True and closes
                ' the form, so this shortcut still needs the correct PIN. With AndAlso, the check
                ' and its messages are skipped when the answer is not Yes.
                If rtnInfo = Windows.Forms.DialogResult.Yes AndAlso Me.CheckOnBtnEnterClick() Then

                    'NCJ.NCJ_IF_PswConformFlg設定
                    BRASession.SetAttribute("NCJ.NCJ_IF_PswConformFlg", True)

                    Me.Close()

                End If

            End If

        Catch ex As BRASystemException
            ' A BRASystemException, including one rethrown from CheckOnBtnEnterClick, goes
            ' straight to the handler without the ZZM499E log. Other exceptions are logged first.
            Call BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            Me._logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' パスワードのチェック
    ''' </summary>
    ''' <returns>True OK, False 異常</returns>
    ''' <remarks></remarks>
    Private Function CheckOnBtnEnterClick() As Boolean
        ' Validation runs in three steps and stops at the first failure, showing its own message
        ' and refocusing the box: blank after trimming (AZM000E), trimmed length not exactly 4
        ' (IJM003E), then hash mismatch (IJM002E). "１２３４" trims to 4 characters and reaches the
        ' hash step, while " 12 " trims to "12" and fails the length step. Exceptions are rethrown
        ' to the caller's Catch after the end log.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim sha256 As SHA256
        Dim hashValue() As Byte = Nothing

        Try
            Me._logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            'パスワードのチェック
            If NXStringUtil.Trim(Me.TxtPswd.Text).Equals("") Then

                Call BRAMsgBox.Show(Me, "AZM000E", New String() {"パスワード"})

                '入力項目が未入力の場合，当該入力項目にフォーカスを移す
                Me.TxtPswd.Focus()
                Return False
            End If

            'パスワードのチェック
            If Not NXStringUtil.Trim(Me.TxtPswd.Text).Length = 4 Then

                'BRAメッセージボックス処理
                Call BRAMsgBox.Show(Me, "IJM003E")

                '入力項目が未入力の場合，当該入力項目にフォーカスを移す
                Me.TxtPswd.Focus()
                Return False
            End If


            'SHA256暗号化処理、暗号化文字を取得
            sha256 = New SHA256Managed
            ' The trimmed text becomes bytes through Encoding.Default, the system ANSI code page.
            ' The same PIN therefore matches only if Pswd_cd was computed from the same bytes.
            hashValue = sha256.ComputeHash(System.Text.Encoding.Default.GetBytes(NXStringUtil.Trim(TxtPswd.Text)))
            ' TransformFinalBlock returns a copy of the bytes passed to it. So hashedPin is the
            ' Base64 of the 32-byte SHA-256 digest from the line above, which is 44 characters: 11
            ' groups of 3 bytes, each written as 4 characters.
            Dim hashedPin As String = Convert.ToBase64String(sha256.TransformFinalBlock(hashValue, 0, hashValue.Length))

            'パスワード一致確認
            If hashedPin.Equals(ConverNullToEmpty(Me._khnjhTbl.Pswd_cd)) Then

            Else
                ' The comparison is case-sensitive and made against the trimmed stored value. A
                ' Nothing Pswd_cd becomes "" and never matches a 44-character hash.
                Call BRAMsgBox.Show(Me, "IJM002E")
                '入力項目が未入力の場合，当該入力項目にフォーカスを移す
                Me.TxtPswd.Focus()
                Return False

            End If
            Return True

        Catch ex As Exception
            Throw ex
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try


    End Function

    ''' <summary>
    ''' パスワードは全角数字のみの入力のチェック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TxtPswd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPswd.KeyPress
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            Me._logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            '英数字の時、入力を受け付ける
            If Char.IsControl(e.KeyChar) Then
                ' Control characters such as Backspace leave with Handled still False, so editing
                ' keys keep working.
                Exit Sub
            End If

            ' Any other character is accepted only when NXStringUtil.Consist passes with the
            ' argument 8192; everything else is swallowed by setting Handled to True below.
            If NXStringUtil.Consist(e.KeyChar.ToString(), 8192) Then
                e.Handled = False
                Exit Sub
            End If

            e.Handled = True

        Catch ex As Exception
            Me._logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' テキストが変更されたイベントの判定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TxtPswd_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPswd.TextChanged
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            Me._logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' This uses the untrimmed length, so typing the fourth character moves focus to
            ' BtnEnter. The check itself uses the trimmed length.
            If Me.TxtPswd.Text.Length() = 4 Then
                Me.BtnEnter.Focus()
            End If

        Catch ex As Exception
            Me._logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' ファイル名が選択されるとイベント発生
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LblFileName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblFileName.GotFocus
        ' Focus is redirected to Label1 whenever the file name display receives it, so focus never
        ' rests on that display.
        Me.Label1.Focus()
    End Sub

    ''' <summary>
    ''' ファイルパスが選択されるとイベント発生
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LblFilePath_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblFilePath.GotFocus
        ' The file path display gets the same redirect to Label1.
        Me.Label1.Focus()
    End Sub

    ''' <summary>
    ''' NULL文字をvbNullStringに変換する
    ''' </summary>
    ''' <param name="objectString">対象文字列</param>
    ''' <returns>Nullの場合vbNullString</returns>
    ''' <remarks></remarks>
    Private Function ConverNullToEmpty(ByVal objectString As Object) As String
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            Me._logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Nothing gives "". Anything else is cast to String and trimmed, so spaces around the
            ' stored hash do not affect the match.
            If objectString Is Nothing Then
                Return ""
            End If

            Return NXStringUtil.Trim(CType(objectString, String))

        Catch ex As Exception
            Throw ex
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function
End Class
End Namespace
