' Handles three buttons on the journal-entry grid TblFrkeDnpyNyryList. BtnKanji toggles the IME
' mode of the current cell and of its open editor. BtnJireiSettei builds T003_swkjr records from
' the grid and hands them to FH01Form through BRASession. BtnJireiSansho opens FH02Form, reads
' records back from the session and writes them into the grid row by row. Both Jirei handlers
' detach the grid's GotFocus handler on entry and reattach it in Finally, and they exchange data
' with the dialogs only through named session attributes.
Option Strict On

Imports System.Reflection
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Nichijou.Flayer
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player
''' <summary>仕訳情報１画面Form partial class</summary>
''' <remarks></remarks>
Partial Public Class BA01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

#Region "Parts変数"

#End Region

#Region "その他このFormでしか使わないイベント"

#Region "漢字ボタン押下処理"
    ''' <summary>
    ''' [概  要]  漢字ボタン押下処理
    ''' </summary>
    Private Sub BtnKanji_Click(sender As Object, e As EventArgs) Handles BtnKanji.Click
        ' Both the cell style and the live editing control are toggled, so the IME mode changes
        ' whether or not the current cell is in edit mode.
        Dim cell As Cell
        Dim editCtrl As Control
        Dim methodName As String = MethodBase.GetCurrentMethod().Name
        cell = Nothing
        editCtrl = Nothing
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            cell = TblFrkeDnpyNyryList.CurrentCell
            editCtrl = TblFrkeDnpyNyryList.EditingControl

            ''テキストボックスセル
            If cell IsNot Nothing AndAlso TypeOf cell Is TextBoxCell AndAlso cell.Style.ImeMode <> ImeMode.Disable Then
                If cell.Style.ImeMode <> ImeMode.Hiragana Then
                    cell.Style.ImeMode = ImeMode.Hiragana
                Else
                    cell.Style.ImeMode = ImeMode.Off
                End If
            End If
            ' The same toggle is applied to the open editor. This step is skipped when no cell is
            ' being edited, because EditingControl is Nothing then.
            If editCtrl IsNot Nothing AndAlso TypeOf editCtrl Is TextBoxEditingControl AndAlso editCtrl.ImeMode <> ImeMode.Disable Then
                If editCtrl.ImeMode <> ImeMode.Hiragana Then
                    editCtrl.ImeMode = ImeMode.Hiragana
                Else
                    editCtrl.ImeMode = ImeMode.Off
                End If
            End If

            ''コンボボックスセル
            If cell IsNot Nothing AndAlso TypeOf cell Is GrapeCity.Win.MultiRow.ComboBoxCell Then
                ' The two account-code combo columns toggle between KatakanaHalf and Off instead
                ' of Hiragana. Every other combo cell uses the Hiragana/Off toggle, and Disable is
                ' again left as it is.
                If cell.Name = "CmcKarikataCode" OrElse cell.Name = "CmcKashikataCode" Then
                    If cell.Style.ImeMode <> ImeMode.Disable Then
                        If cell.Style.ImeMode <> ImeMode.KatakanaHalf Then
                            cell.Style.ImeMode = ImeMode.KatakanaHalf
                        Else
                            cell.Style.ImeMode = ImeMode.Off
                        End If
                    End If
                ElseIf cell.Style.ImeMode <> ImeMode.Disable Then
                    If cell.Style.ImeMode <> ImeMode.Hiragana Then
                        cell.Style.ImeMode = ImeMode.Hiragana
                    Else
                        cell.Style.ImeMode = ImeMode.Off
                    End If
                End If
            End If
            ' Mirrors the combo-cell rule on the open combo editor. The current cell's column name
            ' picks between the KatakanaHalf toggle and the Hiragana toggle.
            If editCtrl IsNot Nothing AndAlso TypeOf editCtrl Is ComboBoxEditingControl Then
                If cell.Name = "CmcKarikataCode" OrElse cell.Name = "CmcKashikataCode" Then
                    If editCtrl.ImeMode <> ImeMode.Disable Then
                        If editCtrl.ImeMode <> ImeMode.KatakanaHalf Then
                            editCtrl.ImeMode = ImeMode.KatakanaHalf
                        Else
                            editCtrl.ImeMode = ImeMode.Off
                        End If
                    End If
                ElseIf editCtrl.ImeMode <> ImeMode.Disable Then
                    If editCtrl.ImeMode <> ImeMode.Hiragana Then
                        editCtrl.ImeMode = ImeMode.Hiragana
                    Else
                        editCtrl.ImeMode = ImeMode.Off
                    End If
                End If
            End If

        Catch ex As Exception
            ' Error
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            ' The exception is caught and logged here, so the click handler does not rethrow it.
            ' The END log in Finally is written on every path.
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub
#End Region

#Region "事例設定ボタン押下処理"
    ''' <summary>
    ''' [概  要]  事例設定ボタン押下処理
    ''' </summary>
    Private Sub BtnJireiSettei_Click(sender As Object, e As EventArgs) Handles BtnJireiSettei.Click
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Dim flayer As NichijouCommonFLayer
        Dim plo As New NichijouCommonPLayer

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ''使用されている仕訳で編集中のセルの編集を確定
            RemoveHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus
            ' GotFocus is detached before EndEdit, so committing the edit and showing the dialog
            ' do not run TblFrkeDnpyNyryList_GotFocus. Finally reattaches it, removing it first so
            ' it is never attached twice.
            TblFrkeDnpyNyryList.EndEdit()

            ''事例候補取得
            flayer = New NichijouCommonFLayer
            ' The BA01 candidate list is stored under NCJ.NCJ_IF_SwkjrTbl before the same variable
            ' is reused for the outgoing list. GetLastInputRow runs before the loops below that
            ' read _lastInputRow.
            Dim swkList As List(Of Cylelix.BRA.Common.Common.T003_swkjr) = flayer.GetSwkjr("BA01")
            BRASession.SetAttribute("NCJ.NCJ_IF_SwkjrTbl", swkList)
            Call GetLastInputRow()

            'リストの初期化
            swkList = New List(Of Cylelix.BRA.Common.Common.T003_swkjr)

            Dim strTekiyo As String

            ' In single mode only the current row's TbcTekiyo is checked, and one record with
            ' Fkg_kbn 1 is taken from SelectedRows(0). Otherwise every row from 0 to _lastInputRow
            ' is checked first, and each row yields a record with Fkg_kbn 2.
            If _isSingle Then
                strTekiyo = ConverNullToEmpty(TblFrkeDnpyNyryList.CurrentRow.Cells.Item("TbcTekiyo").Value)

                ' When a surrogate character is found, a message is shown and the cursor is put
                ' back into TbcTekiyo. Exit Try then skips the dialog, but Finally still restores
                ' editing and the handler.
                If plo.IsStringSurrogate(strTekiyo) Then '絵文字が入っている場合

                    Call BRAMsgBox.Show(Me, "AZM022E")
                    Me.TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(TblFrkeDnpyNyryList.CurrentRow.Index, "TbcTekiyo")
                    TblFrkeDnpyNyryList.BeginEdit(False)
                    Exit Try
                End If

                '事例内容設定
                If Not CheckOnBtnJireiSetteiClick() Then
                    Exit Try
                End If
                Dim swkjr As New Cylelix.BRA.Common.Common.T003_swkjr
                ' An empty tax-class item leaves Krkt_z_kbn unset; otherwise IDNumber is converted
                ' with CByte. CByte throws when the value does not fit a byte, and that path ends
                ' in the Catch block.
                Dim dtKrktZeikbn As DisplayItem(Of Common.ZeikubunCode) = TryCast(TblFrkeDnpyNyryList.SelectedRows.Item(0).Cells.Item("CmcKarikatazeikubun").Value, DisplayItem(Of Common.ZeikubunCode))
                If Not dtKrktZeikbn.IsEmpty() Then
                    swkjr.Krkt_z_kbn = CByte(dtKrktZeikbn.Value.IDNumber)
                End If
                ' Account codes are read from EditedFormattedValue, the combo's displayed text,
                ' while the sub-account codes and TbcTekiyo are read from Value.
                swkjr.Krkt_kmk_cd = ConverNullToEmpty(TblFrkeDnpyNyryList.SelectedRows.Item(0).Cells.Item("CmcKarikataCode").EditedFormattedValue)
                swkjr.Krkt_hj_kmk_cd = ConverNullToEmpty(TblFrkeDnpyNyryList.SelectedRows.Item(0).Cells.Item("TbcKarikatahojokamokuCode").Value)
                swkjr.Tky_mei = ConverNullToEmpty(TblFrkeDnpyNyryList.SelectedRows.Item(0).Cells.Item("TbcTekiyo").Value)
                Dim dtKsktZeikbn As DisplayItem(Of Common.ZeikubunCode) = TryCast(TblFrkeDnpyNyryList.SelectedRows.Item(0).Cells.Item("CmcKashikatazeikubun").Value, DisplayItem(Of Common.ZeikubunCode))
                If Not dtKsktZeikbn.IsEmpty() Then
                    swkjr.Kskt_z_kbn = CByte(dtKsktZeikbn.Value.IDNumber)
                End If
                swkjr.Kskt_kmk_cd = ConverNullToEmpty(TblFrkeDnpyNyryList.SelectedRows.Item(0).Cells.Item("CmcKashikataCode").EditedFormattedValue)
                swkjr.Kskt_hj_kmk_cd = ConverNullToEmpty(TblFrkeDnpyNyryList.SelectedRows.Item(0).Cells.Item("TbcKashikatahojokamokuCode").Value)
                swkjr.Fkg_kbn = CByte(1)
                swkList.Add(swkjr)

            Else
                Dim i As Integer
                '全レコードの事例内容チェック
                For i = 0 To _lastInputRow
                    '摘要
                    strTekiyo = ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(i).Cells.Item("TbcTekiyo").Value)
                    If plo.IsStringSurrogate(strTekiyo) Then '絵文字が入っている場合

                        ' The row number in the message is one-based, so grid index 2 is reported
                        ' as 3.
                        Call BRAMsgBox.Show(Me, "AZM023E", CStr(i + 1))
                        Me.TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(i, "TbcTekiyo")
                        TblFrkeDnpyNyryList.BeginEdit(False)
                        Exit Try
                    End If

                Next

                '事例内容設定
                If Not CheckOnBtnJireiSetteiClick() Then
                    Exit Try
                End If
                Dim j As Integer
                ' Each row yields exactly one record, so the list holds _lastInputRow + 1 entries
                ' in grid order.
                For j = 0 To _lastInputRow
                    Dim swkjr As New Cylelix.BRA.Common.Common.T003_swkjr
                    Dim dtKrktZeikbn As DisplayItem(Of Common.ZeikubunCode) = TryCast(TblFrkeDnpyNyryList.Rows(j).Cells.Item("CmcKarikatazeikubun").Value, DisplayItem(Of Common.ZeikubunCode))
                    If Not dtKrktZeikbn.IsEmpty() Then
                        swkjr.Krkt_z_kbn = CByte(dtKrktZeikbn.Value.IDNumber)
                    End If
                    swkjr.Krkt_kmk_cd = ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(j).Cells.Item("CmcKarikataCode").EditedFormattedValue)
                    swkjr.Krkt_hj_kmk_cd = ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(j).Cells.Item("TbcKarikatahojokamokuCode").Value)
                    swkjr.Tky_mei = ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(j).Cells.Item("TbcTekiyo").Value)
                    Dim dtKsktZeikbn As DisplayItem(Of Common.ZeikubunCode) = TryCast(TblFrkeDnpyNyryList.Rows(j).Cells.Item("CmcKashikatazeikubun").Value, DisplayItem(Of Common.ZeikubunCode))
                    If Not dtKsktZeikbn.IsEmpty() Then
                        swkjr.Kskt_z_kbn = CByte(dtKsktZeikbn.Value.IDNumber)
                    End If
                    swkjr.Kskt_kmk_cd = ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(j).Cells.Item("CmcKashikataCode").EditedFormattedValue)
                    swkjr.Kskt_hj_kmk_cd = ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(j).Cells.Item("TbcKashikatahojokamokuCode").Value)
                    ' Fkg_kbn 2 marks records built from all rows, matching the value 2 that
                    ' BtnJireiSansho writes to NCJ.NCJ_IF_FkgKbn in multi-row mode.
                    swkjr.Fkg_kbn = CByte(2)
                    swkList.Add(swkjr)

                Next
            End If
            '取得した仕訳項目TBL を格納する
            BRASession.SetAttribute("NCJ.IF_FH01SwkList", swkList)
            ' NCJ.IF_SwkKbn is 1 when _isClosing is False and 2 when it is True. BtnJireiSansho
            ' writes the same mapping.
            If (Not _isClosing) Then BRASession.SetAttribute("NCJ.IF_SwkKbn", 1) Else BRASession.SetAttribute("NCJ.IF_SwkKbn", 2)

            ''事例設定(共通)に遷移
            Dim fh01 As New FH01Form
            ' ShowDialog blocks until FH01Form closes, so both session attributes above must be
            ' set before this call.
            fh01.ShowDialog()

        Catch e1 As Exception
            ' Error
            _logger.WriteErrorLog(methodName, e1, "ZZM499E")
            BRAExceptionHandler.Execute(Me, e1)
        Finally
            ''編集中セルの編集を許可
            TblFrkeDnpyNyryList.BeginEdit(True)
            RemoveHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus
            AddHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus

            _logger.WriteInfoLog(methodName, "METHOD_END")

        End Try

    End Sub
