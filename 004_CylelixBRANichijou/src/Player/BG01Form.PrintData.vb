' Turns journal entries into PAB01Data print rows for one account at a time and lays those rows
' out on pages of 25 rows. printOneKmk uses the opening balances, the entry count and session
' flags to decide whether an account is printed at all. When it is, printOneKmk builds the header,
' has CreateMeisaiData produce the detail rows, passes them to createPrintData and appends the
' result to printCmm.MeisaiData, so several accounts accumulate in one print job.
' HenshuFromSwkToPrintRow fills one row and carries a running balance and the previous slip number
' through ByRef arguments, so rows must be built in print order with the same variables.
' createPrintData repeats the first two rows at the top of each page and pads with blank rows so
' that closing blocks end at the bottom of a page.
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports System.Reflection

Namespace Player
    Partial Public Class BG01Form
        Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm


#Region "Declaration"

        '画面通番

        '利用可能な税区分を格納(日付でソートすみ)

#End Region

        ''' <summary>
        ''' Fills one print row from a journal entry and its counter-account data, adds that row's
        ''' amount to the running balance sshkzndk and updates dnpyMainNo so the next call can tell
        ''' whether it continues the same slip.
        ''' </summary>
        Public Sub HenshuFromSwkToPrintRow(ByRef reportDataItem As Cylelix.BRA.Nichijou.Common.PAB01Data, _
                                           ByRef sshkzndk As Decimal, _
                                           currentSwk As T001_swk, _
                                           ByVal skjmtData As Cylelix.BRA.Nichijou.Common.SkjmtData, _
                                           ByRef dnpyMainNo As Integer, _
                                           ByRef titleKmk As T002_knjkmk, _
                                           print_swks As List(Of T001_swk))
            Dim logBlockName = MethodInfo.GetCurrentMethod().Name
            Dim nFlayer As New Cylelix.BRA.Nichijou.Flayer.NichijouCommonFLayer

            Try
                _logger.WriteInfoLog(logBlockName, "METHOD_START", Nothing, Nothing)

                ' Whether the counter account and sub-account codes are printed or left blank.
                Dim IF_PrintAiteKmkCdFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintAiteKmkCdFlg"))

                '伝票No以外をセット
                reportDataItem.DenpYear = currentSwk.Denp_date.Date.Year.ToString.Substring(2, 2)
                ' Month and day are not zero-padded, so month 4 prints as "4", not "04"; the year
                ' keeps only the last two digits of the four-digit year.
                reportDataItem.DenpMonth = currentSwk.Denp_date.Date.Month.ToString
                reportDataItem.DenpDay = currentSwk.Denp_date.Date.Day.ToString

                '伝票No
                If currentSwk.Fti_jh_kbn = 3 OrElse currentSwk.Fti_jh_kbn = 4 Then
                    ' Kinds 3 and 4 get a leading asterisk, so slip 12 prints as "*12". Kind 4
                    ' also goes through the slip-grouping rule at the end of this method.
                    reportDataItem.DnpyuNo = "*" & currentSwk.Dnpy_main_no.ToString
                Else
                    reportDataItem.DnpyuNo = currentSwk.Dnpy_main_no.ToString
                End If

                ' Taken from the whole _swkList rather than from currentSwk. The reduced-rate mark
                ' therefore comes out the same for every row built while _swkList holds the same
                ' entries.
                Dim soegajSwkList As List(Of T001_swk) = (From x As T001_swk In _swkList _
                                                         Where Cylelix.BRA.Nichijou.Common.ZeikubunCode.Check軽減(x.Krkt_z_kbn) = True Or Cylelix.BRA.Nichijou.Common.ZeikubunCode.Check軽減(x.Kskt_z_kbn) = True _
                                                         Order By x.Dnpy_eda_no).ToList

                Dim kg As String = ""

                For Each item As T001_swk In soegajSwkList

                    ' The mark is set only for an entry that CheckUsedShohizei accepts, and the
                    ' loop stops at the first such entry because one hit is enough.
                    If nFlayer.CheckUsedShohizei(_khnjhTbl, item) = True Then

                        '軽減税区分チェック
                        If Cylelix.BRA.Nichijou.Common.ZeikubunCode.Check軽減(item.Krkt_z_kbn) OrElse _
                                                             Cylelix.BRA.Nichijou.Common.ZeikubunCode.Check軽減(item.Kskt_z_kbn) Then

                            kg = "軽"
                            Exit For

                        End If
                    End If
                Next
                ' Stays empty when no listed entry qualifies.
                reportDataItem.Keigen = kg
                If String.IsNullOrEmpty(skjmtData.TkyKbu) = False Then
                    ' When a summary category exists, the text is cut to its first 14 characters
                    ' and trimmed, so a 20-character text keeps 14 and "ABC" stays "ABC". PadRight
                    ' needs Tky_mei to be non-Nothing here.
                    reportDataItem.TkyuJoub = currentSwk.Tky_mei.PadRight(14).Substring(0, 14).Trim()
                    reportDataItem.TkyuKb = skjmtData.TkyKbu
                Else
                    ' With no category, the full summary text is used uncut.
                    reportDataItem.TkyuJoub = currentSwk.Tky_mei
                End If

                '諸項目科目コード
                If IF_PrintAiteKmkCdFlg = True Then
                    ' When the flag is off the codes are set to empty strings; names are still
                    ' printed below.
                    reportDataItem.KnjouKmkCd = skjmtData.KmkCode
                    reportDataItem.KnjouKmkHjoCd = skjmtData.HojoKmkCode
                Else
                    reportDataItem.KnjouKmkCd = ""
                    reportDataItem.KnjouKmkHjoCd = ""
                End If
                '諸項目科目名称
                reportDataItem.KnjouKmkMi = skjmtData.KmkName
                reportDataItem.KnjouHjoKmkMi = skjmtData.HojoKmkName
                '相手税区分
                '２行目用(表示用の名称をセット)
                Dim zeikbn As ZeikubunCode = (From x As ZeikubunCode In _available税区分CodeCollection _
                                                                   Where x.DisplayedNumber = skjmtData.SkjmtZeiKbn).FirstOrDefault

                ' The counter tax code is matched on DisplayedNumber and the first match is taken.
                ' With no match, both fields keep whatever value the row already had.
                If zeikbn IsNot Nothing Then
                    reportDataItem.AitZikbn = zeikbn.DisplayedNumber
                    reportDataItem.AitZikbnMei = zeikbn.Name
                End If

                '課税仕入金額
                If String.IsNullOrEmpty(skjmtData.KrktKngk) = False Then
                    ' An empty amount leaves KrktKngk unset rather than printing zero. A non-empty
                    ' amount goes through ConverNullEmptyToZero and then the digit-grouping
                    ' pattern.
                    reportDataItem.KrktKngk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", _
                           _nchjCmmn.ConverNullEmptyToZero(skjmtData.KrktKngk))
                End If
                '課税仕入の税区分名称
                Dim kzikbn As ZeikubunCode = (From x As ZeikubunCode In _available税区分CodeCollection _
                    Where x.DisplayFullName = skjmtData.KrktZeiKbn).FirstOrDefault

                ' Unlike the counter tax code, the debit and credit tax codes are matched on
                ' DisplayFullName.
                If kzikbn IsNot Nothing Then
                    reportDataItem.KrktZikbnMi = kzikbn.DisplayFullName
                End If

                '課税売上金額
                If String.IsNullOrEmpty(skjmtData.KsktKngk) = False Then
                    reportDataItem.KsktKngk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", _
                           _nchjCmmn.ConverNullEmptyToZero(skjmtData.KsktKngk))
                End If
                '課税売上に税区分名称
                Dim zikbn As ZeikubunCode = (From x As ZeikubunCode In _available税区分CodeCollection _
                    Where x.DisplayFullName = skjmtData.KsktZeiKbn).FirstOrDefault

                If zikbn IsNot Nothing Then
                    reportDataItem.KsktZikbnMi = zikbn.DisplayFullName
                End If

                '残高

                If titleKmk.Fsk_kbn = 1 Then
                    ' For an account with Fsk_kbn 1, a positive debit amount raises the balance;
                    ' otherwise the credit amount lowers it. Starting from 1000, debit "300" gives
                    ' 1300, while an empty debit with credit "200" gives 800. A zero or negative
                    ' debit is not added and falls through to the credit amount.
                    If _nchjCmmn.ConverNullEmptyToZero(skjmtData.KrktKngk) > 0 Then
                        sshkzndk += _nchjCmmn.ConverNullEmptyToZero(skjmtData.KrktKngk)

                    Else
                        sshkzndk -= _nchjCmmn.ConverNullEmptyToZero(skjmtData.KsktKngk)
                    End If
                Else
                    '貸方科目の時
                    If _nchjCmmn.ConverNullEmptyToZero(skjmtData.KrktKngk) > 0 Then
                        ' For other accounts the signs flip, so the same debit "300" turns 1000
                        ' into 700, and credit "200" turns it into 1200.
                        sshkzndk -= _nchjCmmn.ConverNullEmptyToZero(skjmtData.KrktKngk)
                    Else
                        sshkzndk += _nchjCmmn.ConverNullEmptyToZero(skjmtData.KsktKngk)
                    End If
                End If

                ' Printed after this row's amount is applied. Because sshkzndk is ByRef, the next
                ' call continues from this value.
                reportDataItem.SshkZndk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", sshkzndk)

                ' For kinds 2 and 4, the first row of a slip gets RowTag 4 and later rows of the
                ' same slip get 5. Main numbers 7, 7, 8 in sequence give 4, 5, 4, provided
                ' dnpyMainNo did not already hold 7. All other kinds get RowTag 3.
                If currentSwk.Fti_jh_kbn = 2 OrElse currentSwk.Fti_jh_kbn = 4 Then
                    If currentSwk.Dnpy_main_no <> dnpyMainNo Then
                        reportDataItem.RowTag = 4
                    Else
                        reportDataItem.RowTag = 5
                    End If
                    ' Remembered through the ByRef argument so the next call can compare with it.
                    dnpyMainNo = currentSwk.Dnpy_main_no

                Else
                    reportDataItem.RowTag = 3
                End If


            Catch ex As Exception

                ' Rethrown unchanged; the Finally block still writes the end log.
                Throw
            Finally
                _logger.WriteInfoLog(logBlockName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub


        ''' <summary>
        ''' 摘要欄の自動改ページを処理し、出力データ内容を確定させる
        ''' </summary>
        Private Function createPrintData(ByRef printCmm As PrintCommon, meisaiList As List(Of Cylelix.BRA.Nichijou.Common.PAB01Data)) As List(Of Cylelix.BRA.Nichijou.Common.PAB01Data)
            Dim logBlockName = MethodInfo.GetCurrentMethod().Name
            Dim buff As Cylelix.BRA.Nichijou.Common.PAB01Data
            ' Becomes True after the first monthly subtotal row has been added. From then on,
            ' later header rows skip the page-fitting block at the top of the loop.
            Dim isPrintedSub As Boolean = False

            Try
                _logger.WriteInfoLog(logBlockName, "METHOD_START", Nothing, Nothing)

                Dim IF_PageBreakTsukitaniFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PageBreakTsukitaniFlg"))
                Dim IF_PageBreakKmktaniFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PageBreakKmktaniFlg"))

                '合計科目残高が０の時印字する設定の場合、頁数が合計科目残高を印字するのに足りない場合、改ページ
                Dim IF_SntkKmkAllPrintFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_SntkKmkAllPrintFlg"))
                ' Unlike the CBool reads above, DirectCast needs the stored attribute to already
                ' be a Boolean.
                Dim IF_YokinSuitochoFlg As Boolean = DirectCast(BRASession.GetAttribute("NCJ.IF_YokinSuitochoFlg"), Boolean)

                ' Bankbook mode always uses the all-accounts page handling.
                If IF_YokinSuitochoFlg = True Then
                    IF_SntkKmkAllPrintFlg = True
                End If

                ' Each entry is one printed line, and every 25 entries make a page.
                Dim print_kmk As List(Of Cylelix.BRA.Nichijou.Common.PAB01Data) = New List(Of Cylelix.BRA.Nichijou.Common.PAB01Data)
                For i As Integer = 0 To meisaiList.Count - 1
                    ' At the start of each new page after the first, rows 0 and 1 of the input are
                    ' repeated as the page header. In all-accounts mode with no page-break flag,
                    ' this happens only when Krkszm_flg is set.
                    If print_kmk.Count > 0 AndAlso print_kmk.Count Mod 25 = 0 Then

                        If IF_SntkKmkAllPrintFlg = True AndAlso IF_PageBreakKmktaniFlg = False AndAlso IF_PageBreakTsukitaniFlg = False Then
                            If _khnjhTbl.Krkszm_flg = True Then
                                print_kmk.Add(meisaiList(0))
                                print_kmk.Add(meisaiList(1))
                            End If
                        Else
                            print_kmk.Add(meisaiList(0))
                            print_kmk.Add(meisaiList(1))
                        End If

                    End If

                    'ヘッダー分改ページ
                    If meisaiList(i).RowTag = 6 OrElse meisaiList(i).RowTag = 8 Then

                        '通常データ時
                        If isPrintedSub = False AndAlso meisaiList(i).TkyuJoub.IndexOf("開　始　残　高") < 0 AndAlso meisaiList(i).TkyuJoub.IndexOf("前　期　繰　越") < 0 _
                        AndAlso meisaiList(i).TkyuJoub.IndexOf("月計") < 0 AndAlso String.IsNullOrEmpty(meisaiList(i).KnjouKmkCd) = True Then

                            '合計科目残高が０の時印字する設定の場合、頁数が合計科目残高を印字するのに足りない場合、改ページ
                            If IF_SntkKmkAllPrintFlg AndAlso IF_PageBreakKmktaniFlg = False AndAlso IF_PageBreakTsukitaniFlg = False Then
                                ' In all-accounts mode, a RowTag 8 header row that is not a
                                ' subtotal, opening balance or brought-forward row reserves the
                                ' last three lines of a page for the rows that remain.
                                If meisaiList(i).RowTag = 8 AndAlso _khnjhTbl.Krkszm_flg Then

                                    '/合計残の場合
                                    If IF_PageBreakTsukitaniFlg = False Then

                                        '1ページ内の最大行数を超えた場合、改行
                                        Dim n As Integer
                                        ' n becomes the number of free lines on the current page,
                                        ' and 0 when the page is exactly full. With 48 rows, 48
                                        ' Mod 25 = 23, so n = 2.
                                        n = print_kmk.Count Mod 25

                                        If n > 0 Then
                                            n = 25 - n
                                        End If

                                        ' With fewer than three free lines, those lines are
                                        ' blanked and a new page is started with the two carried
                                        ' header rows.
                                        If n < 3 Then
                                            For idx As Integer = 0 To n - 1
                                                buff = New Cylelix.BRA.Nichijou.Common.PAB01Data
                                                PrintMeisaiBlank(buff)
                                                print_kmk.Add(buff)
                                            Next

                                            '前期繰り越し高追加
                                            print_kmk.Add(meisaiList(0))
                                            '開始残高
                                            print_kmk.Add(meisaiList(1))

                                        End If
                                        For j As Integer = print_kmk.Count Mod 25 To 21
                                            buff = New Cylelix.BRA.Nichijou.Common.PAB01Data
                                            PrintMeisaiBlank(buff)
                                            print_kmk.Add(buff)
                                        Next
                                        ' The remaining rows, including row i, are appended as
                                        ' they are, and the loop ends. Nothing after this point
                                        ' gets the page-header repeat.
                                        For k As Integer = i To meisaiList.Count - 1
                                            print_kmk.Add(meisaiList(k))
                                        Next
                                        Exit For
                                    End If
                                End If
                            Else
                                '合計科目を印字する設定の場合
                                If ((print_kmk.Count Mod 25) + (meisaiList.Count - i)) > 25 Then
                                    ' Otherwise, this applies when the lines already on the page
                                    ' plus every remaining row would pass 25. For example, 15
                                    ' lines used and 12 rows left gives 27.
                                    If meisaiList(i).RowTag = 8 AndAlso _khnjhTbl.Krkszm_flg Then

                                        '合計残の場合
                                        If IF_PageBreakTsukitaniFlg = False Then
                                            ' Same three-line reservation as in the all-accounts
                                            ' branch above.
                                            Dim n As Integer
                                            n = print_kmk.Count Mod 25

                                            If n > 0 Then
                                                n = 25 - n

                                            End If

                                            If n < 3 Then
                                                For idx As Integer = 0 To n - 1
                                                    buff = New Cylelix.BRA.Nichijou.Common.PAB01Data
                                                    PrintMeisaiBlank(buff)
                                                    print_kmk.Add(buff)
                                                Next

                                                '前期繰り越し高追加
                                                print_kmk.Add(meisaiList(0))
                                                '開始残高
                                                print_kmk.Add(meisaiList(1))

                                            End If
                                            For j As Integer = print_kmk.Count Mod 25 To 21
                                                buff = New Cylelix.BRA.Nichijou.Common.PAB01Data
                                                PrintMeisaiBlank(buff)
                                                print_kmk.Add(buff)
                                            Next
                                            For k As Integer = i To meisaiList.Count - 1
                                                print_kmk.Add(meisaiList(k))
                                            Next
                                            Exit For
                                        End If
                                    Else
                                        ' The remaining rows move as one block to a new page:
                                        ' first the current page is filled with blanks.
                                        If print_kmk.Count Mod 25 <> 0 Then
                                            '改ページまで空行追加
                                            For j As Integer = (print_kmk.Count Mod 25) To 24
                                                buff = New Cylelix.BRA.Nichijou.Common.PAB01Data
                                                PrintMeisaiBlank(buff)
                                                print_kmk.Add(buff)
                                            Next
                                        End If
                                        print_kmk.Add(meisaiList(0))
                                        '開始残高
                                        print_kmk.Add(meisaiList(1))

                                        ' Adds 23 minus the remaining count as blanks, so the 2
                                        ' header rows, the blanks and the remaining rows make
                                        ' exactly 25. With 10 rows left, 13 blanks are added. With
                                        ' more than 23 rows left, no blanks are added.
                                        For j As Integer = 0 To 25 - (meisaiList.Count - i) - 3
                                            buff = New Cylelix.BRA.Nichijou.Common.PAB01Data
                                            PrintMeisaiBlank(buff)
                                            print_kmk.Add(buff)
                                        Next
                                        'i以降の内容設定
                                        For k As Integer = i To meisaiList.Count - 1
                                            print_kmk.Add(meisaiList(k))
                                        Next

                                        ' The whole input has been placed, so the loop stops.
                                        Exit For

                                    End If
                                Else
                                    '空行をセット
                                    For j = print_kmk.Count Mod 25 + (meisaiList.Count - i) To 24
                                        ' The remaining rows fit, so blanks push them to the
                                        ' bottom of the current page. With 5 lines used and 8 rows
                                        ' left, j runs 13 to 24, giving 12 blanks, and 5 + 12 + 8
                                        ' = 25.
                                        buff = New Cylelix.BRA.Nichijou.Common.PAB01Data
                                        PrintMeisaiBlank(buff)
                                        print_kmk.Add(buff)
                                    Next
                                    'i以降をセット
                                    For j As Integer = i To meisaiList.Count - 1
                                        print_kmk.Add(meisaiList(j))
                                    Next
                                    Exit For
                                End If

                            End If
                            '/通常データの場合

                        End If
                        '/ヘッダー分改ページ
                    End If

                    ' Every row reaches this point unless the loop was left early above.
                    print_kmk.Add(meisaiList(i))

                    ' A header row counts as a monthly subtotal only when "月計" appears after its
                    ' first character and no account code is set.
                    If meisaiList(i).RowTag = 6 OrElse meisaiList(i).RowTag = 8 Then

                        '月計データの場合は反映されないので、次ページで反映されるために検証
                        If meisaiList(i).TkyuJoub.IndexOf("月計") > 0 AndAlso String.IsNullOrEmpty(meisaiList(i).KnjouKmkCd) = True Then
                            isPrintedSub = True

                            ' With per-month page breaks, the page is filled with blanks after a
                            ' subtotal, so the next month's detail rows begin a new page. The
                            ' loop-top check then adds the two carried header rows there.
                            If IF_PageBreakTsukitaniFlg AndAlso print_kmk.Count Mod 25 > 0 Then
                                ' No padding happens when the subtotal is the last row or is
                                ' followed by another header row.
                                If i + 1 < meisaiList.Count AndAlso meisaiList(i + 1).RowTag <> 6 AndAlso meisaiList(i + 1).RowTag <> 8 Then
                                    '改ページまで空行追加
                                    For j As Integer = print_kmk.Count Mod 25 To 24
                                        buff = New Cylelix.BRA.Nichijou.Common.PAB01Data
                                        PrintMeisaiBlank(buff)
                                        print_kmk.Add(buff)
                                    Next
                                End If
                            End If

                            If IF_SntkKmkAllPrintFlg AndAlso IF_PageBreakKmktaniFlg = False AndAlso IF_PageBreakTsukitaniFlg = False Then
                                If IF_PageBreakTsukitaniFlg = False Then
                                    If _khnjhTbl.Krkszm_flg = True Then
                                        If i = meisaiList.Count - 4 Then

                                            Dim n As Integer
                                            n = print_kmk.Count Mod 25

                                            If n > 0 Then
                                                n = 25 - n
                                            End If

                                            If n < 3 Then
                                                For idx As Integer = 0 To n - 1
                                                    buff = New Cylelix.BRA.Nichijou.Common.PAB01Data
                                                    PrintMeisaiBlank(buff)
                                                    print_kmk.Add(buff)
                                                Next

                                                '前期繰り越し高追加
                                                print_kmk.Add(meisaiList(0))

                                                '開始残高
                                                print_kmk.Add(meisaiList(1))

                                            End If

                                            For j As Integer = print_kmk.Count Mod 25 To 21
                                                buff = New Cylelix.BRA.Nichijou.Common.PAB01Data
                                                PrintMeisaiBlank(buff)
                                                print_kmk.Add(buff)
                                            Next

                                            ' Row i was already added above, so moving past it
                                            ' keeps it from being appended twice.
                                            i = i + 1

                                            'i以降を追加
                                            For k As Integer = i To meisaiList.Count - 1

                                                print_kmk.Add(meisaiList(k))

                                            Next

                                            ' All rows are placed, so the loop ends.
                                            Exit For
                                        End If
                                    End If
                                End If
                            Else
                                '次はヘッダー情報データが入るため、頁数超え　or　頁数ぴったりは改ページ
                                If meisaiList(i + 1).RowTag = 6 OrElse meisaiList(i + 1).RowTag = 8 Then

                                    ' When the next row is a header, the block that follows (the
                                    ' Count - i - 1 rows after this subtotal) starts a new page if
                                    ' this page is exactly full or the block would not fit on it.
                                    If print_kmk.Count Mod 25 = 0 OrElse ((print_kmk.Count Mod 25) + (meisaiList.Count - i - 1) > 25) Then

                                        If print_kmk.Count Mod 25 <> 0 Then
                                            '改ページまで空行追加
                                            For j As Integer = (print_kmk.Count Mod 25) To 24
                                                buff = New Cylelix.BRA.Nichijou.Common.PAB01Data
                                                PrintMeisaiBlank(buff)
                                                print_kmk.Add(buff)
                                            Next
                                        End If

                                        print_kmk.Add(meisaiList(0))
                                        '開始残高
                                        print_kmk.Add(meisaiList(1))

                                        ' Adds 23 minus the rows after i as blanks, so with 10
                                        ' rows following, 13 blanks give 2 + 13 + 10 = 25. Unlike
                                        ' the branches above, the loop continues, and those rows
                                        ' are added one by one in later passes.
                                        For j As Integer = 0 To 25 - (meisaiList.Count - i) - 2
                                            buff = New Cylelix.BRA.Nichijou.Common.PAB01Data
                                            PrintMeisaiBlank(buff)
                                            print_kmk.Add(buff)
                                        Next
                                    Else

                                        '空行追加
                                        For j As Integer = print_kmk.Count Mod 25 + (meisaiList.Count - i - 1) To 24
                                            ' When the block fits, blanks push it to the page
                                            ' bottom. With 10 lines used and 6 rows to follow, 9
                                            ' blanks are added.
                                            buff = New Cylelix.BRA.Nichijou.Common.PAB01Data
                                            PrintMeisaiBlank(buff)
                                            print_kmk.Add(buff)
                                        Next
                                    End If

                                End If
                            End If
                        End If
                    End If

                Next
                ' Same header-and-detail sequence as the input, now with blank rows and repeated
                ' page headers put in.
                Return print_kmk
            Catch ex As Exception
                Throw
            Finally
                _logger.WriteInfoLog(logBlockName, "METHOD_END", Nothing, Nothing)
            End Try

        End Function


        ''' <summary>
        ''' 1科目印字
        ''' </summary>
        Private Function printOneKmk(ByRef printCmm As PrintCommon,
                                     titleKmk As T002_knjkmk, _
                                     printSkjmtList As List(Of T001_swk)) As Boolean

            Dim logBlockName = MethodInfo.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(logBlockName, "METHOD_START", Nothing, Nothing)

                'チェック処理を別途メソッドにまとめた
                Dim kmk_una = checkMainKmkKzndk(titleKmk)

                ' For screen BC01 this flag is forced on, so an account with zero opening balances
                ' is not skipped on that ground.
                Dim IF_ChkKaiszndkNashiFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_ChkKaiszndkNashiFlg")) '1.開始残高データ(主科目0/0)(ゼロ)を印字しないとき
                If _gamenId = "BC01" Then
                    IF_ChkKaiszndkNashiFlg = True
                End If

                Dim IF_KaiszndkAriFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_KaiszndkAriFlg")) '2.開始残高データ(主科目0/0)(ゼロ以外)のみ印字するとき

                If (titleKmk.Krkt_kaiszndk_kngk Is Nothing OrElse titleKmk.Krkt_kaiszndk_kngk = 0) AndAlso _
                   (titleKmk.Kskt_kaiszndk_kngk Is Nothing OrElse titleKmk.Kskt_kaiszndk_kngk = 0) Then
                    '主科目期首残データ金額(主科目０/０)が０又はNULL
                    If kmk_una = False AndAlso printSkjmtList.Count = 0 AndAlso IF_ChkKaiszndkNashiFlg = False Then
                        ' An account with no opening balance, no entries and kmk_una False is
                        ' skipped when the flag is off. False tells the caller nothing was added
                        ' to printCmm.
                        Return False
                    End If

                End If

                ' When either opening amount is nonzero or kmk_una is True, an account with no
                ' entries is skipped if the flag for printing only non-zero opening data is on.
                If titleKmk.Krkt_kaiszndk_kngk <> 0 OrElse titleKmk.Kskt_kaiszndk_kngk <> 0 OrElse kmk_una Then
                    If printSkjmtList.Count = 0 AndAlso IF_KaiszndkAriFlg Then
                        Return False
                    End If
                End If

                Dim printMeisaiList As List(Of Cylelix.BRA.Nichijou.Common.PAB01Data)

                ' Each printed account replaces HeaderData, while detail rows accumulate below.
                printCmm.HeaderData = CreateHeaderData()
                printMeisaiList = CreateMeisaiData(titleKmk, printSkjmtList)

                Dim print_list As List(Of Cylelix.BRA.Nichijou.Common.PAB01Data) = Me.createPrintData(printCmm, printMeisaiList)

                ' The first printed account supplies the list itself, and later accounts append to
                ' it. The DirectCast relies on MeisaiData holding a List(Of PAB01Data), as it does
                ' after this assignment.
                If printCmm.MeisaiData Is Nothing Then
                    printCmm.MeisaiData = print_list
                Else

                    For j As Integer = 0 To print_list.Count - 1

                        DirectCast(printCmm.MeisaiData, List(Of Cylelix.BRA.Nichijou.Common.PAB01Data)).Add(print_list(j))

                    Next

                End If

                ' True means this account's rows were added to printCmm.MeisaiData.
                Return True

            Catch ex As Exception
                Throw

            Finally
                _logger.WriteInfoLog(logBlockName, "METHOD_END", Nothing, Nothing)
            End Try

        End Function


    End Class
End Namespace
