' Drives the journal voucher grid's close, single/compound toggle and row-editing actions. These
' handlers share form state: `_isLoad` makes the RowsAdded handler skip its work during bulk or
' menu-driven row changes. `_rowEditEnabledList` is a list of enable flags read by both `RowEdit`
' and the context menu, so each handler rebuilds both after changing it. The session flag
' `NCJ.IF_Ba01Gamen_KoshinFlg` is kept in step with `BtnEnter.Enabled`. Most handlers end editing
' first, and restart editing in `Finally` with the GotFocus handler reattached.
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Common.Common
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
Partial Public Class BA01Form
    Inherits BRABaseForm

    ''' <summary>
    ''' 閉じるボタンクリック処理
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub BtnClose_Click(sender As System.Object, e As System.EventArgs) Handles BtnClose.Click
        ' Holds the grid's editing control only when it is a combo box, so the Close click can
        ' tell whether a drop-down list is open.
        Dim c As GrapeCity.Win.MultiRow.ComboBoxEditingControl
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            If getCurrentMultiRow.EditingControl IsNot Nothing Then
                c = TryCast(getCurrentMultiRow.EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)

                ' An open drop-down turns the Close click into a cancel of that drop-down. The
                ' saved `_moto*` values are written back into the debit or credit account,
                ' sub-account and tax cells, and the method returns without closing the form.
                If c IsNot Nothing AndAlso c.DroppedDown Then


                    ' Detached while the saved values are written back, so those writes do not run
                    ' the formatted-value handler; it is reattached before leaving this branch.
                    RemoveHandler TblFrkeDnpyNyryList.CellEditedFormattedValueChanged, AddressOf TblDenpyo_CellEditedFormattedValueChanged

                    If "CmcKarikataCode".Equals(TblFrkeDnpyNyryList.CurrentCell.Name) Then

                        ' The drop-down is closed and editing is ended before any cell value is
                        ' assigned.
                        c.DroppedDown = False
                        TblFrkeDnpyNyryList.EndEdit()

                        ' The account code, name, sub-account code and tax class are restored
                        ' together. The ReadOnly flags for the sub-account and tax cells are also
                        ' restored, so the row returns to its earlier state as a whole.
                        TblFrkeDnpyNyryList.CurrentRow.Cells("CmcKarikataCode").Value = _motoKmkCd
                        TblFrkeDnpyNyryList.CurrentRow.Cells("LbcKarikatakamokuName").Value = _motoKmkName
                        TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKarikatahojokamokuCode").Value = _motoHjKmkCd
                        TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKarikatahojokamokuCode").ReadOnly = _motoHjKmkCdKasei
                        TblFrkeDnpyNyryList.CurrentRow.Cells("LbcKarikatahojokamokuName").Value = _motoHjKmkName
                        TblFrkeDnpyNyryList.CurrentRow.Cells("CmcKarikatazeikubun").ReadOnly = _motoZeiKbnKasei
                        TblFrkeDnpyNyryList.CurrentRow.Cells("CmcKarikatazeikubun").Value = _motoZeiKbn

                    ElseIf "CmcKashikataCode".Equals(TblFrkeDnpyNyryList.CurrentCell.Name) Then

                        ' Same restore as the debit branch, but on the credit-side cells.
                        c.DroppedDown = False
                        TblFrkeDnpyNyryList.EndEdit()

                        TblFrkeDnpyNyryList.CurrentRow.Cells("CmcKashikataCode").Value = _motoKmkCd
                        TblFrkeDnpyNyryList.CurrentRow.Cells("LbcKashikataName").Value = _motoKmkName
                        TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKashikatahojokamokuCode").Value = _motoHjKmkCd
                        TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKashikatahojokamokuCode").ReadOnly = _motoHjKmkCdKasei
                        TblFrkeDnpyNyryList.CurrentRow.Cells("LbcKashikatahojokamokuName").Value = _motoHjKmkName
                        TblFrkeDnpyNyryList.CurrentRow.Cells("CmcKashikatazeikubun").ReadOnly = _motoZeiKbnKasei
                        TblFrkeDnpyNyryList.CurrentRow.Cells("CmcKashikatazeikubun").Value = _motoZeiKbn

                    End If
                    ' The update flag goes back to its saved value, and `BtnEnter` follows it.
                    BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", _motoKoshinFlg)
                    If _motoKoshinFlg Then
                        BtnEnter.Enabled = True
                    Else
                        BtnEnter.Enabled = False
                    End If

                    AddHandler TblFrkeDnpyNyryList.CellEditedFormattedValueChanged, AddressOf TblDenpyo_CellEditedFormattedValueChanged
                    ' Reopens editing on the current cell. Exit Sub still runs `Finally`, which
                    ' calls BeginEdit again and reattaches GotFocus.
                    TblFrkeDnpyNyryList.BeginEdit(True)
                    Exit Sub
                End If
            End If

            ' GotFocus stays detached while closing is checked. `Finally` reattaches it by
            ' remove-then-add, so it ends up subscribed once on every path.
            RemoveHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus
            TblFrkeDnpyNyryList.EndEdit()
            ' CheckOnChanged reports through `_hasCanceled` and `_hasError`. The cancel flag is
            ' reset here so it does not block the next click; either flag keeps the form open.
            CheckOnChanged()
            If _hasCanceled Then
                _hasCanceled = False
                Exit Sub
            End If
            If _hasError Then
                Exit Sub
            End If
            Dim commonFLayer As Flayer.NichijouCommonFLayer
            commonFLayer = New Flayer.NichijouCommonFLayer()
            Dim errMessage As String
            ' validateSwk returns an empty string when there is nothing to report. A non-empty
            ' message is logged and shown as a warning, and the close still goes ahead.
            errMessage = commonFLayer.validateSwk()
            If Not "".Equals(errMessage) Then
                _logger.WriteErrorLog(METHOD_NAME, Nothing, "AZM062W", {errMessage})
                BRAMsgBox.Show(Me, "AZM062W", errMessage)
            End If

            ' Removes this screen's session entries before closing. The update flag is set to
            ' False rather than removed.
            BRASession.RemoveAttribute("NCJ.IF_BA01SwkList")
            BRASession.RemoveAttribute("NCJ.IF_GnkssnTbl")
            BRASession.RemoveAttribute("NCJ.IF_KjbnTbl")

            BRASession.RemoveAttribute("NCJ.IF_IN02ToBA01SwkList")
            BRASession.RemoveAttribute("NCJ.IF_JD02ToBA01SwkList")
            BRASession.RemoveAttribute("NCJ.NCJ_IF_SwkjrTbl")

            BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", False)
            BRASession.RemoveAttribute("NCJ.NCJ_IF_Sni")
            BRASession.RemoveAttribute("NCJ.IF_Year_To_BA01")
            BRASession.RemoveAttribute("NCJ.IF_Month_To_BA01")
            BRASession.RemoveAttribute("NCJ.IF_Day_To_BA01")
            Me.Close()

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' Runs after Me.Close as well, and on every early exit above.
            TblFrkeDnpyNyryList.BeginEdit(True)
            RemoveHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus
            AddHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 単一複合ボタンクリック処理
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub BtnTanitsuFukugo_Click(sender As System.Object, e As System.EventArgs) Handles BtnTanitsuFukugo.Click
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            RemoveHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus
            TblFrkeDnpyNyryList.EndEdit()

            ' Disabled while the layout switches. It is re-enabled when the user declines the
            ' prompt or after the switch completes.
            BtnTanitsuFukugo.Enabled = False

            ' Single to compound: 39 rows are added, so a one-row grid becomes 40 rows. `_isLoad`
            ' is False here, so RowsAdded initialises each new row.
            If _isSingle Then
                For i = 1 To 39
                    TblFrkeDnpyNyryList.Rows.Add()
                Next
                _isSingle = False
            ElseIf TblFrkeDnpyNyryList.Rows.Count > 1 Then
                GetLastInputRow()
                If _lastInputRow >= 1 Then
                    Dim result As DialogResult = BRAMsgBox.Show(Me, "BAM004I")
                    If DialogResult.No = result Then
                        BtnTanitsuFukugo.Enabled = True
                        Exit Sub
                    End If
                End If

                _isLoad = True
                ' Removes the last row Count-1 times under `_isLoad`, so RowsAdded logic stays
                ' idle. For example, 40 rows lose 39 and only row 0 remains.
                For i = 1 To TblFrkeDnpyNyryList.Rows.Count - 1
                    TblFrkeDnpyNyryList.Rows.RemoveAt(TblFrkeDnpyNyryList.Rows.Count - 1)
                Next
                _isSingle = True
                _isLoad = False

            ElseIf TblFrkeDnpyNyryList.Rows.Count = 0 Then
                TblFrkeDnpyNyryList.Rows.Add()
                _isSingle = True
            Else
                _isSingle = True
            End If
            ' The base title is chosen by `_isClosing`. The suffix shows the new mode, and the
            ' button caption names the mode the next click will switch to.
            If _isClosing Then
                Me.Text = "決算整理仕訳入力"
                LbTitle.Text = "決算整理仕訳"
            Else
                Me.Text = "振替伝票入力"
                LbTitle.Text = "振替伝票"
            End If

            If Not _isSingle Then
                BtnTanitsuFukugo.Caption = "単一仕訳"
                LbTitle.Text &= "（複合）"
            Else
                BtnTanitsuFukugo.Caption = "複合仕訳"
                LbTitle.Text &= "（単一）"
            End If

            ' In new-entry mode, once `_dnpymainnoIndex` has reached the end of `_dnpymainnoList`,
            ' the update flag is cleared only when no row has input. If input exists, the flag is
            ' left unchanged. In every other case the flag and `BtnEnter` are enabled.
            If _displayMode = NCJConst.NCJBA01DisplayMode.Shinki Then
                If _dnpymainnoIndex >= _dnpymainnoList.Count() Then
                    GetLastInputRow()
                    If Not _hasInputedRow Then
                        BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", False)
                        BtnEnter.Enabled = False
                    End If
                Else
                    BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", True)
                    BtnEnter.Enabled = True
                End If
            Else
                BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", True)
                BtnEnter.Enabled = True
            End If
            ' The context menu is rebuilt from the current enable flags, and `RowEdit` gets the
            ' same list, so the two stay consistent.
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, {
                BRACommonConst.RowEditOptions.INSERT,
                BRACommonConst.RowEditOptions.DELETE,
                BRACommonConst.RowEditOptions.COPY,
                BRACommonConst.RowEditOptions.PASTE,
                BRACommonConst.RowEditOptions.CLEAR}, _rowEditEnabledList, True)
            RowEdit.RowEditEnabledList = _rowEditEnabledList
            BtnTanitsuFukugo.Enabled = True
        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            TblFrkeDnpyNyryList.BeginEdit(True)
            RemoveHandler Me.TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus
            AddHandler Me.TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' チェック処理（税区分コンボボックス選択項目 なし以外の場合、s直接入力は使用不可）
    ''' </summary>
    ''' <param name="swkList">チェックの対象となる仕訳リスト</param>
    ''' <remarks></remarks>
    Private Function CheckOnT001_swk(ByVal swkList As List(Of Cylelix.BRA.Common.Common.T001_swk)) As Boolean
        ' Checks each journal entry in order and returns False at the first row that fails; an
        ' empty list returns True.
        Dim playerCommon As NichijouCommonPLayer = New NichijouCommonPLayer()

        ' One tax-class validator, carrying message code `AZM001E`, is shared by all rows.
        Dim zeikubunValidator As ZeikubunComboBoxValidator =
            New ZeikubunComboBoxValidator("AZM001E")

        Dim rowIndex As Integer

        For i As Integer = 0 To swkList.Count() - 1
            ' CheckOnGyo receives 1-based row numbers, so list item 0 is checked as row 1.
            rowIndex = i + 1
            If Not CheckOnGyo(rowIndex, zeikubunValidator, Nothing, swkList(i)) Then
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' 行操作メニュークリック処理
    ''' </summary>
    ''' <param name="editRowOption">クリックした行操作メニューオプション</param>
    ''' <remarks></remarks>
    Private Sub RowEdit_EditRow(editRowOption As String) Handles RowEdit.EditRow
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            ' Kept True for the whole menu action and reset in `Finally`. Rows added by Insert
            ' therefore skip the RowsAdded handler, and this method calls CreateNewLine itself.
            _isLoad = True
            TblFrkeDnpyNyryList.Focus()

            Select Case editRowOption

                Case "行コピー"
                    ' Copy saves each cell's value and ReadOnly flag from the first selected row,
                    ' by cell position, and sets flag 2.
                    _rowEditEnabledList(2) = True
                    _copyRowClipboard = New List(Of Object)
                    _copyRowReadOnly = New List(Of Boolean)

                    For i As Integer = 0 To TblFrkeDnpyNyryList.SelectedRows(0).Cells.Count - 1
                        _copyRowClipboard.Add(TblFrkeDnpyNyryList.SelectedRows(0).Cells(i).Value)
                        _copyRowReadOnly.Add(TblFrkeDnpyNyryList.SelectedRows(0).Cells(i).ReadOnly)
                    Next

                Case "行貼り付け"
                    ' Paste writes back by cell position. It relies on the target row having the
                    ' same cell layout and on a Copy having filled the lists first.
                    For i As Integer = 0 To TblFrkeDnpyNyryList.SelectedRows(0).Cells.Count - 1
                        TblFrkeDnpyNyryList.SelectedRows(0).Cells(i).Value = _copyRowClipboard(i)
                        TblFrkeDnpyNyryList.SelectedRows(0).Cells(i).ReadOnly = _copyRowReadOnly(i)
                    Next

                    ' After pasting, focus moves to the `TbcTekiyo` cell of the same row.
                    TblFrkeDnpyNyryList.CurrentCellPosition =
                        New CellPosition(TblFrkeDnpyNyryList.CurrentRow.Index, "TbcTekiyo")

                Case "行クリア"
                    Dim cell As GrapeCity.Win.MultiRow.Cell
                    Dim cel2 As GrapeCity.Win.MultiRow.ComboBoxCell
                    For i As Integer = 0 To TblFrkeDnpyNyryList.SelectedRows(0).Cells.Count - 1
                        cell = TblFrkeDnpyNyryList.SelectedRows(0).Cells(i)
                        cel2 = TryCast(cell, GrapeCity.Win.MultiRow.ComboBoxCell)
                        ' A combo box that allows only list items is reset to its first item;
                        ' every other cell is set to an empty string.
                        If Not cel2 Is Nothing AndAlso cel2.DropDownStyle = MultiRowComboBoxStyle.DropDownList Then
                            cel2.SelectComboItem(0)
                        Else
                            cell.Value = ""
                        End If
                    Next
                    ' After a clear, both tax-class cells and both sub-account code cells are
                    ' locked.
                    TblFrkeDnpyNyryList.SelectedRows(0).Cells("CmcKarikatazeikubun").ReadOnly = True
                    TblFrkeDnpyNyryList.SelectedRows(0).Cells("CmcKashikatazeikubun").ReadOnly = True

                    TblFrkeDnpyNyryList.SelectedRows(0).Cells("TbcKarikatahojokamokuCode").ReadOnly = True
                    TblFrkeDnpyNyryList.SelectedRows(0).Cells("TbcKashikatahojokamokuCode").ReadOnly = True

                Case "行挿入"

                    BRACommonPlayer.EditMultiRow(TblFrkeDnpyNyryList, editRowOption)

                    Dim prevRow As Row
                    ' The row above the new current row supplies the starting values for
                    ' CreateNewLine. At index 0 there is no row above, so the current row itself
                    ' is used.
                    If TblFrkeDnpyNyryList.CurrentRow.Index = 0 Then
                        prevRow = TblFrkeDnpyNyryList.CurrentRow
                    Else
                        prevRow = TblFrkeDnpyNyryList.Rows(TblFrkeDnpyNyryList.CurrentRow.Index - 1)
                    End If
                    CreateNewLine(prevRow)

                    _rowEditEnabledList(0) = True

                    ' Flag 4 is turned off once the grid holds `FUKUGO_ROW_COUNT` rows.
                    If TblFrkeDnpyNyryList.Rows.Count() = FUKUGO_ROW_COUNT Then
                        _rowEditEnabledList(4) = False
                    End If


                Case "行削除"
                    ' Rows are deleted only after confirmation, and only if the MultiRow delete
                    ' action reports it can run.
                    If BRAMsgBox.Show(Nothing, "ZZM001W") = System.Windows.Forms.DialogResult.Yes Then
                        TblFrkeDnpyNyryList.EndEdit()

                        If EditingActions.DeleteSelectedRows.CanExecute(TblFrkeDnpyNyryList) Then
                            EditingActions.DeleteSelectedRows.Execute(TblFrkeDnpyNyryList)
                        End If
                    End If

                    ' This check runs whether or not anything was deleted. Flag 0 goes off when 2
                    ' rows remain, flag 4 is turned back on, and `RowEdit` is updated at once.
                    If TblFrkeDnpyNyryList.Rows.Count() = 2 Then
                        _rowEditEnabledList(0) = False
                    End If
                    _rowEditEnabledList(4) = True
                    RowEdit.RowEditEnabledList = _rowEditEnabledList
            End Select

            ' Paste always marks the voucher as updated. Delete and Clear reapply the new-entry
            ' rules used by the single/compound toggle. Copy and Insert leave the flag untouched.
            If editRowOption.Equals("行貼り付け") Then
                BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", True)
                BtnEnter.Enabled = True
            ElseIf editRowOption.Equals("行削除") OrElse
                    editRowOption.Equals("行クリア") Then
                If _displayMode = NCJConst.NCJBA01DisplayMode.Shinki Then
                    If _dnpymainnoIndex >= _dnpymainnoList.Count() Then
                        GetLastInputRow()
                        If Not _hasInputedRow Then
                            BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", False)
                            BtnEnter.Enabled = False
                        End If
                    Else
                        BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", True)
                        BtnEnter.Enabled = True
                    End If
                Else
                    BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", True)
                    BtnEnter.Enabled = True
                End If
            End If

            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, {
                BRACommonConst.RowEditOptions.INSERT,
                BRACommonConst.RowEditOptions.DELETE,
                BRACommonConst.RowEditOptions.COPY,
                BRACommonConst.RowEditOptions.PASTE,
                BRACommonConst.RowEditOptions.CLEAR}, _rowEditEnabledList, True)
            RowEdit.RowEditEnabledList = _rowEditEnabledList
            TblFrkeDnpyNyryList.EndEdit()
        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _isLoad = False
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 行編集ボタンクリック処理
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub BtnGyoHenshu_Click(sender As System.Object, e As System.EventArgs) Handles BtnGyoHenshu.Click
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            TblFrkeDnpyNyryList.EndEdit()
            'コンテキストメニュー利用可否の設定
            'ヘッダのみ表示時
            If _isSingle Then
                ' In the single layout, flags 1 and 3 are on and flags 0 and 4 are off. Flag 2 is
                ' on only after a Copy has filled `_copyRowClipboard`.
                _rowEditEnabledList(3) = True
                _rowEditEnabledList(0) = False
                _rowEditEnabledList(1) = True
                If _copyRowClipboard IsNot Nothing Then
                    _rowEditEnabledList(2) = True
                Else
                    _rowEditEnabledList(2) = False
                End If
                _rowEditEnabledList(4) = False
            Else
                'データが1行のみの場合
                If TblFrkeDnpyNyryList.Rows.Count() = 2 Then
                    ' With 2 rows, only flag 0 is set; flags 1 to 3 keep their earlier values.
                    _rowEditEnabledList(0) = False
                Else
                    _rowEditEnabledList(0) = True
                    _rowEditEnabledList(1) = True
                    If _copyRowClipboard IsNot Nothing Then
                        _rowEditEnabledList(2) = True
                    Else
                        _rowEditEnabledList(2) = False
                    End If
                    _rowEditEnabledList(3) = True
                End If

                ' Flag 4 depends only on whether the row count has reached `FUKUGO_ROW_COUNT`.
                If TblFrkeDnpyNyryList.Rows.Count() = FUKUGO_ROW_COUNT Then
                    _rowEditEnabledList(4) = False
                Else
                    _rowEditEnabledList(4) = True
                End If
            End If
            RowEdit.RowEditEnabledList = _rowEditEnabledList

            ' The menu is shown only after its enable list has been assigned.
            RowEdit.Visible = True
        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 行追加処理
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub TblDenpyu_UserRowsAdded(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.RowsAddedEventArgs) Handles TblFrkeDnpyNyryList.RowsAdded
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            ' Skipped while rows are added or removed under `_isLoad`, such as during an Insert
            ' from the menu or the compound-to-single shrink. Otherwise it also runs for each of
            ' the 39 rows the toggle adds.
            If _isLoad Then
                Exit Sub
            End If
            ' The new row is initialised from its own row object.
            CreateNewLine(TblFrkeDnpyNyryList.Rows(e.RowIndex))

            ' At `FUKUGO_ROW_COUNT` rows only flag 4 is switched off. Below that limit, flags 0,
            ' 1, 3 and 4 are all turned on.
            If TblFrkeDnpyNyryList.Rows.Count() = FUKUGO_ROW_COUNT Then
                _rowEditEnabledList(4) = False
            Else
                _rowEditEnabledList(0) = True
                _rowEditEnabledList(1) = True
                _rowEditEnabledList(3) = True
                _rowEditEnabledList(4) = True
            End If

            RowEdit.RowEditEnabledList = _rowEditEnabledList

            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, {
                BRACommonConst.RowEditOptions.INSERT,
                BRACommonConst.RowEditOptions.DELETE,
                BRACommonConst.RowEditOptions.COPY,
                BRACommonConst.RowEditOptions.PASTE,
                BRACommonConst.RowEditOptions.CLEAR}, _rowEditEnabledList, True)
            RowEdit.RowEditEnabledList = _rowEditEnabledList

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
End Class
End Namespace
