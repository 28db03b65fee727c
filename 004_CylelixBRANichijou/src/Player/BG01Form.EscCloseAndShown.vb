' Handles leaving and first display of a form built around the TblSkjmtList grid. Pressing Esc
' while a grid combo box is dropped down only collapses it and restores the row and the update
' flag. Otherwise Esc runs the change confirmation, warns on a validation message, clears session
' data and closes the form, and may then open a BA01Form in new mode based on a session flag. The
' FormClosed handler clears the same session data, and Shown runs the load logic while the grid is
' hidden.
Imports System.Reflection
Imports GrapeCity.Win.MultiRow
Imports BRCommon.Cylelix.BRA.Common.GcMultiRowControl
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
Partial Public Class BG01Form
    Inherits BRABusinessBaseForm

    ' <summary>ロガー</summary>

    Private Sub BG01Form_ClickBtnEsc(sender As Object, e As EventArgs) Handles Me.ClickBtnEsc
        Dim nextForm As BA01Form
        Dim comboBox As ComboBoxEditingControl
        Dim methodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            If getCurrentMultiRow().EditingControl IsNot Nothing Then
                comboBox = TryCast(getCurrentMultiRow().EditingControl, ComboBoxEditingControl)
                If comboBox IsNot Nothing AndAlso comboBox.DroppedDown Then
                    ' Detach the value-changed handler so that collapsing the list does not run
                    ' the cell-change logic.
                    RemoveHandler TblSkjmtList.CellEditedFormattedValueChanged, AddressOf TblSkjmtList_CellEditedFormattedValueChanged
                    comboBox.DroppedDown = False
                    ' Remove once more before reattaching, so that only one fresh subscription is
                    ' added back.
                    RemoveHandler TblSkjmtList.CellEditedFormattedValueChanged, AddressOf TblSkjmtList_CellEditedFormattedValueChanged
                    AddHandler TblSkjmtList.CellEditedFormattedValueChanged, AddressOf TblSkjmtList_CellEditedFormattedValueChanged
                    ' For the CmcKmkCd cell only, commit the edit and put back the values and
                    ' read-only states saved in the _moto fields, then reopen editing on that
                    ' cell.
                    If "CmcKmkCd".Equals(TblSkjmtList.CurrentCell.Name) Then
                        TblSkjmtList.EndEdit()
                        TblSkjmtList.CurrentRow.Cells("CmcKmkCd").Value = _motoKmkCd
                        TblSkjmtList.CurrentRow.Cells("LbcKmkMei").Value = _motoKmkName
                        TblSkjmtList.CurrentRow.Cells("TbcHjKmkCd").Value = _motoHjKmkCd
                        TblSkjmtList.CurrentRow.Cells("TbcHjKmkCd").ReadOnly = _motoHjKmkCdKasei
                        TblSkjmtList.CurrentRow.Cells("LbcHjKmkMei").Value = _motoHjKmkName
                        TblSkjmtList.CurrentRow.Cells("CmcZeiKbn").Value = _moto税区分ComboBoxItem
                        TblSkjmtList.CurrentRow.Cells("CmcZeiKbn").ReadOnly = _motoZKbnKasei
                        TblSkjmtList.CurrentCellPosition = New CellPosition(TblSkjmtList.CurrentRow.Index, "CmcKmkCd")
                        TblSkjmtList.BeginEdit(True)
                    End If
                    ' Restore the saved update flag and store it in the session; BtnEnter is
                    ' enabled only when the flag is true, and the form stays open.
                    _koshinFlg = _motoKoshinFlg
                    BRASession.SetAttribute("NCJ.IF_KoshinFlg", _koshinFlg)
                    If _koshinFlg Then
                        BtnEnter.Enabled = True
                        Return
                    End If
                    BtnEnter.Enabled = False
                    Return
                End If
            End If
            BtnEsc.Focus()
            ' _gamenLoaded is false while HenkoKakunin runs, and it is set back to true when that
            ' call cancels or fails.
            _hasError = False
            _gamenLoaded = False
            HenkoKakunin()
            ' A cancel or an error from the confirmation stops the close, and each flag is reset
            ' for the next Esc.
            If _hasCanceled Then
                _hasCanceled = False
                _gamenLoaded = True
                Return
            End If
            If _hasError Then
                _hasError = False
                _gamenLoaded = True
                Return
            End If
            Dim commonFLayer As New NichijouCommonFLayer()
            ' An empty string means no message. Otherwise the warning is logged and shown, but
            ' closing still goes ahead.
            Dim swkError As String = commonFLayer.validateSwk()
            If Not "".Equals(swkError) Then
                _logger.WriteErrorLog(methodName, Nothing, "AZM062W", New String() {swkError})
                BRAMsgBox.Show(Me, "AZM062W", New String() {swkError})
            End If
            deleteSession()
            Me.Close()
            ' When NCJ_IF_Sni is true, a new-mode BA01Form opens modally after this form closes,
            ' and IF_NyryklockMode stays in the session. In every other case it is removed below.
            If BRASession.GetAttribute("NCJ.NCJ_IF_Sni") IsNot Nothing AndAlso DirectCast(BRASession.GetAttribute("NCJ.NCJ_IF_Sni"), Boolean) Then
                nextForm = BA01Form.CreateKessanshiwakeTanitsu(NCJConst.NCJBA01DisplayMode.Shinki, "HA01", _available税区分CodeCollection)
                nextForm.ShowDialog()
                Return
            End If
            BRASession.RemoveAttribute("NCJ.IF_NyryklockMode")
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 閉じるボタン（×）で閉じた場合も、Esc と同じくセッション情報を削除する
    ''' </summary>
    Private Sub BG01Form_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        deleteSession()
        ' A missing NCJ_IF_Sni counts as False, so the lock-mode attribute is removed just as on
        ' the Esc path.
        If Not CBool(If(BRASession.GetAttribute("NCJ.NCJ_IF_Sni"), False)) Then BRASession.RemoveAttribute("NCJ.IF_NyryklockMode")
    End Sub

    Private Sub BG01Form_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If IsInDesignMode() Then
            Return
        End If
        Dim methodName As String = MethodBase.GetCurrentMethod().Name
        Try
            Dim textBox As TextBoxEditingControl
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' The grid stays hidden while loading and resizing. The Finally block shows and
            ' focuses it again even if loading throws.
            TblSkjmtList.Visible = False
            BG01Form_Load(sender, e)
            BRACommonPlayer.ResizeMultiRow(TblSkjmtList)
            TblSkjmtList.BeginEdit(True)
            ' In mode 0, scroll so that the row stored in IF_FIRST_MINUS_LINE is the first one
            ' displayed, at column 1.
            If _gmhjMode = 0 AndAlso BRASession.GetAttribute("NCJ.IF_FIRST_MINUS_LINE") IsNot Nothing Then
                TblSkjmtList.FirstDisplayedCellPosition = New CellPosition(DirectCast(BRASession.GetAttribute("NCJ.IF_FIRST_MINUS_LINE"), Integer), 1)
            End If
            ' When the editing control is a text box, turn off the IME for both the cell style and
            ' the control.
            If getCurrentMultiRow().EditingControl IsNot Nothing Then
                textBox = TryCast(getCurrentMultiRow().EditingControl, TextBoxEditingControl)
                If textBox IsNot Nothing Then
                    getCurrentCell().Style.ImeMode = ImeMode.Disable
                    textBox.ImeMode = ImeMode.Disable
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            TblSkjmtList.Visible = True
            TblSkjmtList.Focus()
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

End Class
End Namespace
