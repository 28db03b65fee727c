' Shows and edits a settings record (ordering of two candidate lists, the copy-previous-row flag)
' together with two per-user preferences (large font, password requirement) that are kept in the
' user XML store. Load fills the controls from the session key NCJ.IF_KhnjhTbl and from the XML,
' adjusts the layout for the AC edition, and finally disables BtnEnter. Every CheckedChanged
' handler re-enables BtnEnter, so its Enabled state serves as the form's "something changed" flag.
' Confirm always saves; cancel saves only when that flag is set and the user answers Yes to
' AZM002I. Saving runs UpdateT000_khnjh first, then stores _khnjhTbl back into the session, then
' writes the XML.
Option Explicit On

Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
Public Class IG01Form

    ''' <summary>
    ''' The logger is tagged with this class's name found by reflection, and each handler uses it to
    ''' log its own start and end.
    ''' </summary>
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name)
    ''' <summary>
    ''' This starting instance is replaced in Load by the record from the session, and
    ''' UpdateT000_khnjh copies saved values into whatever object is held here.
    ''' </summary>
    Private _khnjhTbl As New T000_khnjh

#Region "フォームのイベント"

    ''' <summary>
    ''' Form_Load
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub IG01From_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        '自分の名前を取得する
        Dim P_METHOD As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        ' Every event handler in this form uses the same pattern: log the error with ZZM499E, then
        ' pass it to BRAExceptionHandler with this form as owner.
        Try
            _logger.WriteInfoLog(P_METHOD, BRACommonConst.LOG_METHOD_START, Nothing, Nothing)

            '環境設定テーブル情報を取得
            _khnjhTbl = BRASession.GetAttribute("NCJ.IF_KhnjhTbl")

            'リストに勘定科目コード順と使用頻度順を設定
            If (_khnjhTbl.Nyrkkhhjkmkhj_kbn = 1) Then
                ' Only the value 1 selects code order; any other stored value falls to frequency
                ' order, and saving writes 2 for that choice. Focus goes to whichever radio ends
                ' up checked.
                Me.RdiHjkmkcdSort.Checked = True
                Me.RdiHjkmkcdSort.Focus()
            Else
                Me.RdiHjkmksyhdSort.Checked = True
                Me.RdiHjkmksyhdSort.Focus()
            End If


            ' The entry candidate list uses the same mapping: 1 selects registration order, and
            ' any other value selects frequency order.
            If (_khnjhTbl.Nyrkkhswkjrhj_kbn = 1) Then
                Me.RdiSwkjrtrSort.Checked = True
            Else
                Me.RdiSwkjrsyhdSort.Checked = True
            End If

            '仕訳帳入力時に前行を複写するを設定
            If (_khnjhTbl.Kgds_zgcp_flg = True) Then
                ' Setting Checked here and above raises CheckedChanged whenever the value actually
                ' changes, which enables BtnEnter. Load therefore disables BtnEnter again as its
                ' last step, so the form starts in the unchanged state.
                Me.ChkNrdsSt.Checked = True
            Else
                Me.ChkNrdsSt.Checked = False
            End If

            ' The two per-user preferences come from the user XML, not from the settings record,
            ' and are written back to it separately.
            Dim userXmlList As UserXmlList
            userXmlList = BRAUserXml.GetUserXml
            Me.chkLargeFont.Checked = userXmlList.UseLargeFont
            Me.ChkTjdRequiresPassword.Checked = userXmlList.TjdRequiresPassword

            ' When GetProductACEdition returns True, the ordering section and GroupBox4 are
            ' hidden, and the large-font caption is reworded.
            Dim checker As New EditionCheck
            If checker.GetProductACEdition Then
                'エントリー候補一覧の順序設定部のコントロールを非表示
                Me.Label2.Visible = False
                Me.Panel2.Visible = False
                Me.GroupBox2.Visible = False

                ' GroupBox3 takes GroupBox2's Top, so no empty gap is left where the hidden group
                ' was.
                Me.GroupBox3.Top = Me.GroupBox2.Top
                'AC版では仕訳入力なし
                Me.chkLargeFont.Text = "大きい文字・数字で(帳簿入力・メニュー入力・帳票出力)画面を表示する"
                Me.GroupBox4.Visible = False
            End If
            '確定ボタンを無効にする
            Me.BtnEnter.Enabled = False

        Catch ex As Exception
            _logger.WriteErrorLog(P_METHOD, ex, BRACommonConst.ZZM499E, Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(P_METHOD, BRACommonConst.LOG_METHOD_END, Nothing, Nothing)

        End Try

    End Sub

#End Region

#Region "ボタンのイベント"

    ''' <summary>
    ''' BtnEnterボタンの処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnter.Click
        '自分の名前を取得する
        Dim P_METHOD As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        ' If UpdateT000_khnjh throws, control jumps straight to Catch. Neither the session nor the
        ' XML is written, and Close is skipped.
        Try
            _logger.WriteInfoLog(P_METHOD, BRACommonConst.LOG_METHOD_START, Nothing, Nothing)

            'カーソルを砂時計にする
            Me.Cursor = Cursors.WaitCursor
            Me.BtnEnter.Focus()

            '画面の項目を環境設定テーブルに設定して更新する
            UpdateT000_khnjh()

            'セッション情報に設定
            Cylelix.BRA.Nichijou.Common.BRASession.SetAttribute("NCJ.IF_KhnjhTbl", _khnjhTbl)

            ' The XML is re-read and only these two fields are changed from what GetUserXml
            ' returned before SetUserXml is called.
            Dim userXmlList As UserXmlList
            userXmlList = BRAUserXml.GetUserXml
            userXmlList.UseLargeFont = chkLargeFont.Checked
            userXmlList.TjdRequiresPassword = ChkTjdRequiresPassword.Checked
            Cylelix.BRA.Nichijou.Common.BRAUserXml.SetUserXml(userXmlList)


            'カーソルを元に戻す
            Me.Cursor = Cursors.Default
            ' Close is reached only after the database, the session and the XML have all been
            ' written.
            Me.Close()

        Catch ex As Exception
            _logger.WriteErrorLog(P_METHOD, ex, BRACommonConst.ZZM499E, Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(P_METHOD, BRACommonConst.LOG_METHOD_END, Nothing, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' BtnEscボタンの処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEsc.Click
        '自分の名前を取得する
        Dim P_METHOD As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        ' BtnEnter.Enabled is used as the changed flag. If nothing was touched, the form closes
        ' without asking. If something changed and the answer to AZM002I is not Yes, the form
        ' closes without writing anything.
        Try
            _logger.WriteInfoLog(P_METHOD, BRACommonConst.LOG_METHOD_START, Nothing, Nothing)

            'カーソルを砂時計にする
            Me.Cursor = Cursors.WaitCursor


            '値が変更された場合のみ問い合わせ
            If Me.BtnEnter.Enabled Then
                'メッセージ出力
                If BRAMsgBox.Show(Me, "AZM002I") = Windows.Forms.DialogResult.Yes Then

                    '画面の項目を環境設定テーブルに設定して更新する
                    UpdateT000_khnjh()

                    'セッション情報に設定
                    Cylelix.BRA.Nichijou.Common.BRASession.SetAttribute("NCJ.IF_KhnjhTbl", _khnjhTbl)

                    ' This save sequence repeats BtnEnter_Click in the same order (database, then
                    ' session, then XML) and has to be kept in step with it.
                    Dim userXmlList As UserXmlList
                    userXmlList = BRAUserXml.GetUserXml
                    userXmlList.UseLargeFont = chkLargeFont.Checked
                    userXmlList.TjdRequiresPassword = ChkTjdRequiresPassword.Checked
                    Cylelix.BRA.Nichijou.Common.BRAUserXml.SetUserXml(userXmlList)


                End If

            End If

            'カーソルを元に戻す
            Me.Cursor = Cursors.Default
            ' Close is reached on every path that does not throw, whether or not anything was
            ' saved.
            Me.Close()

        Catch ex As Exception
            _logger.WriteErrorLog(P_METHOD, ex, BRACommonConst.ZZM499E, Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(P_METHOD, BRACommonConst.LOG_METHOD_END, Nothing, Nothing)

        End Try

    End Sub

#End Region

#Region "ラジオボタンのイベント"

    ''' <summary>
    ''' 科目コード順のCheckedChanged
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RdiHjkmkcdSort_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdiHjkmkcdSort.CheckedChanged
        '自分の名前を取得する
        Dim P_METHOD As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        ' Clicking a radio button unchecks its partner, so one click can run two of these
        ' handlers; either way BtnEnter ends up enabled. Choosing the original option again still
        ' leaves it enabled, because nothing compares the controls with the loaded values.
        Try
            _logger.WriteInfoLog(P_METHOD, BRACommonConst.LOG_METHOD_START, Nothing, Nothing)

            '変更されたら確定ボタンを有効にする
            Me.BtnEnter.Enabled = True

        Catch ex As Exception
            _logger.WriteErrorLog(P_METHOD, ex, BRACommonConst.ZZM499E, Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(P_METHOD, BRACommonConst.LOG_METHOD_END, Nothing, Nothing)

        End Try

    End Sub

    ''' <summary>
    ''' 使用頻度順のCheckedChanged
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RdiHjkmksyhdSort_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdiHjkmksyhdSort.CheckedChanged
        '自分の名前を取得する
        Dim P_METHOD As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(P_METHOD, BRACommonConst.LOG_METHOD_START, Nothing, Nothing)

            '変更されたら確定ボタンを有効にする
            Me.BtnEnter.Enabled = True

        Catch ex As Exception
            _logger.WriteErrorLog(P_METHOD, ex, BRACommonConst.ZZM499E, Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(P_METHOD, BRACommonConst.LOG_METHOD_END, Nothing, Nothing)

        End Try

    End Sub

    ''' <summary>
    ''' 登録順のCheckedChanged
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RdiSwkjrtrSort_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdiSwkjrtrSort.CheckedChanged
        '自分の名前を取得する
        Dim P_METHOD As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        ' These two radio buttons form the pair for the entry candidate list and are read in
        ' UpdateT000_khnjh through RdiSwkjrtrSort alone.
        Try
            _logger.WriteInfoLog(P_METHOD, BRACommonConst.LOG_METHOD_START, Nothing, Nothing)

            '変更されたら確定ボタンを有効にする
            Me.BtnEnter.Enabled = True

        Catch ex As Exception
            _logger.WriteErrorLog(P_METHOD, ex, BRACommonConst.ZZM499E, Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(P_METHOD, BRACommonConst.LOG_METHOD_END, Nothing, Nothing)

        End Try

    End Sub
    ''' <summary>
    ''' 使用頻度順のCheckedChanged
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RdiSwkjrsyhdSort_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdiSwkjrsyhdSort.CheckedChanged
        '自分の名前を取得する
        Dim P_METHOD As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(P_METHOD, BRACommonConst.LOG_METHOD_START, Nothing, Nothing)

            '変更されたら確定ボタンを有効にする
            Me.BtnEnter.Enabled = True

        Catch ex As Exception
            _logger.WriteErrorLog(P_METHOD, ex, BRACommonConst.ZZM499E, Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(P_METHOD, BRACommonConst.LOG_METHOD_END, Nothing, Nothing)

        End Try

    End Sub

#End Region

#Region "チェックボックスのイベント"

    ''' <summary>
    ''' 仕訳帳入力時に前行を複写するのCheckedChanged
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ChkNrdsSt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkNrdsSt.CheckedChanged
        '自分の名前を取得する
        Dim P_METHOD As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        ' The copy-previous-row checkbox is saved into Kgds_zgcp_flg by UpdateT000_khnjh.
        Try
            _logger.WriteInfoLog(P_METHOD, BRACommonConst.LOG_METHOD_START, Nothing, Nothing)

            '変更されたら確定ボタンを有効にする
            Me.BtnEnter.Enabled = True

        Catch ex As Exception
            _logger.WriteErrorLog(P_METHOD, ex, BRACommonConst.ZZM499E, Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(P_METHOD, BRACommonConst.LOG_METHOD_END, Nothing, Nothing)

        End Try

    End Sub

#End Region

#Region "テーブル更新処理"

    ''' <summary>
    ''' 環境設定テーブル(T000_khnjh)の更新を行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateT000_khnjh()

        '自分の名前を取得する
        Dim P_METHOD As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(P_METHOD, BRACommonConst.LOG_METHOD_START, Nothing, Nothing)

            ' A fresh entity is filled with only the four fields set below and then passed to
            ' UpdateKhnjh.
            Dim khnjh As New T000_khnjh

            '環境設定テーブルへの設定
            If ChkNrdsSt.Checked Then
                khnjh.Kgds_zgcp_flg = True
            Else
                khnjh.Kgds_zgcp_flg = False
            End If

            ' Example: with code order checked, the saved value is 1; with frequency order
            ' checked, it is 2. Load reads 1 back as code order and 2 as frequency order, so
            ' saving and reloading gives the same selection.
            If RdiHjkmkcdSort.Checked Then
                khnjh.Nyrkkhhjkmkhj_kbn = 1
            Else
                khnjh.Nyrkkhhjkmkhj_kbn = 2
            End If

            If RdiSwkjrtrSort.Checked Then
                khnjh.Nyrkkhswkjrhj_kbn = 1
            Else
                khnjh.Nyrkkhswkjrhj_kbn = 2
            End If

            ' The current user's ID from UserInfo is stored with the settings in Sishksnusr_mei.
            khnjh.Sishksnusr_mei = UserInfo.UserId

            '環境設定テーブルの更新
            Dim ifLayer As New IG01FLayer
            ' _khnjhTbl is refreshed only after this call returns, so if the call throws,
            ' _khnjhTbl keeps the values it had when the form loaded.
            ifLayer.UpdateKhnjh(khnjh)

            '環境設定テーブルエンティティ(セッション)の再設定
            _khnjhTbl.Kgds_zgcp_flg = khnjh.Kgds_zgcp_flg
            ' Only these four fields are copied, so the other fields of the record that Load took
            ' from the session keep their values when it is stored again.
            _khnjhTbl.Nyrkkhhjkmkhj_kbn = khnjh.Nyrkkhhjkmkhj_kbn
            _khnjhTbl.Nyrkkhswkjrhj_kbn = khnjh.Nyrkkhswkjrhj_kbn
            _khnjhTbl.Sishksnusr_mei = khnjh.Sishksnusr_mei

        Catch ex As Exception
            ' The exception is rethrown so the calling click handler logs and reports it and skips
            ' the session and XML writes; the Finally block here still logs the method end.
            Throw ex

        Finally
            _logger.WriteInfoLog(P_METHOD, BRACommonConst.LOG_METHOD_END, Nothing, Nothing)
        End Try

    End Sub

#End Region

#Region "checkboxのcheckedChanged"
    ''' <summary>
    ''' One handler serves both per-user checkboxes and marks the form as changed, the same way as
    ''' the handlers above.
    ''' </summary>
    Private Sub checkbox_CheckedChanged(sender As Object, e As EventArgs) Handles _
        chkLargeFont.CheckedChanged _
        , ChkTjdRequiresPassword.CheckedChanged
        '自分の名前を取得する
        Dim P_METHOD As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(P_METHOD, BRACommonConst.LOG_METHOD_START, Nothing, Nothing)

            '変更されたら確定ボタンを有効にする
            Me.BtnEnter.Enabled = True

        Catch ex As Exception
            _logger.WriteErrorLog(P_METHOD, ex, BRACommonConst.ZZM499E, Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(P_METHOD, BRACommonConst.LOG_METHOD_END, Nothing, Nothing)

        End Try
    End Sub
#End Region

End Class
End Namespace
