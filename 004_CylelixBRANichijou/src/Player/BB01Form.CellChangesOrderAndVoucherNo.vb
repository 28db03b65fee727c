' Validates and reacts to edits in the grid TblSwkList, and re-sorts that grid when the display
' order combo changes. Typed date parts are first normalized or cleared in CellValueChanged.
' CellEditedFormattedValueChanged then dispatches by cell name, and asks SetDnpyNo to renumber the
' voucher once the three date parts form an existing date. It also marks the row's
' MultiRowTagInfoSwk tag as changed and recomputes the empty-row flag and the enter button state.
' Keyword text in the two account code cells opens KeyWordKmkDialogForm and copies the chosen
' codes and names back into the row, while form fields such as _keyWordSeted, _comboMouseSelected
' and _torokukaishiGyo carry state between these handlers.
Option Strict On
Option Explicit On

Imports System.Text.RegularExpressions
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports GrapeCity.Win.MultiRow

Namespace Player
Partial Public Class BB01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

#Region "tblSwkList_CellValueChanged"
    'ADD 2018/08/14 #11210 v8.4 メモ機能（フェーズⅡ）No110 start
    Private Sub TblSwkList_CellValueChanged(sender As Object, e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblSwkList.CellValueChanged
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' Matches text whose first character lies in the Unicode half-width katakana block; any
        ' characters may follow it.
        Dim regexHankaku As Regex = New Regex("^[\uFF61-\uFF9F].*")
        ' Matches text made only of ASCII letters and digits, such as "abc" or "a1"; empty text
        ' does not match.
        Dim regexZenkaku As Regex = New Regex("^[A-Za-z0-9]+$")
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Values written while the form is loading are neither validated nor reformatted.
            If _isLoad Then Return

            If e.CellName = "TbcDenpdateYear" Then 'ADD 2015/01/15 #8453
                ' The year is only checked for being numeric, with no range check or reformatting,
                ' so "abc" becomes blank while "99" stays as typed.
                Dim strValue As String = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.Rows.Item(e.RowIndex).Cells("TbcDenpdateYear").EditedFormattedValue))
                If "".Equals(strValue) OrElse Not IsNumeric(strValue) Then
                    ' The cell leaves edit mode before its value is replaced and is put back into
                    ' edit mode afterwards without selecting its text; the same pattern wraps
                    ' every cell write in this handler.
                    TblSwkList.EndEdit()
                    TblSwkList.SetValue(e.RowIndex, "TbcDenpdateYear", "")
                    TblSwkList.BeginEdit(False)
                End If
            ElseIf e.CellName = "TbcDenpdateMonth" Then
                Dim strValue As String = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.Rows.Item(e.RowIndex).Cells("TbcDenpdateMonth").EditedFormattedValue))
                If Not "".Equals(strValue) Then
                    If IsNumeric(strValue) Then
                        ' Valid months are rewritten through CInt, so "05" is stored as "5"; a
                        ' decimal such as "3.6" passes IsNumeric and is rounded to 4 before the
                        ' range check.
                        If CInt(strValue) >= 1 AndAlso CInt(strValue) <= 12 Then
                            TblSwkList.EndEdit()
                            TblSwkList.SetValue(e.RowIndex, "TbcDenpdateMonth", CInt(strValue).ToString)
                            TblSwkList.BeginEdit(False)
                            ' Exit Sub skips the clearing code below, which blank, non-numeric and
                            ' out-of-range input such as "13" or "0" all reach.
                            Exit Sub
                        End If
                    End If
                End If
                TblSwkList.EndEdit()
                TblSwkList.SetValue(e.RowIndex, "TbcDenpdateMonth", "")
                TblSwkList.BeginEdit(False)
            ElseIf e.CellName = "TbcDenpdateDay" Then
                Dim strValue As String = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.Rows.Item(e.RowIndex).Cells("TbcDenpdateDay").EditedFormattedValue))
                If Not "".Equals(strValue) Then
                    If IsNumeric(strValue) Then
                        ' Only 1 to 31 is enforced here, whatever the month; whether the full date
                        ' exists is checked later in SetDnpyNo before any renumbering.
                        If CInt(strValue) >= 1 AndAlso CInt(strValue) <= 31 Then
                            TblSwkList.EndEdit()
                            TblSwkList.SetValue(e.RowIndex, "TbcDenpdateDay", CInt(strValue).ToString)
                            TblSwkList.BeginEdit(False)
                            Exit Sub
                        End If
                    End If
                End If
                TblSwkList.EndEdit()
                TblSwkList.SetValue(e.RowIndex, "TbcDenpdateDay", "")
                TblSwkList.BeginEdit(False)

            ElseIf e.CellName = "CmcKrktKmkCd" Then
                ' Unlike the date cells, this reads the first selected row rather than e.RowIndex,
                ' and uses FormattedValue.
                Dim strValue As String = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows.Item(0).Cells("CmcKrktKmkCd").FormattedValue))
                ' The keyword dialog opens for text starting with half-width katakana, or for
                ' ASCII alphanumerics that are not numeric; "ab1" opens it, while pure digits such
                ' as "101" are kept as a code.
                If regexHankaku.IsMatch(strValue) OrElse (regexZenkaku.IsMatch(strValue) AndAlso Not IsNumeric(strValue)) Then
                    Dim dialog As KeyWordKmkDialogForm

                    dialog = New KeyWordKmkDialogForm
                    dialog.InputValue = strValue
                    dialog.KnjKmkList = _knjkmkList
                    dialog.ShowDialog()
                    If dialog.SelectedKnjKmkInfo IsNot Nothing Then
                        TblSwkList.EndEdit()
                        ' Set before the cell writes below; CellEditedFormattedValueChanged resets
                        ' it to False each time it runs.
                        _keyWordSeted = True
                        TblSwkList.SelectedRows.Item(0).Cells("CmcKrktKmkCd").Value = dialog.SelectedKnjKmkInfo.KnjKmkCd
                        TblSwkList.SelectedRows.Item(0).Cells("LbcKrktKmkMei").Value = dialog.SelectedKnjKmkInfo.KnjKmkMei
                        TblSwkList.SelectedRows.Item(0).Cells("TbcKrktHjKmkCd").Value = dialog.SelectedKnjKmkInfo.HjkmkCd
                        TblSwkList.SelectedRows.Item(0).Cells("LbcKrktHjKmkMei").Value = dialog.SelectedKnjKmkInfo.HjkmkMei
                        ' Runs the same follow-up that a typed CmcKrktKmkCd value gets through
                        ' CellEditedFormattedValueChanged, for the row that received the
                        ' selection.
                        CmcKrktCd_CellEditedFormattedValueChanged(TblSwkList.SelectedRows.Item(0).Index)
                        TblSwkList.BeginEdit(False)
                    Else
                        TblSwkList.EndEdit()
                        ' Cancelling the dialog clears the typed keyword instead of keeping it as
                        ' a code, and _keyWordKmkFlg records that this happened.
                        TblSwkList.SelectedRows.Item(0).Cells("CmcKrktKmkCd").Value = ""
                        _keyWordKmkFlg = True
                    End If
                    ' The dialog is disposed on both paths; if ShowDialog or a cell write throws,
                    ' the Catch runs and this line is skipped.
                    dialog.Dispose()
                End If
            ElseIf e.CellName = "CmcKsktKmkCd" Then
                ' Same flow as the CmcKrktKmkCd branch, except the text is read from Value instead
                ' of FormattedValue.
                Dim strValue As String = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows.Item(0).Cells("CmcKsktKmkCd").Value))
                If regexHankaku.IsMatch(strValue) OrElse (regexZenkaku.IsMatch(strValue) AndAlso Not IsNumeric(strValue)) Then
                    Dim dialog As KeyWordKmkDialogForm

                    dialog = New KeyWordKmkDialogForm
                    dialog.InputValue = strValue
                    dialog.KnjKmkList = _knjkmkList
                    dialog.ShowDialog()
                    If dialog.SelectedKnjKmkInfo IsNot Nothing Then
                        TblSwkList.EndEdit()
                        _keyWordSeted = True
                        TblSwkList.SelectedRows.Item(0).Cells("CmcKsktKmkCd").Value = dialog.SelectedKnjKmkInfo.KnjKmkCd
                        TblSwkList.SelectedRows.Item(0).Cells("LbcKsktKmkMei").Value = dialog.SelectedKnjKmkInfo.KnjKmkMei
                        TblSwkList.SelectedRows.Item(0).Cells("TbcKsktHjKmkCd").Value = dialog.SelectedKnjKmkInfo.HjkmkCd
                        TblSwkList.SelectedRows.Item(0).Cells("LbcKsktHjKmkMei").Value = dialog.SelectedKnjKmkInfo.HjkmkMei
                        CmcKsktCd_CellEditedFormattedValueChanged(TblSwkList.SelectedRows.Item(0).Index)
                        TblSwkList.BeginEdit(False)
                    Else
                        TblSwkList.EndEdit()
                        TblSwkList.SelectedRows.Item(0).Cells("CmcKsktKmkCd").Value = ""
                        _keyWordKmkFlg = True
                    End If
                    dialog.Dispose()
                End If
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    'ADD 2018/08/14 #11210 v8.4 メモ機能（フェーズⅡ）No110 end

