' Handles leaving a cell in the journal-entry grid: it normalises what the user typed and
' validates it before the row is used further. Account combo entries are mapped to master account
' codes, and sub-account codes are zero-padded and checked against the account table. Amounts are
' checked and formatted before the debit or credit amount leave handler runs. Loading, one lock
' condition and the delete display mode suppress all of this, and the row-edit context menu is
' rebuilt after each handled leave.
Imports Cylelix.BRA.Nichijou.Common.NCJConst
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Util
Imports Cylelix.BRA.Common.Player.BaseForm

Namespace Player
Partial Public Class BA01Form
    Inherits BRABaseForm

    '画面種別
    '伝票主番号インデックス
    '伝票主番号リスト
    'ロガー
    '科目マスタ

    Private Sub TblDenpyu_CellLeave(sender As Object, e As CellEventArgs) Handles TblFrkeDnpyNyryList.CellLeave
        ' The current method name is the key for the start, end and error log entries.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Leave events raised while the form is still loading are ignored.
            If (_isLoad = True) Then
                Exit Sub
            End If

            ''画面がロック状態の場合処理を行わない
            If (_lockMode = 0 AndAlso _dnpymainnoIndex < _dnpymainnoList.Count) Then
                Exit Sub
            End If
            ''【削除】の場合処理を行わない
            If (_displayMode = NCJBA01DisplayMode.Sakujyo) Then
                Exit Sub
            End If

            ''条件設定モーダルを表示後にグリッドでのレコードを編集した場合、モーダル連動勘定作成の値を空にする
            Cylelix.BRA.Nichijou.Common.BRASession.SetAttribute("NCJ.NCJ_IF_TOBIDASHI_FLG", False)

            '科目コード補助科目コードの先頭'0'コードに変更
            Dim padChar As Char
            ' Sub-account codes are left-padded with this character to three digits, so "5"
            ' becomes "005" before lookup.
            padChar = "0"c

            Dim bkn As String
            Dim bhk As String
            Dim kingaku As String
            Dim kmkList As List(Of T002_knjkmk)

            ' Commits any pending edit so the grid holds the typed value before the cells are
            ' read.
            TblFrkeDnpyNyryList.EndEdit()

            Select Case e.CellName
                Case "CmcKarikataCode", "TbcKarikatahojokamokuCode", "CmcKashikataCode", "TbcKashikatahojokamokuCode"

                    ' The combo's item index is used directly as an index into _knjkmkMstList, so
                    ' both lists must stay in the same order and length.
                    If (e.CellName = "CmcKarikataCode") Then
                        Dim cellKAmk As ComboBoxCell = TryCast(TblFrkeDnpyNyryList.SelectedRows(0).Cells("CmcKarikataCode"), ComboBoxCell)
                        '入力値あり
                        If Not cellKAmk.EditedFormattedValue Is Nothing Then
                            Dim index As Integer = -1
                            Dim karikataKmk As KnjkmkMst
                            index = cellKAmk.Items.IndexOf(cellKAmk.EditedFormattedValue)
                            If (index <> -1) Then
                                karikataKmk = _knjkmkMstList(index)
                                TblFrkeDnpyNyryList.SelectedRows(0).Cells("CmcKarikataCode").Value = karikataKmk.KjkmkCd
                            Else
                                ' On a miss, the text is retried with a full-width space in front,
                                ' so items stored with that leading space still match what was
                                ' typed.
                                index = cellKAmk.Items.IndexOf("　" & cellKAmk.EditedFormattedValue.ToString())
                                If (index <> -1) Then
                                    karikataKmk = _knjkmkMstList(index)
                                    TblFrkeDnpyNyryList.SelectedRows(0).Cells("CmcKarikataCode").Value = karikataKmk.KjkmkCd
                                End If
                            End If
                        End If
                    ElseIf (e.CellName = "CmcKashikataCode") Then
                        ' Same mapping as the debit side, applied to the credit account combo.
                        Dim cellKSmk As ComboBoxCell = TryCast(TblFrkeDnpyNyryList.SelectedRows(0).Cells("CmcKashikataCode"), ComboBoxCell)
                        '入力値あり
                        If Not cellKSmk.EditedFormattedValue Is Nothing Then
                            Dim index As Integer = -1
                            Dim kashikataKmk As KnjkmkMst
                            index = cellKSmk.Items.IndexOf(cellKSmk.EditedFormattedValue)
                            If (index <> -1) Then
                                kashikataKmk = _knjkmkMstList(index)
                                TblFrkeDnpyNyryList.SelectedRows(0).Cells("CmcKashikataCode").Value = kashikataKmk.KjkmkCd
                            Else
                                index = cellKSmk.Items.IndexOf("　" & cellKSmk.EditedFormattedValue.ToString())
                                If (index <> -1) Then
                                    kashikataKmk = _knjkmkMstList(index)
                                    TblFrkeDnpyNyryList.SelectedRows(0).Cells("CmcKashikataCode").Value = kashikataKmk.KjkmkCd
                                End If
                            End If
                        End If
                    End If

                    BtnkamokuSansho.Enabled = False

                    ' For each of the four account cells, the current cell's value is replaced
                    ' with its edited text, run through ConverNullToEmpty and then trimmed.
                    TblFrkeDnpyNyryList.CurrentCell.Value = NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.CurrentCell.EditedFormattedValue))

                    If (e.CellName = "TbcKarikatahojokamokuCode") Then
                        ' Only a non-empty sub-account code is looked up; an empty one is just
                        ' stored as trimmed text in the Else branch.
                        If (Not "".Equals(NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKarikatahojokamokuCode").Value)))) Then
                            bkn = NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.CurrentRow.Cells("CmcKarikataCode").Value))
                            bhk = NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKarikatahojokamokuCode").Value)).PadLeft(3, padChar)
                            ' Matches on both the debit account code and the padded sub-account
                            ' code; for example, account "100" with input "5" looks for Kmk_cd
                            ' "100" and Hjokmk_cd "005".
                            kmkList = _knjkmkTbl.Where(Function(p) p.Kmk_cd = bkn AndAlso p.Hjokmk_cd = bhk).ToList()
                            '入力された補助科目コードが該当のリストになければクリア
                            If (kmkList.Count = 0) Then
                                ' An unknown combination clears the code, and the name label is
                                ' left unchanged.
                                TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKarikatahojokamokuCode").Value = ""
                            Else
                                TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKarikatahojokamokuCode").Value = bhk
                                ' When several table rows match, the name comes from the first
                                ' one.
                                TblFrkeDnpyNyryList.CurrentRow.Cells("LbcKarikatahojokamokuName").Value = kmkList(0).Kmk_mei

                                ' The tax category and slip-number label are refreshed only when
                                ' the padded code differs from the value held in _preHjKrCd, so
                                ' re-leaving an unchanged code costs nothing.
                                If Not _preHjKrCd.Equals(bhk) Then
                                    SetKrktZeiKbn(TblFrkeDnpyNyryList.CurrentRow.Index)
                                    LabelUpdateDenpyoNo()
                                End If
                            End If
                        Else
                            TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKarikatahojokamokuCode").Value = NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKarikatahojokamokuCode").EditedFormattedValue))
                        End If

                    ElseIf (e.CellName = "TbcKashikatahojokamokuCode") Then

                        ' Mirrors the debit sub-account branch for the credit side, comparing
                        ' against _preHjKsCd and refreshing with SetKsktZeiKbn.
                        If (Not "".Equals(NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKashikatahojokamokuCode").Value)))) Then
                            bkn = NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.CurrentRow.Cells("CmcKashikataCode").Value))
                            bhk = NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKashikatahojokamokuCode").Value)).PadLeft(3, padChar)
                            kmkList = _knjkmkTbl.Where(Function(p) p.Kmk_cd = bkn AndAlso p.Hjokmk_cd = bhk).ToList()
                            '入力された補助科目コードが該当のリストになければクリア
                            If (kmkList.Count = 0) Then
                                TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKashikatahojokamokuCode").Value = ""
                            Else
                                TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKashikatahojokamokuCode").Value = bhk
                                TblFrkeDnpyNyryList.CurrentRow.Cells("LbcKashikatahojokamokuName").Value = kmkList(0).Kmk_mei

                                If Not _preHjKsCd.Equals(bhk) Then
                                    SetKsktZeiKbn(TblFrkeDnpyNyryList.CurrentRow.Index)
                                    LabelUpdateDenpyoNo()
                                End If
                            End If
                        Else
                            TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKashikatahojokamokuCode").Value = NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKashikatahojokamokuCode").EditedFormattedValue))
                        End If
                    End If

                Case "TbcTekiyo"
                    ' Both summary buttons are disabled whenever the cursor leaves the summary
                    ' cell.
                    BtnTekiyoSansho.Enabled = False
                    BtnTekiyoSettei.Enabled = False

                    TblFrkeDnpyNyryList.CurrentCell.Value = NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.CurrentCell.EditedFormattedValue))

                Case "TbcKashikataKingaku"
                    ' Non-numeric text and negative numbers both clear the cell and null kingaku;
                    ' for example, "-5" is numeric but below 0, so it is cleared.
                    kingaku = CType(TblFrkeDnpyNyryList.CurrentCell.EditedFormattedValue, String)
                    If (IsNumeric(kingaku) = False) Then
                        TblFrkeDnpyNyryList.CurrentCell.Value = Nothing
                        kingaku = Nothing
                    ElseIf (CType(kingaku, Long) < 0) Then
                        TblFrkeDnpyNyryList.CurrentCell.Value = Nothing
                        kingaku = Nothing
                    End If
                    ' A cleared kingaku fails IsNumeric, so only a valid non-negative amount is
                    ' reformatted from the edited value with the grouped pattern.
                    If (Not "".Equals(kingaku) AndAlso IsNumeric(kingaku) = True) Then
                        TblFrkeDnpyNyryList.CurrentCell.Value = NXpand.Util.NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", CDec(TblFrkeDnpyNyryList.CurrentCell.EditedFormattedValue))
                    End If

                    ' Runs after the cell has been cleared or reformatted, so this handler sees
                    ' the final value.
                    Kashikatakingaku_Leave()

                Case "TbcKarikataKingaku"
                    ' Same rules as the credit amount, but the formatted value is written through
                    ' the current row's debit amount cell.
                    kingaku = CType(TblFrkeDnpyNyryList.CurrentCell.EditedFormattedValue, String)
                    If (IsNumeric(kingaku) = False) Then
                        TblFrkeDnpyNyryList.CurrentCell.Value = Nothing
                        kingaku = Nothing
                    ElseIf (CType(kingaku, Long) < 0) Then
                        TblFrkeDnpyNyryList.CurrentCell.Value = Nothing
                        kingaku = Nothing
                    End If
                    If (Not "".Equals(kingaku) AndAlso IsNumeric(kingaku) = True) Then
                        TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKarikataKingaku").Value = NXpand.Util.NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", CDec(TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKarikataKingaku").EditedFormattedValue))
                    End If

                    Karikatakingaku_Leave()
            End Select
            ' Rebuilt on every leave that passes the early guards, whichever cell was left, using
            ' _rowEditEnabledList for the insert, delete, copy, paste and reverse row options.
            ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, {BRACommonConst.RowEditOptions.RowInsert, BRACommonConst.RowEditOptions.RowDelete, BRACommonConst.RowEditOptions.CopyRow, BRACommonConst.RowEditOptions.PasteRow, BRACommonConst.RowEditOptions.ReverseRow}, _rowEditEnabledList, True)
            ' RowEdit gets the same list so that its enabled row operations match the menu.
            RowEdit.RowEditEnabledList = _rowEditEnabledList
        Catch ex As Exception
            ' Errors are logged with code ZZM499E and passed to the common handler instead of
            ' escaping the grid event.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' Runs on every exit, including the early Exit Sub paths, so every start entry has a
            ' matching end entry.
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
End Class
End Namespace
