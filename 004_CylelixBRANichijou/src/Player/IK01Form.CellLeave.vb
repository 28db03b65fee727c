' When a cell of TblSwkjrList loses focus, this commits the pending edit and normalizes the value
' of the cell that was left. For the account combo cells, the shown text becomes the matching
' account code from _knjkmkMstList. For the sub-account text cells, the text is padded and checked
' against _knjkmkTbl under the account chosen in the same row, then either kept with its name or
' cleared. When the tax settings in _khnjhTbl allow it, a newly entered sub-account also selects
' its tax category in the row.
Imports System.Reflection
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.UserContorl
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports Hitachi.Cocktail.NXpand.Util
Imports GrapeCity.Win.MultiRow

Namespace Player
Partial Public Class IK01Form
    Inherits BRABaseForm

#Region "Field"

#End Region

#Region "EventHandler"

    ''' <summary>
    ''' セルを離れたときの処理
    ''' </summary>
    Private Sub TblSwkjrList_CellLeave(sender As Object, e As CellEventArgs) Handles TblSwkjrList.CellLeave
        ' The method name tags the start, end and error log entries.
        Dim methodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' With no selected row there is nothing to normalize, and the Finally block still logs
            ' the end.
            If (Me.TblSwkjrList.SelectedRows.Count < 1) Then
                Return
            End If

            ' Commits the editor so that the values read below match what the user typed.
            Me.TblSwkjrList.EndEdit()
            If (e.CellName = "CmcKrktKmkCd" OrElse e.CellName = "CmcKsktKmkCd" _
                OrElse e.CellName = "TbcKrktHjKmkCd" OrElse e.CellName = "TbcKsktHjKmkCd") Then
                ' Leaving any account or sub-account cell disables F7.
                BtnF7.Enabled = False

            End If

            If e.CellName = "TbcTkyMei" Then
                ' Leaving TbcTkyMei disables F9.
                BtnF9.Enabled = False
            End If

            If (e.CellName = "CmcKrktKmkCd") Then
                '借方勘定科目(コンボボックス)の処理
                Dim lCmc = TryCast(Me.TblSwkjrList.SelectedRows(0).Cells("CmcKrktKmkCd"), ComboBoxCell)
                If lCmc.EditedFormattedValue Is Nothing Then
                    Return
                Else
                    Dim lCmcIndex As Integer = -1
                    ' Finds the typed text among the combo items and uses the same position in
                    ' _knjkmkMstList, so both lists must keep the same order. For example, text at
                    ' item 2 takes the code of the third master entry.
                    lCmcIndex = lCmc.Items.IndexOf(lCmc.EditedFormattedValue)
                    ' Text that matches no item leaves the cell's Value unchanged.
                    If lCmcIndex <> -1 Then
                        Dim lCmcMst = Me._knjkmkMstList(lCmcIndex)
                        Me.TblSwkjrList.SelectedRows(0).Cells("CmcKrktKmkCd").Value = lCmcMst.KjkmkCd
                    End If
                    Return
                End If

            ElseIf (e.CellName = "CmcKsktKmkCd") Then
                '貸方勘定科目(コンボボックス)の処理
                Dim lCmc = TryCast(Me.TblSwkjrList.SelectedRows(0).Cells("CmcKsktKmkCd"), ComboBoxCell)
                If lCmc.EditedFormattedValue Is Nothing Then
                    Return
                Else
                    Dim lCmcIndex As Integer = -1
                    ' Uses the same index mapping as the debit combo, here for the credit account.
                    lCmcIndex = lCmc.Items.IndexOf(lCmc.EditedFormattedValue)
                    If lCmcIndex <> -1 Then
                        Dim lCmcMst = Me._knjkmkMstList(lCmcIndex)
                        Me.TblSwkjrList.SelectedRows(0).Cells("CmcKsktKmkCd").Value = lCmcMst.KjkmkCd
                    End If
                    Return
                End If

            ElseIf (e.CellName = "TbcKrktHjKmkCd") Then
                ' Reads the typed sub-account text, treating null as empty and trimming it.
                Dim txtVal As String = NXStringUtil.Trim(ConverNullToEmpty(Me.TblSwkjrList.CurrentRow.Cells("TbcKrktHjKmkCd").EditedFormattedValue))
                ' The cell is cleared first, so a code that is blank or not found under the chosen
                ' account is discarded, not kept. The name label is cleared with it.
                Me.TblSwkjrList.CurrentRow.Cells("TbcKrktHjKmkCd").Value = ""
                Me.TblSwkjrList.CurrentRow.Cells("LbcKrktHjKmkMei").Value = ""
                If Not String.IsNullOrEmpty(txtVal) Then
                    ' Codes are three characters, so "5" becomes "005". Longer input is kept whole
                    ' because PadLeft never truncates.
                    txtVal = txtVal.PadLeft(3, "0"c)
                    Dim kmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(Me.TblSwkjrList.CurrentRow.Cells("CmcKrktKmkCd").Value))
                    ' Matches on both the row's debit account code and the padded sub-account, so
                    ' the same sub-code under a different account is rejected.
                    Dim lResult As List(Of T002_knjkmk) = _knjkmkTbl.Where(Function(item) item.Kjkmk_cd = kmkCd AndAlso item.Hj_kmk_cd = txtVal).ToList()
                    If lResult.Count > 0 Then
                        Me.TblSwkjrList.CurrentRow.Cells("TbcKrktHjKmkCd").Value = txtVal
                        Me.TblSwkjrList.CurrentRow.Cells("LbcKrktHjKmkMei").Value = lResult(0).Kmk_mei
                        ' The tax category is set when the flag is on and the kbn is 1, or when
                        ' the kbn is 2 and the matched sub-account's Knikz_flg is set.
                        If _khnjhTbl.Tndshhiz_flg = True AndAlso (_khnjhTbl.Tndshhiz_kbn = 1 OrElse (_khnjhTbl.Tndshhiz_kbn = 2 AndAlso lResult(0).Knikz_flg = True)) Then

                            ' When the code equals _preHjKrCd, the tax category the row already
                            ' has is left as it is.
                            If Not _preHjKrCd.Equals(txtVal) Then
                                ' Selects the tax category item whose IDNumber equals the matched
                                ' sub-account's Zeikbn_cd.
                                Me.TblSwkjrList.CurrentRow.ComboBoxCell("CmcKrktZKbn").SelectComboItem(Function(item As DisplayItem(Of ZeikubunCode)) item.Value?.IDNumber = lResult(0).Zeikbn_cd)
                            End If
                        End If
                    End If
                End If

            ElseIf (e.CellName = "TbcKsktHjKmkCd") Then
                ' The credit side mirrors the debit branch, using CmcKsktKmkCd, LbcKsktHjKmkMei,
                ' _preHjKsCd and CmcKsktZKbn.
                Dim txtVal As String = NXStringUtil.Trim(ConverNullToEmpty(Me.TblSwkjrList.CurrentRow.Cells("TbcKsktHjKmkCd").EditedFormattedValue))
                Me.TblSwkjrList.CurrentRow.Cells("TbcKsktHjKmkCd").Value = ""
                Me.TblSwkjrList.CurrentRow.Cells("LbcKsktHjKmkMei").Value = ""
                If Not String.IsNullOrEmpty(txtVal) Then
                    txtVal = txtVal.PadLeft(3, "0"c)
                    Dim kmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(Me.TblSwkjrList.CurrentRow.Cells("CmcKsktKmkCd").Value))
                    Dim lResult As List(Of T002_knjkmk) = _knjkmkTbl.Where(Function(item) item.Kjkmk_cd = kmkCd AndAlso item.Hj_kmk_cd = txtVal).ToList()
                    If lResult.Count > 0 Then
                        Me.TblSwkjrList.CurrentRow.Cells("TbcKsktHjKmkCd").Value = txtVal
                        Me.TblSwkjrList.CurrentRow.Cells("LbcKsktHjKmkMei").Value = lResult(0).Kmk_mei
                        If _khnjhTbl.Tndshhiz_flg = True AndAlso (_khnjhTbl.Tndshhiz_kbn = 1 OrElse (_khnjhTbl.Tndshhiz_kbn = 2 AndAlso lResult(0).Knikz_flg = True)) Then

                            If Not _preHjKsCd.Equals(txtVal) Then
                                Me.TblSwkjrList.CurrentRow.ComboBoxCell("CmcKsktZKbn").SelectComboItem(Function(item As DisplayItem(Of ZeikubunCode)) item.Value?.IDNumber = lResult(0).Zeikbn_cd)
                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ' Any exception is logged under ZZM499E and handed to BRAExceptionHandler.Execute with
            ' this form.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' Runs on every exit, including the early Returns, so each start entry gets a matching
            ' end entry.
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

End Class
End Namespace
