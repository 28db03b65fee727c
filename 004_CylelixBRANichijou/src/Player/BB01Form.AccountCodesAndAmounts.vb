' Keeps the Krkt and Kskt code cells of each TblSwkList row in step with their name, sub-account
' and tax cells after an edit, and copies the amount from one side to the other when an amount
' cell is left. Each code handler reads the typed text and looks it up in two ways. It first tries
' the text's position among the code combo's items, then an entry in _knjkmkList whose zero-padded
' Kmk_kbn matches. It then fills or clears the dependent cells and moves focus. Both code handlers
' share the form fields _needClear, _isLoad and _keyWordSeted, and both call CellUpdateDenpyoNo
' before the focus step.
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Classes
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Util
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Commands
Imports Cylelix.BRA.Nichijou.Common
Imports System.Text.RegularExpressions
Imports System.Reflection

Namespace Player
Partial Public Class BB01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm


    ''INBRAL-5716 2020.09.18 Start
    Private Sub CmcKrktCd_CellEditedFormattedValueChanged(ByVal rowIndex As Integer)
        ' Handles a change to the Krkt code cell of one row. The edited text decides how the code
        ' is resolved. The committed Value read afterwards decides whether the sub-account cell
        ' opens and whether SetKrktZeiKbn runs.
        Dim MethodNm As String = MethodInfo.GetCurrentMethod.Name
        Dim index As Int32 = -1
        Dim date1 As DateTime = New DateTime()
        Dim regex1 As Regex = New Regex("^[\uFF61-\uFF9F].*")
        Dim regex2 As Regex = New Regex("^[A-Za-z0-9]+$")
        Dim keyWordKmkDialog As KeyWordKmkDialogForm = New KeyWordKmkDialogForm()
        Dim Nextfocus As New BB01CustomNext(Keys.Enter)
        Try
            _logger.WriteInfoLog(MethodNm, "METHOD_START", Nothing, Nothing)
            '' INBRAL-5603 2020.06.02 Start
            _needClear = True
            ' EditedFormattedValue is the text still in the editor, which can differ from the
            ' committed Value read further down.
            Dim strKrktKmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.Rows(rowIndex).Cells("CmcKrktKmkCd").EditedFormattedValue))

            ' While _isLoad is set the stored tax selection is kept. Otherwise every edit resets
            ' it to the first combo item before the code is resolved.
            If Not _isLoad Then
                TblSwkList.Rows(rowIndex).ComboBoxCell("CmcKrktZeiKbn").SelectComboItem(0)
            End If

            ' Both dependent cells start locked. Only a committed code whose entry has
            ' Hj_kmk_umu_kbn = 1 unlocks the sub-account cell below, and the tax cell stays locked
            ' in this method.
            TblSwkList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").ReadOnly = True
            TblSwkList.Rows(rowIndex).Cells("CmcKrktZeiKbn").ReadOnly = True

            '' INBRAL-5603 2020.06.02 End

            If (regex1.IsMatch(strKrktKmkCd) OrElse (regex2.IsMatch(strKrktKmkCd) AndAlso Not IsNumeric(strKrktKmkCd))) Then
                ' Text that starts with a character in U+FF61–U+FF9F, or letters-and-digits text
                ' that is not numeric (e.g. "abc" or "A1", but not "123"), is not resolved here.
                ' The deferred call runs after the current event. Because the sub-account cell was
                ' just locked, it reopens the editor only if that cell is unlocked before then.
                Me.BeginInvoke(Sub()
                                   If Not TblSwkList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").ReadOnly Then
                                       TblSwkList.BeginEdit(False)
                                   End If
                               End Sub)
                Exit Sub
            End If

            Dim ComboxKbn As GrapeCity.Win.MultiRow.ComboBoxCell = TryCast(TblSwkList.Rows(rowIndex).Cells("CmcKrktKmkCd"), GrapeCity.Win.MultiRow.ComboBoxCell)
            If "".Equals(strKrktKmkCd) Then
                index = -1
            Else
                ' IndexOf compares the edited text with the combo's item objects. The position
                ' found is reused as an index into _knjkmkMstList, so that list must hold the same
                ' entries in the same order as the items.
                index = ComboxKbn.Items.IndexOf(ComboxKbn.EditedFormattedValue)
            End If
            If (index <> -1) Then
                ' Fills the code, its name and its sub-account code and name from a single master
                ' entry.
                Dim tmp1 = _knjkmkMstList(index)
                TblSwkList.Rows(rowIndex).Cells("CmcKrktKmkCd").Value = tmp1.KjkmkCd
                TblSwkList.Rows(rowIndex).Cells("LbcKrktKmkMei").Value = tmp1.KjkmkMei
                TblSwkList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").Value = tmp1.HjkmkCd
                TblSwkList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = tmp1.HjkmkMei
            Else
                ' Kmk_kbn is trimmed and left-padded with zeros to three characters before
                ' comparing. An entry "5" becomes "005", which matches typed "005" but not "5".
                ' Typed text shorter than three characters therefore never matches here.
                Dim t2002knjkmkList As List(Of T002_knjkmk) = _knjkmkList.Where(Function(s) (s.Kmk_kbn.Trim.PadLeft(3, "0"c)) = strKrktKmkCd).ToList()
                ' No entry matches. Editing is ended so the cleared values commit, all four cells
                ' and the tax selection are reset, and the editor reopens for another try.
                If t2002knjkmkList.Count = 0 Then
                    TblSwkList.EndEdit()
                    TblSwkList.Rows(rowIndex).Cells("CmcKrktKmkCd").Value = ""
                    TblSwkList.Rows(rowIndex).Cells("LbcKrktKmkMei").Value = ""
                    TblSwkList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").Value = ""
                    TblSwkList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = ""
                    TblSwkList.Rows(rowIndex).ComboBoxCell("CmcKrktZeiKbn").SelectComboItem(0)
                    TblSwkList.BeginEdit(False)
                    Exit Sub
                Else
                    ' Exactly three characters with a match: the code and the first match's
                    ' Kmk_mei are written. Sub-account and tax are reset unless _keyWordSeted is
                    ' set, in which case those cells are left as they are.
                    If strKrktKmkCd.Length = 3 Then
                        TblSwkList.EndEdit()
                        TblSwkList.Rows(rowIndex).Cells("CmcKrktKmkCd").Value = strKrktKmkCd
                        TblSwkList.Rows(rowIndex).Cells("LbcKrktKmkMei").Value = t2002knjkmkList(0).Kmk_mei
                        If Not _keyWordSeted Then '' INBRAL-5603 2020.06.02
                            TblSwkList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").Value = ""
                            TblSwkList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = ""
                            TblSwkList.Rows(rowIndex).ComboBoxCell("CmcKrktZeiKbn").SelectComboItem(0)
                        End If
                        _needClear = False '' INBRAL-5603 2020.06.02
                    Else
                        '' INBRAL-5603 2020.06.02 Start
                        If _needClear Then
                            TblSwkList.Rows(rowIndex).Cells("LbcKrktKmkMei").Value = ""
                            TblSwkList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").Value = ""
                            TblSwkList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = ""
                            TblSwkList.Rows(rowIndex).ComboBoxCell("CmcKrktZeiKbn").SelectComboItem(0)
                            TblSwkList.BeginEdit(False)
                            Exit Sub
                        End If
                        '' INBRAL-5603 2020.06.02 End
                        TblSwkList.BeginEdit(False)
                    End If
                End If
            End If

            ' Rereads the committed Value, which the branches above may have replaced, e.g. with
            ' tmp1.KjkmkCd after a combo match.
            strKrktKmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.Rows(rowIndex).Cells("CmcKrktKmkCd").Value))
            If Not "".Equals(strKrktKmkCd) Then
                ' Uses the same three-digit padding. It takes element 0, so at least one entry
                ' must match the committed code or an exception is thrown.
                Dim kmk = _knjkmkList.Where(Function(s) (s.Kmk_kbn.Trim.PadLeft(3, "0"c)) = strKrktKmkCd).ToList()(0)
                ' If focus already sits on the newly unlocked sub-account cell, its editor is
                ' opened at once.
                If kmk.Hj_kmk_umu_kbn = 1 Then
                    TblSwkList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").ReadOnly = False
                    If TblSwkList.CurrentCell IsNot Nothing AndAlso TblSwkList.CurrentCell.Name = "TbcKrktHjKmkCd" Then
                        TblSwkList.BeginEdit(False)
                    End If
                End If
                ' Runs for any non-empty committed code, whether or not the sub-account cell was
                ' unlocked.
                SetKrktZeiKbn(rowIndex)  '' INBRAL-5603 2020.06.02
            End If
            ' Runs on every path that gets this far, including an empty code.
            CellUpdateDenpyoNo()

            ' Focus moves on through BB01CustomNext, built with Keys.Enter, when a three-character
            ' code was not found among the combo items. After a combo match it moves on only if
            ' the current editor is a combo box whose list is closed and the code is three
            ' characters or empty. An open drop-down therefore keeps focus.
            If strKrktKmkCd.Length = 3 AndAlso index = -1 Then
                Nextfocus.Execute(TblSwkList)
                TblSwkList.BeginEdit(False)
            ElseIf index <> -1 AndAlso getCurrentMultiRow.EditingControl IsNot Nothing Then
                Dim comboEditingControl As GrapeCity.Win.MultiRow.ComboBoxEditingControl = TryCast(getCurrentMultiRow.EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
                If comboEditingControl Is Nothing Then
                    Exit Sub
                End If
                If strKrktKmkCd.Length = 3 OrElse "".Equals(strKrktKmkCd) Then
                    If Not comboEditingControl.DroppedDown Then
                        Nextfocus.Execute(TblSwkList)
                        TblSwkList.BeginEdit(False)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Rethrown unchanged, and the Finally block still writes the end log.
            Throw
        Finally
            _logger.WriteInfoLog(MethodNm, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps as the Krkt handler, applied to the Kskt code, name, sub-account and
    ''' tax cells and ending with SetKsktZeiKbn. Keeping the two handlers identical keeps both sides
    ''' of a row behaving alike.
    ''' </summary>
    Private Sub CmcKsktCd_CellEditedFormattedValueChanged(ByVal rowIndex As Integer)
        Dim MethodNm As String = MethodInfo.GetCurrentMethod.Name
        Dim index As Int32 = -1
        Dim date1 As DateTime = New DateTime()
        Dim regex1 As Regex = New Regex("^[\uFF61-\uFF9F].*")
        Dim regex2 As Regex = New Regex("^[A-Za-z0-9]+$")
        Dim keyWordKmkDialog As KeyWordKmkDialogForm = New KeyWordKmkDialogForm()
        Dim Nextfocus As New BB01CustomNext(Keys.Enter)
        Try
            _logger.WriteInfoLog(MethodNm, "METHOD_START", Nothing, Nothing)
            '' INBRAL-5603 2020.06.02 Start
            _needClear = True
            Dim strKsktKmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.Rows(rowIndex).Cells("CmcKsktKmkCd").EditedFormattedValue))
            If Not _isLoad Then
                TblSwkList.Rows(rowIndex).ComboBoxCell("CmcKsktZeiKbn").SelectComboItem(0)
            End If

            TblSwkList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").ReadOnly = True
            TblSwkList.Rows(rowIndex).Cells("CmcKsktZeiKbn").ReadOnly = True
            '' INBRAL-5603 2020.06.02 End

            If (regex1.IsMatch(strKsktKmkCd) OrElse (regex2.IsMatch(strKsktKmkCd) AndAlso Not IsNumeric(strKsktKmkCd))) Then
                Me.BeginInvoke(Sub()
                                   If Not TblSwkList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").ReadOnly Then
                                       TblSwkList.BeginEdit(False)
                                   End If
                               End Sub)
                Exit Sub
            End If

            Dim ComboxKbn As GrapeCity.Win.MultiRow.ComboBoxCell = TryCast(TblSwkList.Rows(rowIndex).Cells("CmcKsktKmkCd"), GrapeCity.Win.MultiRow.ComboBoxCell)
            If "".Equals(strKsktKmkCd) Then
                index = -1
            Else
                ' The position is reused in _knjkmkMstList, shared with the Krkt combo, so both
                ' combos are assumed to list the entries in that list's order.
                index = ComboxKbn.Items.IndexOf(ComboxKbn.EditedFormattedValue)
            End If
            If (index <> -1) Then
                Dim tmp1 = _knjkmkMstList(index)
                TblSwkList.Rows(rowIndex).Cells("CmcKsktKmkCd").Value = tmp1.KjkmkCd
                TblSwkList.Rows(rowIndex).Cells("LbcKsktKmkMei").Value = tmp1.KjkmkMei
                TblSwkList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").Value = tmp1.HjkmkCd
                TblSwkList.Rows(rowIndex).Cells("LbcKsktHjKmkMei").Value = tmp1.HjkmkMei
            Else
                ' A typed "005" matches an entry whose Kmk_kbn is "5" after padding.
                Dim t2002knjkmkList As List(Of T002_knjkmk) = _knjkmkList.Where(Function(s) (s.Kmk_kbn.Trim.PadLeft(3, "0"c)) = strKsktKmkCd).ToList()
                If t2002knjkmkList.Count = 0 Then
                    TblSwkList.EndEdit()
                    TblSwkList.Rows(rowIndex).Cells("CmcKsktKmkCd").Value = ""
                    TblSwkList.Rows(rowIndex).Cells("LbcKsktKmkMei").Value = ""
                    TblSwkList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").Value = ""
                    TblSwkList.Rows(rowIndex).Cells("LbcKsktHjKmkMei").Value = ""
                    TblSwkList.Rows(rowIndex).ComboBoxCell("CmcKsktZeiKbn").SelectComboItem(0)
                    TblSwkList.BeginEdit(False)
                    Exit Sub
                Else
                    If strKsktKmkCd.Length = 3 Then
                        TblSwkList.EndEdit()
                        TblSwkList.Rows(rowIndex).Cells("CmcKsktKmkCd").Value = strKsktKmkCd
                        TblSwkList.Rows(rowIndex).Cells("LbcKsktKmkMei").Value = t2002knjkmkList(0).Kmk_mei
                        If Not _keyWordSeted Then '' INBRAL-5603 2020.06.02
                            TblSwkList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").Value = ""
                            TblSwkList.Rows(rowIndex).Cells("LbcKsktHjKmkMei").Value = ""
                            TblSwkList.Rows(rowIndex).ComboBoxCell("CmcKsktZeiKbn").SelectComboItem(0)
                        End If
                        _needClear = False '' INBRAL-5603 2020.06.02
                    Else
                        '' INBRAL-5603 2020.06.02 Start
                        If _needClear Then
                            TblSwkList.Rows(rowIndex).Cells("LbcKsktKmkMei").Value = ""
                            TblSwkList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").Value = ""
                            TblSwkList.Rows(rowIndex).Cells("LbcKsktHjKmkMei").Value = ""
                            TblSwkList.Rows(rowIndex).ComboBoxCell("CmcKsktZeiKbn").SelectComboItem(0)
                            TblSwkList.BeginEdit(False)
                            Exit Sub
                        End If
                        '' INBRAL-5603 2020.06.02 End
                        TblSwkList.BeginEdit(False)
                    End If
                End If
            End If

            strKsktKmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.Rows(rowIndex).Cells("CmcKsktKmkCd").Value))
            If Not "".Equals(strKsktKmkCd) Then
                ' Element 0 requires the committed code to match at least one padded Kmk_kbn.
                Dim kmk = _knjkmkList.Where(Function(s) (s.Kmk_kbn.Trim.PadLeft(3, "0"c)) = strKsktKmkCd).ToList()(0)
                If kmk.Hj_kmk_umu_kbn = 1 Then
                    TblSwkList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").ReadOnly = False
                    If TblSwkList.CurrentCell IsNot Nothing AndAlso TblSwkList.CurrentCell.Name = "TbcKsktHjKmkCd" Then
                        TblSwkList.BeginEdit(False)
                    End If
                End If
                SetKsktZeiKbn(rowIndex)  '' INBRAL-5603 2020.06.02
            End If
            CellUpdateDenpyoNo()

            ' Focus moves on after a three-character Kmk_kbn match, or after a combo match when
            ' the drop-down is closed.
            If strKsktKmkCd.Length = 3 AndAlso index = -1 Then
                Nextfocus.Execute(TblSwkList)
                TblSwkList.BeginEdit(False)
            ElseIf index <> -1 AndAlso getCurrentMultiRow.EditingControl IsNot Nothing Then
                Dim comboEditingControl As GrapeCity.Win.MultiRow.ComboBoxEditingControl = TryCast(getCurrentMultiRow.EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
                If comboEditingControl Is Nothing Then
                    Exit Sub
                End If
                If strKsktKmkCd.Length = 3 OrElse "".Equals(strKsktKmkCd) Then
                    If Not comboEditingControl.DroppedDown Then
                        Nextfocus.Execute(TblSwkList)
                        TblSwkList.BeginEdit(False)
                    End If
                End If
            End If
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(MethodNm, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''INBRAL-5716 2020.09.18 End

    Private Sub TbcKrktKngk_Leave(ByVal rowIndex As Integer)
        ' Runs when the Krkt amount cell is left. It overwrites the row's Kskt money with the Krkt
        ' money, so both sides of the row hold the same value.
        Dim MethodNm As String = MethodInfo.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(MethodNm, "METHOD_START", Nothing, Nothing)


            TblSwkList.Rows(rowIndex).Cells("TbcKsktMoney").Value = TblSwkList.Rows(rowIndex).Cells("TbcKrktMoney").Value
            ' The footers show _krktKngkGk and _ksktKngkGk as they stand. Nothing in this method
            ' recalculates those totals.
            TblSwkList.ColumnFooters.First().Cells("LbcTotalKrktMoney").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", _krktKngkGk)
            TblSwkList.ColumnFooters.First().Cells("LbcTotalKsktMoney").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", _ksktKngkGk)

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(MethodNm, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the Krkt leave handler: copies the Kskt money into the row's Krkt money and
    ''' redraws both footer totals.
    ''' </summary>
    Private Sub TbcKsktKngk_Leave(ByVal rowIndex As Integer)
        Dim MethodNm As String = MethodInfo.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(MethodNm, "METHOD_START", Nothing, Nothing)

            ' The last side left wins, so the row's two amounts always end up equal after either
            ' leave handler runs.
            TblSwkList.Rows(rowIndex).Cells("TbcKrktMoney").Value = TblSwkList.Rows(rowIndex).Cells("TbcKsktMoney").Value
            TblSwkList.ColumnFooters.First().Cells("LbcTotalKrktMoney").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", _krktKngkGk)
            TblSwkList.ColumnFooters.First().Cells("LbcTotalKsktMoney").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", _ksktKngkGk)

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(MethodNm, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub


End Class
End Namespace
