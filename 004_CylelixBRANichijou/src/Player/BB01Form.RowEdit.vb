' Applies one row-edit command (copy, paste, clear or delete) to the selected row of the journal
' grid TblSwkList, then rebuilds the row-edit context menu and RowEdit.RowEditEnabledList. Before
' acting, the selected row's debit and credit amounts are read so the running totals _krktKngkGk
' and _ksktKngkGk can be corrected by taking out the old amount and adding any new one, after
' which both footer totals are rewritten. Copy fills _copyRowClipboard and _copyRowReadOnly, and
' paste reads them back by the same cell index, so a paste needs an earlier copy; _canPaste
' carries that state into the menus. _isLoad stays True while this handler changes cells, is
' briefly cleared around the row added after a paste, and is reset in Finally.
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
Partial Public Class BB01Form
    Inherits BaseForm.BRABusinessBaseForm

#Region "変数"
    '画面モード
    '各項目リスト
    'ロックモードチェック
    '登録開始行
    'ロード中フラグ
    '新規行番号

    '借方金額合計
    '貸方金額合計
    '一つ前の借方金額
    '連続貼り付けフラグ

#End Region

#Region "イベント"
    ''' <summary>
    ''' 行編集ボタンイベント
    ''' </summary>
    ''' <param name="editRowOption">行編集のオプション</param>
    ''' <remarks></remarks>
    Private Sub RowEdit_EditRow(ByVal editRowOption As String) Handles RowEdit.EditRow
        'ロガー
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        ' Only the clear branch in edit mode index 0 fills this list, with every row whose tag
        ' marks it empty.
        Dim delRowList As New List(Of Row)
        Try

            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' Held True while this handler changes cells; Finally resets it, so it is False after
            ' every exit, including an exception.
            _isLoad = True

            ' Old debit amount, read before any change so the total can drop it later: "1,200"
            ' becomes "1200", then 1200, and empty becomes 0. Non-numeric text makes the implicit
            ' conversion below throw, which goes to the Catch block.
            Dim preKrkt As String = ConverNullToEmpty(TblSwkList.SelectedRows.Item(0).Cells("TbcKrktMoney").Value).Replace(",", "")
            Dim preKrktKngkGk As Decimal
            If "".Equals(preKrkt) Then
                preKrktKngkGk = 0
            Else
                preKrktKngkGk = preKrkt
            End If

            ' Old credit amount, taken the same way as the debit amount above.
            Dim preKskt As String = ConverNullToEmpty(TblSwkList.SelectedRows.Item(0).Cells("TbcKsktMoney").Value).Replace(",", "")
            Dim preKsktKngkGk As Decimal
            If "".Equals(preKskt) Then
                preKsktKngkGk = 0
            Else
                preKsktKngkGk = preKskt
            End If

            ' Cleared on every call; only a paste into the last row sets it again.
            RowEdit.RenzokuHaritukeKbn = False

            '選択された項目に応じて処理を行う
            Select Case editRowOption
                Case "行コピー"

                    '行の処理ボタンのすべての処理を許可する
                    RowEdit.RowEditEnabledList = New Boolean() {True, True, True}

                    ' New lists on each copy hold every cell's value and ReadOnly state by cell
                    ' index, and paste reads them back by that index.
                    _copyRowClipboard = New List(Of Object)
                    _copyRowReadOnly = New List(Of Boolean)
                    For cellIndex As Integer = 0 To TblSwkList.SelectedRows.Item(0).Cells.Count - 1
                        _copyRowClipboard.Add(TblSwkList.SelectedRows.Item(0).Cells(cellIndex).Value)
                        _copyRowReadOnly.Add(TblSwkList.SelectedRows.Item(0).Cells(cellIndex).ReadOnly)
                    Next

                    ' Lets the menus rebuilt at the end enable the paste entry.
                    _canPaste = True

                Case "行貼り付け"
                    'セル情報を貼り付け
                    For cellIndex As Integer = 0 To TblSwkList.SelectedRows.Item(0).Cells.Count - 1
                        '仮払区分列、伝票No列以外をコピー対象とする
                        If TblSwkList.SelectedRows.Item(0).Cells(cellIndex).Name.Equals("LbcFkgKbn") Then
                            ' The skipped columns keep the target row's own values, so a paste
                            ' never overwrites them.
                            Continue For
                        ElseIf TblSwkList.SelectedRows.Item(0).Cells(cellIndex).Name.Equals("TbcDenpNo") Then
                            Continue For
                        End If

                        TblSwkList.SelectedRows.Item(0).Cells(cellIndex).Value = _copyRowClipboard(cellIndex)
                        ' Copied ReadOnly states apply only outside lock mode with edit mode index
                        ' 0; in that case they are recomputed below instead.
                        If _lockMode = 0 _
                            OrElse Not CmbModeHenshu.SelectedIndex = 0 Then
                            TblSwkList.SelectedRows.Item(0).Cells(cellIndex).ReadOnly = _copyRowReadOnly.Item(cellIndex)

                        End If
                    Next

                    ' The auxiliary-code cell is editable only when _knjkmkList holds more than
                    ' one entry for the row's subject code: three matches make it editable, while
                    ' one or none make it read-only.
                    If Not _lockMode = 0 _
                            AndAlso CmbModeHenshu.SelectedIndex = 0 Then

                        '借方科目補助フラグ
                        Dim krktKmkCd As String = ConverNullToEmpty(TblSwkList.SelectedRows.Item(0).Cells("CmcKrktKmkCd").Value)
                        ' Trimmed so a padded cell value still matches Kmk_Cd.
                        krktKmkCd = NXStringUtil.Trim(krktKmkCd)

                        Dim _knjkmkListKrktList As List(Of BRA.Common.Common.T002_knjkmk) = _knjkmkList.Where(Function(data) data.Kmk_Cd = krktKmkCd).ToList

                        If _knjkmkListKrktList.Count > 1 Then
                            TblSwkList.SelectedRows.Item(0).Cells("TbcKrktHjKmkCd").ReadOnly = False
                        Else
                            TblSwkList.SelectedRows.Item(0).Cells("TbcKrktHjKmkCd").ReadOnly = True
                        End If

                        '貸方科目補助フラグ
                        Dim ksktKmkCd As String = ConverNullToEmpty(TblSwkList.SelectedRows.Item(0).Cells("CmcKsktKmkCd").Value)
                        ksktKmkCd = NXStringUtil.Trim(ksktKmkCd)

                        Dim _knjkmkListKsktList As List(Of BRA.Common.Common.T002_knjkmk) = _knjkmkList.Where(Function(data) data.Kmk_Cd = ksktKmkCd).ToList
                        If _knjkmkListKsktList.Count > 1 Then
                            TblSwkList.SelectedRows.Item(0).Cells("TbcKsktHjKmkCd").ReadOnly = False
                        Else
                            TblSwkList.SelectedRows.Item(0).Cells("TbcKsktHjKmkCd").ReadOnly = True
                        End If

                        ' The selected row's index goes to the tax-class setters for both sides.
                        SetKrktZeiKbn(TblSwkList.SelectedRows.Item(0).Index)
                        SetKsktZeiKbn(TblSwkList.SelectedRows.Item(0).Index)
                    End If


                    '借方金額・貸方金額の処理を行う
                    Dim krktMoney As String = ConverNullToEmpty(TblSwkList.CurrentRow.Cells("TbcKrktMoney").EditedFormattedValue).Replace(",", "")
                    Dim ksktMoney As String = ConverNullToEmpty(TblSwkList.CurrentRow.Cells("TbcKsktMoney").EditedFormattedValue).Replace(",", "")

                    If Not "".Equals(krktMoney) AndAlso IsNumeric(krktMoney) Then
                        _krktKngkGk = _krktKngkGk - preKrktKngkGk + CDec(krktMoney)
                    Else
                        _krktKngkGk = _krktKngkGk - preKrktKngkGk
                    End If
                    If Not "".Equals(ksktMoney) AndAlso IsNumeric(ksktMoney) Then
                        _ksktKngkGk = _ksktKngkGk - preKsktKngkGk + CDec(ksktMoney)
                    Else
                        _ksktKngkGk = _ksktKngkGk - preKsktKngkGk
                    End If


                    ' Both footer totals are rewritten after every change to the running sums.
                    TblSwkList.ColumnFooters.First.Cells("LbcTotalKrktMoney").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", _krktKngkGk)
                    TblSwkList.ColumnFooters.First.Cells("LbcTotalKsktMoney").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", _ksktKngkGk)

                    '変更フラグを立てる
                    DirectCast(TblSwkList.SelectedRows.Item(0).Tag, MultiRowTagInfoSwk).IsChanged = True
                    ' The row now has content, so it is no longer counted as empty by the clear
                    ' branch.
                    DirectCast(TblSwkList.SelectedRows.Item(0).Tag, MultiRowTagInfoSwk).IsRowNothing = False

                    '更新可否(貼付)
                    BRASession.SetAttribute("NCJ.IF_KoshinFlg", True)
                    ' The session update flag and the Enter button are kept in step here and in
                    ' the clear and delete branches.
                    BtnEnter.Enabled = True

                    ' The cursor goes to the credit tax class, or to the credit amount when the
                    ' tax class is read-only.
                    If TblSwkList.CurrentRow.Cells("CmcKsktZeiKbn").ReadOnly Then
                        TblSwkList.CurrentCellPosition = New CellPosition(TblSwkList.CurrentRow.Index, "TbcKsktMoney")
                    Else
                        TblSwkList.CurrentCellPosition = New CellPosition(TblSwkList.CurrentRow.Index, "CmcKsktZeiKbn")
                    End If

                    ' Unless _gmhjMode is 1, pasting into the last row appends a new row for
                    ' continuous pasting. _isLoad is False only around Rows.Add, so row-added
                    ' handling sees a normal add.
                    If Not _gmhjMode = 1 Then
                        If TblSwkList.SelectedRows.Item(0).Index = TblSwkList.RowCount - 1 Then

                            RowEdit.RenzokuHaritukeKbn = True
                            _renzokuHaritukeKbn = True
                            _isLoad = False
                            TblSwkList.Rows.Add()
                            _isLoad = True
                            ' NCJ.IF_RowAdded tells whether the add went through; a Nothing value
                            ' converts to False and undoes the RowEdit flag. _renzokuHaritukeKbn
                            ' stays True to skip EndEdit and Focus below.
                            Dim rowAdded As Boolean = DirectCast(BRASession.GetAttribute("NCJ.IF_RowAdded"), Boolean)
                            If Not rowAdded Then
                                RowEdit.RenzokuHaritukeKbn = False
                            End If
                        End If
                    End If

                Case "行クリア"


                    ' Document number and date cells keep their values; every other cell is reset.
                    For cellIndex As Integer = 0 To TblSwkList.SelectedRows.Item(0).Cells.Count - 1
                        '伝票No列、伝票日付(年)列、伝票日付(月)列、伝票日付(日)列以外を初期化する
                        If TblSwkList.SelectedRows.Item(0).Cells(cellIndex).Name = "TbcDenpNo" Then
                            Continue For
                        ElseIf TblSwkList.SelectedRows.Item(0).Cells(cellIndex).Name = "TbcDenpdateYear" Then
                            Continue For
                        ElseIf TblSwkList.SelectedRows.Item(0).Cells(cellIndex).Name = "TbcDenpdateMonth" Then
                            Continue For
                        ElseIf TblSwkList.SelectedRows.Item(0).Cells(cellIndex).Name = "TbcDenpdateDay" Then
                            Continue For
                        End If

                        Dim cell As Cell = TblSwkList.SelectedRows.Item(0).Cells(cellIndex)
                        Dim combo As ComboBoxCell = TryCast(cell, ComboBoxCell)
                        If combo IsNot Nothing AndAlso _
                            combo.DropDownStyle = MultiRowComboBoxStyle.DropDownList Then
                            ' A drop-down-list combo takes only listed items, so it is reset to
                            ' item 0 instead of getting an empty string.
                            combo.SelectComboItem(0)
                        Else
                            'セルの値をクリア
                            cell.Value = ""
                        End If
                    Next

                    '消費税区分をクリア
                    TblSwkList.SelectedRows.Item(0).Cells("CmcKrktZeiKbn").ReadOnly = True
                    ' With its subject codes cleared, the row's tax-class and auxiliary-code cells
                    ' are locked.
                    TblSwkList.SelectedRows.Item(0).Cells("CmcKsktZeiKbn").ReadOnly = True

                    '借方科目補助フラグをクリア
                    TblSwkList.SelectedRows.Item(0).Cells("TbcKrktHjKmkCd").ReadOnly = True
                    '貸方科目補助フラグをクリア
                    TblSwkList.SelectedRows.Item(0).Cells("TbcKsktHjKmkCd").ReadOnly = True

                    ' In edit mode index 0, the cleared row is marked empty. If the empty rows
                    ' then number exactly _torokukaishiGyo (for example, 5 empty rows when it is
                    ' 5), updating is disabled. In other modes, the row is marked changed and
                    ' updating is enabled.
                    If CmbModeHenshu.SelectedIndex = 0 Then
                        '変更フラグを立てる
                        DirectCast(TblSwkList.SelectedRows.Item(0).Tag, MultiRowTagInfoSwk).IsRowNothing = True

                        '登録対象の空行のみか判定
                        delRowList = TblSwkList.Rows.Where(Function(x As Row)
                                                               ' Every row's Tag must be a MultiRowTagInfoSwk; any
                                                               ' other Tag makes DirectCast throw into the Catch
                                                               ' block.
                                                               Dim info As MultiRowTagInfoSwk = DirectCast(x.Tag, MultiRowTagInfoSwk)
                                                               Return info.IsRowNothing
                                                           End Function).ToList

                        If delRowList.Count = _torokukaishiGyo Then
                            '更新可否(クリア)
                            BRASession.SetAttribute("NCJ.IF_KoshinFlg", False)
                            BtnEnter.Enabled = False
                        End If
                    Else
                        '変更フラグを立てる
                        DirectCast(TblSwkList.SelectedRows.Item(0).Tag, MultiRowTagInfoSwk).IsChanged = True

                        '更新可否(クリア)
                        BRASession.SetAttribute("NCJ.IF_KoshinFlg", True)
                        BtnEnter.Enabled = True
                    End If


                    '借方金額・貸方金額をクリア
                    _krktKngkGk = _krktKngkGk - preKrktKngkGk
                    ' Only the old amounts are removed, since a cleared row adds nothing to either
                    ' total.
                    _ksktKngkGk = _ksktKngkGk - preKsktKngkGk
                    TblSwkList.ColumnFooters.First.Cells("LbcTotalKrktMoney").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", _krktKngkGk)
                    TblSwkList.ColumnFooters.First.Cells("LbcTotalKsktMoney").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", _ksktKngkGk)


                    '直前の借方_預り保証金額を初期化する
                    _preKngk = 0
                ' Nothing changes unless the warning message is answered Yes.
                Case "行削除"
                    '行削除警告メッセージ表示
                    Dim result As DialogResult = BRAMsgBox.Show(Nothing, "ZZM001W")
                    If result = DialogResult.Yes Then
                        '行削除
                        TblSwkList.Rows.RemoveAt(TblSwkList.SelectedRows.Item(0).Index)
                        _newRowCount = _newRowCount - 1
                        '伝票No振りなおし
                        ResetDnpyNo()

                        '借方金額・貸方金額をクリア
                        _krktKngkGk = _krktKngkGk - preKrktKngkGk
                        _ksktKngkGk = _ksktKngkGk - preKsktKngkGk

                        TblSwkList.ColumnFooters.First.Cells("LbcTotalKrktMoney").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", _krktKngkGk)
                        TblSwkList.ColumnFooters.First.Cells("LbcTotalKsktMoney").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", _ksktKngkGk)

                        '更新可否(行削除)
                        BRASession.SetAttribute("NCJ.IF_KoshinFlg", True)
                        BtnEnter.Enabled = True

                        ' After removal, _preKngk takes the debit amount of whatever row is now
                        ' current, or 0 when that amount is empty or non-numeric.
                        Dim krktMoney As String = ConverNullToEmpty(TblSwkList.CurrentRow.Cells("TbcKrktMoney").EditedFormattedValue).Replace(",", "")
                        If Not "".Equals(krktMoney) AndAlso IsNumeric(krktMoney) Then
                            _preKngk = krktMoney
                        Else
                            _preKngk = 0
                        End If
                    End If

            End Select


            '行編集処理が許可リストの「行クリア」の場合
            If Not _lockMode = 0 AndAlso CmbModeHenshu.SelectedIndex = 0 Then
                ' In lock mode with edit mode index 0, rows above _torokukaishiGyo allow only
                ' copy. From there on, delete is offered only while more than one row remains:
                ' Rows.Count 7 with _torokukaishiGyo 5 gives 2, so delete is allowed; with 6 rows
                ' it is not.
                If TblSwkList.SelectedRows.Item(0).Index < _torokukaishiGyo Then
                    '登録済みデータが選択されている場合
                    Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, _
                        New BRACommonConst.RowEditOptions() {BRACommonConst.RowEditOptions.CopyRow, _
                                                             BRACommonConst.RowEditOptions.PasteRow, _
                                                             BRACommonConst.RowEditOptions.ClearRow, _
                                                             BRACommonConst.RowEditOptions.DeleteRow}, _
                        New Boolean() {True, False, False, False}, False)

                    RowEdit.RowEditEnabledList = New Boolean() {True, False, False, False}
                ElseIf TblSwkList.Rows.Count - _torokukaishiGyo > 1 Then
                    '登録開始行目以降で削除可能な行が存在する場合
                    Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, _
                        New BRACommonConst.RowEditOptions() {BRACommonConst.RowEditOptions.CopyRow, _
                                                             BRACommonConst.RowEditOptions.PasteRow, _
                                                             BRACommonConst.RowEditOptions.ClearRow, _
                                                             BRACommonConst.RowEditOptions.DeleteRow}, _
                        New Boolean() {True, _canPaste, True, True}, False)

                    ' Menu and RowEditEnabledList get the same flags, in the order copy, paste,
                    ' clear, delete.
                    RowEdit.RowEditEnabledList = New Boolean() {True, _canPaste, True, True}
                Else
                    '登録開始行以降で行削除ができない場合
                    Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, _
                        New BRACommonConst.RowEditOptions() {BRACommonConst.RowEditOptions.CopyRow, _
                                                             BRACommonConst.RowEditOptions.PasteRow, _
                                                             BRACommonConst.RowEditOptions.ClearRow, _
                                                             BRACommonConst.RowEditOptions.DeleteRow}, _
                        New Boolean() {True, _canPaste, True, False}, False)

                    RowEdit.RowEditEnabledList = New Boolean() {True, _canPaste, True, False}
                End If
            Else
                ' Outside that mode, the menu has no delete entry, and paste follows _canPaste.
                Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, _
                    New BRACommonConst.RowEditOptions() {BRACommonConst.RowEditOptions.CopyRow, _
                                                         BRACommonConst.RowEditOptions.PasteRow, _
                                                         BRACommonConst.RowEditOptions.ClearRow}, _
                    New Boolean() {True, _canPaste, True}, False)

                RowEdit.RowEditEnabledList = New Boolean() {True, _canPaste, True}
            End If

            ' After a continuous paste, EndEdit and Focus are skipped once, and the flag is
            ' cleared for the next call.
            If Not _renzokuHaritukeKbn Then
                TblSwkList.EndEdit()
                TblSwkList.Focus()
            Else
                _renzokuHaritukeKbn = False
            End If

            _isLoad = False

        Catch ex As Exception
            '例外処理
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _isLoad = False
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

#End Region


End Class
End Namespace
