' Handles a double-click on a journal-list row: when editing mode is selected and the first
' selected row has a non-empty LbcFkgKbn value, it confirms pending edits, turns every selected
' row into a T001_swk, and passes the list to a BA01Form detail dialog through BRASession. The
' first selected row's Fti_jh_kbn chooses which dialog variant opens. After the dialog closes, a
' true update flag in the session makes the handler save the display settings and rerun
' BB01Form_Load. The fields _gamenLoad, _hasCanceled, _hasError and _selectionChangeCommitted
' carry state between this handler and HenkoKakunin.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common

Imports Hitachi.Cocktail.NXpand.Exception
Imports Hitachi.Cocktail.NXpand.Logger
Imports Hitachi.Cocktail.BRCommon
Imports Hitachi.Cocktail.NXpand.Date
Imports Hitachi.Cocktail.NXpand.Message
Imports Hitachi.Cocktail.NXpand.NumberFormat
Imports GrapeCity.Win.MultiRow
Imports System.Text

Namespace Player
Partial Public Class BB01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

#Region "private変数"


    '※仮
    '※仮
    '※仮

#End Region

#Region "プロパティ"

#End Region

    Private Sub TblSwkList_CellMouseDoubleClick(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellMouseEventArgs) Handles TblSwkList.CellMouseDoubleClick
        Dim currentMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim tempDate As New Date()
        Dim swk As T001_swk
        Dim swkList As List(Of T001_swk)
        Dim year As String
        Dim month As String
        Dim day As String
        Dim dateBuilder As New StringBuilder
        Dim syousaiForm As BA01Form

        Try
            _logger.WriteInfoLog(currentMethod, "METHOD_START")

            ' Three early exits: a _lockMode of 0, no selected rows, or a click whose scope is not
            ' a row. Each exits through Finally, so the end log is still written.
            If _lockMode = 0 Then
                Return
            End If
            If TblSwkList.SelectedRows.Count = 0 Then
                Return
            End If
            If e.Scope <> CellScope.Row Then Return

            swkList = New List(Of T001_swk)()

            '該当セルの内容を編集中で且つ変更された場合、内容確認ダイアログを表示
            If (Not "".Equals(ConverNullToEmpty(TblSwkList.SelectedRows.item(0).Cells("LbcFkgKbn").EditedFormattedValue))) AndAlso CmbModeHenshu.SelectedIndex = 1 Then
                '※ロード完了フラグの初期化
                _gamenLoad = False
                ' _gamenLoad is cleared first, and HenkoKakunin reports its outcome only through
                ' _hasCanceled and _hasError. On cancel, both flags are reset and _gamenLoad stays
                ' False. On error, _gamenLoad is set back to True before leaving.
                HenkoKakunin()
                If _hasCanceled = True Then
                    _hasCanceled = False
                    _selectionChangeCommitted = False
                    Return
                Else
                    If _hasError = True Then
                        _gamenLoad = True
                        _selectionChangeCommitted = False
                        Return
                    End If
                End If
                _selectionChangeCommitted = False

                '選択行分ループを作成
                For k As Integer = 0 To TblSwkList.SelectedRows.Count - 1

                    ' Each selected row gets a new record, so no values carry over from the
                    ' previous row.
                    swk = New T001_swk
                    '起票日から戻さないとエラー
                    year = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows.item(k).Cells("TbcDenpdateYear").EditedFormattedValue))
                    '登録日月
                    month = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows.item(k).Cells("TbcDenpdateMonth").EditedFormattedValue))
                    day = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows.item(k).Cells("TbcDenpdateDay").EditedFormattedValue))
                    'DateTimeクラス.prase(年/月/日) parseでは全角入力にも対応
                    dateBuilder = New StringBuilder
                    ' The three date cells are joined with slashes. An empty or invalid part makes
                    ' DateTime.Parse throw, which ends the whole handler in the Catch block before
                    ' the dialog opens.
                    dateBuilder.Append(year)
                    dateBuilder.Append("/")
                    dateBuilder.Append(month)
                    dateBuilder.Append("/")
                    dateBuilder.Append(day)

                    tempDate = DateTime.Parse(dateBuilder.ToString)
                    swk.Denp_date = tempDate

                    swk.Dnpy_main_no = SakujoHosiKeigen(TblSwkList.SelectedRows.Item(k).Cells("TbcDenpNo").EditedFormattedValue)
                    swk.Krkt_kmk_cd = ConverNullToEmpty(TblSwkList.SelectedRows.Item(k).Cells("CmcKrktKmkCd").EditedFormattedValue)
                    swk.Krkt_hj_kmk_cd = ConverNullToEmpty(TblSwkList.SelectedRows.Item(k).Cells("TbcKrktHjKmkCd").Value)
                    ' An empty amount becomes 0. Otherwise commas are removed before converting,
                    ' so "1,234" becomes 1234.
                    If Not ConverNullToEmpty(TblSwkList.SelectedRows.Item(k).Cells("TbcKrktMoney").Value).Equals("") Then
                        swk.Krkt_kmk_kngk = CType(ConverNullToEmpty(TblSwkList.SelectedRows.Item(k).Cells("TbcKrktMoney").Value).Replace(",", ""), Decimal)
                    Else
                        swk.Krkt_kmk_kngk = 0
                    End If
                    swk.Kskt_kmk_cd = ConverNullToEmpty(TblSwkList.SelectedRows.Item(k).Cells("CmcKsktKmkCd").EditedFormattedValue)
                    swk.Kskt_hj_kmk_cd = ConverNullToEmpty(TblSwkList.SelectedRows.Item(k).Cells("TbcKsktHjKmkCd").Value)
                    If Not ConverNullToEmpty(TblSwkList.SelectedRows.Item(k).Cells("TbcKsktMoney").Value).Equals("") Then
                        swk.Kskt_kmk_kngk = CType(ConverNullToEmpty(TblSwkList.SelectedRows.Item(k).Cells("TbcKsktMoney").Value).Replace(",", ""), Decimal)
                    Else
                        swk.Kskt_kmk_kngk = 0
                    End If
                    swk.Tky_mei = ConverNullToEmpty(TblSwkList.SelectedRows.Item(k).Cells("TbcTkyMei").Value)
                    ' Fti_jh_kbn is read from the record kept in the row's Tag, not from a grid
                    ' cell.
                    swk.Fti_jh_kbn = CType(TblSwkList.SelectedRows.Item(k).Tag, MultiRowTagInfoSwk).Swk.Fti_jh_kbn

                    ' The tax category is set only when the display item is not empty; otherwise
                    ' the field keeps its default. CByte throws if IDNumber is above 255.
                    Dim debitZeikubunValue As DisplayItem(Of ZeikubunCode) = TryCast(TblSwkList.SelectedRows.Item(k).Cells("CmcKrktZeiKbn").Value, DisplayItem(Of ZeikubunCode))
                    If Not debitZeikubunValue.IsEmpty() Then
                        swk.Krkt_z_kbn = CByte(debitZeikubunValue.Value.IDNumber)
                    End If
                    Dim creditZeikubunValue As DisplayItem(Of ZeikubunCode) = TryCast(TblSwkList.SelectedRows.Item(k).Cells("CmcKsktZeiKbn").Value, DisplayItem(Of ZeikubunCode))
                    If Not creditZeikubunValue.IsEmpty() Then
                        swk.Kskt_z_kbn = CByte(creditZeikubunValue.Value.IDNumber)
                    End If

                    swkList.Add(swk)

                Next

                ' The update flag is reset to False before the dialog opens, so a True left by an
                ' earlier dialog cannot trigger the reload.
                BRASession.SetAttribute("NCJ.IF_BA01SwkList", swkList)
                BRASession.SetAttribute("NCJ.IF_BA01_KoshinFlg", False)
                ' Only the first selected row decides: values 1 or 2 open CreateFuridenFukugo, and
                ' any other value opens CreateKessanshiwakeFukugo.
                If (CType(TblSwkList.SelectedRows.Item(0).Tag, MultiRowTagInfoSwk).Swk.Fti_jh_kbn = 1 OrElse CType(TblSwkList.SelectedRows.Item(0).Tag, MultiRowTagInfoSwk).Swk.Fti_jh_kbn = 2) Then
                    syousaiForm = BA01Form.CreateFuridenFukugo(NCJConst.NCJBA01DisplayMode.Kizon, "BB01", _available税区分CodeCollection)
                Else
                    syousaiForm = BA01Form.CreateKessanshiwakeFukugo(NCJConst.NCJBA01DisplayMode.Kizon, "BB01", _available税区分CodeCollection)
                End If


                ' The dialog is modal, so the session flags below are read only after it closes.
                syousaiForm.ShowDialog()
                '更新処理が行われていたら
                If (BRASession.GetAttribute("NCJ.IF_BA01_KoshinFlg")) IsNot Nothing AndAlso DirectCast(BRASession.GetAttribute("NCJ.IF_BA01_KoshinFlg"), Boolean) = True Then

                    ' The first selected row's document number is kept before the grid is rebuilt.
                    ' GetSbrkmzmSwk runs only when NCJ.IF_SwkHenshumotoFlg is 0.
                    _preSelectDenpNo = TblSwkList.SelectedRows.Item(0).Cells("TbcDenpNo").EditedFormattedValue
                    '変換元伝票なら
                    If BRASession.GetAttribute("NCJ.IF_SwkHenshumotoFlg") IsNot Nothing AndAlso DirectCast(BRASession.GetAttribute("NCJ.IF_SwkHenshumotoFlg"), Integer) = 0 Then
                        '更新処理 実行
                        GetSbrkmzmSwk()

                    End If
                    ' The display mode and order are stored in the session before BB01Form_Load is
                    ' called directly with Nothing arguments to rebuild the screen.
                    BRASession.SetAttribute("NCJ.IF_ShokiHyoji", False)
                    BRASession.SetAttribute("NCJ.IF_GamenHyojiMode", CmbModeHenshu.SelectedIndex)
                    BRASession.SetAttribute("NCJ.IF_GamenHyojiJun", CmbHyojiJun.SelectedIndex)

                    BB01Form_Load(Nothing, Nothing)
                End If


                ' This is reached only on the path that went through the dialog.
                _gamenLoad = True
            End If

        Catch ex As Exception

            ' Every exception, including a failed date parse or amount conversion, is logged with
            ' code ZZM499E and then passed to BRAExceptionHandler.
            _logger.WriteErrorLog(currentMethod, ex, "ZZM499E")
            Call BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(currentMethod, "METHOD_END")

        End Try
    End Sub

End Class
End Namespace
