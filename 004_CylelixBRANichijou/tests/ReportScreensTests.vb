Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Windows.Forms
Imports Xunit
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Common.Common.Bean
Imports Cylelix.BRA.Common.Player.UserContorl
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Player

''' <summary>
''' 帳票：CA01～CG01 の各帳票を、開始残高と 1～3 月の伝票 12 枚のあるデータで開き、
''' 手で計算した額と画面・印刷ファイル・CSV を突き合わせる。
''' </summary>
''' <remarks>
''' 開始残高：現金 100,000　普通預金 500,000／元入金 600,000。
''' 売上 505,000（売上 500,000・雑収入 5,000）、費用 211,000、当期利益 294,000。
''' 3/31 の資産 914,000（現金 32,000・普通預金 782,000・売掛金 100,000）＝負債 20,000＋元入金 600,000＋利益 294,000。
''' </remarks>
<Collection("004 screens")>
Public Class ReportScreensTests
    Inherits ScreenTestBase

    ''' <summary>
    ''' _dir comes from ScreenTestBase. Report files go into its "report" subfolder, where
    ''' ReportText looks for them. The books are rebuilt for each test, so every test sees the same
    ''' data.
    ''' </summary>
    Public Sub New()
        Environment.SetEnvironmentVariable("BRA_REPORT_DIR", Path.Combine(_dir, "report"))
        MakeBooks()
    End Sub

