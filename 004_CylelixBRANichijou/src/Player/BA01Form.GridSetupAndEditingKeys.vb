' Controls keyboard input and the right-click menus of the entry grid TblFrkeDnpyNyryList, and
' finds its lowest filled row. InitializeMultiRow replaces the grid's Enter, Tab and Shift-arrow
' shortcuts with BA01CustomNext actions. EditingControlShowing attaches key and mouse handlers to
' each editing control as a cell enters edit mode. Each KeyDown handler resets the shared field
' _checkResult and then sets it, mostly from NichijouCommon.IsCanInput.
' textBoxEditingControl_KeyPress reads that field for the same keystroke, which relies on Windows
' Forms raising KeyDown before KeyPress. The shared field _scrolling lets a combo's wheel event
' change how the next combo KeyDown behaves.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports Hitachi.Cocktail.NXpand.Util
Imports System.Text.RegularExpressions
Imports GrapeCity.Win.MultiRow
Namespace Player
Partial Public Class BA01Form
    Inherits BRABaseForm

    ''' <summary>
    ''' Shared by every editing control that must not show a menu. Giving a control this strip,
    ''' which has no items, shows nothing on right-click, while assigning Nothing leaves the control
    ''' its default menu.
    ''' </summary>
    Private ReadOnly _emptyContextMenuStrip As New ContextMenuStrip

    ''' <summary>
    ''' Objectの値をStringに変換する、ヌルの場合は空文字を返す
    ''' </summary>
    ''' <param name="objectString">対象文字列</param>
    ''' <remarks></remarks>
    Private Function ConverNullToEmpty(ByVal objectString As Object) As String
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
        _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        ' Nothing becomes "" so callers can compare the result with "" without a null check. The
        ' start and end log lines are written before this work, so they do not bracket it.
        If objectString Is Nothing Then
            Return ""
        End If
        ' CType from Object uses Visual Basic runtime conversion, so a boxed non-string value such
        ' as a number is turned into its text form before trimming.
        Return NXStringUtil.Trim(CType(objectString, String))
    End Function
    ''' <summary>
    ''' 明細テーブルを初期化する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeMultiRow()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try

            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' The grid's own Enter, Tab and Shift-arrow bindings are removed first, so the custom
            ' actions registered below are the ones the grid runs for those keys.
            TblFrkeDnpyNyryList.ShortcutKeyManager.Unregister(Keys.Enter)
            TblFrkeDnpyNyryList.ShortcutKeyManager.Unregister(Keys.Tab)
            TblFrkeDnpyNyryList.ShortcutKeyManager.Unregister(Keys.Shift Or Keys.Right)
            TblFrkeDnpyNyryList.ShortcutKeyManager.Unregister(Keys.Shift Or Keys.Left)
            ' Each action gets the key it is bound to, plus the year, month and day text as it
            ' stands when this runs. Strings are immutable, so later edits to those boxes reach
            ' the actions only if this method is called again.
            TblFrkeDnpyNyryList.ShortcutKeyManager.Register(New BA01CustomNext(Keys.Enter, TxtYear.Text, TxtMonth.Text, TxtDay.Text), Keys.Enter)
            TblFrkeDnpyNyryList.ShortcutKeyManager.Register(New BA01CustomNext(Keys.Tab, TxtYear.Text, TxtMonth.Text, TxtDay.Text), Keys.Tab)
            TblFrkeDnpyNyryList.ShortcutKeyManager.Register(New BA01CustomNext(Keys.Shift Or Keys.Tab, TxtYear.Text, TxtMonth.Text, TxtDay.Text), Keys.Shift Or Keys.Tab)
            TblFrkeDnpyNyryList.ShortcutKeyManager.Register(New BA01CustomNext(Keys.Shift Or Keys.Enter, TxtYear.Text, TxtMonth.Text, TxtDay.Text), Keys.Shift Or Keys.Enter)
            TblFrkeDnpyNyryList.ShortcutKeyManager.Register(New BA01CustomNext(Keys.Shift Or Keys.Left, TxtYear.Text, TxtMonth.Text, TxtDay.Text), Keys.Shift Or Keys.Left)
            TblFrkeDnpyNyryList.ShortcutKeyManager.Register(New BA01CustomNext(Keys.Shift Or Keys.Right, TxtYear.Text, TxtMonth.Text, TxtDay.Text), Keys.Shift Or Keys.Right)


        Catch ex As Exception

            ' The exception goes to the caller, while the Finally block still writes the end log.
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)


        End Try
    End Sub
    ''' <summary>
    ''' 星と軽減を空文字に変換する
    ''' </summary>
    ''' <param name="objectString"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SakujoHosiKeigen(ByVal objectString As String) As String
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try

            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' The format produces the pattern "[*|軽]". This is a character class, so every '*',
            ' '|' and '軽' is removed wherever it occurs, for example "軽*食費" becomes "食費". A
            ' Nothing argument makes Regex.Replace throw, and that exception is passed on to the
            ' caller.
            Return Regex.Replace(objectString, (String.Format("[{0}|{1}]", "*", "軽")), "")
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function
    ''' <summary>
    ''' 日付以外の項目が入力済で一番下になっている行を見つける
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetLastInputRow()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try

            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Both fields are reset first, so a grid with no filled cell leaves _hasInputedRow
            ' False and _lastInputRow 0. Callers need the flag to tell "row 0 has input" apart
            ' from "no input at all".
            _hasInputedRow = False
            _lastInputRow = 0
            Dim tempFlag As Boolean
            For i As Integer = 0 To TblFrkeDnpyNyryList.Rows.Count - 1
                For j As Integer = 0 To TblFrkeDnpyNyryList.Rows(i).Cells.Count - 1
                    tempFlag = True
                    ' EditedFormattedValue is read, so text still being typed in the active cell
                    ' also counts. The check covers every cell of the row, date columns included,
                    ' and stops at the first cell that is not blank.
                    If Not "".Equals(NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(i).Cells(j).EditedFormattedValue))) Then
                        tempFlag = False
                        Exit For
                    End If
                Next
                ' Rows are scanned from top to bottom and the index is overwritten each time, so
                ' the result is the last row with any input. For example, if rows 0 and 3 have
                ' input and rows 1 and 2 are blank, the result is 3.
                If tempFlag = False Then
                    _lastInputRow = i
                    _hasInputedRow = True
                End If
            Next
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TblSwkList_EditingControlShowing(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.EditingControlShowingEventArgs) Handles TblFrkeDnpyNyryList.EditingControlShowing
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' At most one of these casts succeeds, so for other editing-control types both are Nothing
        ' and nothing below applies.
        Dim txtBox As TextBoxEditingControl = TryCast(e.Control, TextBoxEditingControl)
        Dim comboBoxCtrl As ComboBoxEditingControl = TryCast(e.Control, ComboBoxEditingControl)

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            If Not txtBox Is Nothing Then
                Select Case (TryCast(sender, GrapeCity.Win.MultiRow.GcMultiRow).CurrentCell.Name)
                    ' Only these text cells keep the default right-click menu; every other text
                    ' cell gets the empty strip.
                    Case "TbcTekiyo", "TbcKarikataKingaku", "TbcKashikataKingaku", "TbcKarikatahojokamokuCode", "TbcKashikatahojokamokuCode",
                         "TbcDenpdateYear", "TbcDenpdateMonth", "TbcDenpdateDay"
                        txtBox.ContextMenuStrip = Nothing
                    Case Else
                        txtBox.ContextMenuStrip = _emptyContextMenuStrip
                End Select
            End If

            If Not comboBoxCtrl Is Nothing Then
                Select Case TryCast(sender, GrapeCity.Win.MultiRow.GcMultiRow).CurrentCell.Name
                    ' Only the two code combos keep their default menu.
                    Case "CmcKarikataCode", "CmcKashikataCode"
                        comboBoxCtrl.ContextMenuStrip = Nothing
                    Case Else
                        comboBoxCtrl.ContextMenuStrip = _emptyContextMenuStrip
                End Select
            End If

            ' This event fires each time a cell starts editing. Removing each handler before
            ' adding it keeps one subscription per control, even when the same editing-control
            ' instance comes back; without the removal, handlers would stack up and run several
            ' times per key.
            If TypeOf e.Control Is TextBoxEditingControl Then
                If Nothing IsNot txtBox Then
                    RemoveHandler txtBox.KeyDown, AddressOf textBoxEditingControl_KeyDown
                    AddHandler txtBox.KeyDown, AddressOf textBoxEditingControl_KeyDown
                    RemoveHandler txtBox.KeyPress, AddressOf textBoxEditingControl_KeyPress
                    AddHandler txtBox.KeyPress, AddressOf textBoxEditingControl_KeyPress
                    RemoveHandler txtBox.KeyUp, AddressOf TextBoxEditingControl_KeyUp
                    AddHandler txtBox.KeyUp, AddressOf TextBoxEditingControl_KeyUp
                End If
            ElseIf TypeOf e.Control Is ComboBoxEditingControl Then
                RemoveHandler comboBoxCtrl.MouseWheel, AddressOf comboBoxEditingControl_MouseWheel
                AddHandler comboBoxCtrl.MouseWheel, AddressOf comboBoxEditingControl_MouseWheel
                RemoveHandler comboBoxCtrl.DropDown, AddressOf comboBoxEditingControl_DropDown
                AddHandler comboBoxCtrl.DropDown, AddressOf comboBoxEditingControl_DropDown
                RemoveHandler comboBoxCtrl.KeyDown, AddressOf comboBoxEditingControl_KeyDown
                AddHandler comboBoxCtrl.KeyDown, AddressOf comboBoxEditingControl_KeyDown
                ' The combo shares the text box KeyPress and KeyUp handlers, so a _checkResult set
                ' by comboBoxEditingControl_KeyDown suppresses characters typed into combos too.
                RemoveHandler comboBoxCtrl.KeyPress, AddressOf textBoxEditingControl_KeyPress
                AddHandler comboBoxCtrl.KeyPress, AddressOf textBoxEditingControl_KeyPress
                RemoveHandler comboBoxCtrl.KeyUp, AddressOf TextBoxEditingControl_KeyUp
                AddHandler comboBoxCtrl.KeyUp, AddressOf TextBoxEditingControl_KeyUp
                RemoveHandler comboBoxCtrl.SelectionChangeCommitted, AddressOf comboBoxEditingControl_SelectionChangeCommitted
                AddHandler comboBoxCtrl.SelectionChangeCommitted, AddressOf comboBoxEditingControl_SelectionChangeCommitted
            End If

        Catch ex As Exception
            ' Errors are logged and passed to the form's exception handler, so none leave the grid
            ' event.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' コンボボックスのマウスホイールに対するイベント
    ''' </summary>
    ''' <param name="sender">MultiRow共有イベント</param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub comboBoxEditingControl_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs)

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim comboBoxCtrl As ComboBoxEditingControl
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Only the combo's own wheel events are handled here, and they only act while a combo
            ' is the active editor.
            comboBoxCtrl = TryCast(getCurrentMultiRow.EditingControl, ComboBoxEditingControl)
            If comboBoxCtrl Is Nothing Then
                Exit Sub
            End If
            ' When the list is closed, ending the edit commits the value and gives focus back to
            ' the grid, so later wheel movement reaches the grid rather than the combo. When the
            ' list is open, the wheel stays with the list.
            If Not comboBoxCtrl.DroppedDown Then
                CType(Me.TblFrkeDnpyNyryList, GcMultiRow).EndEdit()
                CType(Me.TblFrkeDnpyNyryList, GcMultiRow).Focus()
            End If
            ' The flag is set whether or not the list was open. comboBoxEditingControl_KeyDown
            ' reads it once, then clears it.
            _scrolling = True

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' コンボボックスのキーダウンイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub comboBoxEditingControl_KeyDown(sender As Object, e As KeyEventArgs)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim targetCell As Cell = Nothing
        Dim comboEditingCtrl As ComboBoxEditingControl
        Dim cellValue As String = Nothing
        Dim recordNo As Integer = 0
        ' Reset before anything else, so every early exit below leaves "0", which KeyPress lets
        ' through.
        _checkResult = "0"

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' After a wheel event, the next key skips BeginEdit(True), which would otherwise
            ' reopen editing with all text selected; the flag is then cleared for later keys.
            If (_scrolling = False) Then
                TblFrkeDnpyNyryList.BeginEdit(True)
            End If
            _scrolling = False

            targetCell = getCurrentCell()

            If Not getCurrentMultiRow().EditingControl Is Nothing Then
                comboEditingCtrl = TryCast(getCurrentMultiRow.EditingControl, ComboBoxEditingControl)
                If comboEditingCtrl Is Nothing Then
                    Exit Sub
                End If
                '上矢印、下矢印が押下された時
                If e.KeyData = Keys.Down OrElse e.KeyData = Keys.Up Then
                    If Not comboEditingCtrl.DroppedDown Then
                        comboEditingCtrl.DroppedDown = True
                        e.Handled = True
                        ' With no item selected, the two code combos start at index 1, not at the
                        ' first item.
                        If comboEditingCtrl.SelectedIndex = -1 Then
                            If "CmcKarikataCode".Equals(TblFrkeDnpyNyryList.CurrentCell.Name) OrElse "CmcKashikataCode".Equals(TblFrkeDnpyNyryList.CurrentCell.Name) Then
                                comboEditingCtrl.SelectedIndex = 1
                            End If
                        End If
                    End If
                    ' Skipping the input check keeps _checkResult at "0" for the arrow key.
                    GoTo end_sub

                End If

                'キー押下の際の入力制限チェック
                'コントロールキーが押された場合
                If e.Control AndAlso Not e.Alt AndAlso Not e.Shift Then
                    'ｃが押された場合
                    If e.KeyCode = Keys.C OrElse e.KeyCode = Keys.V OrElse e.KeyCode = Keys.X Then
                        ' On the two code combos, the clipboard keys run through the grid's
                        ' editing actions and skip the input check. On other combos, Ctrl+C,
                        ' Ctrl+V and Ctrl+X are checked like any other key.
                        Select Case TblFrkeDnpyNyryList.CurrentCell.Name
                            Case "CmcKarikataCode", "CmcKashikataCode"
                                '貸方科目コードの場合、Ctrl+C、Ctrl+V、Ctrl+X以外のコントロールキーの入力は制限にかかるようにする
                                If e.KeyCode = Keys.C Then
                                    EditingActions.Copy.Execute(TblFrkeDnpyNyryList)
                                ElseIf e.KeyCode = Keys.V Then
                                    EditingActions.Paste.Execute(TblFrkeDnpyNyryList)
                                ElseIf e.KeyCode = Keys.X Then
                                    EditingActions.Cut.Execute(TblFrkeDnpyNyryList)
                                End If
                                GoTo end_sub
                            Case Else
                                _selectedStr = comboEditingCtrl.SelectedText
                                _checkResult =
                                    NichijouCommon.IsCanInput(targetCell.Name, NichijouCommon.GetCellEditedText(DirectCast(targetCell, GrapeCity.Win.MultiRow.ComboBoxCell)), _
                                                                        getChkArrKey(), False, _selectedStr, comboEditingCtrl.SelectionStart, e)
                                GoTo end_sub
                        End Select
                    End If
                End If

                ' Every key not handled above is checked here. IsCanInput receives the cell name,
                ' the edited text, the selected text and the caret position, and its result is
                ' left for KeyPress to act on.
                _selectedStr = comboEditingCtrl.SelectedText
                _checkResult = NichijouCommon.IsCanInput(targetCell.Name, NichijouCommon.GetCellEditedText(DirectCast(targetCell, GrapeCity.Win.MultiRow.ComboBoxCell)),
                                                                     getChkArrKey(), False, _selectedStr, comboEditingCtrl.SelectionStart, e)


            End If
