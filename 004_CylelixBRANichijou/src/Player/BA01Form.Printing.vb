' Builds and sends a LAB10 report from the BA01 screen when the print button is clicked. The
' handler commits the grid edit and stops on a cancel or error flag. It then filters the session's
' T001_swk rows, may narrow them to a single Dnpy_main_no group, and sorts them by Denp_date. The
' FF01 dialog stores printer and layout options in session keys, which are read back here to build
' detail rows, a totals row, header values and a page range for PrintCommon. The grid's GotFocus
' handler is detached for the whole run and reattached in Finally.
Imports System.Collections.Specialized
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Player
Imports Hitachi.Cocktail.NXpand.Util
Imports Hitachi.Cocktail.NXpand.Document.Statement

Namespace Player
Partial Public Class BA01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

    ''' <summary>
    ''' Running totals and per-row lookup lists are declared outside the loop. The totals only grow
    ''' when an amount is neither Nothing nor 0.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrint.Click
        Dim kariTotal As Decimal
        Dim kashiTotal As Decimal
        Dim _swk As T001_swk
        Dim _knjkmkLst As List(Of T002_knjkmk)
        Dim _knjkmkLst_2 As List(Of T002_knjkmk)
        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            'フォーカス制御
            RemoveHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus
            ' Ends the grid edit before CheckOnChanged reads the data, so a value still being
            ' typed is included.
            TblFrkeDnpyNyryList.EndEdit()

            CheckOnChanged()
            ' The cancel flag is cleared so the next click starts fresh; the error flag is left
            ' set. Both Returns still run Finally, so the focus handler is restored.
            If Me._hasCanceled Then
                Me._hasCanceled = False
                Return
            End If

            If Me._hasError Then
                Return
            End If

            Dim commonlayer As New Cylelix.BRA.Nichijou.Player.NichijouCommonPLayer()
            commonlayer.GetSwkLockKnjkmk(Me, "BA01")

            ' Both lists come from the session. swkList supplies the group keys used below; only
            ' its first element is read.
            Dim _swkTbl As List(Of T001_swk) = DirectCast(BRASession.GetAttribute("NCJ.IF_SwkTbl"), List(Of T001_swk))
            Dim swkList As List(Of T001_swk) = DirectCast(BRASession.GetAttribute("NCJ.IF_BA01SwkList"), List(Of T001_swk))
            _swkTbl = (From dr In _swkTbl
                  Where dr.Pcs_cls = CommonConst.PCS_CLS_CHU _
                    And dr.Pcs_flg = CommonConst.PCS_FLG_SAKUSEI _
                    And dr.Tantos_cd = _khnjh.Tantos_cd
                  Select dr).ToList()
            ' The session copy is overwritten with the Pcs_cls/Pcs_flg/Tantos_cd filter only. The
            ' voucher narrowing below changes just the local list.
            BRASession.SetAttribute("NCJ.IF_SwkTbl", _swkTbl)
            ' When neither _preBefore nor _preNext is set, only rows whose Dnpy_main_no and all
            ' three last_*_dnpy_sub_no values equal swkList(0)'s are kept.
            If (Not _preBefore AndAlso Not _preNext) Then    '前後ボタンーに遷移時
                _swkTbl = (From dr1 In _swkTbl _
                     Where dr1.Dnpy_main_no = swkList(0).Dnpy_main_no _
                                 AndAlso dr1.last_high_dnpy_sub_no = swkList(0).last_high_dnpy_sub_no _
                                 AndAlso dr1.last_med_dnpy_sub_no = swkList(0).last_med_dnpy_sub_no _
                                 AndAlso dr1.last_low_dnpy_sub_no = swkList(0).last_low_dnpy_sub_no).ToList
            End If
            ' The Denp_date ordering fixes row order on the report. It also decides which row of a
            ' voucher counts as first for FkguGyuTbn.
            _swkTbl = (From dr In _swkTbl
                  Order By dr.Denp_date
                  Select dr).ToList()

            Dim _knjkmkTbl As List(Of T002_knjkmk) = DirectCast(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))
            Dim DnpyNo As Integer = 0
            Dim maxPage As Integer = 0
            Dim pages As Integer = 0
            ' Page count is a ceiling division of rows by the per-page constant. With a per-page
            ' count of 10, 23 rows give 2 and a remainder, so 3 pages; 20 rows give exactly 2. It
            ' is 0 only for an empty list.
            maxPage = _swkTbl.Count
            If (maxPage Mod NCJConst.NCJ_LAB10_RECORD_COUNT_PER_PAGE) = 0 Then
                pages = maxPage \ NCJConst.NCJ_LAB10_RECORD_COUNT_PER_PAGE
            Else
                pages = maxPage \ NCJConst.NCJ_LAB10_RECORD_COUNT_PER_PAGE + 1
            End If
            If pages = 0 Then
                ' With no rows, a message is shown and the dialog never opens.
                BRAMsgBox.Show(Me, "AZM004E")
                Return
            End If
            ' Tells FF01 which screen opened it and clears any page count left from an earlier run
            ' before the modal dialog starts.
            BRASession.SetAttribute("NCJ.IF_FF01SenimotoGamen", "BA01")
            BRASession.SetAttribute("NCJ.IF_ReportPages", Nothing)
            Dim ff01Dialog As New FF01Form
            ff01Dialog.ShowDialog()
            ff01Dialog.Dispose()

            ' The dialog's close code picks the action. "4" prints, "3" previews, and any other
            ' value skips printing and goes straight to the session cleanup.
            Dim CloseKBN As String = ConverNullToEmpty(BRASession.GetAttribute("NCJ.IF_FF01_CloseKbn"))

            Dim Layer As New PrintCommon
            Layer.GamenId = "BA01"
            Dim Flayer As New Cylelix.BRA.Nichijou.Flayer.NichijouCommonFLayer
            If String.Equals(CloseKBN, "4") OrElse String.Equals(CloseKBN, "3") Then
                Dim PrintSettings As System.Drawing.Printing.PrinterSettings = DirectCast(BRASession.GetAttribute("NCJ.IF_Printer"), System.Drawing.Printing.PrinterSettings)
                ' An invalid printer shows a message and returns before any report data is built.
                If Not PrintSettings.IsValid Then
                    BRAMsgBox.Show(Me, "ZZM002E")
                    Return
                End If
                ' Default, Horizontal, Vertical and Simplex are left unchanged. Any other Duplex
                ' value is forced to Simplex before the settings reach PrintCommon.
                Select Case PrintSettings.Duplex
                    Case System.Drawing.Printing.Duplex.Default
                        'DO NOTHING
                    Case System.Drawing.Printing.Duplex.Horizontal, System.Drawing.Printing.Duplex.Vertical, System.Drawing.Printing.Duplex.Simplex
                        'DO NOTHING
                    Case Else
                        PrintSettings.Duplex = System.Drawing.Printing.Duplex.Simplex
                End Select
                Dim PageAll As String = ConverNullToEmpty(BRASession.GetAttribute("NCJ.IF_PrintHani"))
                Dim PageStart As Integer = CInt(BRASession.GetAttribute("NCJ.IF_PrintPageStart"))
                Dim PageEnd As Integer = CInt(BRASession.GetAttribute("NCJ.IF_PrintPageEnd"))
                Dim FlgPrintDate As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintDateFlg"))
                Dim PrintDateStr As String = ConverNullToEmpty(BRASession.GetAttribute("NCJ.IF_PrintDateString"))
                Dim FlgPrintJgynusiMei As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintJgynusiMeiFlg"))
                Dim FlgPrintKainNo As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintKainNoFlg"))
                Dim flgPrintKmkCd As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintKmkCdFlg"))
                Dim flgPageBreakTsukitani As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PageBreakTsukitaniFlg"))

                ' The code-print flag picks the report layout here. It also decides whether the
                ' code columns in each row are filled or left blank.
                If (flgPrintKmkCd) Then
                    Layer.ReportDoc = New LAB10Report()
                Else
                    Layer.ReportDoc = New LAB10Report_01()
                End If

                Dim PrintDataList As List(Of LAB10Data) = New List(Of LAB10Data)
                Dim intRowIndex As Integer
                intRowIndex = 0
                ' Each sorted journal row becomes one LAB10Data. intRowIndex is always 0, so every
                ' row is included.
                For i As Integer = intRowIndex To _swkTbl.Count - 1
                    Dim HDataEntity As New LAB10Data
                    _swk = _swkTbl(i)
                    _knjkmkLst = New List(Of T002_knjkmk)
                    _knjkmkLst_2 = New List(Of T002_knjkmk)

                    ' An account list is looked up only for a non-blank code. A blank code leaves
                    ' the list empty, so the name and tax columns for that side stay blank.
                    If Not "".Equals(NXStringUtil.Trim(_swk.Krkt_kmk_cd)) Then
                        _knjkmkLst = _knjkmkTbl.Where(Function(dr) dr.Kmk_cd = _swk.Krkt_kmk_cd).ToList()
                    End If
                    If Not "".Equals(NXStringUtil.Trim(_swk.Kskt_kmk_cd)) Then
                        _knjkmkLst_2 = _knjkmkTbl.Where(Function(dr) dr.Kmk_cd = _swk.Kskt_kmk_cd).ToList()
                    End If
                    'LAB10Dataに値を格納する。
                    HDataEntity.DenpYear = NXStringUtil.Trim(ConverNullToEmpty(_swk.Denp_date.Year.ToString().Substring(2, 2)))
                    HDataEntity.DenpMonth = NXStringUtil.Trim(ConverNullToEmpty(CStr(_swk.Denp_date.Month)))
                    HDataEntity.DenpDay = NXStringUtil.Trim(ConverNullToEmpty(CStr(_swk.Denp_date.Day)))
                    HDataEntity.DnpyuNo = "*" & NXStringUtil.Trim(ConverNullToEmpty(CStr(_swk.Dnpy_main_no))) '伝票管理番号の表示方法変更
                    ' Collects every row in the filtered table that shares this row's
                    ' Dnpy_main_no, whatever its date position.
                    Dim swkDnpyList As List(Of T001_swk) = (From m In _swkTbl
                                Where m.Dnpy_main_no = _swk.Dnpy_main_no
                                Order By m.last_high_dnpy_sub_no
                                Select m).ToList()


                    Dim keigen As String = ""
                    ' If any row of the voucher passes CheckUsedShohizei and has Check軽減 true on
                    ' either side's z_kbn, the mark "軽" is set. Every row of that voucher then
                    ' gets the same mark.
                    For Each swkRow As T001_swk In swkDnpyList
                        If Flayer.CheckUsedShohizei(_khnjh, swkRow) = True Then
                            If ZeikubunCode.Check軽減(swkRow.Krkt_z_kbn) OrElse ZeikubunCode.Check軽減(swkRow.Kskt_z_kbn) Then
                                keigen = "軽"
                            End If
                        End If
                    Next
                    HDataEntity.Keigen = keigen

                    ' Amounts that are Nothing or 0 print as blank and are left out of kariTotal.
                    ' Other amounts are formatted with the NXNumberFormat pattern and added.
                    If (_swk.Krkt_kmk_kngk Is Nothing OrElse _swk.Krkt_kmk_kngk = 0) Then
                        HDataEntity.KrktKmkKngk = ""
                    Else
                        HDataEntity.KrktKmkKngk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", _swk.Krkt_kmk_kngk)
                        kariTotal += _swk.Krkt_kmk_kngk
                    End If

                    HDataEntity.KrktZikbnMi = ""
                    ' The tax label appears only when Tndshhiz_flg is set and an account was
                    ' found. Tndshhiz_kbn must also be 1, or 2 with Knikz_flg true on the first
                    ' matching account. If no entry in _available税区分CodeCollection has that コード,
                    ' the label stays blank.
                    If _khnjh.Tndshhiz_flg = True AndAlso _knjkmkLst.Count > 0 AndAlso
                    (_khnjh.Tndshhiz_kbn = 1 OrElse (_khnjh.Tndshhiz_kbn = 2 AndAlso _knjkmkLst(0).Knikz_flg = True)) Then
                        Dim ZeiKbnK = _available税区分CodeCollection.Where(Function(z) z.コード = _swk.Krkt_z_kbn).FirstOrDefault()
                        If Not ZeiKbnK Is Nothing Then
                            HDataEntity.KrktZikbnMi = ZeiKbnK.DisplayFullName
                        End If
                    End If

                    If (flgPrintKmkCd) Then
                        HDataEntity.CodeIn = NXStringUtil.Trim(ConverNullToEmpty(_swk.Krkt_kmk_cd))
                    Else
                        HDataEntity.CodeIn = ""
                    End If

                    If (flgPrintKmkCd) Then
                        HDataEntity.KrktHjKmkCd = NXStringUtil.Trim(ConverNullToEmpty(_swk.Krkt_hj_kmk_cd))
                    Else
                        HDataEntity.KrktHjKmkCd = ""
                    End If

                    ' With no sub-account code, only the account name is shown. Otherwise the
                    ' account name comes from the first code match, and the sub-account name from
                    ' the first row matching both Kmk_cd and Hj_kmk_cd.
                    If _knjkmkLst.Count > 0 Then
                        If "".Equals(NXStringUtil.Trim(ConverNullToEmpty(_swk.Krkt_hj_kmk_cd))) Then
                            HDataEntity.KnjouKmkmiShu = NXStringUtil.Trim(ConverNullToEmpty(_knjkmkLst(0).Kmk_mei))
                            HDataEntity.HjoKmkMiShu = ""
                        Else
                            Dim _subKnkjkmkLst = (From dr1 In _knjkmkTbl
                                           Where dr1.Kmk_cd = _swk.Krkt_kmk_cd AndAlso dr1.Hj_kmk_cd = _swk.Krkt_hj_kmk_cd
                                           Select dr1).ToList()
                            HDataEntity.KnjouKmkmiShu = NXStringUtil.Trim(ConverNullToEmpty(_knjkmkLst(0).Kmk_mei))
                            HDataEntity.HjoKmkMiShu = NXStringUtil.Trim(ConverNullToEmpty(_subKnkjkmkLst(0).Kmk_mei))
                        End If
                    Else
                        HDataEntity.KnjouKmkmiShu = ""
                        HDataEntity.HjoKmkMiShu = ""
                    End If

                    HDataEntity.TkyMei = NXStringUtil.Trim(ConverNullToEmpty(_swk.Tky_mei))

                    If (flgPrintKmkCd) Then
                        HDataEntity.CodeOut = NXStringUtil.Trim(ConverNullToEmpty(_swk.Kskt_kmk_cd))
                    Else
                        HDataEntity.CodeOut = ""
                    End If

                    If (flgPrintKmkCd) Then
                        HDataEntity.KsktHjKmkCd = NXStringUtil.Trim(ConverNullToEmpty(_swk.Kskt_hj_kmk_cd))
                    Else
                        HDataEntity.KsktHjKmkCd = ""
                    End If

                    ' Same name rule as the Krkt side, using the Kskt codes and _knjkmkLst_2.
                    If _knjkmkLst_2.Count > 0 Then
                        If "".Equals(NXStringUtil.Trim(ConverNullToEmpty(_swk.Kskt_hj_kmk_cd))) Then
                            HDataEntity.KsktKnjKmkmSh = NXStringUtil.Trim(ConverNullToEmpty(_knjkmkLst_2(0).Kmk_mei))
                            HDataEntity.KsktHjKmkmSh = ""
                        Else
                            Dim _subKnkjkmkLst = (From dr1 In _knjkmkTbl
                                           Where dr1.Kmk_cd = _swk.Kskt_kmk_cd AndAlso dr1.Hj_kmk_cd = _swk.Kskt_hj_kmk_cd
                                           Select dr1).ToList()
                            HDataEntity.KsktKnjKmkmSh = NXStringUtil.Trim(ConverNullToEmpty(_knjkmkLst_2(0).Kmk_mei))
                            HDataEntity.KsktHjKmkmSh = NXStringUtil.Trim(ConverNullToEmpty(_subKnkjkmkLst(0).Kmk_mei))
                        End If
                    Else
                        HDataEntity.KsktKnjKmkmSh = ""
                        HDataEntity.KsktHjKmkmSh = ""
                    End If

                    ' The Kskt amount follows the Krkt rule: blank and not totalled when Nothing
                    ' or 0.
                    If (_swk.Kskt_kmk_kngk Is Nothing OrElse _swk.Kskt_kmk_kngk = 0) Then
                        HDataEntity.KsktKmkKngk = ""
                    Else
                        HDataEntity.KsktKmkKngk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", _swk.Kskt_kmk_kngk)
                        kashiTotal += _swk.Kskt_kmk_kngk
                    End If

                    HDataEntity.KsktZikbnMi = ""
                    ' Kskt tax label rule mirrors the Krkt side, using the first entry of
                    ' _knjkmkLst_2 for Knikz_flg.
                    If _khnjh.Tndshhiz_flg = True AndAlso _knjkmkLst_2.Count > 0 AndAlso
                    (_khnjh.Tndshhiz_kbn = 1 OrElse (_khnjh.Tndshhiz_kbn = 2 AndAlso _knjkmkLst_2(0).Knikz_flg = True)) Then
                        Dim ZeiKbnK = _available税区分CodeCollection.Where(Function(z) z.コード = _swk.Kskt_z_kbn).FirstOrDefault()
                        If Not ZeiKbnK Is Nothing Then
                            HDataEntity.KsktZikbnMi = ZeiKbnK.DisplayFullName
                        End If
                    End If


                    HDataEntity.ChuhyuKbn = 2

                    ' With monthly page breaks, RowTag holds the voucher month, so rows are
                    ' grouped by month value. Otherwise every row shares tag 0.
                    If (flgPageBreakTsukitani) Then
                        HDataEntity.RowTag = _swk.Denp_date.Month
                    Else
                        HDataEntity.RowTag = 0
                    End If

                    ' For Fti_jh_kbn 2 or 4, a row whose Dnpy_main_no differs from the last one
                    ' seen gets 2, and a repeat gets 3. Other rows get 1. With main numbers 5, 5,
                    ' 7 in that order the result is 2, 3, 2. A number that comes back after
                    ' another one gets 2 again.
                    If _swk.Fti_jh_kbn = 2 OrElse _swk.Fti_jh_kbn = 4 Then
                        If (_swk.Dnpy_main_no <> DnpyNo) Then
                            HDataEntity.FkguGyuTbn = 2
                            DnpyNo = _swk.Dnpy_main_no
                        Else
                            HDataEntity.FkguGyuTbn = 3
                        End If
                    Else
                        HDataEntity.FkguGyuTbn = 1
                    End If
                    PrintDataList.Add(HDataEntity)
                Next

                'Add 中表合計データ
                Dim TotalDataEntity As LAB10Data = New LAB10Data
                ' The totals row copies the last detail row's RowTag, so it stays with the final
                ' month group.
                If flgPageBreakTsukitani Then
                    TotalDataEntity.RowTag = PrintDataList(PrintDataList.Count - 1).RowTag
                Else
                    TotalDataEntity.RowTag = 0
                End If

                ' The voucher count is the number of distinct Dnpy_main_no values across all
                ' printed rows, not the row count.
                Dim DnpyuMisu As Integer = (From m In _swkTbl
                                            Select m.Dnpy_main_no).Distinct.ToList.Count()
                TotalDataEntity.DnpyuMisu = CStr(DnpyuMisu)
                TotalDataEntity.ChuhyuKbn = 2

                ' Totals reuse the detail amount pattern. Rows whose amount was blank added
                ' nothing.
                TotalDataEntity.KrktKngkGuki = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kariTotal)
                TotalDataEntity.KsktKngkGuki = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kashiTotal)
                PrintDataList.Add(TotalDataEntity)

                ' Every row whose 1-based position is a multiple of the per-page count is tagged
                ' 1, totals row included. With 10 per page, positions 10 and 20 are tagged.
                For idx As Integer = 0 To PrintDataList.Count - 1
                    If (idx + 1) Mod NCJConst.NCJ_LAB10_RECORD_COUNT_PER_PAGE = 0 Then
                        PrintDataList(idx).LastLowTag = 1
                    Else
                        PrintDataList(idx).LastLowTag = 0
                    End If
                Next

                Layer.MeisaiData = PrintDataList
                Dim headerDictionary As New StringDictionary
                ' When Ksnswkhasezm_flg is set, the print date is wrapped in asterisks. A cleared
                ' date flag prints an empty date.
                If FlgPrintDate Then
                    If (_khnjh.Ksnswkhasezm_flg = True) Then
                        headerDictionary.Add("TxtPrintDate", "*" & PrintDateStr & "*")
                    Else
                        headerDictionary.Add("TxtPrintDate", PrintDateStr)
                    End If
                Else
                    headerDictionary.Add("TxtPrintDate", String.Empty)
                End If

                If FlgPrintJgynusiMei Then
                    headerDictionary.Add("TxtJgynusiMei", _khnjh.Jgynusi_mei)
                Else
                    headerDictionary.Add("TxtJgynusiMei", String.Empty)
                End If

                headerDictionary.Add("TxtJgyshoMei", _khnjh.Jgysho_mei)

                If FlgPrintKainNo Then
                    ' The Kain_no value is cut to its first 8 characters; shorter values pass
                    ' through unchanged.
                    If _khnjh.Kain_no.Length > 8 Then
                        headerDictionary.Add("TxtKainNo", _khnjh.Kain_no.Substring(0, 8))
                    Else
                        headerDictionary.Add("TxtKainNo", _khnjh.Kain_no)
                    End If
                Else
                    headerDictionary.Add("TxtKainNo", String.Empty)
                End If

                Layer.HeaderData = headerDictionary
                Layer.Printer = PrintSettings
                ' A PrintHani value of "1" passes 0 for both page bounds instead of the range
                ' chosen in the dialog.
                If String.Equals(PageAll, "1") Then
                    Layer.StartPage = 0
                    Layer.EndPage = 0
                Else
                    Layer.StartPage = PageStart
                    Layer.EndPage = PageEnd
                End If
                If String.Equals(CloseKBN, "4") Then
                    Layer.Print()
                Else
                    Layer.Preview()
                End If
            End If
            ' Reached only when no earlier Return fired. It clears every key the dialog and this
            ' handler set, so the next run reads fresh values.
            BRASession.RemoveAttribute("NCJ.IF_FF01SenimotoGamen")
            BRASession.RemoveAttribute("NCJ.IF_ReportPages")
            BRASession.RemoveAttribute("NCJ.IF_FF01_CloseKbn")
            BRASession.RemoveAttribute("NCJ.IF_Printer")
            BRASession.RemoveAttribute("NCJ.IF_PrintHani")
            BRASession.RemoveAttribute("NCJ.IF_PrintPageStart")
            BRASession.RemoveAttribute("NCJ.IF_PrintPageEnd")
            BRASession.RemoveAttribute("NCJ.IF_PrintDateFlg")
            BRASession.RemoveAttribute("NCJ.IF_PrintDateString")
            BRASession.RemoveAttribute("NCJ.IF_PrintJgynusiMeiFlg")
            BRASession.RemoveAttribute("NCJ.IF_PrintKainNoFlg")
            BRASession.RemoveAttribute("NCJ.IF_PrintKmkCdFlg")
            BRASession.RemoveAttribute("NCJ.IF_PageBreakTsukitaniFlg")
        Catch ex As Exception
            ' Errors are logged under the method name and then passed to the shared exception
            ' handler. Finally still runs afterwards.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' Reopens grid editing whether printing succeeded, returned early or failed.
            TblFrkeDnpyNyryList.BeginEdit(True)

            'デリゲートの追加・削除の不具合対応
            RemoveHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus
            AddHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus

            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
End Class
End Namespace
