' Configures the slip list grid and the function keys for edit mode (FormLoad3) and delete mode
' (FormLoad4), and fills in the header rows and header fields of the vertical-ruled detail
' printout. Both load routines make only header rows (RowKbn = 1) selectable in TblSkjmtList. Both
' restore the selection to the row whose DenpNo matches _preSelectDenpNo, or else to the last
' header row. Both re-attach TblSkjmtList_SelectionChanged and raise _selectChanged before every
' selection they make. The print helpers fill PAB01Data rows tagged by RowTag, and
' CreateHeaderData turns session flags and _khnjhTbl values into the key/value pairs handed to the
' report.
Option Strict Off
Imports System.Data.SqlServerCe
Imports BRCommon.Common
Imports BRCommon.CsvUtil
Imports BRCommon.PrintUtil
Imports Microsoft.VisualBasic.FileIO
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Dao
Imports Cylelix.BRA.Nichijou.Player
Imports GrapeCity.Win.MultiRow.Design
Imports System.Transactions
Imports Hitachi.Cocktail.NXpand.Util
Imports System.ComponentModel
Imports Hitachi.Cocktail.NXpand.DataAccess
Imports System.Collections.Specialized

Namespace Player
Partial Public Class BG01Form
    Inherits BaseForm.BRABusinessBaseForm

#Region "メンバー変数"
#End Region