#End Region

#Region "事例参照ボタン押下処理"
    ''' <summary>
    ''' [概  要]  事例参照ボタン押下処理
    ''' </summary>
    Private Sub BtnJireiSansho_Click(sender As Object, e As EventArgs) Handles BtnJireiSansho.Click
        Dim methodName As String = MethodBase.GetCurrentMethod().Name
        Dim jireishoko As T003_swkjr
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' The handler is detached before the required-field check. When
            ' CheckOnBtnJireiSanshouClick returns False, Exit Try still reaches Finally, which
            ' reattaches it.
            RemoveHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus

            ''必須 不備チェック
            If Not CheckOnBtnJireiSanshouClick() Then Exit Try

            ''使用されている仕訳で編集中のセルの編集を確定
            TblFrkeDnpyNyryList.EndEdit()

            ''仕訳参照画面に戻る時のフラグをセット
            If _isSingle Then
                ' 1 is written in single mode and 2 in multi-row mode, the same values
                ' BtnJireiSettei stores in Fkg_kbn.
                BRASession.SetAttribute("NCJ.NCJ_IF_FkgKbn", 1)
            Else
                BRASession.SetAttribute("NCJ.NCJ_IF_FkgKbn", 2)
            End If
            If (_isClosing) Then BRASession.SetAttribute("NCJ.IF_SwkKbn", 2) Else BRASession.SetAttribute("NCJ.IF_SwkKbn", 1)
            ''事例参照値選択モーダレスを表示
            Dim fh02 As New FH02Form
            ' The dialog is modal. Afterwards NCJ.NCJ_IF_SwkjrTbl is read back, and when it is
            ' Nothing the grid is left unchanged and only Finally runs.
            fh02.ShowDialog()

            Dim swkjr As List(Of T003_swkjr)
            swkjr = CType(BRASession.GetAttribute("NCJ.NCJ_IF_SwkjrTbl"), List(Of T003_swkjr))
            If swkjr IsNot Nothing Then
                ''事例の行数が一覧の行数を超える場合、足りない行を追加する
                Dim i As Integer
                ' The grid only grows: with 5 rows and 8 records, rows 5 to 7 are added (3 rows).
                ' When there are no more records than rows, the loop does not run and no rows are
                ' removed.
                For i = TblFrkeDnpyNyryList.Rows.Count To swkjr.Count - 1
                    TblFrkeDnpyNyryList.Rows.Add()
                Next

                Dim j As Integer
                Dim k As Integer
                ' Every cell in every row is set to "", including rows past the record count, so
                ' no earlier entry remains next to the applied records.
                For j = 0 To TblFrkeDnpyNyryList.RowCount - 1
                    For k = 0 To TblFrkeDnpyNyryList.Rows(j).Cells.Count - 1
                        TblFrkeDnpyNyryList.Rows(j).Cells.Item(k).Value = ""
                    Next
                Next

                ''キーワードチェック時の値を設定するためのフラグをセット
                _keyWordSeted = True

                ' Record idx is written to row idx; the loop above guarantees that enough rows
                ' exist.
                Dim idx As Integer
                For idx = 0 To swkjr.Count - 1
                    jireishoko = swkjr.Item(idx)

                    ''入力された値をクリア
                    TblFrkeDnpyNyryList.EndEdit()
                    ' Both amount cells are emptied again for each filled row, since the records
                    ' carry no amounts.
                    TblFrkeDnpyNyryList.Rows(idx).Cells.Item("TbcKashikataKingaku").Value = ""
                    TblFrkeDnpyNyryList.Rows(idx).Cells.Item("TbcKarikataKingaku").Value = ""

                    ''事例内容設定
                    TblFrkeDnpyNyryList.Rows(idx).Cells.Item("TbcTekiyo").Value = jireishoko.Tky_mei
                    ' Account codes are trimmed with NXStringUtil.Trim before being set.
                    ' Sub-account codes and the description are written exactly as stored.
                    TblFrkeDnpyNyryList.Rows(idx).Cells.Item("CmcKarikataCode").Value = NXStringUtil.Trim(jireishoko.Krkt_kmk_cd)
                    TblFrkeDnpyNyryList.Rows(idx).Cells.Item("TbcKarikatahojokamokuCode").Value = jireishoko.Krkt_hj_kmk_cd
                    TblFrkeDnpyNyryList.Rows(idx).Cells.Item("CmcKashikataCode").Value = NXStringUtil.Trim(jireishoko.Kskt_kmk_cd)
                    TblFrkeDnpyNyryList.Rows(idx).Cells.Item("TbcKashikatahojokamokuCode").Value = jireishoko.Kskt_hj_kmk_cd
                    ' A missing tax class selects combo item 0. Otherwise the item whose IDNumber
                    ' equals the stored byte is selected.
                    If (Not jireishoko.Krkt_z_kbn.HasValue) Then
                        MultiRowExtensions.ComboBoxCell(TblFrkeDnpyNyryList.Rows(idx), "CmcKarikatazeikubun").SelectComboItem(0)
                    Else
                        MultiRowExtensions.ComboBoxCell(TblFrkeDnpyNyryList.Rows(idx), "CmcKarikatazeikubun").SelectComboItem(Of DisplayItem(Of Common.ZeikubunCode))(Function(Y) Y.Value.IDNumber = jireishoko.Krkt_z_kbn)
                    End If
                    If (Not jireishoko.Kskt_z_kbn.HasValue) Then
                        MultiRowExtensions.ComboBoxCell(TblFrkeDnpyNyryList.Rows(idx), "CmcKashikatazeikubun").SelectComboItem(0)
                    Else
                        MultiRowExtensions.ComboBoxCell(TblFrkeDnpyNyryList.Rows(idx), "CmcKashikatazeikubun").SelectComboItem(Of DisplayItem(Of Common.ZeikubunCode))(Function(Z) Z.Value.IDNumber = jireishoko.Kskt_z_kbn)
                    End If

                    ''コピー元キーワードチェック
                    _isLoad = True '***** 初期処理中にセット

                    '借方科目コード
                    CmcKrktCd_CellEditedFormattedValueChanged(TblFrkeDnpyNyryList.Rows(idx).Index)

                    '貸方科目コード
                    CmcKsktCd_CellEditedFormattedValueChanged(TblFrkeDnpyNyryList.Rows(idx).Index)

                    '借方補助科目コード
                    TbcKrkthjkmkCd_CellEditedFormattedValueChanged(TblFrkeDnpyNyryList.Rows(idx).Index)

                    '貸方補助科目コード
                    TbcKskthjkmkCd_CellEditedFormattedValueChanged(TblFrkeDnpyNyryList.Rows(idx).Index)

                    ' _isLoad is True only around the four CellEditedFormattedValueChanged calls
                    ' above, which are run for this row's new codes. It is cleared before the next
                    ' record is applied.
                    _isLoad = False '***** 初期処理中を解除

                    ''コピー元キーワードチェックで
                    ''入力されている値リセット処理は行わない;
                    ''事例設定結果で上書きするため;
                Next

                ''各種セッション削除
                BRASession.RemoveAttribute("NCJ.NCJ_IF_SwkjrTbl")
                ' The session entries used for this exchange are removed only after every record
                ' is applied. BtnEnter is then enabled and NCJ.IF_Ba01Gamen_KoshinFlg is set.
                BRASession.RemoveAttribute("NCJ.NCJ_IF_FkgKbn")
                BRASession.RemoveAttribute("NCJ.IF_SwkKbn")
                BtnEnter.Enabled = True
                BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", True)

                'フォーカスを設定
                TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(0, "TbcKarikataKingaku")
                ' Focus goes to the first row's debit amount, the first cell left empty by the
                ' fill. NCJ.NCJ_IF_TOBIDASHI_FLG is set afterwards.
                BRASession.SetAttribute("NCJ.NCJ_IF_TOBIDASHI_FLG", True)
            End If
        Catch ex As Exception
            ' Error
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' Same restore as BtnJireiSettei: editing is reopened and GotFocus is attached exactly
            ' once, whether the method ends normally, exits early or fails.
            TblFrkeDnpyNyryList.BeginEdit(True)
            RemoveHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus
            AddHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub
#End Region

#End Region

End Class
End Namespace
