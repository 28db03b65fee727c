Imports System.Security.Cryptography
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common.BRASession
Imports Cylelix.BRA.Nichijou.Flayer
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Player

Namespace Player
''' <summary>
''' [画面]パスワード設定
''' </summary>
''' <remarks>
''' </remarks>
Public Class IJ01Form
    ''' <summary>ロガー</summary>
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name)
    ''' <summary>時間额保守情報マスタエンティティ</summary>
    Private _khnjhTbl As T000_khnjh
    ''' <summary>パスワード確認フラグ</summary>
    Private _conformPsw As Boolean

#Region "Form Event"

    ''' <summary>
    ''' [PMP-138] Form Load
    ''' </summary>
    Private Sub IJ01Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        ' The method name is read by reflection so the start, end and error log entries all carry
        ' this handler's name. Any exception from InitForm is logged with ZZM499E and passed to
        ' the shared handler, so it does not escape the Load event.
        Dim thisMtd As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try

            _logger.WriteInfoLog(thisMtd, "METHOD_START", Nothing, Nothing)

            ' 画面を初期化する
            Me.InitForm()
        Catch ex As Exception
            _logger.WriteErrorLog(thisMtd, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally

            _logger.WriteInfoLog(thisMtd, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Saves the password setting. With the box ticked, a validated entry is hashed and written;
    ''' with it unticked, an empty code is written to clear the password. In both saving paths the
    ''' cached record and the session attribute are updated before the form closes.
    ''' </summary>
    Private Sub BtnEnter_Click(sender As Object, e As EventArgs) Handles BtnEnter.Click

        Dim thisMtd As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        ' Only created in the ticked branch, after validation has passed.
        Dim shuckcd As System.Security.Cryptography.SHA256

        Dim byteOriginal() As Byte = Nothing

        Try
            _logger.WriteInfoLog(thisMtd, "METHOD_START", Nothing, Nothing)

            ' Each path out of this handler, including both catch blocks, puts the cursor back to
            ' the default.
            Me.Cursor = Cursors.WaitCursor

            BtnEnter.Focus()

            ' InitForm fills the box with "****" when a password already exists, so text
            ' containing an asterisk is taken as no new entry and the form closes without writing
            ' anything.
            If TxtPswd.Text.ToString.Contains("*") Then
                Me.Cursor = Cursors.Default
                Me.Close()
                Return
            End If

            Dim SINKH As T000_khnjh
            Dim flayer As IJ01FLayer
            If Me.ChkPswdSt.Checked Then
                ' 設定チェックボックスがチェックした時
                ' パスワード、パスワードの確認チェック
                If Me.CheckOnBtnEnterClick() Then
                    'パスワース暗号化
                    shuckcd = New SHA256Managed()
                    ' The text is trimmed before hashing, matching the trimmed values that
                    ' CheckOnBtnEnterClick validated. Encoding.Default, the system's ANSI code
                    ' page, turns the same four characters into the same bytes, so they always
                    ' give the same 32-byte SHA-256 digest.
                    byteOriginal = shuckcd.ComputeHash(System.Text.Encoding.Default.GetBytes(NXStringUtil.Trim(Me.TxtPswd.Text)))

                    SINKH = New T000_khnjh
                    ' TransformFinalBlock returns a copy of the bytes it is given, so the stored
                    ' value is the Base64 text of the digest from the previous line, 44 characters
                    ' for 32 bytes.
                    SINKH.Pswd_cd = Convert.ToBase64String(shuckcd.TransformFinalBlock(byteOriginal, 0, byteOriginal.Length))

                    byteOriginal = Nothing
                    'パスワード更新
                    SINKH.Sishksnusr_mei = UserInfo.UserId

                    ' The record carries only the new code and the user id from UserInfo, and is
                    ' passed to UpdateKhnjh.
                    flayer = New IJ01FLayer
                    flayer.UpdateKhnjh(SINKH)

                    ' The cached record that InitForm loaded is patched and stored back under the
                    ' same session key, so the next InitForm shows the new state; a non-empty code
                    ' becomes the "****" placeholder.
                    _khnjhTbl.Pswd_cd = SINKH.Pswd_cd
                    _khnjhTbl.Sishksnusr_mei = SINKH.Sishksnusr_mei

                    SetAttribute("NCJ.IF_KhnjhTbl", _khnjhTbl)

                    Me.Cursor = Cursors.Default

                    '終了
                    Me.Close()
                End If
            Else
                SINKH = New T000_khnjh
                ' An empty code is what InitForm treats as no password, so writing it clears the
                ' setting.
                SINKH.Pswd_cd = ""

                ' パスワードの設定がない場合、設定を取り消してください。
                ' パスワード更新
                SINKH.Sishksnusr_mei = UserInfo.UserId

                flayer = New IJ01FLayer
                flayer.UpdateKhnjh(SINKH)

                _khnjhTbl.Pswd_cd = SINKH.Pswd_cd
                _khnjhTbl.Sishksnusr_mei = SINKH.Sishksnusr_mei

                SetAttribute("NCJ.IF_KhnjhTbl", _khnjhTbl)

                Me.Cursor = Cursors.Default

                '終了
                Me.Close()
            End If

            ' Reached when CheckOnBtnEnterClick returns False; the form stays open with focus on
            ' the field that the failed check chose.
            Me.Cursor = Cursors.Default

        Catch ex As BRASystemException
            ' System exceptions go straight to the handler; only other exceptions are also logged
            ' here with ZZM499E.
            Me.Cursor = Cursors.Default
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            _logger.WriteErrorLog(thisMtd, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(thisMtd, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Closes without saving and drops the confirmation flag from the session, leaving the stored
    ''' password record untouched.
    ''' </summary>
    Private Sub BtnEsc_Click(sender As Object, e As EventArgs) Handles BtnEsc.Click
        Dim thisMtd As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(thisMtd, "METHOD_START", Nothing, Nothing)

            ' パスワード確認フラグを削除
            RemoveAttribute("NCJ.NCJ_IF_PswConformFlg")

            ' 終了
            Me.Close()

        Catch ex As Exception
            _logger.WriteErrorLog(thisMtd, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally

            _logger.WriteInfoLog(thisMtd, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub ChkPswdSt_Click(sender As Object, e As EventArgs) Handles ChkPswdSt.Click
        Dim thisMtd As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(thisMtd, "METHOD_START", Nothing, Nothing)

            ' The flag is True when InitForm found an existing password, so unticking the box then
            ' goes through IJ02Form for confirmation.
            _conformPsw = CBool(GetAttribute("NCJ.NCJ_IF_PswConformFlg"))
            If Me.ChkPswdSt.Checked Then
                ' 設定チェックボックスがチェックした時
                TxtPswd.Enabled = True
                TxtPswdConform.Enabled = True
                Me.TxtPswd.Focus()
            Else
                ' 設定チェックボックスが解除される時
                If _conformPsw Then
                    ' 権限がある場合
                    ' パスワードを確認します
                    Dim frm As New IJ02Form()
                    frm.TopMost = True
                    frm.ShowDialog()
                    frm.Dispose()

                    ' The flag is read again after the dialog closes, and its value at that point
                    ' decides whether the clearing goes ahead.
                    _conformPsw = CBool(GetAttribute("NCJ.NCJ_IF_PswConformFlg"))

                    If _conformPsw Then
                        'パスワード入力をクリア
                        TxtPswd.Text = ""
                        TxtPswdConform.Text = ""
                        TxtPswd.Enabled = False
                        TxtPswdConform.Enabled = False

                        ' パスワードの確認を削除
                        SetAttribute("NCJ.NCJ_IF_PswConformFlg", False)

                        ' The flag is reset first, and then BtnEnter_Click runs with the box
                        ' unticked. That takes its else branch, which writes an empty code and
                        ' closes this form.
                        BtnEnter_Click(Nothing, Nothing)
                    Else
                        ' When confirmation fails, InitForm reloads the stored record. This ticks
                        ' the box again and restores the "****" placeholders.
                        InitForm()

                        Me.Show()
                    End If
                Else
                    'パスワード入力をクリア
                    TxtPswd.Text = ""
                    ' With no existing password, unticking only clears and locks the inputs;
                    ' nothing is saved until the Enter button is pressed.
                    TxtPswdConform.Text = ""
                    TxtPswd.Enabled = False
                    TxtPswdConform.Enabled = False
                End If

            End If

        Catch ex As Exception
            _logger.WriteErrorLog(thisMtd, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally

            _logger.WriteInfoLog(thisMtd, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

#End Region


#Region "Original Methods"

    ''' <summary>
    ''' [PMP-138] 画面を初期化する
    ''' </summary>
    ''' 
    Private Sub InitForm()

        Dim thisMtd As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(thisMtd, "METHOD_START", Nothing, Nothing)

            ' The record must already be in the session under this key, and its Pswd_cd decides
            ' the initial state of the screen.
            _khnjhTbl = GetAttribute("NCJ.IF_KhnjhTbl")
            ' A blank or all-space code means no password is set, so the box is unticked and both
            ' inputs are emptied and locked.
            If NXStringUtil.Trim(_khnjhTbl.Pswd_cd).Equals("") Then
                ChkPswdSt.Checked = False
                'パスワード入力をクリア
                TxtPswd.Text = String.Empty
                TxtPswd.Enabled = False
                TxtPswdConform.Enabled = False
                TxtPswdConform.Text = String.Empty

                _conformPsw = False
            Else
                ' An existing password is never shown. Both boxes get the four-asterisk
                ' placeholder that BtnEnter_Click recognises as unchanged, and they stay locked
                ' until the box is clicked.
                ChkPswdSt.Checked = True
                'パスワード入力をクリア
                TxtPswd.Text = "****"
                TxtPswd.Enabled = False
                TxtPswdConform.Text = "****"
                TxtPswdConform.Enabled = False

                _conformPsw = True
            End If
            ' Publishes whether a password exists, so ChkPswdSt_Click knows whether unticking must
            ' be confirmed.
            SetAttribute("NCJ.NCJ_IF_PswConformFlg", _conformPsw)

            ' Runs after the text assignments, so focus ends on the checkbox even if the
            ' TextChanged handlers moved it.
            ChkPswdSt.Focus()

        Catch ex As Exception
            ' Exceptions are rethrown so that the calling event handler logs and reports them.
            Throw ex
        Finally
            _logger.WriteInfoLog(thisMtd, "METHOD_END", Nothing, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' [PMP-138] 確定ボタンをクリックすると、チェック処理を行う
    ''' </summary>
    Private Function CheckOnBtnEnterClick() As Boolean
        Dim thisMtd As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(thisMtd, "METHOD_START", Nothing, Nothing)

            ' When the box is unticked no check applies and True is returned. Otherwise the checks
            ' run in a fixed order and stop at the first failure, which shows its message and
            ' focuses the field at fault: empty password, empty confirmation, password length,
            ' confirmation length, then mismatch.
            If ChkPswdSt.Checked Then
                ' 設定チェックボックスがチェックした時
                If NXStringUtil.Trim(TxtPswd.Text).Equals("") Then
                    ' パスワード入力がない場合、「[パスワード]を入力してください。」を表示する
                    BRAMsgBox.Show(Me, "AZM000E", "パスワード")
                    ' パスワード入力をフォコース
                    TxtPswd.Focus()
                    Return False
                End If

                If NXStringUtil.Trim(TxtPswdConform.Text).Equals("") Then
                    ' パスワード確認入力がない場合、「[パスワード確認]を入力してください。」を表示する
                    BRAMsgBox.Show(Me, "AZM000E", "パスワードの確認")

                    ' パスワード確認入力をフォコース
                    TxtPswdConform.Focus()
                    Return False
                End If
                '入力された文字数をチェックする。
                If Not (NXStringUtil.Trim(TxtPswd.Text).Length = 4) Then
                    ' パスワードが四ケタの数字ではない場合、「[パスワード]は数字4桁で正しく入力してください。」を表示する
                    BRAMsgBox.Show(Me, "IJM001E", "パスワード")

                    ' パスワード入力をフォコース
                    TxtPswd.Focus()
                    Return False

                End If

                '入力された文字数をチェックする。
                If Not (NXStringUtil.Trim(TxtPswdConform.Text).Length = 4) Then
                    ' パスワード確認が四ケタの数字ではない場合、「[パスワード確認]は数字4桁で正しく入力してください。」を表示する
                    BRAMsgBox.Show(Me, "IJM001E", "パスワードの確認")
                    ' パスワード確認入力をフォコース
                    TxtPswdConform.Focus()
                    Return False
                End If

                ' Example: "123" stops at the length check with IJM001E. "1234" with confirmation
                ' "1243" passes both length checks and stops here with IJM000E. "1234" twice
                ' returns True. Only the length is tested; which characters reach the boxes is
                ' limited by the KeyPress handlers.
                If Not NXStringUtil.Trim(TxtPswdConform.Text).Equals(NXStringUtil.Trim(TxtPswd.Text)) Then
                    ' パスワードとパスワード確認の内容が異なる場合、「パスワード(の確認)が一致しません。」を表示する
                    BRAMsgBox.Show(Me, "IJM000E")
                    ' パスワード確認入力をフォコース
                    TxtPswdConform.Focus()
                    Return False
                End If
            End If

            Return True
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(thisMtd, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Moves focus to the confirmation box as soon as the fourth character arrives. The same
    ''' happens when InitForm sets the four-asterisk placeholder.
    ''' </summary>
    Private Sub TxtPswd_TextChanged(sender As Object, e As EventArgs) Handles TxtPswd.TextChanged
        Dim thisMtd As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(thisMtd, "METHOD_START", Nothing, Nothing)

            'パスワード入力文字数
            If TxtPswd.Text.Length = 4 Then
                TxtPswdConform.Focus()
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(thisMtd, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(thisMtd, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' After four characters in the confirmation box, focus moves to the Enter button so the user
    ''' can confirm directly.
    ''' </summary>
    Private Sub TxtPswdConform_TextChanged(sender As Object, e As EventArgs) Handles TxtPswdConform.TextChanged
        Dim thisMtd As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(thisMtd, "METHOD_START", Nothing, Nothing)

            'パスワード確認入力文字数
            If TxtPswdConform.Text.Length = 4 Then
                BtnEnter.Focus()
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(thisMtd, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(thisMtd, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Filters typed characters. Control keys such as Backspace return without touching Handled and
    ''' pass through. A character accepted by NXStringUtil.Consist with the flag value shown is
    ''' explicitly allowed. Every other character is swallowed by setting Handled.
    ''' </summary>
    Private Sub TxtPswd_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPswd.KeyPress
        Dim thisMtd As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(thisMtd, "METHOD_START", Nothing, Nothing)

            'キー制御（制御キー以外を入力できなく）
            ' １．制御キーの場合
            If Char.IsControl(e.KeyChar) Then
                Return
            End If

            '２．IME関連制御文字の場合      
            If NXStringUtil.Consist(e.KeyChar.ToString, 8192) Then
                e.Handled = False
                Return
            End If

            ' 3．それ以外の場合
            e.Handled = True

        Catch ex As Exception
            _logger.WriteErrorLog(thisMtd, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(thisMtd, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same filter as TxtPswd_KeyPress, so both boxes accept the same characters and the
    ''' equality check in CheckOnBtnEnterClick compares like with like.
    ''' </summary>
    Private Sub TxtPswdConform_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPswdConform.KeyPress
        Dim thisMtd As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(thisMtd, "METHOD_START", Nothing, Nothing)

            'キー制御（制御キー以外を入力できなく）
            ' １．制御キーの場合
            If Char.IsControl(e.KeyChar) Then
                Return
            End If

            '２．IME関連制御文字の場合      
            If NXStringUtil.Consist(e.KeyChar.ToString, 8192) Then
                e.Handled = False
                Return
            End If

            ' 3．それ以外の場合
            e.Handled = True

        Catch ex As Exception
            _logger.WriteErrorLog(thisMtd, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(thisMtd, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

#End Region

End Class
End Namespace