#Region "FormLoad処理３（修正モード）"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' FormLoad処理３（修正モード）
    ''' </summary>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Protected Sub FormLoad3()
        '============================================================
        'LOGGER.METHOD_START
        '------------------------------------------------------------
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            '============================================================

            Me.TblSkjmtList.ReadOnly = False
            'コンボボックス表示
            Me.CmbModeHenshu.SelectedIndex = 1       '修正
            ' Index 1 of CmbModeHenshu is edit mode, and FormLoad4 uses index 2 for delete mode;
            ' the combo stays enabled so the user can switch modes.
            Me.CmbModeHenshu.Enabled = True
            'ボタン制御
            Me.BtnF1.Enabled = True                 '1:前科目表
            Me.BtnF2.Enabled = True                 '2:科目繰越
            Me.BtnF6.Enabled = True                 '6:初期化
            ' Insert, delete and multi-slip keys stay off in edit mode, matching the grid settings
            ' below that forbid adding or deleting rows.
            Me.BtnF7.Enabled = False                '7:挿入
            Me.BtnF8.Enabled = False                '8:削除
            Me.BtnF9.Enabled = False                '9:伝票複数
            Me.BtnF10.Enabled = True                '10:次科目表
            Me.BtnF11.Enabled = True                '11:プリンタ設定
            Me.BtnF12.Enabled = True                '12:次移動
            ' FormLoad3 leaves Enter disabled on every path, whereas FormLoad4 enables it once a
            ' header row is selected.
            Me.BtnEnter.Enabled = False
            Me.BtnEnter.Caption = "登録"
            Me.BtnEsc.Enabled = True

            '明細（グリッド）項目制御
            '明細行制御

            Me.TblSkjmtList.ViewMode = ViewMode.Edit
            '新規行追加は不可
            Me.TblSkjmtList.AllowUserToAddRows = False
            '行削除は不可
            Me.TblSkjmtList.AllowUserToDeleteRows = False

            ' Each row is first classified by the RowKbn of its Tag: header rows become selectable
            ' and editable, and all other rows are made unselectable so the cursor can only land
            ' on headers.
            Me.TblSkjmtList.ReadOnly = False
            Dim denpRow As Row
            For Each denpRow In Me.TblSkjmtList.Rows
                '科目ヘッダー行
                If CType(CType(denpRow, GrapeCity.Win.MultiRow.Section).Tag, Common.MultiRowTagInfoSwkRow).RowKbn = 1 Then
                    '対象行へ移動可
                    CType(denpRow, GrapeCity.Win.MultiRow.Section).Selectable = True
                    '編集可の対象行設定
                    CType(denpRow, GrapeCity.Win.MultiRow.Section).ReadOnly = False
                    ' A header whose Swk.Fti_jh_kbn is 2 or 4 is locked as a whole row, and
                    ' Continue For skips the date handling so that lock is not undone.
                    If CType(CType(denpRow, GrapeCity.Win.MultiRow.Section).Tag, Common.MultiRowTagInfoSwkRow).Swk.Fti_jh_kbn = 2 OrElse CType(CType(denpRow, GrapeCity.Win.MultiRow.Section).Tag, Common.MultiRowTagInfoSwkRow).Swk.Fti_jh_kbn = 4 Then
                        '修正不可
                        CType(denpRow, GrapeCity.Win.MultiRow.Section).ReadOnly = True
                        Continue For
                    End If

                    ' When Fti_jh_kbn is 3, the row stays editable but its three slip-date cells
                    ' (year, month, day) are locked individually.
                    If CType(CType(denpRow, GrapeCity.Win.MultiRow.Section).Tag, Common.MultiRowTagInfoSwk).Swk.Fti_jh_kbn = 3 Then
                        '伝票日付は修正不可
                        CType(denpRow, GrapeCity.Win.MultiRow.Section).Cells("TbcDenpdateYear").ReadOnly = True
                        CType(denpRow, GrapeCity.Win.MultiRow.Section).Cells("TbcDenpdateMonth").ReadOnly = True
                        CType(denpRow, GrapeCity.Win.MultiRow.Section).Cells("TbcDenpdateDay").ReadOnly = True
                    Else
                        CType(denpRow, GrapeCity.Win.MultiRow.Section).ReadOnly = False
                    End If
                Else
                    ' Non-header rows get Selectable = False but keep their ReadOnly setting.
                    CType(denpRow, GrapeCity.Win.MultiRow.Section).Selectable = False
                End If
            Next

            ' Selection is restored only when _skjmtList has entries; otherwise F2, F10 and F12
            ' are disabled because there is nothing to move to.
            If Me._skjmtList.Count > 0 Then
                ' Removing the handler before adding it keeps exactly one subscription, even when
                ' FormLoad3 runs more than once, because RemoveHandler on a handler that is not
                ' attached does nothing.
                RemoveHandler Me.TblSkjmtList.SelectionChanged, AddressOf TblSkjmtList_SelectionChanged
                AddHandler Me.TblSkjmtList.SelectionChanged, AddressOf TblSkjmtList_SelectionChanged

                Dim rows As New List(Of Row)
                ' With an empty _preSelectDenpNo, rows stays empty and the fallback below picks
                ' the row instead; otherwise rows collects every row whose Tag DenpNo matches, and
                ' only the first match is used.
                If _preSelectDenpNo.Equals("") = False Then
                    rows = Me.TblSkjmtList.Rows.Where(Function(x)
                                                          Return CType(CType(x, GrapeCity.Win.MultiRow.Section).Tag, Common.MultiRowTagInfoSwk).DenpNo.Equals(_preSelectDenpNo)
                                                      End Function).ToList
                End If

                If rows.Count = 0 Then
                    ' The loop walks backwards from the last row and stops at the first header it
                    ' finds, so the last header in the grid gets the selection. For example, with
                    ' rows 0 to 5 where rows 2 and 4 are headers, row 4 is chosen.
                    For i As Integer = TblSkjmtList.RowCount - 1 To 0 Step -1
                        If CType(CType(TblSkjmtList.Rows(i), GrapeCity.Win.MultiRow.Section).Tag, Common.MultiRowTagInfoSwkRow).RowKbn = 1 Then   'ヘッダーの場合
                            _selectChanged = True
                            CType(TblSkjmtList.Rows(i), GrapeCity.Win.MultiRow.Section).Selected = True
                            ' When _khnjhTbl.Ksnswkhasezm_flg is True the cursor starts in the
                            ' TbcKrktMoney cell, otherwise in TbcDenpdateMonth; the branch for a
                            ' matched row below uses the same rule.
                            If _khnjhTbl.Ksnswkhasezm_flg = True Then
                                Me.TblSkjmtList.CurrentCellPosition = New CellPosition(i, "TbcKrktMoney")
                            Else
                                Me.TblSkjmtList.CurrentCellPosition = New CellPosition(i, "TbcDenpdateMonth")
                            End If
                            Exit For
                        End If
                    Next i
                Else
                    ' Clearing Selected first makes the following assignment a real change even if
                    ' the row was already selected, and _selectChanged is raised in between.
                    CType(rows(0), GrapeCity.Win.MultiRow.Section).Selected = False
                    _selectChanged = True
                    CType(rows(0), GrapeCity.Win.MultiRow.Section).Selected = True
                    Dim targetCellName As String
                    If _khnjhTbl.Ksnswkhasezm_flg = True Then
                        targetCellName = "TbcKrktMoney"
                    Else
                        targetCellName = "TbcDenpdateMonth"
                    End If

                    ' FirstDisplayedCellPosition scrolls the matched row into view before the
                    ' current cell is moved onto it.
                    Me.TblSkjmtList.FirstDisplayedCellPosition = New CellPosition(CType(rows(0), GrapeCity.Win.MultiRow.Section).Index, targetCellName)
                    Me.TblSkjmtList.CurrentCellPosition = New CellPosition(CType(rows(0), GrapeCity.Win.MultiRow.Section).Index, targetCellName)
                End If

            Else
                Me.BtnF2.Enabled = False                '2:科目繰越
                Me.BtnF10.Enabled = False               '10:次科目表
                Me.BtnF12.Enabled = False               '12:次移動
            End If


        Catch ex As Exception
            ' The exception is rethrown unchanged, so the Finally block only adds the METHOD_END
            ' log.
            Throw
        Finally
            '============================================================
            'LOGGER.METHOD_END
            '------------------------------------------------------------
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            '============================================================
        End Try
    End Sub
#End Region

#Region "FormLoad処理４（削除モード）"
    ''' <summary>
    ''' FormLoad処理４（削除モード）
    ''' </summary>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Protected Sub FormLoad4()
        '============================================================
        'LOGGER.METHOD_START
        '------------------------------------------------------------
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            '============================================================

            Me.TblSkjmtList.ReadOnly = False
            'コンボボックス表示
            Me.CmbModeHenshu.SelectedIndex = 2       '削除
            Me.CmbModeHenshu.Enabled = True
            'ボタン制御
            Me.BtnF1.Enabled = True                 '1:前科目表
            Me.BtnF2.Enabled = False                '2:科目繰越
            Me.BtnF6.Enabled = True                 '6:初期化
            Me.BtnF7.Enabled = False                '7:挿入
            Me.BtnF8.Enabled = False                '8:削除
            Me.BtnF9.Enabled = False                '9:伝票複数
            Me.BtnF10.Enabled = False               '10:次科目表
            Me.BtnF11.Enabled = True                '11:プリンタ設定
            Me.BtnF12.Enabled = False               '12:次移動
            Me.BtnEnter.Enabled = False
            ' In delete mode Enter is captioned 削除 and starts disabled; it is enabled only when a
            ' header row ends up selected.
            Me.BtnEnter.Caption = "削除"
            Me.BtnEsc.Enabled = True


            '明細（グリッド）項目制御
            '明細行制御

            Me.TblSkjmtList.ViewMode = ViewMode.Edit
            '新規行追加は不可
            Me.TblSkjmtList.AllowUserToAddRows = False
            '行削除は不可
            Me.TblSkjmtList.AllowUserToDeleteRows = False
            Dim denpRow As Row
            For Each denpRow In Me.TblSkjmtList.Rows
                ' Header rows are selectable but fully read-only, so in delete mode a slip can
                ' only be chosen, never edited.
                If CType(CType(denpRow, GrapeCity.Win.MultiRow.Section).Tag, Common.MultiRowTagInfoSwkRow).RowKbn = 1 Then
                    '対象行は読み取り専用に
                    CType(denpRow, GrapeCity.Win.MultiRow.Section).ReadOnly = True
                    '対象行へ移動可
                    CType(denpRow, GrapeCity.Win.MultiRow.Section).Selectable = True
                Else
                    CType(denpRow, GrapeCity.Win.MultiRow.Section).Selectable = False
                End If
            Next

            ' Unlike FormLoad3, this check uses the grid's RowCount rather than _skjmtList.Count.
            If Me.TblSkjmtList.RowCount > 0 Then
                _selectChanged = True
                RemoveHandler Me.TblSkjmtList.SelectionChanged, AddressOf TblSkjmtList_SelectionChanged
                AddHandler Me.TblSkjmtList.SelectionChanged, AddressOf TblSkjmtList_SelectionChanged

                Dim rows As New List(Of Row)
                If _preSelectDenpNo.Equals("") = False Then
                    rows = Me.TblSkjmtList.Rows.Where(Function(x)
                                                          Return CType(CType(x, GrapeCity.Win.MultiRow.Section).Tag, Common.MultiRowTagInfoSwk).DenpNo.Equals(_preSelectDenpNo)
                                                      End Function).ToList
                End If

                ' A matching preselected slip is scrolled into view, and the cursor is placed on
                ' its TbcDenpdateMonth cell regardless of Ksnswkhasezm_flg.
                If rows.Count > 0 Then
                    CType(rows(0), GrapeCity.Win.MultiRow.Section).Selected = False
                    _selectChanged = True
                    CType(rows(0), GrapeCity.Win.MultiRow.Section).Selected = True
                    Me.BtnEnter.Enabled = True
                    Me.TblSkjmtList.FirstDisplayedCellPosition = New CellPosition(CType(rows(0), GrapeCity.Win.MultiRow.Section).Index, "TbcDenpdateMonth")
                    Me.TblSkjmtList.CurrentCellPosition = New CellPosition(CType(rows(0), GrapeCity.Win.MultiRow.Section).Index, "TbcDenpdateMonth")
                Else
                    ' Without a match, the last header row is selected and Enter is enabled. If
                    ' the grid has rows but none is a header, nothing is selected and Enter stays
                    ' disabled.
                    For i As Integer = TblSkjmtList.RowCount - 1 To 0 Step -1
                        If CType(CType(TblSkjmtList.Rows(i), GrapeCity.Win.MultiRow.Section).Tag, Common.MultiRowTagInfoSwkRow).RowKbn = 1 Then   'ヘッダーの場合
                            _selectChanged = True
                            CType(TblSkjmtList.Rows(i), GrapeCity.Win.MultiRow.Section).Selected = True
                            Me.BtnEnter.Enabled = True
                            Me.TblSkjmtList.CurrentCellPosition = New CellPosition(i, "TbcDenpdateMonth")
                            Exit For
                        End If
                    Next i
                End If
            Else
                ' An empty grid also disables Enter, so a delete cannot be confirmed without a
                ' row.
                Me.BtnF2.Enabled = False                '2:科目繰越
                Me.BtnF10.Enabled = False               '10:次科目表
                Me.BtnF12.Enabled = False               '12:次移動
                Me.BtnEnter.Enabled = False
            End If

        Catch ex As Exception
            Throw
        Finally
            '============================================================
            'LOGGER.METHOD_END
            '------------------------------------------------------------
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            '============================================================
        End Try
    End Sub
