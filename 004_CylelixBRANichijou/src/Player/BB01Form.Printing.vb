' Builds the journal-entry list report when F1 is raised. The form's entry list is sorted, then a
' print-settings dialog (FF01Form) is shown, and its choices come back through BRASession keys. On
' print or preview, each entry becomes one LAB10Data row with its date, voucher number,
' reduced-rate mark, debit and credit names, amounts and tax-class labels. Blank filler rows are
' added so a new month can start a new page, and a closing totals row follows. The rows, header
' values and printer settings go to PrintCommon, and on the normal path the dialog's session keys
' are removed. The outer Finally restores the form on every exit.
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Dao
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Dao
Imports Cylelix.BRA.Nichijou.Flayer
Imports System.Drawing.Printing
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player
Partial Public Class BB01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

#Region "印刷"

    ''' <summary>
    ''' Runs in a fixed order: change check, sorting, the settings dialog, then row building and
    ''' output. Each early Return still passes through the outer Finally, so closeLoadingScreen and
    ''' Me.Enabled = True run even when the loading screen was never shown.
    ''' </summary>
    Private Sub BB01Form_ClickBtnF1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ClickBtnF1

        ' Running debit (kari) and credit (kashi) sums over all entry rows. Only non-null,
        ' non-zero amounts are added, and both sums end up in the closing totals row.
        Dim kariTotal As Decimal = 0
        Dim kashiTotal As Decimal = 0

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '処理日付の取得
        Dim denDate As Date = New Date

        ' Used only for CheckUsedShohizei when deciding whether a voucher carries the reduced-rate
        ' mark.
        Dim commonLayer As New NichijouCommonFLayer

        Try  'Visual Studioの不具合(if文・Case文の変数作成等がFinallyから認識されない)を回避するために追加

            Try
                '開始ログを出力
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                Me.BtnF1.Focus()

                'function
                _gamenLoad = True

                ' A No answer reloads the screen through BB01Form_Load before printing continues.
                ' The _hasCanceled and _hasError flags tested next are read after this call.
                If HenkoKakunin() = Windows.Forms.DialogResult.No Then
                    BB01Form_Load(Nothing, Nothing)
                End If

                ' Cancel clears its own flag, while an error leaves _hasError set. Both paths
                ' clear _selectionChangeCommitted and stop before any dialog is shown.
                If _hasCanceled Then
                    _hasCanceled = False
                    _selectionChangeCommitted = False
                    Return
                ElseIf _hasError Then
                    _selectionChangeCommitted = False
                    Return
                End If

                _selectionChangeCommitted = False

                Dim maxNo As Integer = 0

                ' Index 0 of CmbHyojiJun sorts by voucher date only. Any other index sorts by main
                ' voucher number, then row number, so all rows of one voucher sit together.
                ' OrderBy builds a new list, and the rest of the handler works on that copy while
                ' _swkList keeps its order.
                Dim swkList As List(Of T001_swk)

                '表示順（1.伝票日付順、2.伝票入力番号順、3.行番号順）
                If Me.CmbHyojiJun.SelectedIndex = 0 Then
                    '伝票日付順
                    swkList = _swkList.OrderBy(Function(s As T001_swk) s.Denp_date).ToList
                Else
                    '伝票入力番号順
                    swkList = _swkList.OrderBy(Function(s As T001_swk) s.Dnpy_main_no).ThenBy(Function(s As T001_swk) s.Gyo_no).ToList
                End If

                ' Set before FF01Form is shown and removed with the other NCJ.IF_ keys after
                ' output.
                BRASession.SetAttribute("NCJ.IF_FF01SenimotoGamen", "BB01")

                ' Pages are rounded up: with a per-page count of 24, 50 rows give 50 \ 24 = 2 with
                ' a remainder of 2, so 3 pages. The result is only tested for zero, which happens
                ' exactly when the sorted list is empty. That test also keeps the later
                ' swkList(swkList.Count - 1) lookup in range.
                Dim swkListCount As Integer = swkList.Count
                Dim maxPageNumber As Integer
                If swkListCount Mod NCJConst.NCJ_LAB10_RECORD_COUNT_PER_PAGE = 0 Then
                    maxPageNumber = swkListCount \ NCJConst.NCJ_LAB10_RECORD_COUNT_PER_PAGE
                Else
                    maxPageNumber = swkListCount \ NCJConst.NCJ_LAB10_RECORD_COUNT_PER_PAGE + 1
                End If

                'データ取得
                'V11.00 チェック追加
                '但し、0件はエラーにする(軽減仕訳集計表だけは抽出条件がちがうので)
                If maxPageNumber = 0 Then
                    BRAMsgBox.Show(Me, "AZM004E")
                    Return
                End If
                ' Cleared before each dialog opening, so no value from an earlier F1 press remains
                ' under this key.
                BRASession.SetAttribute("NCJ.IF_ReportPages", Nothing)

                ' Modal: execution waits here until FF01Form closes, and its choices are read only
                ' through the BRASession keys below.
                Dim ff01Form As New FF01Form
                ff01Form.ShowDialog()
                ff01Form.Dispose()

                'V2.0.2 add:ローディング画面を表示する為Flush
                Application.DoEvents()

                ' DoEvents above lets pending painting run before the loading screen appears. The
                ' form stays disabled until the outer Finally.
                showLoadingScreen("")
                Me.Enabled = False

                ' CloseKbn "4" prints and "3" previews. Any other value, including an empty
                ' result, skips straight to the session cleanup.
                Dim closeKbn As String = ConverNullToEmpty(BRASession.GetAttribute("NCJ.IF_FF01_CloseKbn"))

                Dim printCommon As New PrintCommon
                printCommon.GamenId = "BB01"

                If (closeKbn.Equals("4")) OrElse (closeKbn.Equals("3")) Then
                    'プレビューか印刷ボタンが押された場合

                    'プリンタ設定値取得
                    Dim printersetting As PrinterSettings = BRASession.GetAttribute("NCJ.IF_Printer")

                    '仕訳伝票一覧情報が印刷できる情報をもっているか判定する
                    If printersetting.IsValid = False Then
                        BRAMsgBox.Show(Me, "ZZM002E")
                        Return
                    End If

                    ' Only the four Duplex members listed are kept. Any other stored value is
                    ' replaced with Simplex before the settings are handed to PrintCommon.
                    Dim iDuplex As Integer = printersetting.Duplex
                    Select Case iDuplex
                        Case Duplex.Default        '片面印刷
                            'NOP
                        Case Duplex.Simplex        '単面印刷
                            'NOP
                        Case Duplex.Horizontal     '両面印刷（横）
                            'NOP
                        Case Duplex.Vertical       '両面印刷（縦）
                            'NOP
                        Case Else
                            printersetting.Duplex = Duplex.Simplex
                    End Select

                    Dim printhani As String = ConverNullToEmpty(BRASession.GetAttribute("NCJ.IF_PrintHani"))
                    ' These session values are Objects converted implicitly. A key that was never
                    ' set yields Nothing, which converts to 0 for the page numbers and False for
                    ' the flags.
                    Dim pagestart As Integer = BRASession.GetAttribute("NCJ.IF_PrintPageStart")
                    Dim pageend As Integer = BRASession.GetAttribute("NCJ.IF_PrintPageEnd")
                    Dim dateflg As Boolean = BRASession.GetAttribute("NCJ.IF_PrintDateFlg")
                    Dim datestring As String = ConverNullToEmpty(BRASession.GetAttribute("NCJ.IF_PrintDateString"))
                    Dim jgynusimeiflg As Boolean = BRASession.GetAttribute("NCJ.IF_PrintJgynusiMeiFlg")
                    Dim kainnoflg As Boolean = BRASession.GetAttribute("NCJ.IF_PrintKainNoFlg")
                    Dim kmkcdflg As Boolean = BRASession.GetAttribute("NCJ.IF_PrintKmkCdFlg")
                    Dim bPageBreakTsukitani As Boolean = BRASession.GetAttribute("NCJ.IF_PageBreakTsukitaniFlg")

                    ' kmkcdflg picks the report layout. It also decides, row by row below, whether
                    ' the account and sub-account code columns are filled or left blank.
                    If kmkcdflg Then
                        printCommon.ReportDoc = New LAB10Report
                    Else
                        printCommon.ReportDoc = New LAB10Report_01
                    End If


                    'データセットを作成
                    Dim printDataList As New List(Of LAB10Data)

                    '最終ページが24行目までいかない場合、空いたところを空で埋める
                    Dim lastMonth As Integer = swkList(swkList.Count - 1).Denp_Date.Month

                    ' With monthly page breaks in input-number order, rows are re-sorted by year, month,
                    ' day, main number, Fti_jh_kbn and row number so each month's rows are
                    ' contiguous. This must happen before the padding loop, which detects a month
                    ' change only between adjacent rows.
                    If bPageBreakTsukitani = True AndAlso Not CmbHyojiJun.SelectedIndex = 0 Then


                        swkList = swkList.OrderBy(Function(s As T001_swk) s.Denp_Date.Year).ThenBy(Function(s As T001_swk) s.Denp_Date.Month
                                                ).ThenBy(Function(s As T001_swk) s.Denp_Date.Day
                                                ).ThenBy(Function(s As T001_swk) s.Dnpy_main_no
                                                ).ThenBy(Function(s As T001_swk) s.Fti_jh_kbn
                                                ).ThenBy(Function(s As T001_swk) s.Gyo_no).ToList

                    End If

                    ' Each pass may first append filler rows for a month change. It then appends
                    ' exactly one LAB10Data row for swkList(j), so printDataList.Count equals the
                    ' rows already laid out on pages.
                    For j As Integer = 0 To swkList.Count - 1

                        If bPageBreakTsukitani = True AndAlso printDataList.Count > 0 Then
                            ' With monthly breaks on, the last added row's RowTag holds its month,
                            ' so comparing it with the current entry's month detects a month
                            ' change. If the list already ends on a page boundary, nothing is
                            ' padded.
                            If swkList(j).Denp_Date.Month <> printDataList(printDataList.Count - 1).RowTag Then
                                If printDataList.Count Mod NCJConst.NCJ_LAB10_RECORD_COUNT_PER_PAGE = 0 Then

                                Else
                                    ' Fills the rest of the page: the loop adds 23 minus the
                                    ' remainder rows, and the row after it adds one more. E.g. 30
                                    ' rows at 24 per page leave remainder 6, so i runs 6 to 22 (17
                                    ' rows), plus one row, reaching 48. Filler rows keep the
                                    ' previous month's RowTag.
                                    For i As Integer = printDataList.Count Mod NCJConst.NCJ_LAB10_RECORD_COUNT_PER_PAGE To 22
                                        Dim bufDenpyodata As New LAB10Data
                                        bufDenpyodata.ChuhyuKbn = 1
                                        bufDenpyodata.DnpyuNo = ""
                                        bufDenpyodata.RowTag = printDataList(printDataList.Count - 1).RowTag
                                        bufDenpyodata.YearCheckTag = 1
                                        printDataList.Add(bufDenpyodata)
                                    Next
                                    ' The final filler row carries YearCheckTag 2 instead of the 1
                                    ' given to the other filler rows.
                                    Dim bufDenpyodata1 As New LAB10Data

                                    bufDenpyodata1.ChuhyuKbn = 1
                                    bufDenpyodata1.DnpyuNo = ""
                                    bufDenpyodata1.RowTag = printDataList(printDataList.Count - 1).RowTag
                                    bufDenpyodata1.YearCheckTag = 2
                                    printDataList.Add(bufDenpyodata1)
                                End If
                            End If

                        End If

                        Dim bufDenpyodata2 As New LAB10Data

                        Dim bufSWKtbl As T001_swk

                        bufSWKtbl = swkList(j)

                        ' Account masters matching the debit account code and sub-account code. A
                        ' blank code gives an empty list, which later leaves the debit names and
                        ' debit tax-class column blank.
                        Dim kariKmkCdList As List(Of T002_knjkmk)
                        If Not "".Equals(NXStringUtil.Trim(ConverNullToEmpty(bufSWKtbl.Krkt_kmk_cd))) Then
                            kariKmkCdList = _knjkmkList.Where(Function(kmk As T002_knjkmk) kmk.Knj_kmk_cd = bufSWKtbl.Krkt_kmk_cd AndAlso kmk.Hj_kmk_cd = bufSWKtbl.Krkt_hj_kmk_cd).ToList()
                        Else
                            kariKmkCdList = New List(Of T002_knjkmk)
                        End If

                        Dim kashiKmkCdList As List(Of T002_knjkmk)
                        If Not "".Equals(NXStringUtil.Trim(ConverNullToEmpty(bufSWKtbl.Kskt_kmk_cd))) Then
                            kashiKmkCdList = _knjkmkList.Where(Function(kmk As T002_knjkmk) kmk.Knj_kmk_cd = bufSWKtbl.Kskt_kmk_cd AndAlso kmk.Hj_kmk_cd = bufSWKtbl.Kskt_hj_kmk_cd).ToList()
                        Else
                            kashiKmkCdList = New List(Of T002_knjkmk)
                        End If

                        ' The year prints as its last two digits, e.g. 2024 gives "24".
                        ' Substring(2, 2) needs at least a four-digit year string.
                        bufDenpyodata2.DenpYear = NXStringUtil.Trim(ConverNullToEmpty(bufSWKtbl.Denp_date.Year.ToString.Substring(2, 2)))
                        bufDenpyodata2.DenpMonth = NXStringUtil.Trim(ConverNullToEmpty(CStr(bufSWKtbl.Denp_date.Month)))


                        ' RowTag is the month only when monthly breaks are on; otherwise it is 0
                        ' on every row, the totals row included.
                        If bPageBreakTsukitani Then
                            bufDenpyodata2.RowTag = bufSWKtbl.Denp_date.Month
                        Else
                            bufDenpyodata2.RowTag = 0
                        End If
                        bufDenpyodata2.DenpDay = NXStringUtil.Trim(ConverNullToEmpty(CStr(bufSWKtbl.Denp_date.Day)))


                        ' Entries with Fti_jh_kbn 3 or 4 get a leading asterisk on their voucher
                        ' number.
                        If bufSWKtbl.Fti_jh_kbn = 3 OrElse bufSWKtbl.Fti_jh_kbn = 4 Then
                            bufDenpyodata2.DnpyuNo = "*" & NXStringUtil.Trim(ConverNullToEmpty(CStr(bufSWKtbl.Dnpy_main_no)))
                        Else
                            bufDenpyodata2.DnpyuNo = NXStringUtil.Trim(ConverNullToEmpty(CStr(bufSWKtbl.Dnpy_main_no)))
                        End If

                        ' Takes every row with the same main voucher number from the whole sorted
                        ' list, not only adjacent rows, so all rows of one voucher get the same
                        ' reduced-rate mark.
                        Dim bufSwklist1 As List(Of T001_swk) = (From s In swkList
                                              Where s.Dnpy_main_no = bufSWKtbl.Dnpy_main_no
                                              Order By s.Gyo_no Ascending).ToList

                        ' Set to "軽" as soon as any row of the voucher passes CheckUsedShohizei
                        ' and has a reduced-rate tax class on either side; otherwise the column
                        ' stays empty.
                        Dim keigen As String = ""

                        For Each bufDenpyo As T001_swk In bufSwklist1
                            If commonLayer.CheckUsedShohizei(_khnjhTbl, bufDenpyo) = True Then
                                If ZeikubunCode.Check軽減(bufDenpyo.Krkt_z_kbn) OrElse ZeikubunCode.Check軽減(bufDenpyo.Kskt_z_kbn) Then
                                    keigen = "軽"
                                    Exit For
                                End If
                            End If
                        Next

                        bufDenpyodata2.Keigen = keigen

                        ' Nothing and zero both print as blank. Only other debit amounts are
                        ' formatted and added to kariTotal.
                        If bufSWKtbl.Krkt_kmk_kngk IsNot Nothing Then
                            If bufSWKtbl.Krkt_kmk_kngk = 0 Then
                                bufDenpyodata2.KrktKmkKngk = ""
                            Else
                                bufDenpyodata2.KrktKmkKngk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", bufSWKtbl.Krkt_kmk_kngk)
                                kariTotal += bufSWKtbl.Krkt_kmk_kngk
                            End If
                        Else
                            bufDenpyodata2.KrktKmkKngk = ""
                        End If

                        Dim ZeikubunFlgKari As Boolean
                        Dim ZeiritsuKari As Integer

                        ' The tax setting used for both sides depends on the entry date. Dates up
                        ' to and including _khnjhTbl.Kaikkknend_date take the Tndshhiz pair, and
                        ' later dates take the Jndshhiz pair.
                        If bufSWKtbl.Denp_date <= _khnjhTbl.Kaikkknend_date Then
                            ZeikubunFlgKari = _khnjhTbl.Tndshhiz_flg
                            ZeiritsuKari = _khnjhTbl.Tndshhiz_kbn
                        ElseIf bufSWKtbl.Denp_date > _khnjhTbl.Kaikkknend_date Then
                            ZeikubunFlgKari = _khnjhTbl.Jndshhiz_flg
                            ZeiritsuKari = _khnjhTbl.Jndshhiz_kbn
                        End If

                        bufDenpyodata2.KrktZikbnMi = ""
                        ' A debit tax-class label needs all of: that setting on, the account
                        ' found, and a rate value of 1, or 2 with the account's Knikz_flg set. A
                        ' tax class missing from _available税区分CodeCollection leaves the label
                        ' blank.
                        If ZeikubunFlgKari AndAlso kariKmkCdList.Count > 0 Then
                            If ZeiritsuKari = 1 OrElse (ZeiritsuKari = 2 AndAlso kariKmkCdList(0).Knikz_flg = True) Then
                                Dim kariZeikubunCode As ZeikubunCode = (From z In _available税区分CodeCollection
                                      Where z.ZeiKubun = bufSWKtbl.Krkt_z_kbn).FirstOrDefault

                                If kariZeikubunCode IsNot Nothing Then
                                    bufDenpyodata2.KrktZikbnMi = kariZeikubunCode.DisplayFullName
                                End If
                            End If
                        End If

                        If kmkcdflg Then bufDenpyodata2.CodeIn = NXStringUtil.Trim(ConverNullToEmpty(bufSWKtbl.Krkt_kmk_cd)) Else bufDenpyodata2.CodeIn = ""
                        If kmkcdflg Then bufDenpyodata2.KrktHjKmkCd = NXStringUtil.Trim(ConverNullToEmpty(bufSWKtbl.Krkt_hj_kmk_cd)) Else bufDenpyodata2.KrktHjKmkCd = ""
                        ' Without a sub-account code, the matched master gives the account name.
                        ' With one, the matched row is the sub-account, so the account name comes
                        ' from the row with the same account code and a sub-account code equal to
                        ' NCJ_EMPTY_KMK_CD. That lookup reads the first element directly, so it
                        ' relies on such a row existing.
                        If kariKmkCdList.Count > 0 Then

                            If "".Equals(NXStringUtil.Trim(ConverNullToEmpty(bufSWKtbl.Krkt_hj_kmk_cd))) Then
                                bufDenpyodata2.KnjouKmkmiShu = NXStringUtil.Trim(ConverNullToEmpty(kariKmkCdList(0).Kmk_mei))
                                bufDenpyodata2.HjoKmkMiShu = ""
                            Else
                                Dim thisKariKnjkmkList As List(Of T002_knjkmk) = (From hKmk In _knjkmkList
                                                       Where hKmk.Knj_kmk_cd = bufSWKtbl.Krkt_kmk_cd
                                                       Where hKmk.Hj_kmk_cd = NCJConst.NCJ_EMPTY_KMK_CD
                                                       Select hKmk).ToList()
                                bufDenpyodata2.KnjouKmkmiShu = NXStringUtil.Trim(ConverNullToEmpty(thisKariKnjkmkList(0).Kmk_mei))
                                bufDenpyodata2.HjoKmkMiShu = NXStringUtil.Trim(ConverNullToEmpty(kariKmkCdList(0).Kmk_mei))
                            End If


                        Else
                            bufDenpyodata2.KnjouKmkmiShu = ""
                            bufDenpyodata2.HjoKmkMiShu = ""
                        End If
                        bufDenpyodata2.TkyMei = NXStringUtil.Trim(ConverNullToEmpty(bufSWKtbl.Tky_mei)) '摘要

                        If kmkcdflg Then bufDenpyodata2.CodeOut = NXStringUtil.Trim(ConverNullToEmpty(bufSWKtbl.Kskt_kmk_cd)) Else bufDenpyodata2.CodeOut = ""
                        If kmkcdflg Then bufDenpyodata2.KsktHjKmkCd = NXStringUtil.Trim(ConverNullToEmpty(bufSWKtbl.Kskt_hj_kmk_cd)) Else bufDenpyodata2.KsktHjKmkCd = ""

                        ' Same rule as the debit side, applied to the credit account and
                        ' sub-account names.
                        If kashiKmkCdList.Count > 0 Then

                            If "".Equals(NXStringUtil.Trim(ConverNullToEmpty(bufSWKtbl.Kskt_hj_kmk_cd))) Then
                                bufDenpyodata2.KsktKnjKmkmSh = NXStringUtil.Trim(ConverNullToEmpty(kashiKmkCdList(0).Kmk_mei))
                                bufDenpyodata2.KsktHjKmkmSh = ""
                            Else
                                Dim thisKashiKnjkmkList As List(Of T002_knjkmk) = (From hKmk In _knjkmkList
                                 Where hKmk.Knj_kmk_cd = bufSWKtbl.Kskt_kmk_cd
                                 Where hKmk.Hj_kmk_cd = NCJConst.NCJ_EMPTY_KMK_CD
                                 Select hKmk).ToList()
                                bufDenpyodata2.KsktKnjKmkmSh = NXStringUtil.Trim(ConverNullToEmpty(thisKashiKnjkmkList(0).Kmk_mei))
                                bufDenpyodata2.KsktHjKmkmSh = NXStringUtil.Trim(ConverNullToEmpty(kashiKmkCdList(0).Kmk_mei))
                            End If


                        Else
                            bufDenpyodata2.KsktKnjKmkmSh = ""
                            bufDenpyodata2.KsktHjKmkmSh = ""
                        End If

                        ' Credit amounts follow the debit rule: blank for Nothing or zero,
                        ' otherwise formatted and added to kashiTotal.
                        If bufSWKtbl.Kskt_kmk_kngk IsNot Nothing Then
                            If bufSWKtbl.Kskt_kmk_kngk = 0 Then
                                bufDenpyodata2.KsktKmkKngk = ""
                            Else
                                bufDenpyodata2.KsktKmkKngk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", bufSWKtbl.Kskt_kmk_kngk)
                                kashiTotal += bufSWKtbl.Kskt_kmk_kngk
                            End If
                        Else
                            bufDenpyodata2.KsktKmkKngk = ""
                        End If

                        bufDenpyodata2.KsktZikbnMi = ""
                        ' The credit label reuses ZeikubunFlgKari and ZeiritsuKari, since both
                        ' come from the entry date, not from the side. The account test uses the
                        ' credit account's own Knikz_flg.
                        If ZeikubunFlgKari AndAlso kashiKmkCdList.Count > 0 Then
                            If ZeiritsuKari = 1 OrElse (ZeiritsuKari = 2 AndAlso kashiKmkCdList(0).Knikz_flg = True) Then
                                Dim kashiZeikubunCode As ZeikubunCode = (From z In _available税区分CodeCollection
                                      Where z.ZeiKubun = bufSWKtbl.Kskt_z_kbn).FirstOrDefault

                                If kashiZeikubunCode IsNot Nothing Then
                                    bufDenpyodata2.KsktZikbnMi = kashiZeikubunCode.DisplayFullName
                                End If
                            End If
                        End If

                        bufDenpyodata2.ChuhyuKbn = 1

                        ' For Fti_jh_kbn 2 or 4, a row whose main number differs from maxNo gets 2
                        ' and records that number in maxNo; the following rows with the same
                        ' number get 3. maxNo starts at 0 and changes only on such rows. All other
                        ' entries get 1.
                        If bufSWKtbl.Fti_jh_kbn = 2 OrElse _
                            bufSWKtbl.Fti_jh_kbn = 4 Then
                            If bufSWKtbl.Dnpy_main_no <> maxNo Then
                                bufDenpyodata2.FkguGyuTbn = 2
                                maxNo = bufSWKtbl.Dnpy_main_no
                            Else
                                bufDenpyodata2.FkguGyuTbn = 3
                            End If
                        Else
                            bufDenpyodata2.FkguGyuTbn = 1
                        End If
                        printDataList.Add(bufDenpyodata2)
                    Next
                    ' Closing totals row after all entries. It takes the last row's RowTag when
                    ' monthly breaks are on.
                    Dim bufDenpyodata3 As New LAB10Data
                    If bPageBreakTsukitani Then
                        bufDenpyodata3.RowTag = printDataList(printDataList.Count - 1).RowTag
                    Else
                        bufDenpyodata3.RowTag = 0
                    End If

                    ' The voucher count is the number of distinct Denp_No values in the sorted
                    ' list, not the number of rows.
                    bufDenpyodata3.DnpyuMisu = CStr((From table In swkList Select table.Denp_No Distinct).ToList().Count)
                    bufDenpyodata3.ChuhyuKbn = 1
                    bufDenpyodata3.KrktKngkGuki = _
                        NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kariTotal)
                    bufDenpyodata3.KsktKngkGuki = _
                        NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kashiTotal)
                    printDataList.Add(bufDenpyodata3)
                    '最終の行を判定
                    For i As Integer = 0 To printDataList.Count - 1
                        ' Every row whose 1-based position is a multiple of the per-page count is
                        ' flagged as the last row of its page, filler and totals rows included.
                        ' E.g. at 24 per page, indexes 23 and 47 get 1.
                        If (i + 1) Mod NCJConst.NCJ_LAB10_RECORD_COUNT_PER_PAGE = 0 Then
                            printDataList(i).LastLowTag = 1
                        Else
                            printDataList(i).LastLowTag = 0
                        End If
                    Next


                    printCommon.MeisaiData = printDataList

                    'ヘッダー作成
                    Dim headerData As New Collections.Specialized.StringDictionary

                    ' The print date is wrapped in asterisks when _khnjhTbl.Ksnswkhasezm_flg is
                    ' set, and left empty when the date option is off.
                    If dateflg Then
                        If _khnjhTbl.Ksnswkhasezm_flg = True Then
                            headerData.Add("TxtPrintDate", "*" & datestring & "*")
                        Else
                            headerData.Add("TxtPrintDate", datestring)
                        End If
                    Else
                        headerData.Add("TxtPrintDate", String.Empty)
                    End If

                    If jgynusimeiflg Then
                        headerData.Add("TxtJgynusiMei", _khnjhTbl.Jgynusi_mei)
                    Else
                        headerData.Add("TxtJgynusiMei", String.Empty)
                    End If

                    headerData.Add("TxtJgyshoMei", _khnjhTbl.Jgysho_mei)

                    If kainnoflg Then
                        ' The member number is cut to its first eight characters.
                        If _khnjhTbl.Kain_no.Length > 8 Then
                            headerData.Add("TxtKainNo", _khnjhTbl.Kain_no.Substring(0, 8))
                        Else
                            headerData.Add("TxtKainNo", _khnjhTbl.Kain_no)
                        End If
                    Else
                        headerData.Add("TxtKainNo", String.Empty)
                    End If

                    ' The period printed comes from _stkkFrom and _stkkTo, not from the dates of
                    ' the listed entries.
                    headerData.Add("StkTermFrom", NXDateFormat.Format("yyyy年M月d日", _stkkFrom, NXDateFormatAttribute.DEFAULT))
                    headerData.Add("StkTermTo", NXDateFormat.Format("yyyy年M月d日", _stkkTo, NXDateFormatAttribute.DEFAULT))
                    printCommon.HeaderData = headerData

                    '仕訳伝票一覧情報帳票クラスに設定
                    printCommon.Printer = printersetting

                    '開始ページ・終了ページ設定
                    If printhani = "1" Then
                        ' Range value "1" passes 0 for both page limits instead of the page
                        ' numbers entered in the dialog.
                        printCommon.StartPage = 0
                        printCommon.EndPage = 0
                    Else
                        printCommon.StartPage = pagestart
                        printCommon.EndPage = pageend
                    End If

                    ' Only "4" and "3" reach this point, so the Else branch is the preview case.
                    If closeKbn.Equals("4") Then
                        '印刷
                        printCommon.Print()
                    Else
                        'プレビュー
                        printCommon.Preview()
                    End If

                End If

                ' Runs after output or when the dialog closed without print or preview. Returns
                ' taken earlier leave these keys in place.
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

                Me.TblSwkList.Focus()

                Return
            Catch ex As Exception
                ' Errors from any step, including row building, are logged and passed to
                ' BRAExceptionHandler. The outer Finally then still restores the form.
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

                BRAExceptionHandler.Execute(Me, ex)

            End Try

        Finally
            ' Runs on every exit, including early returns taken before showLoadingScreen was
            ' called.
            closeLoadingScreen()
            Me.Enabled = True
            Me.TblSwkList.Focus()

            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub

#End Region

End Class
End Namespace
