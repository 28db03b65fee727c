' Handles two events of the TblSwkList MultiRow grid. When a cell is left, its edited value is
' normalized: a combo selection becomes an account code, summary text is trimmed, amounts are
' checked and formatted, and sub-account codes are padded and looked up. The two column totals are
' then rebuilt into TxtKrktKngk and TxtKsktKngk. Before a row is added, the mode, lock, row-count
' limit and two check methods decide whether to cancel, and the result goes into the
' "NCJ.IF_RowAdded" session flag. Both handlers do nothing while _isLoad is set.
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
Partial Public Class BB01Form

    Inherits BRABusinessBaseForm

#Region "変数"
    '新規登録開始行
    '勘定科目マスタリスト
#End Region

    ''=========================================
    ''TblSwkList_CellLeave
    ''=========================================
    Private Sub TblSwkList_CellLeave(sender As Object, e As CellEventArgs) Handles TblSwkList.CellLeave

        ' Each handler uses its own name as the log key, so the start and end entries pair up even
        ' on early returns.
        Dim currentMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Pads sub-account codes on the left to three characters, so "5" becomes "005" before the
        ' lookup.
        Dim zeroNumber As Char = "0"
        Try
            _logger.WriteInfoLog(currentMethod, "METHOD_START", Nothing, Nothing)

            If _isLoad = True Then
                Return
            End If

            ' A _lockMode of 0 means cell edits are not processed at all: no normalization and no
            ' total refresh.
            If _lockMode = 0 Then
                Return
            End If

            ' Leave processing runs in three cases: in mode 0 for rows at or after
            ' _torokukaishiGyo, in mode 1 when the row's Fti_jh_kbn is neither 2 nor 4, and in
            ' mode 1 when it is Nothing. The last case is tested separately from the negated
            ' comparisons. SelectedRows(0) requires a selected row; without one, the exception
            ' goes to the Catch below.
            If (CmbModeHenshu.SelectedIndex = 0 AndAlso Me.TblSwkList.SelectedRows(0).Index >= _torokukaishiGyo) _
                OrElse (CmbModeHenshu.SelectedIndex = 1 _
                        AndAlso Not CType(Me.TblSwkList.SelectedRows(0).Tag, MultiRowTagInfoSwk).Swk.Fti_jh_kbn = 2 _
                        AndAlso Not CType(Me.TblSwkList.SelectedRows(0).Tag, MultiRowTagInfoSwk).Swk.Fti_jh_kbn = 4) _
                OrElse (CmbModeHenshu.SelectedIndex = 1 AndAlso CType(CType(Me.TblSwkList.SelectedRows(0).Tag, MultiRowTagInfoSwk).Swk.Fti_jh_kbn, Integer?) Is Nothing) Then

                ' Commits any pending edit before the cell values below are read and overwritten.
                Me.TblSwkList.EndEdit()

                If e.CellName = "CmcKrktKmkCd" OrElse e.CellName = "CmcKsktKmkCd" OrElse e.CellName = "TbcKsktHjKmkCd" OrElse e.CellName = "TbcKrktHjKmkCd" Then
                    Me.BtnF7.Enabled = False
                End If

                If e.CellName = "CmcKrktKmkCd" Then
                    ' The displayed text's position in Items is used directly as an index into
                    ' _knjkmkMstList. The combo items and that list must therefore stay in the
                    ' same order. Text that is not in Items leaves the cell unchanged.
                    Dim spCell As ComboBoxCell = TryCast(Me.TblSwkList.SelectedRows(0).Cells("CmcKrktKmkCd"), ComboBoxCell)
                    If spCell.EditedFormattedValue IsNot Nothing Then
                        Dim selectedIndex As Integer = -1
                        selectedIndex = spCell.Items.IndexOf(spCell.EditedFormattedValue)
                        If selectedIndex <> -1 Then
                            Dim kmkMst As KnjkmkMst = _knjkmkMstList(selectedIndex)
                            Me.TblSwkList.SelectedRows(0).Cells("CmcKrktKmkCd").Value = kmkMst.KjkmkCd
                        End If
                    End If
                End If

                If e.CellName = "CmcKsktKmkCd" Then
                    Dim spCell As ComboBoxCell = TryCast(Me.TblSwkList.SelectedRows(0).Cells("CmcKsktKmkCd"), ComboBoxCell)
                    If spCell.EditedFormattedValue IsNot Nothing Then
                        Dim selectedIndex As Integer = -1
                        selectedIndex = spCell.Items.IndexOf(spCell.EditedFormattedValue)
                        If selectedIndex <> -1 Then
                            Dim kmkMst As KnjkmkMst = _knjkmkMstList(selectedIndex)
                            Me.TblSwkList.SelectedRows(0).Cells("CmcKsktKmkCd").Value = kmkMst.KjkmkCd
                        End If
                    End If
                End If

                If e.CellName = "TbcTkyMei" Then
                    BtnF8.Enabled = False
                    BtnF9.Enabled = False
                    ' Null becomes empty and is then trimmed, so the summary cell never keeps
                    ' surrounding spaces.
                    Me.TblSwkList.CurrentRow.Cells("TbcTkyMei").Value = NXStringUtil.Trim(Me.ConverNullToEmpty(Me.TblSwkList.CurrentRow.Cells("TbcTkyMei").EditedFormattedValue))

                ElseIf e.CellName = "TbcKrktMoney" Then
                    ' Non-numeric or negative input clears the cell. A negative value also blanks
                    ' strMoney, so both cases fall to the Else branch and only remove the old
                    ' amount.
                    Dim strMoney As String = CStr(Me.TblSwkList.CurrentRow.Cells("TbcKrktMoney").EditedFormattedValue)
                    If Not IsNumeric(strMoney) Then
                        Me.TblSwkList.CurrentRow.Cells("TbcKrktMoney").Value = ""
                    ElseIf CLng(strMoney) < 0 Then
                        Me.TblSwkList.CurrentRow.Cells("TbcKrktMoney").Value = ""
                        strMoney = ""
                    End If
                    If Not "".Equals(strMoney) AndAlso IsNumeric(strMoney) Then
                        ' Swaps the old amount for the new one in the running total. For example,
                        ' a total of 1000 with _preKngk 300 and new input 500 gives 1000 - 300 +
                        ' 500 = 1200.
                        _krktKngkGk = _krktKngkGk - _preKngk + CDec(strMoney)
                        Me.TblSwkList.CurrentRow.Cells("TbcKrktMoney").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", CDec(Me.TblSwkList.CurrentRow.Cells("TbcKrktMoney").EditedFormattedValue))
                    Else
                        _krktKngkGk = _krktKngkGk - _preKngk
                    End If
                    ' After a change on either side, the two running totals are forced equal.
                    _ksktKngkGk = _krktKngkGk
                    ' Further processing for the row is passed to TbcKrktKngk_Leave with the
                    ' event's row index.
                    Call TbcKrktKngk_Leave(e.RowIndex)

                ElseIf e.CellName = "TbcKsktMoney" Then
                    ' Mirrors the TbcKrktMoney branch for the other amount column, with the
                    ' running totals in the opposite roles.
                    Dim strMoney As String = CStr(Me.TblSwkList.CurrentRow.Cells("TbcKsktMoney").EditedFormattedValue)
                    If Not IsNumeric(strMoney) Then
                        Me.TblSwkList.CurrentRow.Cells("TbcKsktMoney").Value = ""
                    ElseIf CLng(strMoney) < 0 Then
                        Me.TblSwkList.CurrentRow.Cells("TbcKsktMoney").Value = ""
                        strMoney = ""
                    End If
                    If Not "".Equals(strMoney) AndAlso IsNumeric(strMoney) Then
                        _ksktKngkGk = _ksktKngkGk - _preKngk + CDec(strMoney)
                        Me.TblSwkList.CurrentRow.Cells("TbcKsktMoney").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", CDec(Me.TblSwkList.CurrentRow.Cells("TbcKsktMoney").EditedFormattedValue))
                    Else
                        _ksktKngkGk = _ksktKngkGk - _preKngk
                    End If
                    _krktKngkGk = _ksktKngkGk
                    Call TbcKsktKngk_Leave(e.RowIndex)

                ElseIf e.CellName = "TbcKsktHjKmkCd" Then
                    ' A non-blank code is padded and searched in _knjkmkList together with the
                    ' row's CmcKsktKmkCd. Using And, not AndAlso, both comparisons are always
                    ' evaluated. If nothing matches, the cell is cleared and the name cell keeps
                    ' its old text.
                    If Not "".Equals(NXStringUtil.Trim(Me.ConverNullToEmpty(Me.TblSwkList.CurrentRow.Cells("TbcKsktHjKmkCd").Value))) Then
                        Dim kmkCode As String = NXStringUtil.Trim(Me.ConverNullToEmpty(Me.TblSwkList.CurrentRow.Cells("CmcKsktKmkCd").Value))
                        Dim hjkmkCd As String = NXStringUtil.Trim(Me.ConverNullToEmpty(Me.TblSwkList.CurrentRow.Cells("TbcKsktHjKmkCd").Value)).PadLeft(3, zeroNumber)
                        Dim hjkmList As List(Of T002_knjkmk) = (From e1 In _knjkmkList Where e1.Kmk_cd = kmkCode And e1.Hjkm_cd = hjkmkCd).ToList()
                        If hjkmList.Count = 0 Then
                            Me.TblSwkList.CurrentRow.Cells("TbcKsktHjKmkCd").Value = ""
                        Else
                            Me.TblSwkList.CurrentRow.Cells("TbcKsktHjKmkCd").Value = hjkmkCd
                            Me.TblSwkList.CurrentRow.Cells("LbcKsktHjKmkMei").Value = hjkmList(0).Kmk_mei
                            ' The tax class and the number update are redone only when the padded
                            ' code differs from _preHjKsCd. Re-entering the same code, for example
                            ' "5" when "005" was stored, triggers neither.
                            If Not _preHjKsCd.Equals(hjkmkCd) Then
                                SetKsktZeiKbn(Me.TblSwkList.CurrentRow.Index)
                                CellUpdateDenpyoNo()
                            End If
                        End If
                    Else
                        ' A blank Value cell gets the trimmed edited text instead.
                        Me.TblSwkList.CurrentRow.Cells("TbcKsktHjKmkCd").Value = NXStringUtil.Trim(Me.ConverNullToEmpty(Me.TblSwkList.CurrentRow.Cells("TbcKsktHjKmkCd").EditedFormattedValue))
                    End If
                ElseIf e.CellName = "TbcKrktHjKmkCd" Then
                    ' Same lookup as the TbcKsktHjKmkCd branch, using CmcKrktKmkCd, _preHjKrCd and
                    ' SetKrktZeiKbn.
                    If Not "".Equals(NXStringUtil.Trim(Me.ConverNullToEmpty(Me.TblSwkList.CurrentRow.Cells("TbcKrktHjKmkCd").Value))) Then
                        Dim kmkCode As String = NXStringUtil.Trim(Me.ConverNullToEmpty(Me.TblSwkList.CurrentRow.Cells("CmcKrktKmkCd").Value))
                        Dim hjkmkCd As String = NXStringUtil.Trim(Me.ConverNullToEmpty(Me.TblSwkList.CurrentRow.Cells("TbcKrktHjKmkCd").Value)).PadLeft(3, zeroNumber)
                        Dim hjkmList As List(Of T002_knjkmk) = (From e1 As T002_knjkmk In _knjkmkList Where e1.Kmk_cd = kmkCode And e1.Hjkm_cd = hjkmkCd).ToList()
                        If hjkmList.Count = 0 Then
                            Me.TblSwkList.CurrentRow.Cells("TbcKrktHjKmkCd").Value = ""
                        Else
                            Me.TblSwkList.CurrentRow.Cells("TbcKrktHjKmkCd").Value = hjkmkCd
                            Me.TblSwkList.CurrentRow.Cells("LbcKrktHjKmkMei").Value = hjkmList(0).Kmk_mei
                            If Not _preHjKrCd.Equals(hjkmkCd) Then
                                SetKrktZeiKbn(Me.TblSwkList.CurrentRow.Index)
                                CellUpdateDenpyoNo()
                            End If
                        End If
                    Else
                        Me.TblSwkList.CurrentRow.Cells("TbcKrktHjKmkCd").Value = NXStringUtil.Trim(Me.ConverNullToEmpty(Me.TblSwkList.CurrentRow.Cells("TbcKrktHjKmkCd").EditedFormattedValue))
                    End If
                End If
                ' Both totals are rebuilt from scratch over the rows from _torokukaishiGyo to the
                ' end, rather than taken from the running totals above. Blank or Nothing amounts
                ' count as 0.
                Dim krktMonKeiGk As Long = 0
                Dim ksktMonKeiGk As Long = 0
                For i As Integer = _torokukaishiGyo To TblSwkList.RowCount - 1
                    Dim strMoney As String = CStr(TblSwkList.GetValue(i, "TbcKrktMoney"))
                    If "".Equals(strMoney) OrElse strMoney Is Nothing Then
                        strMoney = "0"
                    End If
                    krktMonKeiGk = krktMonKeiGk + CLng(strMoney)

                    strMoney = CStr(TblSwkList.GetValue(i, "TbcKsktMoney"))
                    If "".Equals(strMoney) OrElse strMoney Is Nothing Then
                        strMoney = "0"
                    End If
                    ksktMonKeiGk = ksktMonKeiGk + CLng(strMoney)
                Next
                ' With the "#,#" custom format, a total of 0 shows as an empty string rather than
                ' "0".
                Me.TxtKrktKngk.Text = krktMonKeiGk.ToString("#,#")
                Me.TxtKsktKngk.Text = ksktMonKeiGk.ToString("#,#")
            End If
        Catch ex As Exception
            ' Any failure in the handler is logged with code ZZM499E and passed to the shared
            ' exception handler. The Finally block logs the end even after the early Returns.
            _logger.WriteErrorLog(currentMethod, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(currentMethod, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Acts as a gate before a row is added: setting e.Cancel stops the grid from adding the row.
    ''' </summary>
    Private Sub TblSwkList_RowsAdding(sender As Object, e As RowsAddingEventArgs) Handles TblSwkList.RowsAdding
        Dim currentMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(currentMethod, "METHOD_START", Nothing, Nothing)
            ' The flag is reset first, so every exit except the full success path leaves it False.
            ' This includes the load-time return, which lets the row be added.
            BRASession.SetAttribute("NCJ.IF_RowAdded", False)

            If _isLoad = True Then
                Return
            End If

            ' Rows are added only in mode 0 while _lockMode is non-zero. Every other mode or lock
            ' state cancels.
            If Me.CmbModeHenshu.SelectedIndex = 0 AndAlso _lockMode <> 0 Then

                ' The prospective count is the sum of the two header counters and the rows already
                ' added. For example, 10 + 2 + 3 = 15 is rejected only if it exceeds
                ' NCJ_MAX_SWK_COUNT; equal is allowed.
                Dim dnpySibanNo = CInt(_khnjhTbl.Dnpysiban_no) + CInt(_khnjhTbl.Dnpysiban_jnd_no) + _newRowCount
                If dnpySibanNo > NCJConst.NCJ_MAX_SWK_COUNT Then
                    e.Cancel = True
                    Exit Sub
                End If

                Dim ret As Boolean
                ' Both checks receive the current row as both start and end index, so only that
                ' row is validated. The second check runs only if the first passes.
                ret = CheckOnBtnTorokuSakujoKyotsu(TblSwkList.CurrentRow.Index, TblSwkList.CurrentRow.Index)
                If ret = False Then
                    e.Cancel = True
                    Exit Sub
                End If

                ret = CheckOnBtnTorokuSakujoToroku(TblSwkList.CurrentRow.Index, TblSwkList.CurrentRow.Index)
                If ret = False Then
                    e.Cancel = True
                    Exit Sub
                End If

                ' Reached only after the limit and both checks pass, so code reading the flag can
                ' tell whether this handler approved the addition.
                BRASession.SetAttribute("NCJ.IF_RowAdded", True)
            Else
                e.Cancel = True
            End If

        Catch ex As Exception
            ' Logged under the same ZZM499E code as in the cell-leave handler.
            _logger.WriteErrorLog(currentMethod, ex, "ZZM499E", Nothing)

            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(currentMethod, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#Region "変数"
#End Region

End Class

End Namespace