#End Region

#Region " チェック処理(印刷処理 ページ数>0)"
    ''' <summary>
    ''' チェック処理(印刷処理 ページ数>0)
    ''' </summary>
    ''' <param name="pageCount">印刷件数</param>
    ''' <returns>正常時 True / エラー時 False</returns>
    ''' <remarks></remarks>
    Private Function CheckOnBtnPrintClick(ByVal pageCount As Integer) As Boolean
        ' Only a page count of exactly zero is rejected, by showing message AZM004E and returning
        ' False; any other value, negative included, returns True.
        If pageCount = 0 Then
            BRAMsgBox.Show(Me, "AZM004E")
            Return False
        End If
        Return True
    End Function
#End Region

#Region "縦罫明細印刷のヘッダ行(短縮科目場合あり)"
    ''' <summary>
    ''' 縦罫明細印刷のヘッダ行(短縮科目場合あり)
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    ''' <param name="item">印刷データ</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub PrintMeisaiBlank(ByRef item As PAB01Data)
        ' Every printable text field is cleared, so the row prints as blank; the callers rely on
        ' this to start from a clean row.
        item.DenpYear = ""
        item.DenpMonth = ""
        item.DenpDay = ""
        item.DnpyuNo = ""
        item.KnjouKmkCd = ""
        item.KnjouKmkHjoCd = ""
        item.KnjouKmkMi = ""
        item.KnjouHjoKmkMi = ""
        item.AitZikbn = ""
        item.AitZikbnMei = ""
        item.TkyuJoub = ""
        item.TkyuKb = ""
        item.KrktKngk = ""
        item.KrktZikbnMi = ""
        item.KsktKngk = ""
        item.KsktZikbnMi = ""
        item.SshkZndk = ""
        ' RowTag 6 marks the blank row; PrintMeisaiTitle overwrites it with 1 and
        ' PrintMeisaiHeader uses 2.
        item.RowTag = 6
    End Sub
#End Region

#Region "縦罫明細印刷の科目(短縮科目場合あり)"
    ''' <summary>
    ''' 縦罫明細印刷の科目(短縮科目場合あり)
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    ''' <param name="item">印刷データ</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub PrintMeisaiTitle(ByRef item As PAB01Data, ByVal title As T002_knjkmk)
        Dim labelName As String
        Dim labelCode As String

        ' The row is blanked first so that only TkyuJoub carries text on the account-title row.
        Call PrintMeisaiBlank(item)

        Dim labelHjoCode As String = ""
        labelCode = ""
        labelName = _nchjCmmn.GetKmkName(title, labelCode, labelHjoCode)
        ' The account name returned by _nchjCmmn.GetKmkName for the given T002_knjkmk is printed
        ' in the description column.
        item.TkyuJoub = labelName
        item.RowTag = 1         '科目
    End Sub