#End Region

#Region "TblSwkList_CellEditedFormattedValueChanged"
    'ADD 2018/08/14 #11210 v8.4 メモ機能（フェーズⅡ）No110 start
    Private Sub TblSwkList_CellEditedFormattedValueChanged(sender As Object, e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblSwkList.CellEditedFormattedValueChanged
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim beforeName As String
        Dim tmpIsRowNothing As Boolean
        Dim newRows As List(Of Row) = New List(Of Row)

        Dim tmpIsNowNothing As Boolean

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            'ADD 2018/08/06 START #11210 v8.4 メモ機能（フェーズⅡ）No6,No13,No49
            _keyWordSeted = False

            ' beforeName keeps the edited cell's name for the empty-row check below, which reads
            ' the first selected row rather than e.RowIndex.
            beforeName = e.CellName


            'ADD 2018/08/06 END

            'ADD 2018/11/06 START #11758 v8.4 AKB0221(No.ZA029) 値連動でのイベント発生対応
            If (_comboMouseSelected) Then
                ' A mouse selection in a combo suppresses one event: the flag is cleared and the
                ' handler returns before the IsChanged mark, the empty-row flag and the
                ' enter-button update.
                _comboMouseSelected = False
                Return
            End If
            'ADD 2018/11/06 END

            If e.CellName = "TbcDenpdateYear" Then
                ' Each date part calls SetDnpyNo only while CmbModeHenshu is on index 0; SetDnpyNo
                ' itself does nothing until all three parts form an existing date.
                If CmbModeHenshu.SelectedIndex = 0 Then SetDnpyNo()
                'ADD 2018/11/05 START #11758 v8.4 値連動でのイベント発生対応（再発対応）
            ElseIf e.CellName = "TbcDenpdateMonth" Then
                If CmbModeHenshu.SelectedIndex = 0 Then SetDnpyNo()
            ElseIf e.CellName = "TbcDenpdateDay" Then
                If CmbModeHenshu.SelectedIndex = 0 Then SetDnpyNo()
                'ADD 2018/11/05 END
            ElseIf e.CellName = "CmcKrktKmkCd" Then
                CmcKrktCd_CellEditedFormattedValueChanged(e.RowIndex)
            ElseIf e.CellName = "CmcKsktKmkCd" Then
                CmcKsktCd_CellEditedFormattedValueChanged(e.RowIndex)
                '2015/08/05 ADD START Section97
            ElseIf e.CellName = "TbcKsktHjKmkCd" Then
                TbcKskthjkmkCd_CellEditedFormattedValueChanged(e.RowIndex)
            ElseIf e.CellName = "TbcKrktHjKmkCd" Then
                TbcKrkthjkmkCd_CellEditedFormattedValueChanged(e.RowIndex)
                '2015/08/05 ADD END
            ElseIf e.CellName = "TbcTkyMei" Then
                ' F8 is enabled only while the TbcTkyMei cell holds non-blank text after trimming.
                Dim tmp As String = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.Rows.Item(e.RowIndex).Cells("TbcTkyMei").EditedFormattedValue))
                If "".Equals(tmp) Then
                    Me.BtnF8.Enabled = False
                Else
                    Me.BtnF8.Enabled = True
                End If
            ElseIf e.CellName = "CmcKsktZeiKbn" OrElse e.CellName = "CmcKrktZeiKbn" Then   'MOD 2015/08/06 Section92 税区分計算
                ' Both tax-kind cells reuse the combo handler, calling it with no sender or event
                ' arguments.
                comboBoxEditingControl_SelectionChangeCommitted(Nothing, Nothing)
            End If

            'ADD 2018/08/09 START #11210 v8.4 メモ機能（フェーズⅡ）No52,103
            'フラグON
            CType(TblSwkList.Rows.Item(e.RowIndex).Tag, MultiRowTagInfoSwk).IsChanged = True
            'ADD 2018/08/09 END

            '###########################################
            '行内容クリア用フラグの判定 PHASE II
            '###########################################

            If ((_preModeHenshu = 0)) Then
                ' tmpIsNowNothing ends True only when at least one amount is filled and the edited
                ' cell is not an amount that was just blanked; for example, TbcKrktMoney 1000 with
                ' a blank TbcKsktMoney gives True, while clearing TbcKrktMoney as TbcKsktMoney
                ' holds 500 gives False.
                If (((beforeName = "TbcKrktMoney")) AndAlso ("".Equals(NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows.Item(0).Cells("TbcKrktMoney").EditedFormattedValue))))) Then
                    tmpIsNowNothing = False
                ElseIf (((beforeName = "TbcKsktMoney")) AndAlso ("".Equals(NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows.Item(0).Cells("TbcKsktMoney").EditedFormattedValue))))) Then
                    tmpIsNowNothing = False
                ElseIf (("".Equals(NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows.Item(0).Cells("TbcKrktMoney").EditedFormattedValue))) _
                            AndAlso "".Equals(NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows.Item(0).Cells("TbcKsktMoney").EditedFormattedValue))))) Then
                    tmpIsNowNothing = False
                Else
                    ' With an amount present the row cannot count as empty, so IsRowNothing is
                    ' cleared without scanning the other cells.
                    tmpIsNowNothing = True
                End If

                'データ変更があった場合、行内容クリア用フラグを上書きする
                If (tmpIsNowNothing = True) Then
                    'フラグクリア
                    CType(TblSwkList.SelectedRows.Item(0).Tag, MultiRowTagInfoSwk).IsRowNothing = False
                Else
                    '未入力チェック(金額以外)
                    For i As Integer = 0 To TblSwkList.SelectedRows.Item(0).Cells.Count - 1
                        ' Reset on every pass, so after the loop it is True only if no scanned
                        ' cell was non-blank; a row with no cells leaves it at its initial False.
                        tmpIsRowNothing = True
                        'AKB0221(No.ZA051)追加対応 START
                        'デフォルト値が設定されている場合は、未入力チェックをスキップ
                        If (TblSwkList.SelectedRows.Item(0).Cells(i).Name = "TbcDenpNo") Then
                            Continue For
                        ElseIf (TblSwkList.SelectedRows.Item(0).Cells(i).Name = "TbcDenpdateYear") Then
                            Continue For
                        ElseIf (TblSwkList.SelectedRows.Item(0).Cells(i).Name = "TbcDenpdateMonth") Then
                            Continue For
                        ElseIf (TblSwkList.SelectedRows.Item(0).Cells(i).Name = "TbcDenpdateDay") Then
                            Continue For

                        'AKB0221(No.ZA051)追加対応 END
                        ElseIf ((TblSwkList.SelectedRows.Item(0).Cells(i).Name <> "TbcKrktMoney" AndAlso TblSwkList.SelectedRows.Item(0).Cells(i).Name <> "TbcKsktMoney")) Then
                            ' Any non-blank cell other than the two amounts means the row has
                            ' content, and the scan stops at the first one found.
                            If Not "".Equals(NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows.Item(0).Cells(i).EditedFormattedValue))) Then
                                tmpIsRowNothing = False
                                Exit For
                            End If
                        End If
                    Next

                    '未入力の場合
                    If (tmpIsRowNothing = True) Then
                        CType(TblSwkList.SelectedRows.Item(0).Tag, MultiRowTagInfoSwk).IsRowNothing = True
                    Else
                        'フラグクリア
                        CType(TblSwkList.SelectedRows.Item(0).Tag, MultiRowTagInfoSwk).IsRowNothing = False
                    End If
                End If

                'ADD 2018/09/21 START #11210 v8.4 メモ機能（フェーズⅡ）No188
                '行数計算
                newRows = TblSwkList.Rows.Where(Function(r) r.State <> RowState.Deleted).ToList
                ' Rows in Deleted state are not counted; with _torokukaishiGyo = 5, five live rows
                ' disable the enter button and set NCJ.IF_KoshinFlg False, while six live rows
                ' enable it and set the flag True.
                If newRows.Count = _torokukaishiGyo Then
                    BRASession.SetAttribute("NCJ.IF_KoshinFlg", False)
                    BtnEnter.Enabled = False
                Else
                    BtnEnter.Enabled = True
                    BRASession.SetAttribute("NCJ.IF_KoshinFlg", True)
                End If
                'ADD 2018/09/21 END
            Else
                ' When _preModeHenshu is not 0 the empty-row flag is left untouched, and every
                ' edit enables the enter button and sets the session flag True.
                BtnEnter.Enabled = True
                BRASession.SetAttribute("NCJ.IF_KoshinFlg", True)
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    'ADD 2018/08/14 #11210 v8.4 メモ機能（フェーズⅡ）No110 end
#End Region

