' Handles the row-edit commands that the RowEdit control raises for the grid TblSkjmtList: copy,
' paste, clear and delete, each acting on the first selected row. Copy stores the row's cell
' values and read-only flags in form fields. A later paste reads them back by index, and copy also
' sets _canPaste, which enables the paste entry in the menus rebuilt at the end of every call.
' Paste, clear and delete update each row's IsChanged state, the NCJ.IF_KoshinFlg session
' attribute and BtnEnter, then call the total recalculation methods. _isLoad stays on while the
' handler runs, except for a brief drop around Rows.Add, and the Finally block always clears it.
Imports GrapeCity.Win.MultiRow

Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.UserContorl

Imports Cylelix.BRA.Nichijou.Common

Imports Hitachi.Cocktail.NXpand.Util

Imports System.Reflection

Namespace Player
    ''' <summary>
    ''' 日常取引転送画面
    ''' </summary>
    Partial Public Class BG01Form
        Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

        '================================================================================
        ' Property
        '================================================================================
#Region "Property"

#End Region

#Region "UserEvent"
        ''' <summary>
        ''' 行編集領域のイベントハンドラ.
        ''' </summary>
        ''' <param name="editRowOption">行編集オプション</param>
        Private Sub RowEdit_EditRow(ByVal editRowOption As String) Handles RowEdit.EditRow
            Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(MethodName, "METHOD_START", Nothing, Nothing)

                'ロード中フラグをON
                _isLoad = True

                ' With no selected row the handler returns at once, so the context menu and
                ' RowEditEnabledList are not rebuilt; the Finally block still clears _isLoad and
                ' writes the end log.
                If TblSkjmtList.SelectedRows Is Nothing OrElse TblSkjmtList.SelectedRows.Count = 0 Then
                    'ロード中フラグをOFF
                    _isLoad = False
                    Return
                End If

                ' Reset on every call, so only the paste-into-last-row branch below can leave it
                ' on.
                RowEdit.RenzokuHaritukeKbn = False

                Select Case editRowOption
                    Case "行コピー"
                        Dim tmp As Boolean() = {True, True, True}
                        RowEdit.RowEditEnabledList = tmp

                        ' Fresh lists replace any earlier copy. Entry i holds the value and
                        ' read-only flag of cell i, and paste reads them back by that same index.
                        _copyRowClipboard = New List(Of Object)
                        _copyRowReadOnly = New List(Of Boolean)
                        For i = 0 To TblSkjmtList.SelectedRows(0).Cells.Count - 1
                            _copyRowClipboard.Add(TblSkjmtList.SelectedRows(0).Cells(i).Value)
                            _copyRowReadOnly.Add(TblSkjmtList.SelectedRows(0).Cells(i).ReadOnly)
                        Next

                        ' In this handler only copy sets _canPaste, and nothing here clears it.
                        ' Once a copy has happened, paste stays enabled in every menu built below.
                        _canPaste = True

                    Case "行貼り付け"
                        ' The voucher number is taken before any cell is overwritten and written
                        ' back after the paste, so the target row keeps its own TbcDenpNo. The
                        ' loop stops at Cells.Count - 3, so the last two cells keep their current
                        ' values. For example, with 20 cells, cells 0 to 17 are pasted. Paste
                        ' reads _copyRowClipboard by index, so it needs a prior copy that filled
                        ' at least that many entries.
                        Dim denpNo As String = CType(TblSkjmtList.SelectedRows(0).Cells("TbcDenpNo").EditedFormattedValue, String)
                        ' 行コピー情報から、行貼付先に設定をする
                        For i = 0 To TblSkjmtList.SelectedRows(0).Cells.Count - 3
                            TblSkjmtList.SelectedRows(0).Cells(i).Value = _copyRowClipboard(i)
                            '「ロックする」からの場合に行貼付時にROに変更
                            ' ただし伝票No，科目CD欄を除く
                            If _lockMode = 0 OrElse CmbModeHenshu.SelectedIndex <> 0 Then
                                ' Read-only flags come from the source row only when _lockMode is
                                ' 0 or the edit-mode combo is not on index 0. In lock mode with
                                ' index 0, the target row keeps its own flags, and the block below
                                ' adjusts them.
                                TblSkjmtList.SelectedRows(0).Cells(i).ReadOnly = _copyRowReadOnly(i)
                            End If
                        Next

                        ' Only in lock mode with edit-mode index 0 are the tax-category and
                        ' sub-account cells reworked from the pasted account data.
                        If _lockMode <> 0 AndAlso CmbModeHenshu.SelectedIndex = 0 Then
                            '消費税区分のコンボボックスを設定する
                            '補助科目CDが入っている場合にREADONLY解除
                            If Not String.IsNullOrEmpty(NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.SelectedRows(0).Cells("TbcHjKmkCd").Value))) Then
                                ' 科目名CD、補助科目CD校正
                                TblSkjmtList.SelectedRows(0).Cells("TbcHjKmkCd").ReadOnly = False
                            End If

                            '入力された科目CDを取得して科目情報を取得する。
                            Dim knjkmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.SelectedRows(0).Cells("CmcKmkCd").Value))
                            ' Both codes are trimmed, and Nothing becomes an empty string, before
                            ' they are compared with the entries in _knjkmkList.
                            Dim hjKmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.SelectedRows(0).Cells("TbcHjKmkCd").Value))

                            ' 補助科目未入力の場合+-1件目から探す
                            Dim knjkmk2 As List(Of T002_knjkmk)
                            ' An empty or non-numeric sub-account code selects entries marked
                            ' MUSHI_HJ_KMK for the account. A numeric one is left-padded with
                            ' zeros to eight characters before matching, so "123" is compared as
                            ' "00000123".
                            If Not IsNumeric(hjKmkCd) Then
                                knjkmk2 = _knjkmkList.Where(Function(k) k.KmkCd = knjkmkCd And k.GamenKbn = BRACommonConst.GMHJKmk.MUSHI_HJ_KMK).ToList
                            Else
                                '補助科目指定がある場合は、その補助科目で抽出する
                                knjkmk2 = _knjkmkList.Where(Function(k) k.KmkCd = knjkmkCd And k.HjKmkCd = hjKmkCd.PadLeft(8, CChar("0"))).ToList
                            End If

                            ' The presets run only when at least one entry matches. With no
                            ' match, CmcZeiKbn and CmcKrktZeiKbn keep their pasted values.
                            If knjkmk2 IsNot Nothing AndAlso knjkmk2.Count > 0 Then
                                ' When several entries match, only the first is used to preset
                                ' CmcZeiKbn.
                                Dim knjkmk As T002_knjkmk

                                ' 貸方
                                knjkmk = knjkmk2(0)
                                ' 消費税区分(貸方)校正(貸方)
                                PresetZKbn(knjkmk, TblSkjmtList.SelectedRows(0).Index, "CmcZeiKbn")

                                ' 借方
                                Dim krktZeikubun = TryCast(TblSkjmtList.SelectedRows(0).Cells("CmcKrktZeiKbn").Value, DisplayItem(Of ZeikubunCode))
                                ' The debit-side cell is preset from _titleKmk, not from the
                                ' matched entry, and only when it already holds a non-empty item.
                                If Not krktZeikubun.IsEmpty Then
                                    ' 消費税区分校正(借方)
                                    PresetZKbn(_titleKmk, TblSkjmtList.SelectedRows(0).Index, "CmcKrktZeiKbn")
                                End If
                            End If

                            ' This check sits outside the match test, so the credit-side cell is
                            ' preset from _titleKmk even when no account entry matched.
                            Dim ksktZeikubun = TryCast(TblSkjmtList.SelectedRows(0).Cells("CmcKsktZeiKbn").Value, DisplayItem(Of ZeikubunCode))
                            If Not ksktZeikubun.IsEmpty Then
                                ' 消費税区分校正(貸方)
                                PresetZKbn(_titleKmk, TblSkjmtList.SelectedRows(0).Index, "CmcKsktZeiKbn")
                            End If
                        End If

                        ' 伝票Noは変更しないため、以降の処理の最後に保持しておいたものに再設定を行う
                        TblSkjmtList.SelectedRows(0).Cells("TbcDenpNo").Value = denpNo

                        ' The row's Tag must be a MultiRowTagInfoSwkRow; the cast fails otherwise.
                        CType(TblSkjmtList.SelectedRows(0).Tag, MultiRowTagInfoSwkRow).IsChanged = True

                        ' ﾌﾗｸﾞON
                        BRASession.SetAttribute("NCJ.IF_KoshinFlg", True)

                        '合計金額再計算
                        ResetKngkGoukei()
                        ' The recalculations run after all pasted values, presets and the restored
                        ' voucher number are in place.
                        ResetKngk(0)

                        'ボタン状態を更新
                        BtnEnter.Enabled = True

                        'フォーカス移動（値が入っている最初の欄）
                        For i = TblSkjmtList.SelectedRows(0).Cells.Count - 1 To 0 Step -1
                            ' The scan runs from the last cell backward and stops at the first
                            ' editable cell holding a value. Focus therefore lands on the
                            ' highest-index such cell. If every editable cell is empty, the
                            ' current cell does not move.
                            If Not TblSkjmtList.SelectedRows(0).Cells(i).ReadOnly Then
                                If TblSkjmtList.SelectedRows(0).Cells(i).Value Is Nothing Then
                                    Continue For
                                End If

                                ' Only Nothing and an exact empty string are skipped; a cell
                                ' holding spaces counts as having a value.
                                If Object.Equals(TblSkjmtList.SelectedRows(0).Cells(i).Value, String.Empty) Then
                                    Continue For
                                End If

                                ' The position uses CurrentRow.Index, which matches the selected
                                ' row only when the two coincide.
                                TblSkjmtList.CurrentCellPosition = New CellPosition(TblSkjmtList.CurrentRow.Index, i)

                                'ループを抜ける
                                Exit For

                            End If

                        Next

                        ' 中間アクセス時で貼付を行う行が最終行の場合
                        If _gmhjMode <> 1 AndAlso TblSkjmtList.SelectedRows(0).Index = TblSkjmtList.RowCount - 1 Then
                            ' 新しく貼り付ける行のリンク元部品の値を設定し、行追加のリンク先イベントを発火させる
                            RowEdit.RenzokuHaritukeKbn = True
                            ' This form-level flag makes the end of the handler skip EndEdit for
                            ' this call.
                            _renzokuHaritukeKbn = True

                            ' 行追加のイベントを動かすため、ロード中フラグを一時的にOFFにする
                            _isLoad = False
                            ' _isLoad is set back on right after the add, so the rest of this
                            ' handler still runs with the flag on.
                            TblSkjmtList.Rows.Add()
                            _isLoad = True

                            '行追加が行われなかった場合は連続貼付を解除する
                            If Not DirectCast(BRASession.GetAttribute("NCJ.IF_RowAdded"), Boolean) Then
                                ' When the row-add handling reports no added row, continuous paste
                                ' is turned off, which leaves the control in the same state as
                                ' after a normal paste.
                                RowEdit.RenzokuHaritukeKbn = False
                            Else
                                ' Focus moves to the day cell of the new last row.
                                TblSkjmtList.CurrentCellPosition = New CellPosition(TblSkjmtList.Rows.Count - 1, "TbcDenpdateDay")
                            End If
                        End If

                    Case "行クリア"
                        ' 行クリア
                        For i = 0 To TblSkjmtList.SelectedRows(0).Cells.Count - 1
                            '  以下の項目は除いてクリアする
                            '項目：伝票NO,年,月,日,摘要
                            If TblSkjmtList.SelectedRows(0).Cells(i).Name <> "TbcDenpNo" AndAlso
                               TblSkjmtList.SelectedRows(0).Cells(i).Name <> "TbcDenpdateYear" AndAlso
                               TblSkjmtList.SelectedRows(0).Cells(i).Name <> "TbcDenpdateMonth" AndAlso
                               TblSkjmtList.SelectedRows(0).Cells(i).Name <> "TbcDenpdateDay" AndAlso
                               TblSkjmtList.SelectedRows(0).Cells(i).Name <> "TbcTkyKbMei" Then
                                ' Every cell except voucher number, year, month, day and
                                ' TbcTkyKbMei is cleared. Drop-down-list combos are set to their
                                ' first item, and all other cells get an empty string.
                                Dim c As Cell = TblSkjmtList.SelectedRows(0).Cells(i)
                                Dim cc = TryCast(c, ComboBoxCell)
                                If cc IsNot Nothing AndAlso cc.DropDownStyle = MultiRowComboBoxStyle.DropDownList Then
                                    ' DropDownList の ComboBoxCell は 空白行に値を設定できない
                                    cc.SelectComboItem(0)
                                Else
                                    c.Value = ""
                                End If
                            End If
                        Next

                        '消費税区分のRO設定を行う
                        TblSkjmtList.SelectedRows(0).Cells("CmcZeiKbn").ReadOnly = True
                        ' After a clear, all three tax-category cells and the sub-account cell
                        ' become read-only. A later paste in lock mode can unlock the sub-account
                        ' cell again.
                        TblSkjmtList.SelectedRows(0).Cells("CmcKrktZeiKbn").ReadOnly = True
                        TblSkjmtList.SelectedRows(0).Cells("CmcKsktZeiKbn").ReadOnly = True
                        '補助科目CDのRO設定を行う
                        TblSkjmtList.SelectedRows(0).Cells("TbcHjKmkCd").ReadOnly = True

                        ' In mode 0 the cleared row counts as changed only if some row below it is
                        ' changed. Update is then allowed only if any row from _torokukaishiGyo
                        ' downward is changed. For example, with ten rows, _torokukaishiGyo = 5,
                        ' and only row 9 changed, clearing row 7 marks it changed and enables
                        ' BtnEnter. With no changed rows, the flag goes off and BtnEnter is
                        ' disabled.
                        If _gmhjMode = 0 Then
                            ' 「年月日単位」のとき登録開始行から下の行がない場合
                            CType(TblSkjmtList.SelectedRows(0).Tag, MultiRowTagInfoSwkRow).IsChanged = False
                            Dim nextRowIndex As Integer = TblSkjmtList.CurrentRow.Index + 1

                            For r As Integer = nextRowIndex To TblSkjmtList.RowCount - 1
                                If CType(TblSkjmtList.Rows(r).Tag, MultiRowTagInfoSwkRow).IsChanged = True Then
                                    CType(TblSkjmtList.SelectedRows(0).Tag, MultiRowTagInfoSwkRow).IsChanged = True
                                    Exit For
                                End If
                            Next

                            Dim isCheck As Boolean = True
                            ' Rows above _torokukaishiGyo are never checked, so their IsChanged
                            ' state does not affect the button.
                            For r As Integer = _torokukaishiGyo To TblSkjmtList.RowCount - 1
                                If CType(TblSkjmtList.Rows(r).Tag, MultiRowTagInfoSwkRow).IsChanged = True Then
                                    isCheck = False
                                    Exit For
                                End If
                            Next

                            If isCheck = True Then
                                ' フラグOFF
                                BRASession.SetAttribute("NCJ.IF_KoshinFlg", False)

                                'ボタン状態を更新
                                BtnEnter.Enabled = False
                            Else
                                ' フラグON
                                BRASession.SetAttribute("NCJ.IF_KoshinFlg", True)

                                'ボタン状態を更新
                                BtnEnter.Enabled = True
                            End If
                        Else
                            ' In every other mode a clear always marks the row changed and enables
                            ' update.
                            CType(TblSkjmtList.SelectedRows(0).Tag, MultiRowTagInfoSwkRow).IsChanged = True

                            ' フラグON
                            BRASession.SetAttribute("NCJ.IF_KoshinFlg", True)

                            'ボタン状態を更新
                            BtnEnter.Enabled = True
                        End If

                        '合計金額再計算
                        ResetKngkGoukei()
                        ResetKngk(0)

                    Case "行削除"
                        ' Deletion happens only on Yes. Any other answer leaves the grid
                        ' unchanged, but the menu below is still rebuilt.
                        Dim res = BRAMsgBox.Show(Nothing, "ZZM001W", New String() {})
                        If res = Windows.Forms.DialogResult.Yes Then
                            TblSkjmtList.Rows.RemoveAt(TblSkjmtList.SelectedRows(0).Index)
                            ' ResetDnpyNo runs after the row is removed, so it sees the shortened
                            ' row list.
                            ResetDnpyNo()

                            ' フラグON
                            BRASession.SetAttribute("NCJ.IF_KoshinFlg", True)

                            '合計金額再計算
                            ResetKngkGoukei()
                            ResetKngk(0)

                            'ボタン状態を更新
                            BtnEnter.Enabled = True

                            ' フォーカスは表領域へ
                            TblSkjmtList.Focus()
                        End If

                End Select

                ' 右クリックメニュー
                If _lockMode <> 0 AndAlso CmbModeHenshu.SelectedIndex = 0 _
                            AndAlso TblSkjmtList.SelectedRows.Count > 0 Then

                    ' In lock mode with edit-mode index 0, a row above _torokukaishiGyo offers
                    ' only copy. In each branch the flag array passed to GetContextMenu and
                    ' RowEditEnabledList have the same order and length as the option array.
                    If TblSkjmtList.SelectedRows(0).Index < _torokukaishiGyo Then
                        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me,
                                                                             {BRACommonConst.RowEditOptions.Copy,
                                                                             BRACommonConst.RowEditOptions.Paste,
                                                                             BRACommonConst.RowEditOptions.Clear,
                                                                             BRACommonConst.RowEditOptions.Delete},
                                                                             {True, False, False, False}, False)

                        Dim tmp As Boolean() = {True, False, False, False}
                        RowEdit.RowEditEnabledList = tmp
                    ElseIf TblSkjmtList.Rows.Count - _torokukaishiGyo > 1 Then
                        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me,
                                                                             {BRACommonConst.RowEditOptions.Copy,
                                                                             BRACommonConst.RowEditOptions.Paste,
                                                                             BRACommonConst.RowEditOptions.Clear,
                                                                             BRACommonConst.RowEditOptions.Delete},
                                                             {True, _canPaste, True, True}, False)

                        Dim tmp As Boolean() = {True, _canPaste, True, True}
                        RowEdit.RowEditEnabledList = tmp
                    Else
                        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me,
                                                                             {BRACommonConst.RowEditOptions.Copy,
                                                                             BRACommonConst.RowEditOptions.Paste,
                                                                             BRACommonConst.RowEditOptions.Clear,
                                                                             BRACommonConst.RowEditOptions.Delete},
                                                             {True, _canPaste, True, False}, False)
                        Dim tmp As Boolean() = {True, _canPaste, True, False}
                        RowEdit.RowEditEnabledList = tmp
                    End If
                Else
                    ' Outside lock mode, or with another edit mode, the menu has no delete entry
                    ' at all, and paste follows _canPaste.
                    Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me,
                                                                         {BRACommonConst.RowEditOptions.Copy,
                                                                         BRACommonConst.RowEditOptions.Paste,
                                                                         BRACommonConst.RowEditOptions.Clear},
                                                         {True, _canPaste, True}, False)
                    Dim tmp As Boolean() = {True, _canPaste, True}
                    RowEdit.RowEditEnabledList = tmp
                End If

                ' EndEdit is skipped only for a call that started a continuous paste. Resetting
                ' the flag lets the next call end editing as usual.
                If Not _renzokuHaritukeKbn Then
                    TblSkjmtList.EndEdit()
                Else
                    _renzokuHaritukeKbn = False
                End If

                'ロード中フラグをOFF
                _isLoad = False

            Catch ex As Exception
                ' Errors are logged under ZZM499E and handed to BRAExceptionHandler, so they do
                ' not leave the handler. The Finally block clears _isLoad on every path, including
                ' the early return, and pairs the start log with an end log.
                _logger.WriteErrorLog(MethodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                'ロード中フラグをOFF
                _isLoad = False
                _logger.WriteInfoLog(MethodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

#End Region

#Region " Designer "

#End Region

    End Class

End Namespace