#End Region

#Region "縦罫明細印刷のヘッダー行"
    ''' <summary>
    ''' 縦罫明細印刷のヘッダー行
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    ''' <param name="item">印刷データ</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub PrintMeisaiHeader(ByRef item As PAB01Data)
        ' Every column receives its fixed caption, so this row serves as the column-heading line
        ' of the detail print.
        item.DenpYear = "年"
        item.DenpMonth = "月"
        item.DenpDay = "日"
        item.DnpyuNo = "伝票番号"
        item.KnjouKmkCd = "ｺｰﾄﾞ"
        item.KnjouKmkHjoCd = "ｺｰﾄﾞ"
        item.KnjouKmkMi = "科　　目"
        item.KnjouHjoKmkMi = "補助科目"
        item.AitZikbn = "税区分"
        item.AitZikbnMei = "税区分"
        item.TkyuJoub = "摘　　　要"
        item.TkyuKb = "摘　　　要"

        ' The two amount-column captions come from the _printKrktKngk and _printKsktKngk fields,
        ' so those fields must be set before this runs.
        item.KrktKngk = _printKrktKngk
        item.KrktZikbnMi = "税　区　分"

        item.KsktKngk = _printKsktKngk

        item.KsktZikbnMi = "税　区　分"
        item.SshkZndk = "差引残高"
        item.RowTag = 2         'ヘッダー行
    End Sub
#End Region

#Region "ヘッダー部の文字列をディッショナリに設定"
    ''' <summary>
    ''' ヘッダー部の文字列をディッショナリに設定
    ''' </summary>
    ''' <returns>Crstal Report へ渡す引数</returns>
    ''' <remarks></remarks>
    Private Function CreateHeaderData() As StringDictionary
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' The four print options are read from the BRASession attributes and converted with
            ' CType. A missing print-date string becomes empty through ConverNullToEmpty.
            Dim ifPrintDateFlg As Boolean = CType(BRASession.GetAttribute("NCJ.IF_PrintDateFlg"), Boolean)
            Dim ifPrintDateString As String = ConverNullToEmpty(BRASession.GetAttribute("NCJ.IF_PrintDateString"))
            Dim ifPrintJgynusiMeiFlg As Boolean = CType(BRASession.GetAttribute("NCJ.IF_PrintJgynusiMeiFlg"), Boolean)
            Dim ifPrintKainNoFlg As Boolean = CType(BRASession.GetAttribute("NCJ.IF_PrintKainNoFlg"), Boolean)

            ' Each of the seven keys (TxtPrintTitle, TxtPrintDate, TxtJgynusiMei, TxtJgyshoMei,
            ' TxtKainNo, StkTermFrom, StkTermTo) is added exactly once on every path, with
            ' String.Empty when its option is off. The report therefore always receives the same
            ' key set, and StringDictionary.Add never meets a duplicate.
            Dim aDic As New StringDictionary
            ''「帳票タイトル」
            aDic.Add("TxtPrintTitle", "《 " & _printTitle & " 》")
            ''「印刷日付」

            If ifPrintDateFlg Then
                ' With Ksnswkhasezm_flg set, the date string is wrapped in asterisks, for example
                ' "X" becomes "*X*"; otherwise it is passed through as is.
                If _khnjhTbl.Ksnswkhasezm_flg = True Then
                    aDic.Add("TxtPrintDate", "*" + ifPrintDateString + "*")
                Else
                    aDic.Add("TxtPrintDate", ifPrintDateString)
                End If
            Else
                aDic.Add("TxtPrintDate", String.Empty)
            End If

            ''「事業主名」
            If ifPrintJgynusiMeiFlg Then
                ' The business-owner name is printed only when the session flag asks for it, while
                ' the office name below is always included.
                aDic.Add("TxtJgynusiMei", _khnjhTbl.Jgynusi_mei)
            Else
                aDic.Add("TxtJgynusiMei", String.Empty)

            End If
            ''「事業所名」
            aDic.Add("TxtJgyshoMei", _khnjhTbl.Jgysho_mei)
            ''「改案番号」
            If ifPrintKainNoFlg Then
                ' Kain_no is cut to its first 8 characters. For example, a 10-character value
                ' keeps characters 1 to 8, and a value of 8 or fewer characters passes unchanged.
                If _khnjhTbl.Kain_no.Length > 8 Then
                    aDic.Add("TxtKainNo", _khnjhTbl.Kain_no.Substring(0, 8))
                Else
                    aDic.Add("TxtKainNo", _khnjhTbl.Kain_no)
                End If

            Else
                aDic.Add("TxtKainNo", String.Empty)
            End If
            ''集計期間（From）
            aDic.Add("StkTermFrom", NXDateFormat.Format("yyyy年M月d日", _stkkFrom, NXDateFormatAttribute.DEFAULT))
            ''集計期間（To）
            aDic.Add("StkTermTo", NXDateFormat.Format("yyyy年M月d日", _stkkTo, NXDateFormatAttribute.DEFAULT))
            ' The period From and To values were formatted as yyyy年M月d日 from _stkkFrom and _stkkTo
            ' before this return.
            Return aDic

        Catch ex As Exception
            Throw
        Finally
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function
#End Region

End Class
End Namespace