#Region "jobs"
    <Fact>
    Public Sub TrialBalanceBalancesAndIsPrinted()
        ' The cut-off date is 2020/3/31, fixed through CA01 before CA02 opens.
        Using ca02 As CA02Form = DirectCast(OpenAfterCutOff("CA02", "2020", "3", "31", Function() New CA02Form()), CA02Form)
            ' The first column footer holds the grand totals that the next asserts check.
            Dim footer = ca02.TblZndkList.ColumnFooters.First
            ' 借方累計＝貸方累計＝開始残高 600,000＋伝票 1,216,000、借方残高＝貸方残高＝資産 914,000＋費用 211,000
            Assert.Equal("1,816,000", footer.Cells("LbcTotalKrktSumRk").Value)
            ' The twelve vouchers add up to 1,216,000:
            ' 200,000+50,000+150,000+8,000+300,000+120,000+12,000+6,000+100,000+5,000+250,000+15,000.
            Assert.Equal("1,816,000", footer.Cells("LbcTotalKsktSumRk").Value)
            Assert.Equal("1,125,000", footer.Cells("LbcTotalKrktZndkKngk").Value)
            Assert.Equal("1,125,000", footer.Cells("LbcTotalKsktZndkKngk").Value)
            ' Cash: 100,000 − 50,000 − 8,000 + 5,000 − 15,000 = 32,000.
            Assert.Equal("32,000", GridRow(ca02.TblZndkList, "LbcKnjkmkCd", "100").Cells("LbcKrktZndkKngk").Value)
            PrintWithF1(ca02)
        End Using
        Dim text As String = ReportText("PAB02Report")
        ' This Contains has no comparison argument, so the match is case-sensitive and the key
        ' must appear in lower case.
        Assert.Contains("txtprintskkkdate=2020年3月31日現在", text)
        Assert.Contains("KrktSumRk=1,816,000", text)
    End Sub

    <Fact>
    Public Sub MonthlySummaryShowsEachMonthAndIsPrinted()
        ' CB01 is confirmed first, with HA01 set as the calling screen, before CB02 opens.
        BRASession.SetAttribute("NCJ.IF_GamenID", "HA01")
        Using cb01 As New CB01Form(Nothing)
            Drive(Sub() cb01.Show())
            Click(cb01, "BtnKakutei")
        End Using
        Using cb02 As New CB02Form()
            Drive(Sub() cb02.Show())
            ' The January sales voucher is 200,000 (1/10) and the February one is 300,000 (2/5).
            Dim sales As Row = GridRow(cb02.tblSonekiList, "LbcKmkMei", "売上（収入）金額")
            Assert.Equal("200,000", sales.Cells("LbcMonth1").Value)
            Assert.Equal("300,000", sales.Cells("LbcMonth2").Value)
            PrintWithF1(cb02)
        End Using
        Assert.Contains("Month2=300,000", ReportText("PAB03Report"))
    End Sub

    <Fact>
    Public Sub MonthlyTrialBalanceOfMarchBalancesAndIsPrinted()
        ' The day is left empty because this report runs by month, up to March.
        Using cc02 As CC02Form = DirectCast(OpenAfterCutOff("CC02", "2020", "3", "", Function() New CC02Form()), CC02Form)
            Dim cash As Row = GridRow(cc02.TblGtbtZndkList, "LbcKnjkmkCd", "100")
            ' Cash at the end of February is 100,000 − 50,000 − 8,000 = 42,000. In March, 5,000 is
            ' debited (3/5) and 15,000 credited (3/25), which leaves 32,000.
            Assert.Equal("42,000", cash.Cells("LbcZngtznGk").Value)
            Assert.Equal("5,000", cash.Cells("LbcKrktTgtGk").Value)
            Assert.Equal("15,000", cash.Cells("LbcKsktTgtGk").Value)
            Assert.Equal("32,000", cash.Cells("LbcZndk").Value)
            ' 3 月の借方合計＝貸方合計、借方を正とした残高の合計は 0
            Dim footer = cc02.TblGtbtZndkList.ColumnFooters.First
            ' The March vouchers are 5,000 + 250,000 + 15,000 = 270,000.
            Assert.Equal("270,000", footer.Cells("TbcTotalKrktTgtGk").Value)
            Assert.Equal("270,000", footer.Cells("TbcTotalKsktTgtGk").Value)
            Assert.Equal("0", footer.Cells("TbcTotalZndk").Value)
            PrintWithF1(cc02)
        End Using
        Assert.Contains("Zndk=32,000", ReportText("PAB04Report"))
    End Sub

    <Fact>
    Public Sub TaxClassificationStatementSumsSalesByTaxCategory()
        ' The period runs from 1/1 to 3/31. CD02 is built with the tax category codes from
        ' ZeikubunCodes.
        Using cd02 As CD02Form = DirectCast(OpenAfterPeriod("CD02", "1", "1", "3", "31", Function() New CD02Form(ZeikubunCodes())), CD02Form)
            Dim sales As Row = GridRow(cd02.tblSonekiList, "TbcKnjkmkCd", "400")
            ' Only vouchers that credit subject 400 carry tax category 101, so column 1 holds
            ' 200,000 + 300,000. The 5,000 credited to 402 has no tax category set.
            Assert.Equal("500,000", sales.Cells("TbcTax1").Value)
            PrintWithF1(cd02)
        End Using
        Assert.Contains("500,000", ReportText("PAB05Report"))
    End Sub

    <Fact>
    Public Sub ProfitIsRevenueLessExpenseOnScreenInPrintAndCsv()
        Using ce01 As CE01Form = DirectCast(OpenAfterPeriod("CE01", "1", "1", "3", "31", Function() New CE01Form()), CE01Form)
            ' Rows are counted from the end of the grid: the third from last holds the profit and
            ' the last holds the totals.
            Dim rows As Integer = ce01.TblSekssList.RowCount
            ' Expenses are 170,000 (601) + 12,000 + 8,000 + 6,000 + 15,000 = 211,000, so profit is
            ' 505,000 − 211,000 = 294,000.
            Assert.Equal("294,000", ce01.TblSekssList.Rows(rows - 3).Cells("LbcKgkL").Value)
            ' The left side is profit plus expenses (294,000 + 211,000); the right side is
            ' revenue. Both come to 505,000.
            Assert.Equal("505,000", ce01.TblSekssList.Rows(rows - 1).Cells("LbcKgkL").Value)
            Assert.Equal("505,000", ce01.TblSekssList.Rows(rows - 1).Cells("LbcKgkR").Value)
            PrintWithF1(ce01)
            ' The CSV holds amounts without thousands separators, unlike the screen.
            Dim csv As String = SaveCsv(ce01, "損益計算書20.csv")
            Assert.Contains("当　期　利　益,294000,", csv)
            Assert.Contains("合　計,505000,合　計,505000", csv)
        End Using
        Assert.Contains("KgkLeft=294,000", ReportText("PAB06Report"))
    End Sub

    <Fact>
    Public Sub BalanceSheetBalancesOnScreenInPrintAndCsv()
        Using cf01 As CF01Form = DirectCast(OpenAfterCutOff("CF01", "2020", "3", "31", Function() New CF01Form()), CF01Form)
            ' The last row holds the totals of both sides of the sheet.
            Dim total As Row = cf01.TblKskrList.Rows(cf01.TblKskrList.RowCount - 1)
            Assert.Equal("914,000", total.Cells("LbcKgkL").Value)
            Assert.Equal("914,000", total.Cells("LbcKgkR").Value)
            ' Unlike the other amount cells, this one holds the number without separators.
            Assert.Equal("294000", GridRow(cf01.TblKskrList, "LbcKmkMeiR", "当期利益").Cells("LbcKgkR").Value)
            PrintWithF1(cf01)
            Dim csv As String = SaveCsv(cf01, "貸借対照表20.csv")
            Assert.Contains("資産の部　計,914000,負債・資本の部　計,914000", csv)
        End Using
        Assert.Contains("KgkRight=914,000", ReportText("PAB07Report"))
    End Sub

    <Fact>
    Public Sub YearComparisonShowsThisYearsFiguresInPrintAndCsv()
        Using cg01 As New CG01Form()
            Drive(Sub() cg01.Show())
            ' 前年・前々年の仕訳がないことを知らせる
            Assert.Equal({"比較する年度のデータが存在しないため、一部の項目は表示されません。"}, _shown)
            ' Cleared so that SaveCsv's check of _shown sees only the CSV message.
            _shown.Clear()
            Dim list As GcMultiRow = cg01.TblNjGjThhList
            Assert.Equal("500,000", GridRow(list, "LbcKnjkmkCd", "400").Cells("LbcHnZndk").Value)
            Assert.Equal("294,000", list.Rows(list.RowCount - 1).Cells("LbcHnZndk").Value)
            PrintWithF1(cg01)
            Dim csv As String = SaveCsv(cg01, "年次対比.csv")
            Assert.Contains("400,,売上（収入）金額,500000,100,", csv)
            Assert.Contains("当　期　利　益,294000,", csv)
        End Using
        Assert.Contains("HnnnZndkKngk=294,000", ReportText("PAB08Report"))
    End Sub

    <Fact>
    Public Sub MonthComparisonCountsFromJanuaryToTheChosenMonthInCsv()
        Using cg01 As New CG01Form()
            Drive(Sub() cg01.Show())
            _shown.Clear()
            ' 表示期間「月別」、月「3月」をそれぞれ選んで Enter
            cg01.CmbNjGtjHj.SelectedIndex = 1
            PressEnter(cg01.CmbNjGtjHj)
            cg01.CmbGtHj.SelectedIndex = 2
            PressEnter(cg01.CmbGtHj)
            Dim cash As Row = GridRow(cg01.TblNjGjThhList, "LbcKnjkmkCd", "100")
            ' The first column is cash's opening balance; the other is the balance after the March
            ' vouchers.
            Assert.Equal("100,000", cash.Cells("LbcKaiszndk").Value)
            Assert.Equal("32,000", cash.Cells("LbcHnZndk").Value)
            Dim csv As String = SaveCsv(cg01, "月次対比.csv")
            Assert.Contains("100,,現金,100000,32000,100,", csv)
            ' The profit row counts January through March, with no value for the year being
            ' compared.
            Assert.Contains("１～３月利益,-,294000,", csv)
        End Using
    End Sub

    <Fact>
    Public Sub PeriodEndingBeforeItsStartIsRefused()
        BRASession.SetAttribute("NCJ.IF_GamenID", "HA01")
        BRASession.SetAttribute("NCJ.IF_SenisakiGameId", "CE01")
        Using cd01 As New CD01Form(Nothing)
            Drive(Sub() cd01.Show())
            ' The period end (1/1) is before its start (3/31).
            SetPeriod(cd01, "3", "31", "1", "1")
            Click(cd01, "BtnConfirm")
            ' CD01 staying open shows that the confirmation was refused.
            Assert.True(cd01.Visible)
        End Using
        Assert.Equal({"範囲指定が正しくありません。"}, _shown)
        ' The refused period never reaches the session, so no end date is stored.
        Assert.Null(BRASession.GetAttribute("NCJ.IF_StkTermTo"))
    End Sub
