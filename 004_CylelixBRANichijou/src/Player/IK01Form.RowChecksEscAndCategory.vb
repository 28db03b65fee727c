' Validates rows of the TblSwkjrList grid, handles the Esc button, reacts to a change of the
' CmbTrhkbr selection and updates function keys as the grid's current cell moves. _kousinFlg is
' shared state: when it is set, both Esc and a CmbTrhkbr change ask AZM037I and may call
' UpdateSwkjr before the form closes or the list reloads. The _moto* fields hold a row's earlier
' account values, which Esc writes back while a combo list is open. CheckOneLine reports only the
' first failure it finds and leaves the current cell on the offending column.
Imports System.Reflection
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Nichijou.Common
Imports Hitachi.Cocktail.NXpand.Util
Imports Hitachi.Cocktail.NXpand.Excep
Imports System.Windows.Forms.Design
Imports Hitachi.Cocktail.NXpand.Message
Imports System.ComponentModel

Namespace Player
Partial Public Class IK01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

#Region "1OnePart各行のチェック処理"

    ''' <summary>
    ''' Returns True only when row i passes every check, in this order: surrogate characters in
    ''' TbcKwdMei and TbcTkyMei, required debit and credit codes, CheckKmkCdExist for each code with
    ''' its sub code, a required tax category where HanteiZeiKbnCheckTaisho asks for one, and both
    ''' codes empty. On the first failure it shows one message, moves the current cell to that
    ''' column and returns False, so at most one problem is reported per call.
    ''' </summary>
    Private Function CheckOneLine(ByVal i As Integer) As Boolean
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name
        ' This local NichijouCommonPLayer supplies the check helpers; log lines go through
        ' _logger, not through this instance.
        Dim logger = New NichijouCommonPLayer

        ' Two slots are allocated, but only index 0 is filled before being passed as the message
        ' argument.
        Dim dataError() As String = New String(1) {}
        Dim KrKmkCd As String
        Dim KrHjKmkCd As String
        Dim KsKmkCd As String
        Dim KsHjKmkCd As String
        Dim TaiKaKnkmKmkCd As Boolean = False
        Dim row As GrapeCity.Win.MultiRow.Row
        Dim ZeiKbnHabnKbn As Boolean = False

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

            row = Me.TblSwkjrList.Rows(i)

            '摘要区分名称のチェック
            If (logger.IsStringSurrogate(ConverNullToEmpty(row.Cells("TbcKwdMei").EditedFormattedValue))) Then
                BRAMsgBox.Show(Me, "AZM022E")
                Me.TblSwkjrList.CurrentCellPosition = New CellPosition(i, "TbcKwdMei")
                TblSwkjrList.BeginEdit(True)
                Return False
            End If
            ' Same surrogate check and message code as the previous cell, applied to TbcTkyMei.
            If (logger.IsStringSurrogate(ConverNullToEmpty(row.Cells("TbcTkyMei").EditedFormattedValue))) Then
                BRAMsgBox.Show(Me, "AZM022E")
                Me.TblSwkjrList.CurrentCellPosition = New CellPosition(i, "TbcTkyMei")
                TblSwkjrList.BeginEdit(True)
                Return False
            End If

            ' Any non-empty LbcFkgKbn value sets ZeiKbnHabnKbn, which skips the two required-code
            ' checks below; the both-empty check near the end still applies.
            If Not "".Equals(ConverNullToEmpty(row.Cells("LbcFkgKbn").Value)) Then
                ZeiKbnHabnKbn = True
            Else
                ZeiKbnHabnKbn = False
            End If

            ' EditedFormattedValue is read so that text still being typed in the editing cell is
            ' checked, not only committed values.
            KrKmkCd = ConverNullToEmpty(row.Cells("CmcKrktKmkCd").EditedFormattedValue)
            KrHjKmkCd = ConverNullToEmpty(row.Cells("TbcKrktHjKmkCd").EditedFormattedValue)

            KsKmkCd = ConverNullToEmpty(row.Cells("CmcKsktKmkCd").EditedFormattedValue)
            KsHjKmkCd = ConverNullToEmpty(row.Cells("TbcKsktHjKmkCd").EditedFormattedValue)

            ' Example: with LbcFkgKbn empty and the debit code blank, the row fails here, even if
            ' the credit code is filled.
            If (KrKmkCd = String.Empty) AndAlso Not ZeiKbnHabnKbn Then
                dataError(0) = "借方科目コード"
                BRAMsgBox.Show(Me, "AZM000E", dataError)
                TblSwkjrList.CurrentCellPosition = New CellPosition(i, SwkjrListColumns.CmcKrktKmkCd)
                TblSwkjrList.BeginEdit(True)
                Return False
            End If
            If (KsKmkCd = String.Empty) AndAlso Not ZeiKbnHabnKbn Then
                dataError(0) = "貸方科目コード"
                BRAMsgBox.Show(Me, "AZM000E", dataError)
                TblSwkjrList.CurrentCellPosition = New CellPosition(i, SwkjrListColumns.CmcKsktKmkCd)
                TblSwkjrList.BeginEdit(True)
                Return False
            End If

            ' The sub code is trimmed before the existence check. On failure, AZM029E gets the
            ' side label and the 1-based row number (i = 0 shows "1"), and no edit is started.
            If Not "".Equals(KrKmkCd) Then
                KrHjKmkCd = NXStringUtil.Trim(ConverNullToEmpty(row.Cells("TbcKrktHjKmkCd").EditedFormattedValue))
                If Not CheckKmkCdExist(KrKmkCd, KrHjKmkCd) Then
                    BRAMsgBox.Show(Me, "AZM029E", New String(1) {"借方科目コード", (i + 1).ToString})
                    TblSwkjrList.CurrentCellPosition = New CellPosition(i, SwkjrListColumns.CmcKrktKmkCd)
                    Return False
                End If

                ' HanteiZeiKbnCheckTaisho decides from _khnjhTbl.Kaikkknstr_date and the code pair
                ' whether a tax category must be chosen. The result is reused for the credit side
                ' below.
                TaiKaKnkmKmkCd = logger.HanteiZeiKbnCheckTaisho(_khnjhTbl.Kaikkknstr_date, KrKmkCd, KrHjKmkCd)
                If TaiKaKnkmKmkCd Then
                    Dim krZKbn = TryCast(row.Cells("CmcKrktZKbn").Value, DisplayItem(Of ZeikubunCode))
                    If krZKbn.IsEmpty Then
                        BRAMsgBox.Show(Me, "AZM000E", New String() {"借方税区分"})
                        TblSwkjrList.CurrentCellPosition = New CellPosition(i, "CmcKrktZKbn")
                        ' BeginEdit(False) starts editing the tax category cell without selecting
                        ' its content.
                        TblSwkjrList.BeginEdit(False)
                        Return False
                    End If
                End If
            End If

            If Not "".Equals(KsKmkCd) Then
                KsHjKmkCd = NXStringUtil.Trim(ConverNullToEmpty(row.Cells("TbcKsktHjKmkCd").EditedFormattedValue))
                If Not CheckKmkCdExist(KsKmkCd, KsHjKmkCd) Then
                    BRAMsgBox.Show(Me, "AZM029E", New String(1) {"貸方科目コード", (i + 1).ToString})
                    TblSwkjrList.CurrentCellPosition = New CellPosition(i, SwkjrListColumns.CmcKsktKmkCd)
                    Return False
                End If

                ' Same rules as the debit side, run only when a credit code is present.
                TaiKaKnkmKmkCd = logger.HanteiZeiKbnCheckTaisho(_khnjhTbl.Kaikkknstr_date, KsKmkCd, KsHjKmkCd)
                If TaiKaKnkmKmkCd Then
                    Dim ksZKbn = TryCast(row.Cells("CmcKsktZKbn").Value, DisplayItem(Of ZeikubunCode))
                    If ksZKbn.IsEmpty Then
                        BRAMsgBox.Show(Me, "AZM000E", New String() {"貸方税区分"})
                        TblSwkjrList.CurrentCellPosition = New CellPosition(i, "CmcKsktZKbn")
                        TblSwkjrList.BeginEdit(False)
                        Return False
                    End If
                End If
            End If
            ' Only reachable with ZeiKbnHabnKbn set, since otherwise an empty code already
            ' returned above. So even with LbcFkgKbn filled, at least one side must carry a code.
            If "".Equals(KrKmkCd) AndAlso "".Equals(KsKmkCd) Then
                dataError(0) = "借方科目コード"
                BRAMsgBox.Show(Me, "AZM000E", dataError)
                TblSwkjrList.CurrentCellPosition = New CellPosition(i, SwkjrListColumns.CmcKrktKmkCd)
                TblSwkjrList.BeginEdit(True)
                Return False
            End If
            ' A row that passes has its tag's IsChanged flag cleared.
            If DirectCast(row.Tag, MultiRowTagInfoSwkjr).IsChanged Then
                DirectCast(row.Tag, MultiRowTagInfoSwkjr).IsChanged = False
            End If

            Return True

        Catch ex As Exception
            ' The bare Throw rethrows the original exception unchanged, and Finally still writes
            ' the end log.
            Throw

        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")

        End Try
    End Function

#End Region

    ''' <summary>
    ''' Returns True when the first _knjkmkTbl entry whose Kmk_cd matches has Hj_kmk_umu_kbn = 1.
    ''' Codes longer than three characters are cut to their first three, e.g. "10205" looks up
    ''' "102"; shorter codes are used as given. If nothing matches, lstKmk(0) raises an exception
    ''' that reaches the caller.
    ''' </summary>
    Private Function checkHjKmkUmu(ByVal kmkCd As String) As Boolean
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name
        Dim kmk As String
        Dim lstKmk As List(Of T002_knjkmk)
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

            If ConverNullToEmpty(kmkCd).Length > 3 Then
                kmk = ConverNullToEmpty(kmkCd).Substring(0, 3)
            Else
                kmk = kmkCd

            End If

            lstKmk = (From ken In _knjkmkTbl
                      Where ken.Kmk_cd = kmk
                       Order By ken.Kmk_cd
                    Select ken).ToList

            If lstKmk(0).Hj_kmk_umu_kbn = 1 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
        End Try
    End Function


#Region "Escボタン"
    ''' <summary>
    ''' Esc works in two modes. If the grid's editing control is a combo box with its list open, it
    ''' closes the list, restores the _moto* values on a debit or credit code row, restores
    ''' _kousinFlg and BtnEnter, and keeps the form open. Otherwise it ends editing and, when
    ''' changes are pending, asks before closing.
    ''' </summary>
    Private Sub BtnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEsc.Click
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name
        Dim comboEdit As GrapeCity.Win.MultiRow.ComboBoxEditingControl
        Dim dr As DialogResult
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

            If getCurrentMultiRow.EditingControl IsNot Nothing Then
                comboEdit = TryCast(getCurrentMultiRow.EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
                If comboEdit IsNot Nothing AndAlso comboEdit.DroppedDown Then

                    ' The value-changed handler is detached so that closing the list does not run
                    ' it.
                    RemoveHandler Me.TblSwkjrList.CellEditedFormattedValueChanged, AddressOf TblSwkjrList_CellEditedFormattedValueChanged

                    comboEdit.DroppedDown = False

                    ' Removing before adding leaves exactly one subscription, since removing a
                    ' handler that is not attached has no effect.
                    RemoveHandler Me.TblSwkjrList.CellEditedFormattedValueChanged, AddressOf TblSwkjrList_CellEditedFormattedValueChanged
                    AddHandler Me.TblSwkjrList.CellEditedFormattedValueChanged, AddressOf TblSwkjrList_CellEditedFormattedValueChanged
                    If "CmcKrktKmkCd".Equals(Me.TblSwkjrList.CurrentCell.Name) Then
                        ' Editing is ended before the cells are assigned and restarted afterwards
                        ' on the code cell. ReadOnly for the sub code and tax category cells is
                        ' restored along with their values.
                        Me.TblSwkjrList.EndEdit()
                        Me.TblSwkjrList.CurrentRow.Cells("CmcKrktKmkCd").Value = _motoKmkCd
                        Me.TblSwkjrList.CurrentRow.Cells("LbcKrktKmkMei").Value = _motoKmkName
                        Me.TblSwkjrList.CurrentRow.Cells("TbcKrktHjKmkCd").Value = _motoHjKmkCd
                        Me.TblSwkjrList.CurrentRow.Cells("TbcKrktHjKmkCd").ReadOnly = _motoHjKmkCdKasei
                        Me.TblSwkjrList.CurrentRow.Cells("LbcKrktHjKmkMei").Value = _motoHjKmkName
                        Me.TblSwkjrList.CurrentRow.Cells("CmcKrktZKbn").Value = _motoZKbn
                        Me.TblSwkjrList.CurrentRow.Cells("CmcKrktZKbn").ReadOnly = _motoZKbnKasei
                        Me.TblSwkjrList.CurrentCellPosition = New CellPosition(Me.TblSwkjrList.CurrentRow.Index, "CmcKrktKmkCd")
                        Me.TblSwkjrList.BeginEdit(True)
                    ElseIf "CmcKsktKmkCd".Equals(Me.TblSwkjrList.CurrentCell.Name) Then
                        Me.TblSwkjrList.EndEdit()
                        Me.TblSwkjrList.CurrentRow.Cells("CmcKsktKmkCd").Value = _motoKmkCd
                        Me.TblSwkjrList.CurrentRow.Cells("LbcKsktKmkMei").Value = _motoKmkName
                        Me.TblSwkjrList.CurrentRow.Cells("TbcKsktHjKmkCd").Value = _motoHjKmkCd
                        Me.TblSwkjrList.CurrentRow.Cells("TbcKsktHjKmkCd").ReadOnly = _motoHjKmkCdKasei
                        Me.TblSwkjrList.CurrentRow.Cells("LbcKsktHjKmkMei").Value = _motoHjKmkName
                        Me.TblSwkjrList.CurrentRow.Cells("CmcKsktZKbn").Value = _motoZKbn
                        Me.TblSwkjrList.CurrentRow.Cells("CmcKsktZKbn").ReadOnly = _motoZKbnKasei
                        Me.TblSwkjrList.CurrentCellPosition = New CellPosition(Me.TblSwkjrList.CurrentRow.Index, "CmcKsktKmkCd")
                        Me.TblSwkjrList.BeginEdit(True)
                    End If
                    ' The pending-change flag returns to its earlier state, and BtnEnter follows
                    ' it.
                    _kousinFlg = _motoKoshinFlg
                    If _kousinFlg Then
                        BtnEnter.Enabled = True
                    Else
                        BtnEnter.Enabled = False
                    End If

                    Return
                End If
            End If

            Me.TblSwkjrList.EndEdit()

            If _kousinFlg Then
                BtnEsc.Focus()

                '更新確認メッセージを表示
                dr = BRAMsgBox.Show(Me, "AZM037I")
                ' Yes closes only if UpdateSwkjr succeeds, and Cancel keeps the form open. Any
                ' other answer falls through and closes without saving.
                If (dr = System.Windows.Forms.DialogResult.Yes) Then
                    If Not UpdateSwkjr() Then
                        Return
                    End If
                ElseIf dr = System.Windows.Forms.DialogResult.Cancel Then
                    Return
                End If
            End If

            ' Both session attributes are removed only on the paths that go on to close the form.
            Common.BRASession.RemoveAttribute("NCJ.NCJ_IF_SnimtoGamenId")
            Common.BRASession.RemoveAttribute("NCJ.NCJ_IF_SelectedSwkjrJh")
            Me.Close()

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")

            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
        End Try

    End Sub
#End Region

#Region "取引区分の選択"
    ''' <summary>
    ''' This handler is bound to both SelectionChangeCommitted and Validated, so one user choice can
    ''' arrive twice; _Pre_CmbTrhkbr_Value drops the repeat. _CmbTrhkbrChangeFinished makes a call
    ''' that arrives while another is still running return early.
    ''' </summary>
    Private Sub CmbTrhkbr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbTrhkbr.SelectionChangeCommitted, CmbTrhkbr.Validated
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name

        Dim dr As DialogResult
        Dim ownsChangeGuard As Boolean = False
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")
            ' _Pre_CmbTrhkbr_Value is updated before the guard test, so a change arriving during a
            ' running call is recorded but not acted on.
            If _Pre_CmbTrhkbr_Value = CmbTrhkbr.SelectedIndex Then
                Return
            End If
            _Pre_CmbTrhkbr_Value = CmbTrhkbr.SelectedIndex
            If Not _CmbTrhkbrChangeFinished Then
                Return
            End If

            _CmbTrhkbrChangeFinished = False
            ownsChangeGuard = True


            If _kousinFlg Then
                dr = BRAMsgBox.Show(Me, "AZM037I")
                If (dr = System.Windows.Forms.DialogResult.Yes) Then
                    If Not UpdateSwkjr() Then
                        ' A failed save reverts the selection by toggling between index 0 and 1;
                        ' for example, a user who picked 1 is put back on 0. The previous value is
                        ' then updated so the reverted index is not treated as a new choice.
                        If CmbTrhkbr.SelectedIndex = 0 Then
                            CmbTrhkbr.SelectedIndex = 1
                        Else
                            CmbTrhkbr.SelectedIndex = 0
                        End If
                        _Pre_CmbTrhkbr_Value = CmbTrhkbr.SelectedIndex
                        Return
                    End If
                ElseIf dr = System.Windows.Forms.DialogResult.Cancel Then
                    ' Cancel reverts the selection in the same way as a failed save.
                    If CmbTrhkbr.SelectedIndex = 0 Then
                        CmbTrhkbr.SelectedIndex = 1
                    Else
                        CmbTrhkbr.SelectedIndex = 0
                    End If
                    _Pre_CmbTrhkbr_Value = CmbTrhkbr.SelectedIndex
                    Return
                End If

            End If

            ' After a successful save, a No answer or no pending changes, the selected row number
            ' is reset to 0 and the list is reloaded for the new selection.
            _selectRowNo = 0

            UpdateTblSwkjrList()

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")

            BRAExceptionHandler.Execute(Me, ex)

        Finally
            ' The call that set this resets it on every exit, including the early returns and
            ' exceptions, so a later change is not blocked.
            If ownsChangeGuard Then
                _CmbTrhkbrChangeFinished = True
            End If
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
        End Try

    End Sub
