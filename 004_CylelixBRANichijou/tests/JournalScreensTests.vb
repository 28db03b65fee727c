Imports System.IO
Imports System.Windows.Forms
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player.UserContorl
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Player
Imports GrapeCity.Win.MultiRow
Imports Xunit

''' <summary>
''' 仕訳帳入力（BB01）と摘要参照（FG01）・科目参照（FG02）・事例登録（FH01）・事例参照（FH02）
''' </summary>
<Collection("004 screens")>
Public Class JournalScreensTests
    Inherits ScreenTestBase

    ''' <summary>メニューの代わりの MDI の親</summary>
    Private ReadOnly _menu As Form

    ''' <summary>データはひな型から直接作る（AA01 を通さない）</summary>
    Public Sub New()
        ' Each test gets a new data file in its own folder, built from the SdfTemplate table and
        ' master data SQL.
        UserInfo.SdfFilePath = Path.Combine(_dir, "test.sdf")
        SdfTemplate.CreateSdf(UserInfo.SdfFilePath, SdfTemplate.TABLES_SQL, SdfTemplate.MASTER_DATA_SQL)
        ' BRA_REPORT_DIR sends printed reports into the test folder, where the print tests read
        ' them.
        Environment.SetEnvironmentVariable("BRA_REPORT_DIR", Path.Combine(_dir, "report"))
        'メニューがデータファイルを開いた後に置くコード表
        BRASession.SetAttribute("NCJ.IF_CdTbl", New IB01FLayer("HA01").CdTbl)
        ' A bare MDI container is shown so OpenJournal can open screens inside it.
        _menu = New Form With {.IsMdiContainer = True}
        _menu.Show()
    End Sub

#Region "jobs"
    <Fact>
    Public Sub JournalListsVouchersInDateOrder()
        ' Vouchers are added out of date order; the grid must list them by date and end with one
        ' empty row for new input.
        AddVouchers({#6/20/2019#, "二十日"}, {#6/5/2019#, "五日"}, {#6/10/2019#, "十日"})
        Using form As BB01Form = OpenJournal()
            Dim grid As GcMultiRow = Ctl(Of GcMultiRow)(form, "TblSwkList")
            Assert.Equal({"五日", "十日", "二十日", ""}, grid.Rows.Select(Function(r) CStr(r.Cells("TbcTkyMei").Value)).ToArray())
            ' The day cell holds only the day; the row shows the debit account's name and the
            ' amount with thousands separators.
            Assert.Equal("5", CStr(grid.Rows(0).Cells("TbcDenpdateDay").Value))
            Assert.Equal("現金", CStr(grid.Rows(0).Cells("LbcKrktKmkMei").Value))
            Assert.Equal("1,000", CStr(grid.Rows(0).Cells("TbcKrktMoney").Value))
            ' No message may appear while the screen opens.
            Assert.Empty(_shown)
        End Using
    End Sub

    <Fact>
    Public Sub TypedRowIsSaved()
        AddVouchers({#6/5/2019#, "既存"})
        Using form As BB01Form = OpenJournal()
            ' Row 1 is the empty row below the existing voucher; account cells are left empty here
            ' and chosen through Pick from the cell's list.
            FillRow(form, 1, "25", "", "2500", "", "入力した仕訳")
            Pick(form, 1, "CmcKrktKmkCd", "100")
            Pick(form, 1, "CmcKsktKmkCd", "400")
            Click(form, "BtnEnter")
        End Using
        Dim swk As List(Of T001_swk) = FromFile(AddressOf ReadSwk)
        Assert.Equal(2, swk.Count)
        Assert.Equal("100", swk(1).Krkt_kmk_cd)
        Assert.Equal("入力した仕訳", swk(1).Tky_mei)
        Assert.Equal(#6/25/2019#, swk(1).Denp_date)
        ' The amount is compared as Decimal? to match the stored column's type.
        Assert.Equal(CType(2500D, Decimal?), swk(1).Kskt_kmk_kngk)
        Assert.Equal("400", swk(1).Kskt_kmk_cd)
        '補助科目なしは他の画面と同じく空白３文字、印刷した仕訳帳の行は両方の科目名を持つ
        Assert.Equal({"   ", "   "}, {swk(1).Krkt_hj_kmk_cd, swk(1).Kskt_hj_kmk_cd})
        ' The journal is opened again so the print reads the saved row.
        Using form As BB01Form = OpenJournal()
            ' _onForm is set before F1, so the print screen opened by F1 gets its print button
            ' clicked.
            _onForm = Sub(f) Click(f, "BtnPrint")
            Click(form, "BtnF1")
        End Using
        ' Single requires exactly one report file and exactly one line holding the typed summary.
        Dim printed As String = File.ReadAllLines(Directory.GetFiles(Path.Combine(_dir, "report")).Single()).Single(Function(l) l.Contains("入力した仕訳"))
        Assert.Contains("KnjouKmkmiShu=現金", printed)
        Assert.Contains("KsktKnjKmkmSh=売上", printed)
    End Sub

    ''' <summary>
    ''' A save refused with BRAApplicationException must leave nothing stored, so the next voucher
    ''' added is the only row in the file.
    ''' </summary>
    <Fact>
    Public Sub AnEntryRefusedDuringItsSaveLeavesTheNextSaveStored()
        Dim flayer As New NichijouCommonFLayer()
        '補助科目コードのない仕訳は勘定科目の更新で業務エラーになる
        Dim refused As New T001_swk With {.Denp_date = #6/5/2019#, .Krkt_kmk_cd = "100", .Krkt_kmk_kngk = 1D, .Kskt_kmk_cd = "400", .Kskt_kmk_kngk = 1D, .Kskt_hj_kmk_cd = "", .Tky_mei = "断られる"}
        ' The header is read with GetKhnjh("TEST") and passed straight to InsertSwk.
        Assert.Throws(Of BRAApplicationException)(Sub() flayer.InsertSwk(flayer.GetKhnjh("TEST"), New List(Of T001_swk) From {refused}))
        AddVouchers({#6/6/2019#, "次の登録"})
        Assert.Equal({"次の登録"}, FromFile(AddressOf ReadSwk).Select(Function(s) s.Tky_mei).ToArray())
    End Sub

    <Fact>
    Public Sub CorrectedRowIsSaved()
        AddVouchers({#6/5/2019#, "一件目"}, {#6/6/2019#, "二件目"})
        ' Display mode 1 is set before opening; in it, changing row 1 and pressing Enter rewrites
        ' the second voucher in place.
        BRASession.SetAttribute("NCJ.IF_GamenHyojiMode", 1)
        Using form As BB01Form = OpenJournal()
            FillRow(form, 1, "7", "100", "1200", "400", "二件目訂正")
            Click(form, "BtnEnter")
        End Using
        Dim swk As List(Of T001_swk) = ReadSwk()
        Assert.Equal(2, swk.Count)
        Assert.Equal("二件目訂正", swk(1).Tky_mei)
        Assert.Equal(CType(1200D, Decimal?), swk(1).Krkt_kmk_kngk)
        ' The stored Shse_cnt is 1 after this single correction, and the record count stays at 2.
        Assert.Equal(1, swk(1).Shse_cnt)
        Assert.Empty(_shown)
    End Sub

    <Fact>
    Public Sub DeletedRowIsRemovedAndRecorded()
        AddVouchers({#6/5/2019#, "残す"}, {#6/6/2019#, "削除する"})
        ' In display mode 2, Enter removes the selected rows; row 0 is deselected and row 1
        ' selected, so only 削除する goes.
        BRASession.SetAttribute("NCJ.IF_GamenHyojiMode", 2)
        Using form As BB01Form = OpenJournal()
            Dim grid As GcMultiRow = Ctl(Of GcMultiRow)(form, "TblSwkList")
            grid.Rows(0).Selected = False
            grid.Rows(1).Selected = True
            Click(form, "BtnEnter")
        End Using
        Assert.Equal({"残す"}, ReadSwk().Select(Function(s) s.Tky_mei).ToArray())
        ' The deleted row must also be written to T010_swksysskj, found by its summary.
        Assert.Equal(1, Scalar("SELECT COUNT(*) FROM T010_swksysskj WHERE tky_mei = '削除する'"))
    End Sub

    <Fact>
    Public Sub JournalPrintsToTheReportFile()
        ' Sub-account 001 under account 102 is added and set on the voucher, so its printed line
        ' must carry the account name 普通預金 and the sub-account name.
        AddSubAccount("102", "001", "みずほ銀行")
        AddVouchers({#6/5/2019#, "印刷する仕訳", "102", 1000D})
        ' The update has no WHERE clause; the file holds only the one voucher.
        Execute("UPDATE T001_swk SET krkt_hj_kmk_cd = @p0", "001")
        Using form As BB01Form = OpenJournal()
            ' The print runs first; the editing below only checks the name cell and saves nothing.
            _onForm = Sub(f) Click(f, "BtnPrint")
            Click(form, "BtnF1")
            '補助科目コードを入力すると補助科目名（科目名の普通預金ではない）を表示する
            Pick(form, 1, "CmcKrktKmkCd", "102")
            Current(form, 1, "TbcKrktHjKmkCd")
            Dim grid As GcMultiRow = Ctl(Of GcMultiRow)(form, "TblSwkList")
            grid.BeginEdit(False)
            ' The text is cleared and then built digit by digit, as typing would, before the
            ' sub-account name cell of row 1 is read.
            grid.EditingControl.Text = ""
            For Each digit As Char In "001"
                grid.EditingControl.Text &= digit
            Next
            Assert.Equal("みずほ銀行", CStr(grid.Rows(1).Cells("LbcKrktHjKmkMei").Value))
        End Using
        ' The report file is the one written by the print earlier in this test.
        Dim reports As String() = Directory.GetFiles(Path.Combine(_dir, "report"))
        Assert.NotEmpty(reports)
        '補助科目のある行は科目名と補助科目名を持つ
        Dim printed As String = File.ReadAllLines(reports(0)).Single(Function(l) l.Contains("印刷する仕訳"))
        Assert.Contains("KnjouKmkmiShu=普通預金", printed)
        Assert.Contains("HjoKmkMiShu=みずほ銀行", printed)
    End Sub

    <Fact>
    Public Sub MonthlyPagesInInputOrderFollowAPeriodAcrossTwoYears()
        ' The period runs from April 2019 to March 2020, so months of the second calendar year
        ' must print after those of the first.
        Execute("UPDATE T000_khnjh SET kaikkknstr_date = @p0, kaiszndksete_date = @p0, kaikkknend_date = @p1", "2019-04-01 00:00:00", "2020-03-31 00:00:00")
        AddVouchers({#6/5/2019#, "六月"}, {#1/10/2020#, "一月"})
        Using form As BB01Form = OpenJournal()
            ' Index 1 of CmbHyojiJun is chosen before F1, together with a page break per month on
            ' the print screen.
            Ctl(Of ComboBox)(form, "CmbHyojiJun").SelectedIndex = 1
            _onForm = Sub(f)
                          Ctl(Of CheckBox)(f, "ChkPageBreakTsukitani").Checked = True
                          Click(f, "BtnPrint")
                      End Sub
            Click(form, "BtnF1")
        End Using
        '期首の六月が翌年の一月より先に印刷される
        Dim printed As String = File.ReadAllText(Directory.GetFiles(Path.Combine(_dir, "report")).Single())
        ' The range 0 to the index of 一月 fails both when 六月 is missing (-1) and when it comes
        ' later.
        Assert.InRange(printed.IndexOf("TkyMei=六月"), 0, printed.IndexOf("TkyMei=一月"))
    End Sub

    <Fact>
    Public Sub SummaryStoredWithF8IsReturnedByTheSummaryLookup()
        Using form As BB01Form = OpenJournal()
            FillRow(form, 0, "25", "100", "2500", "400", "電話代")
            Current(form, 0, "TbcTkyMei")
            ' F8 stores the current row's summary; after it is cleared, F9 opens the summary
            ' lookup and Enter there puts 電話代 back.
            Click(form, "BtnF8")
            FillRow(form, 0, "25", "100", "2500", "400", "")
            Current(form, 0, "TbcTkyMei")
            _onForm = Sub(f) PressEnter(f)
            Click(form, "BtnF9")
            Assert.Equal("電話代", CStr(Ctl(Of GcMultiRow)(form, "TblSwkList").Rows(0).Cells("TbcTkyMei").Value))
            ' ZZM499E must not be among the messages shown during the lookup.
            Assert.DoesNotContain(BRAMessageCatalog.GetMessage("ZZM499E"), _shown)
        End Using
    End Sub

    <Fact>
    Public Sub AccountLookupReturnsThePickedAccount()
        Using form As BB01Form = OpenJournal()
            Current(form, 0, "CmcKrktKmkCd")
            _onForm = Sub(f)
                          Dim list As GcMultiRow = Ctl(Of GcMultiRow)(f, "TblKmkList")
                          ' The row chosen is account 400 with a Kmk_sub_cd other than three
                          ' spaces; every other row is deselected so Enter returns only that one.
                          Dim row As Row = list.Rows.First(Function(r) CType(r.Tag, FG02MultiRowTagInfo).CurrentKmk.Kmk_cd = "400" AndAlso
                                                              CType(r.Tag, FG02MultiRowTagInfo).CurrentKmk.Kmk_sub_cd <> "   ")
                          For Each r As Row In list.Rows
                              r.Selected = r Is row
                          Next
                          PressEnter(f)
                      End Sub
            Click(form, "BtnF7")
            Assert.Equal("400", CStr(Ctl(Of GcMultiRow)(form, "TblSwkList").Rows(0).Cells("CmcKrktKmkCd").Value))
        End Using
    End Sub

    <Fact>
    Public Sub TemplateRegisteredFromARowIsReturnedByTheTemplateLookup()
        Using form As BB01Form = OpenJournal()
            ' F4 registers the row as a template under the keyword けいたい; the test then reads it
            ' back from the file.
            FillRow(form, 0, "25", "704", "8000", "100", "携帯電話料金")
            _onForm = Sub(f)
                          Ctl(Of TextBox)(f, "TxtKwd").Text = "けいたい"
                          PressEnter(f)
                      End Sub
            Click(form, "BtnF4")
            Dim swkjr As List(Of T003_swkjr) = Templates()
            Assert.Equal(1, swkjr.Count)
            Assert.Equal("704", swkjr(0).Krkt_kmk_cd)
            Assert.Equal("携帯電話料金", swkjr(0).Tky_mei)

            ' Accounts and summary are cleared so the values checked after F5 can only come from
            ' the chosen template.
            FillRow(form, 0, "25", "", "8000", "", "")
            _onForm = Sub(f)
                          Dim list As GcMultiRow = Ctl(Of GcMultiRow)(f, "TblJriList")
                          ' The lookup's current cell is moved to the けいたい row before Enter.
                          list.CurrentCellPosition = New CellPosition(list.Rows.First(Function(r) CStr(r.Cells("LbcKwdMei").Value) = "けいたい").Index, 0)
                          PressEnter(f)
                      End Sub
            Click(form, "BtnF5")
            Dim row As Row = Ctl(Of GcMultiRow)(form, "TblSwkList").Rows(0)
            Assert.Equal("704", CStr(row.Cells("CmcKrktKmkCd").Value))
            Assert.Equal("100", CStr(row.Cells("CmcKsktKmkCd").Value))
            Assert.Equal("携帯電話料金", CStr(row.Cells("TbcTkyMei").Value))
        End Using
    End Sub
#End Region

#Region "rules and error paths"
    <Fact>
    Public Sub RefreshShowsTheWholePeriodAgain()
        AddVouchers({#6/5/2019#, "期間外"}, {#6/20/2019#, "期間内"})
        ' The session opens the screen on 10 to 30 June with NCJ.IF_ShokiHyoji False, so only 期間内
        ' is listed; F3 shows the whole period from 2019/1/1 again.
        BRASession.SetAttribute("NCJ.IF_SetKknStrDate", #6/10/2019#)
        BRASession.SetAttribute("NCJ.IF_SetKknEndDate", #6/30/2019#)
        BRASession.SetAttribute("NCJ.IF_ShokiHyoji", False)
        Using form As BB01Form = OpenJournal()
            Dim grid As GcMultiRow = Ctl(Of GcMultiRow)(form, "TblSwkList")
            Assert.Equal({"期間内", ""}, grid.Rows.Select(Function(r) CStr(r.Cells("TbcTkyMei").Value)).ToArray())
            Click(form, "BtnF3")
            Assert.Equal({"期間外", "期間内", ""}, grid.Rows.Select(Function(r) CStr(r.Cells("TbcTkyMei").Value)).ToArray())
            Assert.StartsWith("2019/1/1～", Ctl(Of TextBox)(form, "TxtSetteiKikan").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingEntryShowsAStarBeforeItsVoucherNumber()
        AddVouchers({#6/5/2019#, "振替"}, {#12/31/2019#, "決算整理"})
        ' fti_jh_kbn 3 on 決算整理 makes its number show with a star; the ordinary voucher shows plain
        ' "1".
        Execute("UPDATE T001_swk SET fti_jh_kbn = 3 WHERE tky_mei = '決算整理'")
        Using form As BB01Form = OpenJournal()
            Dim grid As GcMultiRow = Ctl(Of GcMultiRow)(form, "TblSwkList")
            Assert.Equal({"1", "*2"}, grid.Rows.Take(2).Select(Function(r) CStr(r.Cells("TbcDenpNo").Value)).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub SearchNarrowsTheJournalAndARowSavedThenStaysInTheList()
        AddVouchers({#6/5/2019#, "売上"})
        Using form As BB01Form = OpenJournal()
            ' The first session saves a 704 voucher so the search below has one row to find.
            FillRow(form, 1, "6", "704", "3000", "100", "電話")
            Click(form, "BtnEnter")
        End Using
        Using form As BB01Form = OpenJournal()
            '検索条件（F11・FB01）で通信費の仕訳に絞る
            _onForm = Sub(f)
                          ' Account 704 is both the start and the end of the code range, narrowing
                          ' the list to that account.
                          Ctl(Of TextBox)(f, "TxtKjKmkCodeStart").Text = "704"
                          Ctl(Of TextBox)(f, "TxtKjKmkCodeEnd").Text = "704"
                          PressEnter(f)
                      End Sub
            Click(form, "BtnF11")
            ' _onForm is cleared so the Enter below opens no search screen handling.
            _onForm = Nothing
            Dim grid As GcMultiRow = Ctl(Of GcMultiRow)(form, "TblSwkList")
            Assert.Equal({"電話", ""}, grid.Rows.Select(Function(r) CStr(r.Cells("TbcTkyMei").Value)).ToArray())
            FillRow(form, 1, "7", "704", "4000", "100", "電話２")
            Click(form, "BtnEnter")
            ' A row saved while the list is narrowed stays after 電話 and before the empty row, and
            ' the file then holds all three vouchers.
            Assert.Equal({"電話", "電話２", ""}, grid.Rows.Select(Function(r) CStr(r.Cells("TbcTkyMei").Value)).ToArray())
        End Using
        Assert.Equal(3, ReadSwk().Count)
    End Sub

    <Fact>
    Public Sub AccountLookupCanShowOnlyAccountsInUse()
        AddVouchers({#6/5/2019#, "売上"})
        '総勘定元帳（BG01）と同じく、科目と仕訳をセッションに読んでから開く
        Call New NichijouCommonPLayer().GetSwkLockKnjkmk(_menu, "BG01")
        BRASession.SetAttribute("NCJ.IF_FG02SenimotoGamen", "BG01")
        BRASession.SetAttribute("NCJ.IF_ButtonKbnFlag", 2)
        BRASession.SetAttribute("NCJ.IF_HyojMdStartValue", 1)
        BRASession.SetAttribute("NCJ.IF_ToFg02KmkList", BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"))
        Using form As New FG02Form()
            Drive(Sub() form.Show())
            ' Ticking ChckFirt narrows the list to accounts with vouchers, 100 and 400; rows with
            ' Kmk_cd of three spaces are left out of the check.
            Ctl(Of CheckBox)(form, "ChckFirt").Checked = True
            Dim accounts As String() = Ctl(Of GcMultiRow)(form, "TblKmkList").Rows.
                Select(Function(r) CType(r.Tag, FG02MultiRowTagInfo).CurrentKmk).
                Where(Function(k) k.Kmk_cd <> "   ").Select(Function(k) k.Kmk_cd).ToArray()
            Assert.Equal({"100", "400"}, accounts)
            Assert.Empty(_shown)
        End Using
    End Sub

    <Fact>
    Public Sub SameRowCannotBeRegisteredAsATemplateTwice()
        Using form As BB01Form = OpenJournal()
            FillRow(form, 0, "25", "704", "8000", "100", "携帯電話料金")
            _onForm = Sub(f)
                          Ctl(Of TextBox)(f, "TxtKwd").Text = "けいたい"
                          PressEnter(f)
                      End Sub
            Click(form, "BtnF4")
            ' The second F4 on the same row must show AZM008W and leave one template.
            Click(form, "BtnF4")
        End Using
        Assert.Contains(BRAMessageCatalog.GetMessage("AZM008W"), _shown)
        Assert.Single(Templates())
    End Sub
#End Region

#Region "helpers"
    ''' <summary>メニューの「仕訳帳入力」と同じく、MDI 子画面として開く</summary>
    Private Function OpenJournal() As BB01Form
        Dim form As New BB01Form(ZeikubunCodes())
        ' Setting MdiParent before Show opens the screen inside _menu, as the menu does.
        form.MdiParent = _menu
        Drive(Sub() form.Show())
        Return form
    End Function

    Private Shared Sub Current(form As Form, index As Integer, cellName As String)
        ' The current cell is the target for Pick, the F-key lookups and the checks on the active
        ' cell.
        Ctl(Of GcMultiRow)(form, "TblSwkList").CurrentCellPosition = New CellPosition(index, cellName)
    End Sub

    ''' <summary>明細の１行に入力する（年月は 2019 年 6 月、金額は入力した後の表示と同じ３桁区切り）</summary>
    Private Shared Sub FillRow(form As Form, index As Integer, day As String, krktKmkCd As String, kngk As String, ksktKmkCd As String, tekiyo As String)
        Dim grid As GcMultiRow = Ctl(Of GcMultiRow)(form, "TblSwkList")
        Dim row As Row = grid.Rows(index)
        grid.CurrentCellPosition = New CellPosition(index, "TbcDenpdateDay")
        row.Cells("TbcDenpdateYear").Value = "19"
        row.Cells("TbcDenpdateMonth").Value = "6"
        row.Cells("TbcDenpdateDay").Value = day
        row.Cells("CmcKrktKmkCd").Value = krktKmkCd
        ' The amount is written as it looks after input, e.g. "2500" becomes "2,500"; an empty
        ' amount stays empty.
        row.Cells("TbcKrktMoney").Value = If(kngk = "", "", CDec(kngk).ToString("#,##0"))
        row.Cells("CmcKsktKmkCd").Value = ksktKmkCd
        row.Cells("TbcKsktMoney").Value = If(kngk = "", "", CDec(kngk).ToString("#,##0"))
        row.Cells("TbcTkyMei").Value = tekiyo
        ' Values are written straight into cells, so the tag flags and NCJ.IF_KoshinFlg mark the
        ' row as changed and not empty for Enter to save it.
        CType(row.Tag, MultiRowTagInfoSwk).IsChanged = True
        CType(row.Tag, MultiRowTagInfoSwk).IsRowNothing = False
        BRASession.SetAttribute("NCJ.IF_KoshinFlg", True)
    End Sub

    ''' <summary>科目のセルで一覧を開き、コードで始まる項目（「　100 現金」など）を選ぶ</summary>
    Private Shared Sub Pick(form As Form, index As Integer, cellName As String, kmkCd As String)
        Current(form, index, cellName)
        Dim grid As GcMultiRow = Ctl(Of GcMultiRow)(form, "TblSwkList")
        grid.BeginEdit(False)
        Dim list As ComboBoxEditingControl = CType(grid.EditingControl, ComboBoxEditingControl)
        ' Items are trimmed and matched on the code plus a space, so "100" picks "100 現金" but no
        ' code that only begins with 100.
        list.SelectedIndex = list.Items.Cast(Of Object).ToList().FindIndex(Function(item) CStr(item).Trim().StartsWith(kmkCd & " "))
    End Sub

    Private Shared Sub PressEnter(f As Form)
        Dim button As BRAButton = Ctl(Of BRAButton)(f, "BtnEnter")
        button.PerformClick(button, EventArgs.Empty)
    End Sub

    ''' <summary>仕訳帳から登録した（キーワード「けいたい」の）単一仕訳の事例</summary>
    Private Shared Function Templates() As List(Of T003_swkjr)
        ' The arguments TEST, 1, 1 are passed as they stand; filtering on けいたい keeps only
        ' templates these tests register.
        Return New NichijouCommonFLayer().GetSwkjrByKbn("TEST", 1, 1).Where(Function(s) s.Kwd_mei = "けいたい").ToList()
    End Function
#End Region

End Class