#Region "CmbHyojiJun_SelectionChangeCommitted"
    ''' <summary>
    ''' Re-sorts the grid for the chosen display order and repositions the current cell; on failure
    ''' the Finally block restores the previous order index.
    ''' </summary>
    Private Sub CmbHyojiJun_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbHyojiJun.SelectionChangeCommitted
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            '2015/03/04 標準表示モード変更対応　Start
            Me._Pre_CmbHyojiJun_Value = Me.CmbHyojiJun.SelectedIndex

            'AKB0221(No.232,No.233)
            Me.showLoadingScreen("")

            'AKB0221(No.ZA039)追加対応
            If (0 = CmbHyojiJun.SelectedIndex) Then
                ' Index 0 sorts by year, month and day, each ascending through
                ' StringNumberCompare; any other index sorts by TbcDenpNo.
                Dim SortItemDnpyDate As SortItem = New SortItem("TbcDenpdateYear", SortOrder.Ascending, New StringNumberCompare)
                Dim SortItemDnpyMonth As SortItem = New SortItem("TbcDenpdateMonth", SortOrder.Ascending, New StringNumberCompare)
                Dim SortItemDnpyDay As SortItem = New SortItem("TbcDenpdateDay", SortOrder.Ascending, New StringNumberCompare)
                ' In edit mode 0 with a non-zero _lockMode only rows 0 to _torokukaishiGyo - 1 are
                ' sorted, so with _torokukaishiGyo = 5 rows 0 to 4 are reordered and later rows
                ' keep their positions; nothing is sorted when there is one row or
                ' _torokukaishiGyo is 0.
                If CmbModeHenshu.SelectedIndex = 0 AndAlso Not _lockMode = 0 Then
                    If TblSwkList.RowCount > 1 AndAlso Me._torokukaishiGyo > 0 Then
                        Me.TblSwkList.Sort(New SortItem() {SortItemDnpyDate, SortItemDnpyMonth, SortItemDnpyDay}, 0, Me._torokukaishiGyo - 1)
                    End If
                Else
                    Me.TblSwkList.Sort(New SortItem() {SortItemDnpyDate, SortItemDnpyMonth, SortItemDnpyDay})
                End If
            Else
                Dim SortItemDnpNo As SortItem = New SortItem("TbcDenpNo", SortOrder.Ascending, New StringNumberCompare)
                If CmbModeHenshu.SelectedIndex = 0 AndAlso Not _lockMode = 0 Then
                    If TblSwkList.RowCount > 1 AndAlso Me._torokukaishiGyo > 0 Then
                        Me.TblSwkList.Sort(New SortItem() {SortItemDnpNo}, 0, Me._torokukaishiGyo - 1)
                    End If
                Else
                    Me.TblSwkList.Sort(New SortItem() {SortItemDnpNo})
                End If
            End If

            ' Skipped on an empty grid, where there is no row to place the current cell on.
            If (TblSwkList.RowCount > 0) Then
                ' With _gmhjMode 1 and Ksnswkhasezm_flg set, the current cell goes to TbcKrktMoney
                ' of the current row; mode 0 goes to TbcDenpdateDay of the last row, and any other
                ' case goes to TbcDenpdateDay of the current row.
                If _gmhjMode = 1 _
                     AndAlso _khnjhTbl.Ksnswkhasezm_flg = True Then

                    Me.TblSwkList.CurrentCellPosition = New CellPosition(Me.TblSwkList.CurrentRow.Index, "TbcKrktMoney")

                ElseIf _gmhjMode = 0 Then

                    Me.TblSwkList.CurrentCellPosition = New CellPosition(Me.TblSwkList.Rows.Count - 1, "TbcDenpdateDay")

                Else

                    Me.TblSwkList.CurrentCellPosition = New CellPosition(Me.TblSwkList.CurrentRow.Index, "TbcDenpdateDay")

                End If

                ' Scrolls so that the row and column of the new current cell are displayed first.
                Me.TblSwkList.FirstDisplayedCellPosition = New CellPosition(Me.TblSwkList.CurrentRow.Index, Me.TblSwkList.CurrentCell.CellIndex)
            End If

            'ADD 2018/11/14 START #12778 v8.5 登録/更新ボタンタブ順修正
            _preHyojiJun = CmbHyojiJun.SelectedIndex
            'AKB0221(No.ZA009)
            Me.TblSwkList.Focus()
            '2015/03/04 標準表示モード変更対応　End

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            '2015/03/04 標準表示モード変更対応　追加　Start
            '未コミットデータ破棄を行う
            If Not Me._Pre_CmbHyojiJun_Value = Me._preHyojiJun Then
                Me._Pre_CmbHyojiJun_Value = Me._preHyojiJun
                Me.CmbHyojiJun.SelectedIndex = Me._preHyojiJun 'ADD 2015/02/24 #7562
            End If

            'AKB0221(No.232,No.233)
            Me.closeLoadingScreen()
            '2015/03/04 標準表示モード変更対応　追加　End
            'ADD 2018/11/14 START #12778 v8.5 登録/更新ボタンタブ順修正
            Me.TblSwkList.Focus()
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region "SetDnpyNo"
    ''' <summary>
    ''' Renumbers the voucher of the first selected row once its date cells hold an existing date;
    ''' any exception is rethrown to the calling handler.
    ''' </summary>
    Private Sub SetDnpyNo()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim nichiCommonFLayer As NichijouCommonFLayer = New NichijouCommonFLayer()

            Dim dnpy_yy As String = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows.Item(0).Cells("TbcDenpdateYear").EditedFormattedValue))
            ' Any blank part ends the method silently, so a partial date never triggers
            ' renumbering.
            If "".Equals(dnpy_yy) Then
                Return
            End If

            Dim dnpy_mm As String = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows.Item(0).Cells("TbcDenpdateMonth").EditedFormattedValue))
            If "".Equals(dnpy_mm) Then
                Return
            End If

            Dim tmp As String = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows.Item(0).Cells("TbcDenpdateDay").EditedFormattedValue))
            If "".Equals(tmp) Then
                Return
            End If

            ' Parts that each passed the 1 to 12 and 1 to 31 checks can still form a date that
            ' does not exist, such as month 2 day 30, and such dates are ignored too.
            If Not DateTimeUtils.CheckDateExist(dnpy_yy, dnpy_mm, tmp) Then
                Return
            End If

            '新規モード作成のみ
            If CmbModeHenshu.SelectedIndex = 0 Then
                ' ResetDnpyNo runs only while CmbModeHenshu is on index 0, but edit mode is
                ' re-entered and the key-up handler runs for every existing date.
                ResetDnpyNo()
            End If

            TblSwkList.BeginEdit(False)
            ' Called with no sender or event arguments, after the grid is back in edit mode.
            TextBoxEditingControl_KeyUp(Nothing, Nothing)
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region


End Class
End Namespace
