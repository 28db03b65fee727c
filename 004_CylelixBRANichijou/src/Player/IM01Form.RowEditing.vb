' Handles row editing and account-code entry for the TblNyrykJrList MultiRow grid. RowEdit_EditRow
' carries out delete, insert, copy, paste and clear, then recomputes BtnEnter.Enabled and
' _isKousin from each row's MultiRowTagInfoMnnyryk flags. CreateNewRow gives a blank row a fresh
' tag and fills its combo lists, and it is used whenever the grid would be left empty or a row is
' inserted. CellValueChanged opens a keyword dialog when a code cell gets text that looks like a
' search word. EditingControlShowing attaches key, wheel and drop-down handlers to combo editors.
' _isLoad is held True while a row edit is running.
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Util
Imports Cylelix.BRA.Nichijou.Common
Imports System.Text.RegularExpressions

Namespace Player

Partial Public Class IM01Form
    Inherits BRABaseForm

    ''' <summary>
    ''' The logger is tagged with this class's name, so every METHOD_START/METHOD_END entry below is
    ''' recorded under it.
    ''' </summary>
    Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    Private _checkResult As String = "1"
    Private _keyWordKmkFlg As Boolean = False
    ''' <summary>
    ''' Starts as True. RowEdit_EditRow sets it True for the length of a row edit and its Finally
    ''' always sets it back to False, even when the user cancels or an error occurs.
    ''' </summary>
    Private _isLoad As Boolean = True
    Private _selectRowNo As Integer = 0
    Private _scrolling As Boolean = False
    Private _motoKmkCd As String = ""
    Private _motoKmkName As String = ""
    Private _motoHjKmkCd As String = ""
    Private _motoHjKmkName As String = ""
    Private _motoZKbn As String = ""
    ''' <summary>
    ''' One empty menu is shared by every combo editor, so right-clicking an editor shows nothing
    ''' instead of the default text menu.
    ''' </summary>
    Private _emptyContextMenu As ContextMenuStrip = New ContextMenuStrip()

    Private Sub TblNyrykJrList_CellValueChanged(sender As Object, e As CellEventArgs) Handles TblNyrykJrList.CellValueChanged
        Dim method = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim dialog As KeyWordKmkDialogForm = Nothing
        Dim keyWord As String
        ' The first pattern matches text whose first character is in the Unicode halfwidth
        ' katakana block (U+FF61 to U+FF9F). The second matches text made only of ASCII letters
        ' and digits.
        Dim pRegex = New Regex("^[\uFF61-\uFF9F].*")
        Dim aphNumRegex = New Regex("^[A-Za-z0-9]+$")
        Try
            _logger.WriteInfoLog(method, "METHOD_START")
            If e.CellName = "CmcKrktKmkCd" Then
                keyWord = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblNyrykJrList.SelectedRows(0).Cells("CmcKrktKmkCd").EditedFormattedValue))
                If Not (pRegex.IsMatch(keyWord) OrElse
                    (aphNumRegex.IsMatch(keyWord) AndAlso Not IsNumeric(keyWord))) Then
                    Exit Sub
                End If
                ' The dialog searches _knjkmkTbl for the typed keyword, and its SelectedKnjKmkInfo
                ' is Nothing when the user picks nothing.
                dialog = New KeyWordKmkDialogForm With {
                    .InputValue = keyWord,
                    .KnjKmkList = _knjkmkTbl
                }
                dialog.ShowDialog()
                If Not dialog.SelectedKnjKmkInfo Is Nothing Then
                    ' Editing is ended before the code and name cells are written, and
                    ' BeginEdit(False) puts the cell back into edit mode afterwards. _keyWordSeted
                    ' records that the value came from the dialog.
                    TblNyrykJrList.EndEdit()
                    _keyWordSeted = True
                    TblNyrykJrList.SelectedRows(0).Cells("CmcKrktKmkCd").Value = dialog.SelectedKnjKmkInfo.KnjKmkCd
                    TblNyrykJrList.SelectedRows(0).Cells("LbcKrktKmkMei").Value = dialog.SelectedKnjKmkInfo.KnjKmkMei
                    TblNyrykJrList.BeginEdit(False)
                Else
                    ' With no selection the typed keyword is dropped from the cell, and
                    ' _keyWordKmkFlg records that the search was abandoned.
                    TblNyrykJrList.EndEdit()
                    TblNyrykJrList.SelectedRows(0).Cells("CmcKrktKmkCd").Value = ""
                    _keyWordKmkFlg = True
                End If
            ElseIf e.CellName = "CmcKsktKmkCd" Then
                ' This branch works the same way as the one above, but for the CmcKsktKmkCd code
                ' cell and its LbcKsktKmkMei name cell.
                keyWord = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblNyrykJrList.SelectedRows(0).Cells("CmcKsktKmkCd").EditedFormattedValue))
                If Not (pRegex.IsMatch(keyWord) OrElse
                    (aphNumRegex.IsMatch(keyWord) AndAlso Not IsNumeric(keyWord))) Then
                    Exit Sub
                End If
                dialog = New KeyWordKmkDialogForm With {
                    .InputValue = keyWord,
                    .KnjKmkList = _knjkmkTbl
                }
                dialog.ShowDialog()
                If Not dialog.SelectedKnjKmkInfo Is Nothing Then
                    TblNyrykJrList.EndEdit()
                    _keyWordSeted = True
                    TblNyrykJrList.SelectedRows(0).Cells("CmcKsktKmkCd").Value = dialog.SelectedKnjKmkInfo.KnjKmkCd
                    TblNyrykJrList.SelectedRows(0).Cells("LbcKsktKmkMei").Value = dialog.SelectedKnjKmkInfo.KnjKmkMei
                    TblNyrykJrList.BeginEdit(False)
                Else
                    TblNyrykJrList.EndEdit()
                    TblNyrykJrList.SelectedRows(0).Cells("CmcKsktKmkCd").Value = ""
                    _keyWordKmkFlg = True
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(method, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' The dialog is disposed on every path, including the early Exit Sub returns and any
            ' exception.
            If dialog IsNot Nothing Then
                dialog.Dispose()
            End If
            _logger.WriteInfoLog(method, "METHOD_END")
        End Try
    End Sub

    Private Sub RowEdit_EditRow(editRowOption As String) Handles RowEdit.EditRow
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim row As Row
        ' This array is declared but nothing in this method reads it.
        Dim isDbaReadOnlyList As Boolean() = {False, False, False, False, False, False}
        Try
            _logger.WriteInfoLog(method, "METHOD_START")
            _isLoad = True
            '行削除の場合
            If "行削除".Equals(editRowOption) Then
                ' Only a Yes answer to message ZZM001W goes ahead with the delete. Any other
                ' answer exits without changing the grid.
                Dim msgRet = BRAMsgBox.Show(Nothing, "ZZM001W")
                '「削除」が押された場合
                If msgRet = Windows.Forms.DialogResult.Yes Then
                    TblNyrykJrList.EndEdit()
                    Dim idx As Integer = TblNyrykJrList.CurrentRow.Index
                    ' A row that has never been saved leaves no pending work behind when it is
                    ' removed, so the Enter button stays on only if another row is changed or an
                    ' existing row was deleted earlier. Inside the loop, every iteration that
                    ' finds nothing sets the flags off, and the loop exits at the first hit. With
                    ' a single row, the result is off.
                    If CType(TblNyrykJrList.CurrentRow.Tag, MultiRowTagInfoMnnyryk).IsNewLine Then
                        For i As Integer = 0 To TblNyrykJrList.RowCount - 1
                            If i <> idx Then
                                If CType(TblNyrykJrList.Rows(i).Tag, MultiRowTagInfoMnnyryk).IsChanged OrElse _isKsonRowDeleted Then
                                    BtnEnter.Enabled = True
                                    _isKousin = True
                                    Exit For
                                End If
                            End If
                            BtnEnter.Enabled = False
                            _isKousin = False
                        Next
                    Else
                        ' Deleting a saved row is itself a pending update. _isKsonRowDeleted keeps
                        ' the final loop from switching the Enter button back off.
                        BtnEnter.Enabled = True
                        _isKousin = True
                        _isKsonRowDeleted = True
                    End If
                    If EditingActions.DeleteSelectedRows.CanExecute(TblNyrykJrList) Then
                        EditingActions.DeleteSelectedRows.Execute(TblNyrykJrList)
                    End If
                Else
                    _isLoad = False
                    Exit Sub
                End If
            Else
                '行挿入・行コピー・行クリア・行貼り付け
                BRACommonPlayer.EditMultiRow(TblNyrykJrList, editRowOption)
            End If

            ' The grid is never left with zero rows. If a delete removes the last one, a single
            ' blank row is recreated.
            If TblNyrykJrList.Rows.Count = 0 Then
                TblNyrykJrList.RowCount = 1
                row = TblNyrykJrList.Rows(0)
                CreateNewRow(row)
            End If

            '行挿入・行削除の場合、行番号を採番する
            If "行挿入".Equals(editRowOption) OrElse
                "行削除".Equals(editRowOption) Then
                ' Row numbers are rewritten as 1-based positions. For example, deleting the second
                ' of three rows relabels the remaining rows "1" and "2".
                For i As Integer = 0 To TblNyrykJrList.RowCount - 1
                    row = TblNyrykJrList.Rows(i)
                    row.Cells("LbcNo").Value = (i + 1).ToString()
                Next
            End If

            '行挿入時の場合
            If "行挿入".Equals(editRowOption) Then
                ' The row just above the current row is set up as a blank new row and flagged as
                ' changed, so it counts as a pending edit.
                row = TblNyrykJrList.Rows(TblNyrykJrList.CurrentRow.Index - 1)
                CreateNewRow(row)
                CType(row.Tag, MultiRowTagInfoMnnyryk).IsChanged = True
            End If

            ' This is provisional. The loop near the end recomputes both values from the row
            ' flags.
            If Not "行コピー".Equals(editRowOption) Then
                _isKousin = True
                BtnEnter.Enabled = True
            End If

            If "行コピー".Equals(editRowOption) Then
                _copyRowClipboard = New List(Of Object)
                _copyRowReadOnly = New List(Of Boolean)
                ' Every cell's value and ReadOnly state are captured by index from the first
                ' selected row. Paste reads the lists back by the same indices, so both rows must
                ' have the same cell layout.
                For i As Integer = 0 To Me.TblNyrykJrList.SelectedRows(0).Cells.Count - 1
                    _copyRowClipboard.Add(TblNyrykJrList.SelectedRows(0).Cells(i).Value)
                    _copyRowReadOnly.Add(TblNyrykJrList.SelectedRows(0).Cells(i).ReadOnly)
                Next
                _canPaste = True
            End If
            If "行貼り付け".Equals(editRowOption) Then
                ' Cells 0 and 1 are skipped, so the target row keeps those two values and their
                ' ReadOnly states.
                For i As Integer = 2 To Me.TblNyrykJrList.SelectedRows(0).Cells.Count - 1
                    TblNyrykJrList.SelectedRows(0).Cells(i).Value = _copyRowClipboard.Item(i)
                    TblNyrykJrList.SelectedRows(0).Cells(i).ReadOnly = _copyRowReadOnly.Item(i)
                Next
                Dim trhkbrmei = ConverNullToEmpty(TblNyrykJrList.SelectedRows(0).Cells("CmcTrhkBrMei").EditedFormattedValue)
                Dim trhknymei = ConverNullToEmpty(TblNyrykJrList.SelectedRows(0).Cells("CmcTrhkNyMei").EditedFormattedValue)
                ' The detail drop-down is rebuilt from _mnnyrykTbl entries that match both pasted
                ' name values. The entries are sorted by DenpNo, DenpEda and GyoNo, and duplicates
                ' are removed.
                _trhkDtlList = _mnnyrykTbl.
                Where(Function(x) x.TrhkBrMei = trhkbrmei AndAlso x.TrhkNyMei = trhknymei).
                OrderBy(Function(x) x.DenpNo).
                ThenBy(Function(x) x.DenpEda).
                ThenBy(Function(x) x.GyoNo).
                Select(Function(x) x.TrhkDtlMei).Distinct().ToList()
                DirectCast(Me.TblNyrykJrList.SelectedRows(0).Cells("CmcTrhkDtlMei"), ComboBoxCell).Items.Clear()
                For i As Integer = 0 To _trhkDtlList.Count - 1
                    DirectCast(Me.TblNyrykJrList.SelectedRows(0).Cells("CmcTrhkDtlMei"), ComboBoxCell).Items.Add(_trhkDtlList(i))
                Next

                ' The second drop-down is filtered only by the pasted CmcTrhkBrMei value and is
                ' sorted by DenpNo and DenpEda.
                _trhkNyList = _mnnyrykTbl.
                Where(Function(x) x.TrhkBrMei = trhkbrmei).
                OrderBy(Function(x) x.DenpNo).
                ThenBy(Function(x) x.DenpEda).
                Select(Function(x) x.TrhkNyMei).Distinct().ToList()
                DirectCast(Me.TblNyrykJrList.SelectedRows(0).Cells("CmcTrhkNyMei"), ComboBoxCell).Items.Clear()
                For i As Integer = 0 To _trhkNyList.Count - 1
                    DirectCast(Me.TblNyrykJrList.SelectedRows(0).Cells("CmcTrhkNyMei"), ComboBoxCell).Items.Add(_trhkNyList(i))
                Next

                DirectCast(TblNyrykJrList.SelectedRows(0).Tag, MultiRowTagInfoMnnyryk).IsChanged = True

                ' After a paste, the cursor moves to the CmcKsktKmkCd cell of the same row.
                TblNyrykJrList.CurrentCellPosition = New CellPosition(TblNyrykJrList.CurrentRow.Index, "CmcKsktKmkCd")
            End If

            '行クリアの場合
            If "行クリア".Equals(editRowOption) Then
                ' Clearing blanks every cell from index 2 onward except TbcDenpNo, and it makes
                ' each cleared cell editable again.
                For i As Integer = 2 To Me.TblNyrykJrList.SelectedRows(0).Cells.Count - 1
                    If TblNyrykJrList.SelectedRows(0).Cells(i).Name = "TbcDenpNo" Then
                        Continue For
                    End If
                    TblNyrykJrList.SelectedRows(0).Cells(i).Value = ""
                    TblNyrykJrList.SelectedRows(0).Cells(i).ReadOnly = False
                Next
                ' If the cleared row is the last row, it is treated as untouched. Any other
                ' cleared row becomes a pending change.
                If TblNyrykJrList.Rows.Count - 1 = TblNyrykJrList.SelectedRows(0).Index Then
                    DirectCast(TblNyrykJrList.SelectedRows(0).Tag, MultiRowTagInfoMnnyryk).IsChanged = False
                Else
                    DirectCast(TblNyrykJrList.SelectedRows(0).Tag, MultiRowTagInfoMnnyryk).IsChanged = True
                End If
            End If

            ' A new last row whose four key cells are all blank is not counted as a change, even
            ' if it was flagged earlier, so an empty trailing row does not turn on the Enter
            ' button.
            If "".Equals(ConverNullToEmpty(TblNyrykJrList.Rows(TblNyrykJrList.RowCount - 1).Cells("CmcKsktKmkCd").EditedFormattedValue)) AndAlso
                    "".Equals(ConverNullToEmpty(TblNyrykJrList.Rows(TblNyrykJrList.RowCount - 1).Cells("CmcKrktKmkCd").EditedFormattedValue)) AndAlso
                    "".Equals(ConverNullToEmpty(TblNyrykJrList.Rows(TblNyrykJrList.RowCount - 1).Cells("CmcTrhkBrMei").EditedFormattedValue)) AndAlso
                    "".Equals(ConverNullToEmpty(TblNyrykJrList.Rows(TblNyrykJrList.RowCount - 1).Cells("CmcTrhkNyMei").EditedFormattedValue)) AndAlso
                    CType(TblNyrykJrList.Rows(TblNyrykJrList.RowCount - 1).Tag, MultiRowTagInfoMnnyryk).IsChanged AndAlso
                    CType(TblNyrykJrList.Rows(TblNyrykJrList.RowCount - 1).Tag, MultiRowTagInfoMnnyryk).IsNewLine Then
                CType(TblNyrykJrList.Rows(TblNyrykJrList.RowCount - 1).Tag, MultiRowTagInfoMnnyryk).IsChanged = False
            End If

            ' The Enter button and _isKousin are on only if some row is changed or a saved row was
            ' deleted. For example, with rows [unchanged, changed], the first iteration turns them
            ' off and the second turns them back on and exits.
            For i As Integer = 0 To TblNyrykJrList.RowCount - 1
                If CType(TblNyrykJrList.Rows(i).Tag, MultiRowTagInfoMnnyryk).IsChanged OrElse
                    _isKsonRowDeleted Then
                    BtnEnter.Enabled = True
                    _isKousin = True
                    Exit For
                End If
                BtnEnter.Enabled = False
                _isKousin = False
            Next
            _isLoad = False
        Catch ex As Exception
            _logger.WriteErrorLog(method, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _isLoad = False
            _logger.WriteInfoLog(method, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' Resets the row's tag to an empty T005_mnnyryk with IsNewLine True and IsChanged False. It
    ''' then appends _trhkBrList to the CmcTrhkBrMei list, appends the same _knjkmkMstList display
    ''' values to both code combo lists, and blanks the five combo values. Items are appended
    ''' without clearing the lists first. Exceptions are passed up to the calling handler's error
    ''' handling.
    ''' </summary>
    Public Sub CreateNewRow(currentRow As Row)
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(method, "METHOD_START")
            Dim taginfo As New MultiRowTagInfoMnnyryk
            taginfo.Mnnyryk = New T005_mnnyryk
            taginfo.IsNewLine = True
            taginfo.IsChanged = False
            currentRow.Tag = taginfo
            For i As Integer = 0 To _trhkBrList.Count - 1
                DirectCast(currentRow.Cells("CmcTrhkBrMei"), ComboBoxCell).Items.Add(_trhkBrList(i))
            Next
            currentRow.Cells("CmcTrhkBrMei").Value = ""
            currentRow.Cells("CmcTrhkNyMei").Value = ""
            currentRow.Cells("CmcTrhkDtlMei").Value = ""
            For i As Integer = 0 To _knjkmkMstList.Count - 1
                DirectCast(currentRow.Cells("CmcKrktKmkCd"), ComboBoxCell).Items.
                    Add(_knjkmkMstList(i).DisplayMember)
                DirectCast(currentRow.Cells("CmcKsktKmkCd"), ComboBoxCell).Items.
                    Add(_knjkmkMstList(i).DisplayMember)
            Next
            currentRow.Cells("CmcKrktKmkCd").Value = ""
            currentRow.Cells("CmcKsktKmkCd").Value = ""
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(method, "METHOD_END")
        End Try
    End Sub

    Public Sub New()
        InitializeComponent()
        ' This runs after InitializeComponent because the grid it configures is created there.
        InitializeMultiRow()
    End Sub

    Private Sub InitializeMultiRow()
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(method, "METHOD_START")
            ' Each key's existing binding is removed before an IL01CustomNext action is registered
            ' for Tab and for Enter.
            TblNyrykJrList.ShortcutKeyManager.Unregister(Keys.Tab)
            TblNyrykJrList.ShortcutKeyManager.Register(New IL01CustomNext(Keys.Tab), Keys.Tab)
            TblNyrykJrList.ShortcutKeyManager.Unregister(Keys.Enter)
            TblNyrykJrList.ShortcutKeyManager.Register(New IL01CustomNext(Keys.Enter), Keys.Enter)
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(method, "METHOD_END")
        End Try
    End Sub

    Private Sub TblNyrykJrList_EditingControlShowing(sender As Object, e As EditingControlShowingEventArgs) Handles TblNyrykJrList.EditingControlShowing
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(method, "METHOD_START")
            Dim comboboxCel As ComboBoxEditingControl = TryCast(e.Control, ComboBoxEditingControl)
            If Not comboboxCel Is Nothing Then
                'コンテキストメニュー(右クリックメニュー)を無効化
                comboboxCel.ContextMenuStrip = _emptyContextMenu
            End If
            ' Only combo editors with the DropDown style get these handlers. Each handler is
            ' removed before it is added, so when the grid hands out the same editing control for
            ' another cell, the handlers are not attached twice and run only once per event.
            If TypeOf e.Control Is ComboBoxEditingControl AndAlso (Not comboboxCel Is Nothing And comboboxCel.DropDownStyle = ComboBoxStyle.DropDown) Then
                RemoveHandler DirectCast(comboboxCel, Control).MouseWheel, AddressOf comboBoxEditingControl_MouseWheel
                AddHandler DirectCast(comboboxCel, Control).MouseWheel, AddressOf comboBoxEditingControl_MouseWheel
                RemoveHandler DirectCast(comboboxCel, ComboBox).DropDown, AddressOf comboBoxEditingControl_DropDown
                AddHandler DirectCast(comboboxCel, ComboBox).DropDown, AddressOf comboBoxEditingControl_DropDown
                RemoveHandler DirectCast(comboboxCel, Control).KeyDown, AddressOf comboBoxEditingControl_KeyDown
                AddHandler DirectCast(comboboxCel, Control).KeyDown, AddressOf comboBoxEditingControl_KeyDown
                RemoveHandler DirectCast(comboboxCel, Control).KeyPress, AddressOf textBoxEditingControl_KeyPress
                AddHandler DirectCast(comboboxCel, Control).KeyPress, AddressOf textBoxEditingControl_KeyPress
                RemoveHandler DirectCast(comboboxCel, Control).KeyUp, AddressOf TextBoxEditingControl_KeyUp
                AddHandler DirectCast(comboboxCel, Control).KeyUp, AddressOf TextBoxEditingControl_KeyUp
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(method, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(method, "METHOD_END")
        End Try
    End Sub
End Class
End Namespace