#End Region

#Region "helpers"
    ''' <summary>
    ''' 2020 年の帳簿を作り（AA01）、現金と普通預金の開始残高を入れ（AC01）、1～3 月の伝票 12 枚を登録する
    ''' </summary>
    Private Sub MakeBooks()
        CreateDataFile("山田太郎", "2020")
        Using ac01 As New AC01Form()
            Drive(Sub() ac01.Show())
            ' The opening balances are entered as of month 1, day 1, which is the start of the
            ' year.
            ac01.TxtKasTs.Text = "1"
            ac01.TxtKasHi.Text = "1"
            Dim list As GcMultiRow = Ctl(Of GcMultiRow)(ac01, "TblKshznList")
            Drive(Sub() list.Focus())
            ' 期首からの開始残高なので元入金（600,000）は自動で計算される
            For Each balance In {Tuple.Create("100", "100000"), Tuple.Create("102", "500000")}
                ' The row is found through its Tag: the subject code must match and the
                ' sub-subject code must be the blank three-space value.
                Dim cell As Cell = list.Rows.Cast(Of Row).First(
                    Function(r) TypeOf r.Tag Is MultiRowTagInfo AndAlso DirectCast(r.Tag, MultiRowTagInfo).CurrentKmk.Kmk_cd = balance.Item1 AndAlso
                                DirectCast(r.Tag, MultiRowTagInfo).CurrentKmk.Hj_kmk_cd = "   ").Cells("TbcZanko")
                list.CurrentCellPosition = New CellPosition(cell.RowIndex, "TbcZanko")
                ' The value goes through the grid's editing control between BeginEdit and EndEdit,
                ' so the grid handles it as a typed entry.
                list.BeginEdit(True)
                list.EditingControl.Text = balance.Item2
                list.EndEdit()
            Next
            Click(ac01, "BtnTrk")
        End Using

        ' Each tuple is (date, debit subject, credit subject, amount), and the same amount is
        ' booked on both sides.
        Dim vouchers = {
            Tuple.Create(#1/10/2020#, "107", "400", 200000D), Tuple.Create(#1/15/2020#, "601", "100", 50000D),
            Tuple.Create(#1/20/2020#, "102", "107", 150000D), Tuple.Create(#1/25/2020#, "703", "100", 8000D),
            Tuple.Create(#2/5/2020#, "107", "400", 300000D), Tuple.Create(#2/10/2020#, "601", "201", 120000D),
            Tuple.Create(#2/15/2020#, "702", "102", 12000D), Tuple.Create(#2/20/2020#, "704", "102", 6000D),
            Tuple.Create(#2/28/2020#, "201", "102", 100000D), Tuple.Create(#3/5/2020#, "100", "402", 5000D),
            Tuple.Create(#3/10/2020#, "102", "107", 250000D), Tuple.Create(#3/25/2020#, "709", "100", 15000D)}
        Dim dlayer As New T001swkDLayer("TEST")
        ' Voucher main numbers run from 1 to 12 in list order, each with sub number 1.
        Dim no As Integer = 0
        For Each v In vouchers
            no += 1
            Dim swk As New T001_swk With {
                .Kaik_nend = 2020, .Dnpy_main_no = no, .Dnpy_sub_no = 1, .Denp_date = v.Item1, .Fti_jh_kbn = 1,
                .Krkt_kmk_cd = v.Item2, .Krkt_hj_kmk_cd = "   ", .Krkt_kmk_kngk = v.Item4,
                .Kskt_kmk_cd = v.Item3, .Kskt_hj_kmk_cd = "   ", .Kskt_kmk_kngk = v.Item4,
                .Tky_mei = "伝票" & no, .Sishksn_date = Date.Now, .Sishksnusr_mei = "TEST"}
            ' 売上は 10% 課税（課税1）
            If v.Item3 = "400" Then
                swk.Kskt_z_kbn = 101
            End If
            dlayer.InsertT001swk(New T001swkDLayer_InsertT001swkIn With {.T001_swk = swk})
        Next
        ' Drops any messages shown while the books were built, so each test's checks on _shown
        ' start empty.
        _shown.Clear()
    End Sub

    ''' <summary>メニューと同じく CA01 で集計日付を確定してから帳票画面を開く</summary>
    Private Function OpenAfterCutOff(stkKbn As String, y As String, m As String, d As String, create As Func(Of Form)) As Form
        ' The report screen is chosen through the session value, and the date is confirmed in CA01
        ' before the factory builds the screen.
        BRASession.SetAttribute("NCJ.IF_GamenID", "HA01")
        BRASession.SetAttribute("NCJ.IF_StkKbn", stkKbn)
        Using ca01 As New CA01Form()
            Drive(Sub() ca01.Show())
            ca01.TxtSykeTermY.Text = y
            ca01.TxtSykeTermM.Text = m
            ca01.TxtSykeTermD.Text = d
            Click(ca01, "BtnKakutei")
        End Using
        Dim form As Form = create()
        Drive(Sub() form.Show())
        ' No message may appear while the report opens.
        Assert.Empty(_shown)
        Return form
    End Function

    ''' <summary>メニューと同じく CD01 で期間（2020 年）を確定してから帳票画面を開く</summary>
    Private Function OpenAfterPeriod(gamenId As String, fromM As String, fromD As String, toM As String, toD As String, create As Func(Of Form)) As Form
        BRASession.SetAttribute("NCJ.IF_GamenID", "HA01")
        BRASession.SetAttribute("NCJ.IF_SenisakiGameId", gamenId)
        Using cd01 As New CD01Form(Nothing)
            Drive(Sub() cd01.Show())
            SetPeriod(cd01, fromM, fromD, toM, toD)
            Click(cd01, "BtnConfirm")
        End Using
        Dim form As Form = create()
        Drive(Sub() form.Show())
        Assert.Empty(_shown)
        Return form
    End Function

    Private Shared Sub SetPeriod(cd01 As CD01Form, fromM As String, fromD As String, toM As String, toD As String)
        cd01.TxtStkkkFromYear.Text = "2020"
        cd01.TxtStkkkFromMonth.Text = fromM
        cd01.TxtStkkkFromDay.Text = fromD
        cd01.TxtStkkkToYear.Text = "2020"
        cd01.TxtStkkkToMonth.Text = toM
        cd01.TxtStkkkToDay.Text = toD
    End Sub

    ''' <summary>F1（印刷）を押し、印刷設定（FF01）で印刷する</summary>
    Private Sub PrintWithF1(form As Form)
        ' _onForm is called for forms that open during the click; only FF01 is acted on, by
        ' pressing its print button.
        _onForm = Sub(f)
                      If TypeOf f Is FF01Form Then
                          Ctl(Of Button)(f, "BtnPrint").PerformClick()
                      End If
                  End Sub
        Click(form, "BtnF1")
        ' Reset so that forms opened later are not acted on.
        _onForm = Nothing
    End Sub

    ''' <summary>Enter（CSV 出力）を押し、保存ダイアログで一時フォルダに保存して、できたファイル（Shift_JIS）を読む</summary>
    Private Function SaveCsv(form As Form, fileName As String) As String
        _onForm = Sub(f)
                      Dim controls As List(Of Control) = AllControls(f)
                      ' The save dialog's file name box already holds fileName; it is replaced
                      ' with a full path inside _dir.
                      controls.OfType(Of ComboBox).First(Function(c) c.Text = fileName).Text = Path.Combine(_dir, fileName)
                      ' The "&" is removed because it may be there as a keyboard mnemonic in the
                      ' button text.
                      controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                  End Sub
        ' Queues the answer No to the "open the file?" question that follows the save.
        _answers.Enqueue(DialogResult.No)
        Click(form, "BtnEnter")
        _onForm = Nothing
        Assert.Equal({"CSVファイルを出力しました。ファイルを開きますか？"}, _shown)
        Dim csvPath As String = Path.Combine(_dir, fileName)
        Return File.ReadAllText(csvPath, Encoding.GetEncoding("Shift_JIS"))
    End Function

    ''' <summary>コンボボックスで Enter キーを押す</summary>
    Private Sub PressEnter(combo As ComboBox)
        ' OnKeyDown is protected, so reflection calls it to send an Enter key to the combo box.
        Dim onKeyDown As MethodInfo = GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance)
        Drive(Sub() onKeyDown.Invoke(combo, {New KeyEventArgs(Keys.Enter)}))
    End Sub

    Private Shared Function AllControls(parent As Control) As List(Of Control)
        Dim list As New List(Of Control)
        For Each c As Control In parent.Controls
            list.Add(c)
            ' Descends into every child, so controls at any depth are included.
            list.AddRange(AllControls(c))
        Next
        Return list
    End Function

    Private Function ReportText(report As String) As String
        ' Single requires exactly one file for the report in the folder.
        Return File.ReadAllText(Directory.GetFiles(Path.Combine(_dir, "report"), report & "_*.txt").Single())
    End Function

    Private Shared Function GridRow(list As GcMultiRow, cellName As String, value As String) As Row
        ' CStr of an empty cell gives an empty string, and Trim strips padding. First throws if no
        ' row matches.
        Return list.Rows.Cast(Of Row).First(Function(r) value.Equals(Trim(CStr(r.Cells(cellName).Value))))
    End Function
#End Region

End Class
