Imports System.Reflection
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
Partial Public Class AC01Form

#Region "定数"
    '付属区分：借方
    Private Const C_FSK_KBN_KARIKATA As Integer = 1
    '付属区分：貸方
    Private Const C_FSK_KBN_KASHIKATA As Integer = 2
    '金額の表示書式
    Private Const C_ZANKO_FORMAT As String = "-###,###,###,###,##0"
#End Region

#Region "開始残高一覧の作成"
    ''' <summary>
    ''' 開始残高一覧を作成する
    ''' 大分類の見出し行に小計、科目・補助科目の行に開始残高を表示し、借方・貸方の合計と差額を表示する。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateTblKshznList()
        ' The method name is captured once so the start and end log entries match; the Finally
        ' block writes the end entry even when an exception is rethrown.
        Dim methodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Reads the four session tables this method works from. The account list
            ' _if_T002_knjkmk decides which rows appear and supplies each row's opening amounts.
            _if_T000_khnjh = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            _if_T002_knjkmk = CType(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))
            _if_T001_swk = CType(BRASession.GetAttribute("NCJ.IF_SwkTbl"), List(Of T001_swk))
            _if_T002_kmkkbncodelist = CType(BRASession.GetAttribute("NCJ.IF_KmkCdList"), List(Of T002_knjkmk))

            '開始日が期首と同じ場合、損益科目・事業主貸借・元入金は入力しない（元入金は自動計算）
            _kszdkDateSameFlag = checkKisyuSameDate()

            '表示する行（科目のない見出しは表示しない）
            Dim rowList As New List(Of T002_knjkmk)
            ' CheckKmkSubCd receives the whole list and an index, so it can look at neighbouring
            ' entries. Entries for which it returns True are dropped, and the rest keep their
            ' order.
            For i As Integer = 0 To _if_T002_knjkmk.Count - 1
                If Not CheckKmkSubCd(_if_T002_knjkmk, i) Then
                    rowList.Add(_if_T002_knjkmk(i))
                End If
            Next

            ' _ht maps a main-category code to the grid row index of its heading row; it is filled
            ' in the loop and read when subtotals are set. _motoirekin_index is reset so it stays
            ' 0 when no matching row exists.
            _ht = New Hashtable
            _motoirekin_index = 0
            Dim krktSum As New Dictionary(Of String, Decimal)
            Dim ksktSum As New Dictionary(Of String, Decimal)
            Dim krktTotal As Decimal = 0
            Dim ksktTotal As Decimal = 0

            ' Setting RowCount after clearing creates one grid row per kept entry, so grid row i
            ' always corresponds to rowList(i). SuspendLayout is paired with the ResumeLayout
            ' after the subtotal pass.
            TblKshznList.Rows.Clear()
            TblKshznList.RowCount = rowList.Count
            TblKshznList.SuspendLayout()

            For i As Integer = 0 To rowList.Count - 1
                Dim kmk As T002_knjkmk = rowList(i)
                Dim gcRow As Row = TblKshznList.Rows(i)
                ' The tag carries the source record, so later handlers such as BtnPrint_Click
                ' recover each row's codes from the grid rather than from rowList.
                Dim tagInfo As New MultiRowTagInfo
                tagInfo.CurrentKmk = kmk
                tagInfo.RootIconState = MultiRowTagInfo.ROOT_ICON_STATE_NOTHING
                gcRow.Tag = tagInfo

                ' Icons and the sub-account marker are cleared on every row first, because only
                ' some branches below set them.
                gcRow.Cells("ImcIcon1").Value = Nothing
                gcRow.Cells("ImcIcon2").Value = Nothing
                gcRow.Cells("ImcIcon4").Visible = False
                Dim zanko As Cell = gcRow.Cells("TbcZanko")

                ' Codes are compared with three spaces, so a blank code must be exactly that
                ' width. A blank Kmk_cd marks a heading, and a blank Kmk_sub_cd as well marks a
                ' top-level category.
                If kmk.Kmk_cd = "   " Then
                    '見出し行
                    If kmk.Kmk_sub_cd = "   " Then
                        '大分類：小計を表示する
                        tagInfo.RootIconState = MultiRowTagInfo.ROOT_ICON_STATE_MINUS
                        gcRow.Cells("ImcIcon1").Value = My.Resources.icnMinus
                        gcRow.Cells("LblKmkName").Value = "【" & kmk.Kmk_mei & "】"
                        ' Adding the main code to krktSum and ksktSum here lets later detail rows
                        ' add into that category's subtotal. A detail row whose main code has no
                        ' heading still counts toward the grand totals.
                        _ht(kmk.Kmk_main_cd) = i
                        krktSum(kmk.Kmk_main_cd) = 0
                        ksktSum(kmk.Kmk_main_cd) = 0
                    Else
                        gcRow.Cells("LblKmkName").Value = kmk.Kmk_mei
                        zanko.Value = ""
                    End If
                    gcRow.Cells("LblCode").Visible = False
                    zanko.ReadOnly = True
                    zanko.Selectable = False
                    Continue For
                End If

                ' Fsk_kbn 2 takes the credit-side opening amount, and any other value takes the
                ' debit side; Nothing counts as zero.
                Dim amount As Decimal = If(kmk.Fsk_kbn = C_FSK_KBN_KASHIKATA, _
                                           CDec(If(kmk.Kskt_kaiszndk_kngk, 0D)), CDec(If(kmk.Krkt_kaiszndk_kngk, 0D)))

                If kmk.Hj_kmk_cd = "   " Then
                    '科目行
                    Dim hasHjkmk As Boolean = rowList.Any(Function(k) k.Kmk_main_cd = kmk.Kmk_main_cd AndAlso k.Kmk_sub_cd = kmk.Kmk_sub_cd _
                                                              AndAlso k.Kmk_cd = kmk.Kmk_cd AndAlso k.Hj_kmk_cd <> "   ")
                    ' For an account that has sub-accounts, the shown amount is replaced by the
                    ' sum of those sub-accounts, each read from its own side. For example,
                    ' sub-accounts holding 1,200 and 800 show 2,000 on the account row.
                    If hasHjkmk Then
                        tagInfo.RootIconState = MultiRowTagInfo.ROOT_ICON_STATE_MINUS
                        gcRow.Cells("ImcIcon2").Value = My.Resources.icnMinus
                        '補助科目の合計
                        amount = rowList.Where(Function(k) k.Kmk_main_cd = kmk.Kmk_main_cd AndAlso k.Kmk_sub_cd = kmk.Kmk_sub_cd _
                                                   AndAlso k.Kmk_cd = kmk.Kmk_cd AndAlso k.Hj_kmk_cd <> "   ") _
                                        .Sum(Function(k) If(k.Fsk_kbn = C_FSK_KBN_KASHIKATA, CDec(If(k.Kskt_kaiszndk_kngk, 0D)), CDec(If(k.Krkt_kaiszndk_kngk, 0D))))
                    End If
                    gcRow.Cells("LblCode").Value = kmk.Kmk_cd
                Else
                    '補助科目行
                    gcRow.Cells("ImcIcon4").Visible = True
                    gcRow.Cells("LblCode").Value = kmk.Hj_kmk_cd
                End If
                gcRow.Cells("LblCode").Visible = True
                gcRow.Cells("LblKmkName").Value = kmk.Kmk_mei
                zanko.Value = NXNumberFormat.Format(C_ZANKO_FORMAT, "+--,.\,.", amount)

                ' If several rows have Kmk_cd "300" and a blank sub-account code, the last one
                ' sets the index.
                If kmk.Kmk_cd = "300" AndAlso kmk.Hj_kmk_cd = "   " Then
                    _motoirekin_index = i
                End If

                '入力できる行（補助科目のある科目は補助科目の合計）
                Dim inputRow As Boolean = (kmk.Hj_kmk_umu_kbn <> 1)
                ' This is a string comparison on three-character codes, which for digits follows
                ' numeric order: "450" qualifies and "390" does not. It only applies when the
                ' start date equals the start of the fiscal period.
                If _kszdkDateSameFlag AndAlso (kmk.Kmk_cd >= "400" OrElse kmk.Kmk_cd = "190" OrElse kmk.Kmk_cd = "191" _
                                               OrElse kmk.Kmk_cd = "280" OrElse kmk.Kmk_cd = "300") Then
                    inputRow = False
                End If
                zanko.ReadOnly = Not inputRow
                zanko.Selectable = inputRow

                '合計は入力する行（補助科目のない科目・補助科目）で集計する
                If kmk.Hj_kmk_umu_kbn <> 1 Then
                    If kmk.Fsk_kbn = C_FSK_KBN_KARIKATA Then
                        krktTotal += amount
                        If krktSum.ContainsKey(kmk.Kmk_main_cd) Then krktSum(kmk.Kmk_main_cd) += amount
                    ElseIf kmk.Fsk_kbn = C_FSK_KBN_KASHIKATA Then
                        ksktTotal += amount
                        If ksktSum.ContainsKey(kmk.Kmk_main_cd) Then ksktSum(kmk.Kmk_main_cd) += amount
                    End If
                End If
            Next

            '大分類の小計
            For Each mainCd As String In krktSum.Keys
                ' For each category heading, setShoukei receives the heading's grid row index,
                ' then the credit subtotal, then the debit subtotal.
                setShoukei(mainCd, CInt(_ht(mainCd)), ksktSum(mainCd), krktSum(mainCd))
            Next

            TblKshznList.ResumeLayout()

            '合計・差額
            LblKariKokei.Text = NXNumberFormat.Format(C_ZANKO_FORMAT, "+△-,.\,.", krktTotal)
            LblKasiKokei.Text = NXNumberFormat.Format(C_ZANKO_FORMAT, "+△-,.\,.", ksktTotal)
            ' The difference is absolute: debit 5,000 and credit 4,000 show 1,000, the same as
            ' with the sides swapped.
            LblSagaku.Text = NXNumberFormat.Format(C_ZANKO_FORMAT, "+△-,.\,.", Math.Abs(ksktTotal - krktTotal))

        Catch
            ' The exception is rethrown unchanged, leaving its handling to the caller; only the
            ' end log entry is added.
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region "印刷"
    ''' <summary>
    ''' 印刷ボタン押下時（開始残高一覧をFF01の設定で印刷・プレビューする）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Dim methodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' EndEdit commits a value still being typed in a balance cell, so the printed amount
            ' matches the screen.
            TblKshznList.EndEdit()

            '印刷する行（画面の表示どおり、見出しを除く）
            Dim meisaiData As New List(Of LAB02Data)()
            For i As Integer = 0 To TblKshznList.Rows.Count - 1
                ' Records are read from the grid tags in grid order. Headings are skipped, so
                ' category subtotals are not printed as records.
                Dim kmk As T002_knjkmk = CType(TblKshznList.Rows(i).Tag, MultiRowTagInfo).CurrentKmk
                If kmk.Kmk_cd = "   " Then
                    Continue For
                End If
                Dim data As New LAB02Data()
                data.KmkCd = kmk.Kmk_cd
                data.HjKmkCd = kmk.Hj_kmk_cd
                ' Account rows fill the account-name column and sub-account rows fill the
                ' sub-account-name column; the other column is left empty.
                If kmk.Hj_kmk_cd = "   " Then
                    data.KmkMei = If(kmk.Kmk_mei, String.Empty)
                    data.HjKmkMei = String.Empty
                Else
                    data.KmkMei = String.Empty
                    data.HjKmkMei = If(kmk.Kmk_mei, String.Empty)
                End If
                ' The amount is the cell's value as displayed, not a recomputed number. Both grand
                ' totals are copied into every record.
                data.Kngk = CStr(TblKshznList.Rows(i).Cells("TbcZanko").Value)
                data.KrktGuki = LblKariKokei.Text
                data.KsktGuki = LblKasiKokei.Text
                data.RowTag = i
                meisaiData.Add(data)
            Next

            ' Ceiling division: with 40 records per page, 81 records give 2 + 1 = 3 pages. Zero
            ' records give 0 pages and are not stopped here.
            Dim reportPages As Integer = meisaiData.Count \ NCJConst.NCJ_LAB02_RECORD_COUNT_PER_PAGE
            If meisaiData.Count Mod NCJConst.NCJ_LAB02_RECORD_COUNT_PER_PAGE <> 0 Then
                reportPages += 1
            End If
            '印刷ページが999を超える場合
            If reportPages > 999 Then
                ' Above 999 pages the method returns before any session key is set or FF01 is
                ' shown.
                BRAMsgBox.Show(Me, "AZM005E")
                Exit Sub
            End If

            'セッションにFF01で使用するための情報を設定
            BRASession.SetAttribute("NCJ.IF_FF01SenimotoGamen", "AC01")
            BRASession.SetAttribute("NCJ.IF_ReportPages", reportPages)

            'FF01画面表示
            Dim ff01 As New FF01Form
            ff01.ShowDialog()
            ff01.Dispose()

            '"4"：印刷、"3"：プレビュー
            Dim print_CLs As String = CStr(BRASession.GetAttribute("NCJ.IF_FF01_CloseKbn"))
            If String.Equals(print_CLs, "4") OrElse String.Equals(print_CLs, "3") Then

                Dim ps As System.Drawing.Printing.PrinterSettings = BRASession.GetAttribute("NCJ.IF_Printer")
                '選択プリンタが無効の場合はエラーとする
                If ps.IsValid = False Then
                    BRAMsgBox.Show(Me, "ZZM002E")
                    Exit Sub
                End If

                Dim khnjh As T000_khnjh = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
                Dim headerData As New Collections.Specialized.StringDictionary
                ' Each optional header field is filled only when its FF01 flag is true and is
                ' otherwise empty; Nothing fields on the base-info record become empty strings.
                headerData.Add("TxtPrintDate", If(CBool(BRASession.GetAttribute("NCJ.IF_PrintDateFlg")), CStr(BRASession.GetAttribute("NCJ.IF_PrintDateString")), String.Empty))
                headerData.Add("TxtJgynusiMei", If(CBool(BRASession.GetAttribute("NCJ.IF_PrintJgynusiMeiFlg")), If(khnjh.Jgynusi_mei, String.Empty), String.Empty))
                headerData.Add("TxtJgyshoMei", If(khnjh.Jgysho_mei, String.Empty))
                headerData.Add("TxtKainNo", If(CBool(BRASession.GetAttribute("NCJ.IF_PrintKainNoFlg")), If(khnjh.Kain_no, String.Empty), String.Empty))
                ' The start date is assembled from on-screen controls, not from the session
                ' record.
                headerData.Add("TxtKaishiDate", LblKasNe.Text & TxtKasTs.Text & "月" & TxtKasHi.Text & "日")

                Dim report As New PrintCommon
                report.GamenId = "AC01"
                report.ReportDoc = New LAB02Report()
                report.HeaderData = headerData
                report.MeisaiData = meisaiData
                report.Printer = ps
                '全ページの場合は0を設定する
                If String.Equals(CStr(BRASession.GetAttribute("NCJ.IF_PrintHani")), "1") Then
                    report.StartPage = 0
                    report.EndPage = 0
                Else
                    report.StartPage = CInt(BRASession.GetAttribute("NCJ.IF_PrintPageStart"))
                    report.EndPage = CInt(BRASession.GetAttribute("NCJ.IF_PrintPageEnd"))
                End If

                If String.Equals(print_CLs, "4") Then
                    report.Print()
                Else
                    report.Preview()
                End If
            End If

            'セッション解放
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

        Catch ex As Exception
            ' Unlike UpdateTblKshznList, this handler logs and handles the exception itself,
            ' because an event handler has no caller to rethrow to.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

End Class
End Namespace