end_sub:


        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' テキストボックスのキーダウンイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub textBoxEditingControl_KeyDown(sender As Object, e As KeyEventArgs)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim targetCell As Cell = Nothing
        Dim textEditingCtrl As TextBoxEditingControl
        Dim cellValue As String = Nothing
        Dim recordNo As Integer = 0
        _checkResult = "0"

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Works like the combo handler but has no wheel or arrow handling, and it also treats
            ' Ctrl+Enter specially.
            targetCell = getCurrentCell()

            If Not getCurrentMultiRow().EditingControl Is Nothing Then
                textEditingCtrl = TryCast(getCurrentMultiRow.EditingControl, TextBoxEditingControl)
                If textEditingCtrl Is Nothing Then
                    Exit Sub
                End If
                'キー押下の際の入力制限チェック
                'コントロールキーが押された場合
                If e.Control AndAlso Not e.Alt AndAlso Not e.Shift Then
                    'ｃが押された場合
                    If e.KeyCode = Keys.C OrElse e.KeyCode = Keys.V OrElse e.KeyCode = Keys.X OrElse e.KeyCode = Keys.Enter Then
                        Select Case TblFrkeDnpyNyryList.CurrentCell.Name
                            ' The date cells are not in this list. They keep their default menu,
                            ' but their Ctrl shortcuts still go through IsCanInput.
                            Case "TbcTekiyo", "TbcKarikataKingaku", "TbcKashikataKingaku", "TbcKarikatahojokamokuCode", "TbcKashikatahojokamokuCode"
                                'セル内のテキストボックス行でのCtrlコントロールキーの入力は使えるようにする
                                If e.KeyCode = Keys.C Then
                                    EditingActions.Copy.Execute(TblFrkeDnpyNyryList)
                                    Exit Select
                                ElseIf e.KeyCode = Keys.V Then
                                    EditingActions.Paste.Execute(TblFrkeDnpyNyryList)
                                    Exit Select
                                ElseIf e.KeyCode = Keys.X Then
                                    EditingActions.Cut.Execute(TblFrkeDnpyNyryList)
                                    Exit Select
                                ElseIf e.KeyCode = Keys.Enter Then
                                    ' Ctrl+Enter is blocked ("1") only while BtnEnter is disabled;
                                    ' otherwise _checkResult stays "0".
                                    If BtnEnter.Enabled = False Then
                                        _checkResult = "1"
                                    End If
                                End If
                            Case Else
                                _selectedStr = textEditingCtrl.SelectedText
                                _checkResult =
                                    NichijouCommon.IsCanInput(targetCell.Name, NichijouCommon.GetCellEditedText(DirectCast(targetCell, GrapeCity.Win.MultiRow.TextBoxCell)),
                                                        getChkArrKey(), False, _selectedStr, textEditingCtrl.SelectionStart, e)
                        End Select

                        ' All Ctrl+C, Ctrl+V, Ctrl+X and Ctrl+Enter paths jump past the general
                        ' check below, so a clipboard result is not overwritten.
                        GoTo end_sub
                    End If
                End If

                ' The selected text is kept in the shared field _selectedStr as well as being
                ' passed to the check.
                _selectedStr = textEditingCtrl.SelectedText
                _checkResult = _
                    NichijouCommon.IsCanInput(targetCell.Name, NichijouCommon.GetCellEditedText(DirectCast(targetCell, GrapeCity.Win.MultiRow.TextBoxCell)), _
                                                        getChkArrKey(), False, _selectedStr, textEditingCtrl.SelectionStart, e)

            End If

end_sub:

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' テキストボックスのキープレスイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub textBoxEditingControl_KeyPress(sender As Object, e As KeyPressEventArgs)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try

            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Only "1" and "9" suppress the character; "0" or any other value lets it through. The
            ' value comes from the KeyDown handler of the same keystroke, so a KeyDown path that
            ' never reaches IsCanInput leaves "0" and the character is inserted.
            If String.Equals(_checkResult, "1") OrElse String.Equals(_checkResult, "9") Then
                e.Handled = True
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub


End Class
End Namespace