#End Region

#Region "データグリッドのセル移動時の処理"
    ''' <summary>
    ''' F7 is enabled only on the four debit and credit code and sub code cells, and F9 only on
    ''' TbcTkyMei. Entering a sub code cell stores its current value in _preHjKrCd or _preHjKsCd.
    ''' </summary>
    Private Sub TblSwkjrList_CellEnter(sender As Object, e As CellEventArgs) Handles TblSwkjrList.CellEnter
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

            If (e.CellName = "CmcKrktKmkCd" OrElse e.CellName = "CmcKsktKmkCd" OrElse e.CellName = "TbcKrktHjKmkCd" OrElse e.CellName = "TbcKsktHjKmkCd") Then
                BtnF7.Enabled = True
                If (e.CellName = "TbcKrktHjKmkCd") Then
                    ' The value is taken from the first selected row, not from e.RowIndex.
                    Me._preHjKrCd = ConverNullToEmpty(Me.TblSwkjrList.SelectedRows(0).Cells("TbcKrktHjKmkCd").Value)
                ElseIf (e.CellName = "TbcKsktHjKmkCd") Then
                    Me._preHjKsCd = ConverNullToEmpty(Me.TblSwkjrList.SelectedRows(0).Cells("TbcKsktHjKmkCd").Value)
                End If

            Else
                BtnF7.Enabled = False
            End If

            If (e.CellName = "TbcTkyMei") Then
                BtnF9.Enabled = True
            Else
                BtnF9.Enabled = False
            End If

            ' On the two account code cells and the two tax category cells, the dropdown button is
            ' shown for the current cell only while that cell is editable.
            If (e.CellName = "CmcKrktKmkCd" OrElse e.CellName = "CmcKsktKmkCd" OrElse e.CellName = "CmcKrktZKbn" OrElse e.CellName = "CmcKsktZKbn") Then

                'ドロップダウンコントロール。絵の表示について記述したもの
                If Not Me.TblSwkjrList.CurrentCell.ReadOnly Then
                    Me.TblSwkjrList.CurrentComboBoxCell().ShowDropDownButton = CellButtonVisibility.ShowForCurrentCell
                Else
                    Me.TblSwkjrList.CurrentComboBoxCell().ShowDropDownButton = CellButtonVisibility.NotShown
                End If
            End If

            ' The context menu is rebuilt on every cell entry, whatever the cell.
            ContextMenuStrip = Cylelix.BRA.Common.Player.BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
        End Try

    End Sub

#End Region

End Class
End Namespace
