' Screens every keystroke typed into the TblSwkList grid's text and combo editing controls, and
' adjusts their right-click menus and drop-down behaviour. When the grid shows an editing control,
' handlers are attached to it. KeyDown then works out a result code in the shared field
' _checkResult, either by itself for Ctrl+C/V/X/Enter in certain cells or through
' NichijouCommon.IsCanInput. KeyPress and KeyUp, which follow KeyDown for the same key, act on
' that code. Opening a combo list also copies the row's current account, auxiliary and tax values
' into the _moto* fields, and a mouse-wheel scroll sets _scrolling for the next KeyDown.
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
Partial Public Class BB01Form
    Inherits BRABusinessBaseForm
    ''' <summary>
    ''' One empty menu is shared by all editing controls that should offer no right-click commands;
    ''' assigning Nothing instead lets a control fall back to its standard menu.
    ''' </summary>
    Private ReadOnly _emptyContextMenu As New ContextMenuStrip()

#Region "メンバ変数"

#End Region

#Region "画面コントロールイベント"

    ''' <summary>
    ''' EditingControlShowing
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">GrapeCity.Win.MultiRow.EditingControlShowingEventArgsイベント データ</param>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1031")>
    Private Sub TblSwkList_EditingControlShowing(sender As Object, e As GrapeCity.Win.MultiRow.EditingControlShowingEventArgs) Handles TblSwkList.EditingControlShowing
        ' Method name used as the tag of the start, end and error log entries.
        Dim FUNCTION_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        ' At most one of these two casts succeeds; for any other control type both are Nothing and
        ' the method only writes its log entries.
        Dim textBox As GrapeCity.Win.MultiRow.TextBoxEditingControl = TryCast(e.Control, GrapeCity.Win.MultiRow.TextBoxEditingControl)

        Dim comboBox As GrapeCity.Win.MultiRow.ComboBoxEditingControl = TryCast(e.Control, GrapeCity.Win.MultiRow.ComboBoxEditingControl)

        Try
            _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_START")

            If textBox IsNot Nothing Then
                ' テキストボックスセルに対して処理を抑止する要素を定義
                Select Case CType(sender, GrapeCity.Win.MultiRow.GcMultiRow).CurrentCell.Name
                    ' Only these text cells keep the standard menu; every other text cell gets the
                    ' empty menu, so right-click offers no clipboard commands there.
                    Case "TbcTkyMei", "TbcKrktMoney", "TbcKsktMoney", "TbcKrktHjKmkCd", "TbcKsktHjKmkCd",
                         "TbcDenpdateYear", "TbcDenpdateMonth", "TbcDenpdateDay"
                        textBox.ContextMenuStrip = Nothing
                    Case Else
                        textBox.ContextMenuStrip = _emptyContextMenu
                End Select
            End If

            If comboBox IsNot Nothing Then
                ' コンボボックスセルに対して処理を抑止する要素を定義
                Select Case CType(sender, GrapeCity.Win.MultiRow.GcMultiRow).CurrentCell.Name
                    ' Same rule for combos: only the two account code cells keep the standard
                    ' menu.
                    Case "CmcKrktKmkCd", "CmcKsktKmkCd"
                        comboBox.ContextMenuStrip = Nothing
                    Case Else
                        comboBox.ContextMenuStrip = _emptyContextMenu
                End Select
            End If

            If TypeOf e.Control Is GrapeCity.Win.MultiRow.TextBoxEditingControl Then
                If textBox IsNot Nothing Then
                    ' Removing before adding keeps each handler subscribed at most once even when
                    ' this event fires again for the same control; RemoveHandler on a handler that
                    ' is not attached does nothing. Without it a key would run the handler once
                    ' per earlier showing.
                    RemoveHandler textBox.KeyDown, AddressOf textBoxEditingControl_KeyDown
                    AddHandler textBox.KeyDown, AddressOf textBoxEditingControl_KeyDown

                    RemoveHandler textBox.KeyPress, AddressOf textBoxEditingControl_KeyPress
                    AddHandler textBox.KeyPress, AddressOf textBoxEditingControl_KeyPress

                    RemoveHandler textBox.KeyUp, AddressOf TextBoxEditingControl_KeyUp
                    AddHandler textBox.KeyUp, AddressOf TextBoxEditingControl_KeyUp
                End If
            ElseIf TypeOf e.Control Is GrapeCity.Win.MultiRow.ComboBoxEditingControl Then
                ' ドロップダウンリストの高さを変更
                RemoveHandler comboBox.MouseWheel, AddressOf comboBoxEditingControl_MouseWheel
                AddHandler comboBox.MouseWheel, AddressOf comboBoxEditingControl_MouseWheel

                ' ドロップダウンリストをドロップした際にスクロールバーの位置を一番上にする
                RemoveHandler comboBox.DropDown, AddressOf comboBoxEditingControl_DropDown
                AddHandler comboBox.DropDown, AddressOf comboBoxEditingControl_DropDown

                RemoveHandler comboBox.KeyDown, AddressOf comboBoxEditingControl_KeyDown
                AddHandler comboBox.KeyDown, AddressOf comboBoxEditingControl_KeyDown

                ' Combo controls reuse the text box KeyPress and KeyUp handlers, so both kinds of
                ' control share one _checkResult protocol.
                RemoveHandler comboBox.KeyPress, AddressOf textBoxEditingControl_KeyPress
                AddHandler comboBox.KeyPress, AddressOf textBoxEditingControl_KeyPress

                RemoveHandler comboBox.KeyUp, AddressOf TextBoxEditingControl_KeyUp
                AddHandler comboBox.KeyUp, AddressOf TextBoxEditingControl_KeyUp

                ' ドロップダウンリストの内容を変更した場合
                RemoveHandler comboBox.SelectionChangeCommitted, AddressOf comboBoxEditingControl_SelectionChangeCommitted
                AddHandler comboBox.SelectionChangeCommitted, AddressOf comboBoxEditingControl_SelectionChangeCommitted

            End If

        Catch ex As Exception
            ' Exceptions are logged with code ZZM499E and passed to BRAExceptionHandler; they are
            ' not rethrown to the grid. Every handler in this file follows this pattern.
            _logger.WriteErrorLog(FUNCTION_NAME, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' コンボボックスでスクロールした時はスクロール中とする
    ''' </summary>
    ''' <param name="sender">イベントが発生したオブジェクト</param>
    ''' <param name="e">イベント データ</param>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1031")>
    Private Sub comboBoxEditingControl_MouseWheel(sender As Object, e As MouseEventArgs)
        ' Sets _scrolling to True. The combo KeyDown reads this flag to skip choosing a default
        ' item and clears it after each key.
        Dim FUNCTION_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_START")

            ' スクロールしている
            _scrolling = True

        Catch ex As Exception
            _logger.WriteErrorLog(FUNCTION_NAME, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' コンボボックス内KeyDown:
    ''' </summary>
    ''' <param name="sender">イベントが発生したオブジェクト</param>
    ''' <param name="e">イベント データ</param>
    ''' <remarks>
    ''' DefaultでKeys.Return,Keys.Tab,Keys.Down,Keys.Upなどの検査が行われる。
    ''' その他の文字の入力可能かどうかはtextBoxEditingControl_KeyPress()で検査する。
    ''' </remarks>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1031")>
    Private Sub comboBoxEditingControl_KeyDown(sender As Object, e As KeyEventArgs)
        Dim FUNCTION_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        ' cellText and scursorPos are declared but not read in this method.
        Dim cell As GrapeCity.Win.MultiRow.Cell = Nothing
        Dim cellText As String = Nothing
        Dim scursorPos As Integer = 0

        ' Reset before anything else, so a result left over from the previous key cannot block
        ' this key's KeyPress. The early Exit Sub paths leave it at "0", which lets the key
        ' through.
        _checkResult = "0"

        Try
            _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_START")

            ' 入力行の現在位置を退避
            TblSwkList.BeginEdit(True)

            ' セルの取得
            cell = getCurrentCell()

            ' getCurrentMultiRow always returns TblSwkList, so this tests whether the grid is
            ' currently editing.
            If getCurrentMultiRow().EditingControl IsNot Nothing Then

                Dim comboBox As GrapeCity.Win.MultiRow.ComboBoxEditingControl =
                    TryCast(getCurrentMultiRow().EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)

                ' Exit Sub inside Try still runs the Finally block, so the end log entry is
                ' written.
                If comboBox Is Nothing Then
                    Exit Sub
                End If

                ' Up or Down on a closed list opens the list and marks the key handled, instead of
                ' moving the selection.
                If e.KeyData = Keys.Down OrElse e.KeyData = Keys.Up Then

                    ' When the list is already open, Up and Down fall through untouched to the
                    ' list's own navigation, and _checkResult stays "0".
                    If Not comboBox.DroppedDown Then
                        comboBox.DroppedDown = True
                        e.Handled = True
                        ' Example: the CmcKrktKmkCd list is closed with SelectedIndex -1 and no
                        ' wheel scroll came before; pressing Down opens it with the item at index
                        ' 1 selected. A preceding wheel scroll leaves the selection at -1.
                        If comboBox.SelectedIndex = -1 Then
                            If "CmcKrktKmkCd".Equals(TblSwkList.CurrentCell.Name) OrElse
                                "CmcKsktKmkCd".Equals(TblSwkList.CurrentCell.Name) Then
                                If Not _scrolling Then
                                    comboBox.SelectedIndex = 1
                                End If
                            End If
                        End If
                    End If
                ElseIf e.KeyData = Keys.F4 Then
                    ' F4 is marked handled, so the key's default handling is not applied.
                    e.Handled = True
                Else
                    ' Matches Ctrl alone, with no Alt and no Shift, combined with C, V, X or
                    ' Enter. Other modifier mixes go to the IsCanInput branch below.
                    If e.Control AndAlso e.Alt = False AndAlso e.Shift = False AndAlso
                         (e.KeyCode = Keys.C OrElse e.KeyCode = Keys.V OrElse
                          e.KeyCode = Keys.X OrElse e.KeyCode = Keys.Enter) Then

                        Dim key As String = TblSwkList.CurrentCell.Name
                        ' In the two account code combos, clipboard keys run the grid's own
                        ' EditingActions against TblSwkList and skip the input check. The same
                        ' keys in any other combo are checked by IsCanInput like ordinary keys.
                        If key = "CmcKrktKmkCd" OrElse key = "CmcKsktKmkCd" Then

                            If e.KeyCode = Keys.C Then
                                ' コピー
                                GrapeCity.Win.MultiRow.EditingActions.Copy.Execute(TblSwkList)
                            ElseIf e.KeyCode = Keys.V Then
                                ' 貼り付け
                                GrapeCity.Win.MultiRow.EditingActions.Paste.Execute(TblSwkList)
                            ElseIf e.KeyCode = Keys.X Then
                                ' 切り取り
                                GrapeCity.Win.MultiRow.EditingActions.Cut.Execute(TblSwkList)
                            ElseIf e.KeyCode = Keys.Enter Then
                                ' 完了ボタンが押下不可の場合は終了
                                If Not BtnEnter.Enabled Then
                                    ' "1" makes the following KeyPress swallow Ctrl+Enter while
                                    ' BtnEnter is disabled; when it is enabled the result stays
                                    ' "0".
                                    _checkResult = "1"
                                End If
                            End If
                        Else
                            ' Ctrl+X Ctrl+C Ctrl+Vの場合の措置
                            _selectedStr = comboBox.SelectedText

                            ' チェック対象の文字が入力可能かどうかを返す
                            _checkResult = NichijouCommon.IsCanInput(cell.Name, NichijouCommon.GetCellEditedText(DirectCast(cell, GrapeCity.Win.MultiRow.ComboBoxCell)), getChkArrKey(), False,
                                                                     _selectedStr, comboBox.SelectionStart, e)
                        End If
                    Else
                        ' コピー、ペーストなどの場合は行わない処理
                        _selectedStr = comboBox.SelectedText

                        ' チェック対象の文字が入力可能かどうかを返す
                        _checkResult = NichijouCommon.IsCanInput(cell.Name, NichijouCommon.GetCellEditedText(DirectCast(cell, GrapeCity.Win.MultiRow.ComboBoxCell)), getChkArrKey(), False,
                                                                 _selectedStr, comboBox.SelectionStart, e)
                    End If
                End If
            End If
            ' Cleared so a wheel scroll affects only the next key. The early Exit Sub and an
            ' exception both skip this line and leave the flag as it was.
            _scrolling = False
        Catch ex As Exception
            _logger.WriteErrorLog(FUNCTION_NAME, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' テキストボックス内KeyDown:
    ''' </summary>
    ''' <param name="sender">イベントが発生したオブジェクト</param>
    ''' <param name="e">イベント データ</param>
    ''' <remarks>
    ''' DefaultでKeys.Return,Keys.Tab,Keys.Down,Keys.Upなどの検査が行われる。
    ''' その他の文字の入力可能かどうかはtextBoxEditingControl_KeyPress()で検査する。
    ''' </remarks>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1031")>
    Private Sub textBoxEditingControl_KeyDown(sender As Object, e As KeyEventArgs)
        Dim FUNCTION_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        ' Unlike the combo version, this handler does not call BeginEdit before the check;
        ' cellText and scursorPos are unused here too.
        Dim cell As GrapeCity.Win.MultiRow.Cell = Nothing

        Dim textBox As GrapeCity.Win.MultiRow.TextBoxEditingControl
        Dim cellText As String = Nothing
        Dim scursorPos As Integer = 0

        ' Same reset as in the combo KeyDown: "0" lets the KeyPress through unless a check below
        ' changes it.
        _checkResult = "0"

        Try
            _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_START")

            ' セルの取得
            cell = getCurrentCell()

            ' No editing control means no check, and _checkResult stays "0".
            If getCurrentMultiRow().EditingControl IsNot Nothing Then

                textBox = TryCast(
                    getCurrentMultiRow().EditingControl, GrapeCity.Win.MultiRow.TextBoxEditingControl)

                ' Exits when the editing control is a combo; the combo KeyDown handles that case.
                If textBox Is Nothing Then
                    Exit Sub
                End If

                ' Ctrl+X Ctrl+C Ctrl+Vの場合の措置
                If e.Control AndAlso e.Alt = False AndAlso e.Shift = False AndAlso
                     (e.KeyCode = Keys.C OrElse e.KeyCode = Keys.V OrElse
                      e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.X) Then

                    ' The cell list matches the one that keeps the standard context menu, so in
                    ' those cells both right-click and Ctrl shortcuts reach the grid's clipboard
                    ' actions.
                    Dim key As String = TblSwkList.CurrentCell.Name
                    Select Case key
                        Case "TbcTkyMei", "TbcKrktMoney", "TbcKsktMoney", "TbcKrktHjKmkCd", "TbcKsktHjKmkCd",
                             "TbcDenpdateYear", "TbcDenpdateMonth", "TbcDenpdateDay"
                            If e.KeyCode = Keys.C Then
                                ' コピー
                                GrapeCity.Win.MultiRow.EditingActions.Copy.Execute(TblSwkList)
                            ElseIf e.KeyCode = Keys.V Then
                                ' 貼り付け
                                GrapeCity.Win.MultiRow.EditingActions.Paste.Execute(TblSwkList)
                            ElseIf e.KeyCode = Keys.X Then
                                ' 切り取り
                                GrapeCity.Win.MultiRow.EditingActions.Cut.Execute(TblSwkList)
                            ElseIf e.KeyCode = Keys.Enter Then
                                ' 完了ボタンが押下不可の場合は終了
                                If Not BtnEnter.Enabled Then
                                    _checkResult = "1"
                                End If
                            End If
                        ' In all other text cells a Ctrl shortcut is not run directly; it is
                        ' judged by IsCanInput with the selection and caret position.
                        Case Else
                            ' _selectedStr holds the text replaced by the key, and is also passed
                            ' to the check along with the caret position and the key data.
                            _selectedStr = textBox.SelectedText

                            ' チェック対象の文字が入力可能かどうかを返す
                            _checkResult = NichijouCommon.IsCanInput(cell.Name, NichijouCommon.GetCellEditedText(DirectCast(cell, GrapeCity.Win.MultiRow.TextBoxCell)), getChkArrKey(), False,
                                                                     _selectedStr, textBox.SelectionStart, e)
                    End Select
                Else
                    ' _selectedStr(文字列)の設定
                    _selectedStr = textBox.SelectedText

                    ' チェック対象の文字が入力可能かどうかを返す
                    _checkResult = NichijouCommon.IsCanInput(cell.Name, NichijouCommon.GetCellEditedText(DirectCast(cell, GrapeCity.Win.MultiRow.TextBoxCell)), getChkArrKey(), False,
                                                             _selectedStr, textBox.SelectionStart, e)
                End If

            End If
        Catch ex As Exception
            _logger.WriteErrorLog(FUNCTION_NAME, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' テキストボックス内KeyPress処理
    ''' </summary>
    ''' <param name="sender">イベントが発生したオブジェクト</param>
    ''' <param name="e">イベント データ</param>
    ''' <remarks>
    ''' KeyPressでは制御キー以外の検査ができないので必要ならKeyDownへ値を受け渡し
    ''' KeyDown内で検査を行う。
    ''' </remarks>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1031")>
    Private Sub textBoxEditingControl_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Runs after KeyDown for the same key and acts only on the code that KeyDown left in
        ' _checkResult.
        Dim FUNCTION_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_START")

            ' _checkResultは、KeyDown内で検査した結果

            If String.Equals(_checkResult, "1") OrElse String.Equals(_checkResult, "9") Then
                ' Handled cancels the typed character. With "1" or "9" the character never reaches
                ' the cell; with "0" or "8" it passes.
                e.Handled = True
            Else
                '処理なし
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(FUNCTION_NAME, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' tblSwkList_KeyUp処理
    ''' </summary>
    ''' <param name="sender">イベントが発生したオブジェクト</param>
    ''' <param name="e">イベント データ</param>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1031")>
    Private Sub TextBoxEditingControl_KeyUp(sender As Object, e As KeyEventArgs)
        Dim FUNCTION_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        ' A new BB01CustomNext is built on every KeyUp, even when the branch below does not use
        ' it.
        Dim customNext As New BB01CustomNext(Keys.Enter)

        Try
            _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_START")

            ' Example: KeyDown returns "9", KeyPress drops the character, and here the grid moves
            ' on with BB01CustomNext and starts editing the cell it reaches. With "8" the
            ' character is kept, but the move still happens.
            If String.Equals(_checkResult, "8") OrElse String.Equals(_checkResult, "9") Then
                'チェック結果：型不一致の場合
                customNext.Execute(TblSwkList)
                ' False is passed to BeginEdit here; the combo KeyDown passes True.
                TblSwkList.BeginEdit(False)
                ' Leaves "1" until the next KeyDown resets it to "0", so a further KeyUp without a
                ' KeyDown, such as releasing a modifier key, does not move the grid a second time.
                _checkResult = "1"
            Else
                '処理なし
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(FUNCTION_NAME, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_END")
        End Try
    End Sub


    ''' <summary>
    ''' コンボボックスをドロップした際にスクロールバーの位置を一番上にする処理
    ''' </summary>
    ''' <param name="sender">イベントが発生したオブジェクト</param>
    ''' <param name="e">イベント データ</param>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1031")>
    Private Sub comboBoxEditingControl_DropDown(sender As Object, e As EventArgs)
        Dim FUNCTION_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_START")

            ' Runs for every combo in the grid; the account snapshot below applies only to the two
            ' account code cells.
            If getCurrentMultiRow().EditingControl IsNot Nothing Then
                Dim comboBox As GrapeCity.Win.MultiRow.ComboBoxEditingControl =
                        TryCast(getCurrentMultiRow().EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
                If comboBox Is Nothing Then
                    Exit Sub
                End If

                ' In the two tax category combos, an opened list with index 0 selected switches to
                ' index 1. Other combos and other indexes are unchanged.
                If comboBox.SelectedIndex = 0 Then
                    If "CmcKrktZeiKbn".Equals(TblSwkList.CurrentCell.Name) OrElse
                        "CmcKsktZeiKbn".Equals(TblSwkList.CurrentCell.Name) Then
                        comboBox.SelectedIndex = 1
                    End If
                End If

                ' Copies the row's current values as they were when the list opened, before any
                ' new selection is committed. Each value is converted from Nothing to empty and
                ' trimmed; the ReadOnly flags are copied as they stand. Other combo cells leave
                ' the _moto* fields untouched.
                If "CmcKrktKmkCd".Equals(TblSwkList.CurrentCell.Name) Then
                    ' 元科目コード
                    _motoKmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.CurrentRow.Cells("CmcKrktKmkCd").Value))

                    ' 元科目名
                    _motoKmkName = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.CurrentRow.Cells("LbcKrktKmkMei").Value))

                    ' 元補助科目コード
                    _motoHjKmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.CurrentRow.Cells("TbcKrktHjKmkCd").Value))

                    ' 補助科目表示チェック
                    _motoHjKmkCdKasei = TblSwkList.CurrentRow.Cells("TbcKrktHjKmkCd").ReadOnly

                    ' 補助科目名
                    _motoHjKmkName = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.CurrentRow.Cells("LbcKrktHjKmkMei").Value))

                    ' 元税区分コンボボックスの選択項目
                    Dim 税区分Value = TblSwkList.CurrentRow.Cells("CmcKrktZeiKbn").Value
                    ' The tax value is kept only if it is a DisplayItem(Of ZeikubunCode); any
                    ' other value, including Nothing, becomes DisplayItem(Of ZeikubunCode).Empty.
                    _moto税区分ComboBoxItem = If(TypeOf 税区分Value Is DisplayItem(Of Common.ZeikubunCode),
                                         CType(税区分Value, DisplayItem(Of Common.ZeikubunCode)), DisplayItem(Of Common.ZeikubunCode).Empty)

                    ' 元税区分使用チェック
                    _motoZeiKbnKasei = TblSwkList.CurrentRow.Cells("CmcKrktZeiKbn").ReadOnly

                ElseIf "CmcKsktKmkCd".Equals(TblSwkList.CurrentCell.Name) Then
                    ' 元科目コード
                    _motoKmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.CurrentRow.Cells("CmcKsktKmkCd").Value))

                    ' 元科目名
                    _motoKmkName = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.CurrentRow.Cells("LbcKsktKmkMei").Value))

                    ' 元補助科目コード
                    _motoHjKmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.CurrentRow.Cells("TbcKsktHjKmkCd").Value))

                    ' 補助科目表示チェック
                    _motoHjKmkCdKasei = TblSwkList.CurrentRow.Cells("TbcKsktHjKmkCd").ReadOnly

                    ' 補助科目名
                    _motoHjKmkName = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.CurrentRow.Cells("LbcKsktHjKmkMei").Value))

                    ' 元税区分コンボボックスの選択項目
                    Dim 税区分Value = TblSwkList.CurrentRow.Cells("CmcKsktZeiKbn").Value
                    ' Same type test as above, applied to the CmcKsktZeiKbn cell of the row.
                    _moto税区分ComboBoxItem = If(TypeOf 税区分Value Is DisplayItem(Of Common.ZeikubunCode),
                                         CType(税区分Value, DisplayItem(Of Common.ZeikubunCode)), DisplayItem(Of Common.ZeikubunCode).Empty)

                    ' 元税区分使用チェック
                    _motoZeiKbnKasei = TblSwkList.CurrentRow.Cells("CmcKsktZeiKbn").ReadOnly
                End If

                '品名更新フラグの初期値を取得
                _motoKoshinFlg = DirectCast(BRASession.GetAttribute("NCJ.IF_KoshinFlg"), Boolean)

            End If

        Catch ex As Exception
            _logger.WriteErrorLog(FUNCTION_NAME, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_END")
        End Try
    End Sub

#End Region

#Region "privateメソッド"

    ''' <summary>
    ''' マルチロウ取得処理
    ''' </summary>
    ''' <returns>MultiRow</returns>
    ''' <remarks></remarks>
    Private Function getCurrentMultiRow() As GrapeCity.Win.MultiRow.GcMultiRow
        ' Logs its start and end like the handlers do; the Catch only rethrows, so any exception
        ' reaches the caller unchanged.
        Dim FUNCTION_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_START")

        Try
            ' Always returns the same grid, whichever control raised the event.
            Return TblSwkList
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_END")
        End Try
    End Function

    ''' <summary>
    ''' 現在セル取得処理
    ''' </summary>
    ''' <returns>Cellオブジェクト</returns>
    ''' <remarks></remarks>
    Private Function getCurrentCell() As GrapeCity.Win.MultiRow.Cell
        Dim FUNCTION_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_START")

        Try
            ' The key handlers DirectCast this cell to TextBoxCell or ComboBoxCell, so a current
            ' cell of another type raises InvalidCastException, which their Catch blocks log and
            ' hand on.
            Return getCurrentMultiRow().CurrentCell
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_END")
        End Try
    End Function

    ''' <summary>
    ''' 入力チェック関数
    ''' </summary>
    ''' <returns>入力チェック設定キー文字</returns>
    ''' <remarks></remarks>
    Private Function getChkArrKey() As String
        Dim FUNCTION_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_START")

        Try
            ' Fixed key passed to IsCanInput by both KeyDown handlers, so every input check on
            ' this form uses the "BB01" setting.
            Return "BB01" 'デフォルトはフォーム名の末尾"Form"をトリムした文字
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_END")
        End Try
    End Function

#End Region

End Class
End Namespace
