Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player.UserContorl
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Player
Imports GrapeCity.Win.MultiRow
Imports Xunit

''' <summary>
''' 振替伝票入力・決算整理仕訳入力（BA01）と減価償却（JD02）・家事按分（IN02）の取込み
''' </summary>
<Collection("004 screens")>
Public Class VoucherScreensTests
    Inherits ScreenTestBase

    ''' <summary>データはひな型から直接作る（AA01 を通さない）</summary>
    Public Sub New()
        ' Each test gets its own SDF database built from the template table and master-data
        ' scripts under the test directory, so vouchers, numbers and history rows saved by one
        ' test never reach another.
        UserInfo.SdfFilePath = Path.Combine(_dir, "test.sdf")
        SdfTemplate.CreateSdf(UserInfo.SdfFilePath, SdfTemplate.TABLES_SQL, SdfTemplate.MASTER_DATA_SQL)
        ' Report output goes under the test directory, where VoucherPrintsToTheReportFile looks
        ' for the printed file.
        Environment.SetEnvironmentVariable("BRA_REPORT_DIR", Path.Combine(_dir, "report"))
    End Sub

#Region "jobs"
    ''' <summary>
    ''' The single-line voucher uses one number. The compound voucher's two lines share the next
    ''' number. So three rows carry firstNo, firstNo+1, firstNo+1, and both the label and the stored
    ''' next number advance to firstNo+2.
    ''' </summary>
    <Fact>
    Public Sub TwoLineAndCompoundVouchersAreSavedWithAdvancingNumbers()
        Using form As BA01Form = OpenFuriden()
            Dim firstNo As Integer = CInt(Ctl(Of Label)(form, "LblDenpyuNo").Text)
            FillRow(form, 0, "100", "5000", "400", "5000", "売上計上")
            Click(form, "BtnEnter")

            Click(form, "BtnTanitsuFukugo")
            FillRow(form, 0, "709", "3000", "100", "5000", "消耗品")
            FillRow(form, 1, "704", "2000", "", "", "通信費")
            Click(form, "BtnEnter")

            ' Rows are read back in voucher order. Index 2 is the compound voucher's second line,
            ' whose debit code was 704.
            Dim swk As List(Of T001_swk) = FromFile(Function() ReadSwk())
            Assert.Equal(3, swk.Count)
            Assert.Equal({firstNo, firstNo + 1, firstNo + 1}, swk.Select(Function(s) s.Dnpy_main_no).ToArray())
            Assert.Equal({1, 2, 2}, swk.Select(Function(s) s.Fti_jh_kbn).ToArray())
            Assert.Equal(CType(5000D, Decimal?), swk(0).Krkt_kmk_kngk)
            Assert.Equal("704", swk(2).Krkt_kmk_cd)
            Assert.Equal(CStr(firstNo + 2), Ctl(Of Label)(form, "LblDenpyuNo").Text)
            Assert.Equal(firstNo + 2, New NichijouCommonFLayer().GetKhnjh("BA01").Dnpysiban_no)
            ' An empty _shown means no message box appeared during either save.
            Assert.Empty(_shown)
        End Using
    End Sub

    <Fact>
    Public Sub CompoundRowsOfferTheAccountAndTaxListsAfterARowMenuOperationFailed()
        Using form As BA01Form = OpenFuriden()
            '行が選ばれていないときの行クリアはエラーになる
            Grid(form).Rows(0).Selected = False
            ' The private handler is reached through reflection by its name and the menu text, so
            ' renaming either breaks this test.
            Drive(Sub() form.GetType().GetMethod("RowEdit_EditRow", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, {"行クリア"}))
            Assert.NotEmpty(_shown)
            ' Selection is restored before the row is added, so the failed row operation is the
            ' only thing that differs from a normal run.
            Grid(form).Rows(0).Selected = True

            Click(form, "BtnTanitsuFukugo")
            Dim added As Row = Grid(form).Rows(1)
            Assert.NotEmpty(CType(added.Cells("CmcKarikataCode"), ComboBoxCell).Items)
            Assert.NotEmpty(CType(added.Cells("CmcKashikatazeikubun"), ComboBoxCell).Items)
        End Using
    End Sub

    <Fact>
    Public Sub AccountCodeTypedIntoItsCellIsTaken()
        Using form As BA01Form = OpenFuriden()
            ' The debit code is left blank here so that only the typed digits below can fill it.
            FillRow(form, 0, "", "5000", "400", "5000", "コード入力")
            ' The cell is put into edit mode, and the digits are appended one by one through the
            ' combo editing control. This takes the typing path rather than setting Value as
            ' FillRow does, and the name must already show "現金" before saving.
            Grid(form).CurrentCellPosition = New CellPosition(0, "CmcKarikataCode")
            Grid(form).BeginEdit(False)
            Dim editor As ComboBoxEditingControl = CType(Grid(form).EditingControl, ComboBoxEditingControl)
            For Each digit As Char In "100"
                editor.Text &= digit
            Next
            Assert.Equal("現金", CStr(Grid(form).Rows(0).Cells("LbcKarikatakamokuName").Value))
            Click(form, "BtnEnter")
        End Using
        ' After the form is disposed, exactly one row is stored, and its debit code is the typed
        ' "100".
        Assert.Equal("100", FromFile(Function() ReadSwk()).Single().Krkt_kmk_cd)
    End Sub

    <Fact>
    Public Sub PreviousAndNextShowSavedVouchers_CorrectionReplacesTheRows()
        Using form As BA01Form = OpenFuriden()
            FillRow(form, 0, "100", "1000", "400", "1000", "一件目")
            Click(form, "BtnEnter")
            FillRow(form, 0, "100", "2000", "400", "2000", "二件目")
            Click(form, "BtnEnter")

            ' From a new entry, the first Before shows the latest saved voucher and the second
            ' shows the older one. Before is then disabled because nothing older exists.
            Click(form, "BtnBefore")
            Assert.Equal("二件目", CStr(Grid(form).Rows(0).Cells("TbcTekiyo").Value))
            Click(form, "BtnBefore")
            Assert.Equal("一件目", CStr(Grid(form).Rows(0).Cells("TbcTekiyo").Value))
            Assert.False(Ctl(Of Button)(form, "BtnBefore").Enabled)
            Click(form, "BtnNext")
            Assert.Equal("二件目", CStr(Grid(form).Rows(0).Cells("TbcTekiyo").Value))

            ' Saving a displayed voucher replaces it in place: the count stays 2, row 1 holds the
            ' corrected text and amount, and its Shse_cnt becomes 1.
            FillRow(form, 0, "100", "2500", "400", "2500", "二件目訂正")
            Click(form, "BtnEnter")
            Dim swk As List(Of T001_swk) = ReadSwk()
            Assert.Equal(2, swk.Count)
            Assert.Equal("二件目訂正", swk(1).Tky_mei)
            Assert.Equal(CType(2500D, Decimal?), swk(1).Kskt_kmk_kngk)
            Assert.Equal(1, swk(1).Shse_cnt)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteModeRemovesTheVoucherAndKeepsARecord()
        Using form As BA01Form = OpenFuriden()
            FillRow(form, 0, "100", "1000", "400", "1000", "削除する")
            Click(form, "BtnEnter")
        End Using
        ' The delete-mode form gets the voucher through this session key instead of loading it
        ' itself.
        BRASession.SetAttribute("NCJ.IF_BA01SwkList", ReadSwk())
        ' In Sakujyo mode, Enter removes the rows handed over above.
        Using form As BA01Form = BA01Form.CreateFuridenFukugo(NCJConst.NCJBA01DisplayMode.Sakujyo, "BB01", ZeikubunCodes())
            form.Show()
            Click(form, "BtnEnter")
            Assert.Empty(ReadSwk())
            ' Deletion sets the session update flag and leaves one T010_swksysskj row with the
            ' deleted summary.
            Assert.True(CBool(BRASession.GetAttribute("NCJ.IF_BA01_KoshinFlg")))
            Assert.Equal(1, Scalar("SELECT COUNT(*) FROM T010_swksysskj WHERE tky_mei = '削除する'"))
        End Using
    End Sub

    <Fact>
    Public Sub VoucherPrintsToTheReportFile()
        ' Account 102 gets sub-account 001, so the printed line must carry the sub-account name as
        ' well as the account name.
        AddSubAccount("102", "001", "みずほ銀行")
        Using form As BA01Form = OpenFuriden()
            FillRow(form, 0, "102", "1000", "400", "1000", "印刷する伝票")
            Grid(form).Rows(0).Cells("TbcKarikatahojokamokuCode").Value = "001"
            Click(form, "BtnEnter")
            ' Printing works on a displayed saved voucher, so the test steps back to it first.
            Click(form, "BtnBefore")
            ' When FF01Form opens, its own BtnPrint is clicked so the report is written without
            ' user input.
            _onForm = Sub(f)
                          If f.Name = "FF01Form" Then
                              Dim enter As BRAButton = f.Controls.Find("BtnPrint", True).OfType(Of BRAButton)().First()
                              enter.PerformClick(enter, EventArgs.Empty)
                          End If
                      End Sub
            Click(form, "BtnPrint")
        End Using
        ' If no report directory exists, the messages shown are joined into the failure text.
        Assert.True(Directory.Exists(Path.Combine(_dir, "report")), String.Join("|", _shown))
        Dim reports As String() = Directory.GetFiles(Path.Combine(_dir, "report"))
        Assert.NotEmpty(reports)
        '補助科目のある行は科目名と補助科目名を持つ
        Dim printed As String = File.ReadAllLines(reports(0)).Single(Function(l) l.Contains("印刷する伝票"))
        Assert.Contains("KnjouKmkmiShu=普通預金", printed)
        Assert.Contains("HjoKmkMiShu=みずほ銀行", printed)
    End Sub

    <Fact>
    Public Sub ClosingEntryTakesInDepreciationAndApportionmentEntries()
        '事業専用割合 80% の車両：償却費の仕訳と、家事分を事業主貸へ振り替える仕訳
        Execute("INSERT INTO T114_gnkssn(trk_no, gysh_bnr_cd, kmk_cd, hj_kmk_cd, gnkshkyk_ssn_mei, seny_wr_su, swk_trk_umu_kbn, hnnbn_shkyk_gk_kngk, hnnn_htsykh_snny_kngk, nyryk_nend_date, sishksn_date) " &
                "VALUES (1, 1, '143', '   ', '営業用車両', 80, 0, 50000, 40000, '2019-12-31', '2019-12-31')")
        ' Apportionment for account 704 at 30: the 10,000 phone entry saved below should yield
        ' 3,000.
        Execute("INSERT INTO T008_kjbn(kjanbknr_no, kmk_cd, hj_kmk_cd, anbn_kbn, kjbn_ps_su, swk_kjbn_flg, sishksn_date) " &
                "VALUES (1, '704', '   ', 1, 30, 0, '2019-12-31')")
        Using form As BA01Form = OpenFuriden()
            FillRow(form, 0, "704", "10000", "100", "10000", "電話代")
            Click(form, "BtnEnter")
        End Using
        ' Clearing the session keeps state left by the first form out of the closing-entry form.
        BRASession.RemoveAll()
        Using form As BA01Form = BA01Form.CreateKessanshiwakeTanitsu(NCJConst.NCJBA01DisplayMode.Shinki, "HA01", ZeikubunCodes())
            form.Show()
            Assert.True(Ctl(Of Button)(form, "BtnGenkaShokyaku").Visible)
            ' ConfirmSelection accepts the list in the import dialog, or escapes from it when the
            ' list is empty or Enter is disabled.
            _onForm = AddressOf ConfirmSelection
            Click(form, "BtnGenkaShokyaku")
            '選ばれた２仕訳を１伝票に取り込む
            Assert.Equal("710", CStr(Grid(form).Rows(0).Cells("CmcKarikataCode").Value))
            Assert.Equal("143", CStr(Grid(form).Rows(0).Cells("CmcKashikataCode").Value))
            Assert.Equal("191", CStr(Grid(form).Rows(1).Cells("CmcKarikataCode").Value))
            ' Row 0 books the 50,000 depreciation from 143 to 710. Row 1 moves 50,000 − 40,000 =
            ' 10,000 from 710 to 191.
            Assert.Equal("10,000", CStr(Grid(form).Rows(1).Cells("TbcKashikataKingaku").Value))
            Click(form, "BtnEnter")

            Click(form, "BtnKajianbun")
            Assert.Equal("191", CStr(Grid(form).Rows(0).Cells("CmcKarikataCode").Value))
            ' 10,000 from account 704 × 30 / 100 = 3,000, credited against 191.
            Assert.Equal("3,000", CStr(Grid(form).Rows(0).Cells("TbcKashikataKingaku").Value))
            Click(form, "BtnEnter")
        End Using
        ' Both depreciation lines share Fti_jh_kbn 4. The single apportionment line has Fti_jh_kbn
        ' 3.
        Dim shokyaku As List(Of T001_swk) = ReadSwk().Where(Function(s) s.Fti_jh_kbn = 4).ToList()
        Assert.Equal({"143", "710"}, shokyaku.Select(Function(s) s.Kskt_kmk_cd).ToArray())
        Assert.Equal(CType(50000D, Decimal?), shokyaku(0).Krkt_kmk_kngk)
        Dim anbun As T001_swk = ReadSwk().Single(Function(s) s.Fti_jh_kbn = 3)
        Assert.Equal("191", anbun.Krkt_kmk_cd)
        Assert.Equal(CType(3000D, Decimal?), anbun.Kskt_kmk_kngk)
        ' Importing changes the source rows: swk_trk_umu_kbn goes from 0 to 3 and swk_kjbn_flg
        ' from 0 to true. Both assertions depend on those stored values.
        Assert.Equal(3, Scalar("SELECT swk_trk_umu_kbn FROM T114_gnkssn WHERE trk_no = 1"))
        Assert.True(CBool(Scalar("SELECT swk_kjbn_flg FROM T008_kjbn WHERE kjanbknr_no = 1")))
    End Sub

    <Fact>
    Public Sub TemplateWithTaxCategoriesIsTakenThroughTheTemplateLookup()
        '消費税を扱う（本年 対応する、一般課税）
        Execute("UPDATE T000_khnjh SET tndshhiz_flg = 1, tndshhiz_kbn = 1")
        '補助科目のある事例（102 普通預金－001 みずほ銀行）は補助科目名を表示する
        AddSubAccount("102", "001", "みずほ銀行")
        ' Template 90 uses debit 102-001 and credit 100, both with tax category 8, and keyword
        ' 'みずほ預入'.
        Execute("INSERT INTO T003_swkjr(swk_kbn, swkjr_no, swkjr_sub_no, kwd_mei, fkg_kbn, krkt_kmk_cd, krkt_hj_kmk_cd, krkt_z_kbn, kskt_kmk_cd, kskt_hj_kmk_cd, kskt_z_kbn, tky_mei, sishksn_date) " &
                "VALUES (1, 90, 1, 'みずほ預入', 1, '102', '001', 8, '100', '   ', 8, '預入', '2019-10-01')")
        ' The lambda below reads this variable when the lookup opens, so reassigning it later
        ' changes the search for the second form.
        Dim keyword As String = "みずほ預入"
        ' In the lookup dialog, the keyword is typed, searched, and the first result is accepted
        ' with Enter.
        _onForm = Sub(f)
                      Ctl(Of Control)(f, "TxtKwdMei").Text = keyword
                      Click(f, "BtnSearch")
                      Dim enter As BRAButton = Ctl(Of BRAButton)(f, "BtnEnter")
                      enter.PerformClick(enter, EventArgs.Empty)
                  End Sub
        Using form As BA01Form = OpenFuriden()
            Click(form, "BtnJireiSansho")
            Assert.Equal("みずほ銀行", CStr(Grid(form).Rows(0).Cells("LbcKarikatahojokamokuName").Value))
        End Using
        ' "現金仕入" is not inserted by this test, so it must come from the master data script.
        keyword = "現金仕入"
        Using form As BA01Form = OpenFuriden()
            Click(form, "BtnJireiSansho")
            Assert.Empty(_shown)
            Dim row As Row = Grid(form).Rows(0)
            Assert.Equal("601", CStr(row.Cells("CmcKarikataCode").Value))
            ' The combo cell holds a DisplayItem, and its IDNumber is compared as a byte with the
            ' expected category.
            Assert.Equal(CByte(ZeikubunIDNumber.課税1_税率10pc), CByte(CType(row.Cells("CmcKarikatazeikubun").Value, Cylelix.BRA.Common.Player.DisplayItem(Of ZeikubunCode)).Value.IDNumber))
            '取り込んだ事例（補助科目は空白）をもう一度事例設定しても、登録済み（AZM008W）で事例登録画面は開かない
            _onForm = Sub(f) f.Close()
            Click(form, "BtnJireiSettei")
            Assert.Contains(BRAMessageCatalog.GetMessage("AZM008W"), _shown)
            row.Cells("TbcKarikataKingaku").Value = "1,100"
            row.Cells("TbcKashikataKingaku").Value = "1,100"
            Click(form, "BtnEnter")
        End Using
        '事例の税区分は科目の税区分のまま（601 仕入金額 課税10%、100 現金 税外等）
        Dim swk As T001_swk = FromFile(Function() ReadSwk()).Single()
        Assert.Equal("601", swk.Krkt_kmk_cd)
        Assert.Equal(CType(ZeikubunIDNumber.課税1_税率10pc, Byte?), swk.Krkt_z_kbn)
        Assert.Equal(CType(ZeikubunIDNumber.税外等, Byte?), swk.Kskt_z_kbn)
    End Sub
#End Region

#Region "rules and error paths"
    <Fact>
    Public Sub UnbalancedVoucherShowsItsMessageAndIsNotSaved()
        Using form As BA01Form = OpenFuriden()
            Click(form, "BtnTanitsuFukugo")
            ' The debit side totals 3,000 + 1,000 = 4,000 against a credit of 2,000, so Enter must
            ' stop with BAM002E.
            FillRow(form, 0, "709", "3000", "100", "2000", "")
            FillRow(form, 1, "704", "1000", "", "", "")
            Click(form, "BtnEnter")
        End Using
        Assert.Contains(BRAMessageCatalog.GetMessage("BAM002E"), _shown)
        Assert.Empty(ReadSwk())
    End Sub

    <Fact>
    Public Sub VoucherWithoutAccountShowsItsMessageAndIsNotSaved()
        ' The next voucher number is captured first, so the test can show that a rejected save
        ' does not use one up.
        Dim dnpyNo As Integer? = New NichijouCommonFLayer().GetKhnjh("BA01").Dnpysiban_no
        Using form As BA01Form = OpenFuriden()
            FillRow(form, 0, "", "1000", "400", "1000", "科目なし")
            Click(form, "BtnEnter")
        End Using
        ' The message names the missing field and row "1", the first detail row.
        Assert.Contains(BRAMessageCatalog.GetMessage("AZM001E", "借方科目コード", "1"), _shown)
        Assert.Empty(ReadSwk())
        Assert.Equal(dnpyNo, New NichijouCommonFLayer().GetKhnjh("BA01").Dnpysiban_no)
    End Sub

    <Fact>
    Public Sub VoucherAfterYearEndTakesNextYearsNumber()
        ' The base record is read before saving so its counters can be compared with the values
        ' afterwards.
        Dim khnjh As T000_khnjh = New NichijouCommonFLayer().GetKhnjh("BA01")
        Using form As BA01Form = OpenFuriden()
            ' A 2020-02-10 date is stored under Kaik_nend + 1. It takes Dnpysiban_jnd_no and
            ' advances only that counter, leaving Dnpysiban_no unchanged.
            Ctl(Of TextBox)(form, "TxtYear").Text = "2020"
            Ctl(Of TextBox)(form, "TxtMonth").Text = "02"
            Ctl(Of TextBox)(form, "TxtDay").Text = "10"
            FillRow(form, 0, "100", "1000", "400", "1000", "翌年度")
            Click(form, "BtnEnter")
        End Using
        Dim swk As T001_swk = ReadSwk().Single()
        Assert.Equal(khnjh.Kaik_nend + 1, swk.Kaik_nend)
        Assert.Equal(khnjh.Dnpysiban_jnd_no, swk.Dnpy_main_no)
        Dim after As T000_khnjh = New NichijouCommonFLayer().GetKhnjh("BA01")
        Assert.Equal(khnjh.Dnpysiban_jnd_no + 1, after.Dnpysiban_jnd_no)
        Assert.Equal(khnjh.Dnpysiban_no, after.Dnpysiban_no)
    End Sub

    <Fact>
    Public Sub ClosingWithUnsavedInputSavesItOnYes()
        Using form As BA01Form = OpenFuriden()
            FillRow(form, 0, "100", "1000", "400", "1000", "閉じる前")
            ' The Yes answer is queued before Close so the save-changes prompt takes it. The
            ' voucher is then saved and AZM037I is shown.
            _answers.Enqueue(DialogResult.Yes)
            Click(form, "BtnClose")
            Assert.Contains(BRAMessageCatalog.GetMessage("AZM037I"), _shown)
        End Using
        Assert.Equal("閉じる前", ReadSwk().Single().Tky_mei)
    End Sub
#End Region

#Region "helpers"
    ''' <summary>メニューの「振替伝票入力」と同じく、新規入力の単一仕訳で開く</summary>
    Private Function OpenFuriden() As BA01Form
        ' Opens in Shinki mode from "HA01" dated 2019-06-15, the date every test that uses this
        ' helper starts from.
        Dim form As BA01Form = BA01Form.CreateFuridenTanitsu(NCJConst.NCJBA01DisplayMode.Shinki, "HA01", ZeikubunCodes())
        form.Show()
        Ctl(Of TextBox)(form, "TxtYear").Text = "2019"
        Ctl(Of TextBox)(form, "TxtMonth").Text = "06"
        Ctl(Of TextBox)(form, "TxtDay").Text = "15"
        Return form
    End Function

    ''' <summary>
    ''' The detail grid is found by control name, shared by every row helper in these tests.
    ''' </summary>
    Private Shared Function Grid(form As Form) As GcMultiRow
        Return Ctl(Of GcMultiRow)(form, "TblFrkeDnpyNyryList")
    End Function

    ''' <summary>明細の１行に入力する（金額は入力した後の表示と同じ３桁区切り）</summary>
    Private Shared Sub FillRow(form As Form, index As Integer, krktKmkCd As String, krktKngk As String, ksktKmkCd As String, ksktKngk As String, tekiyo As String)
        Dim row As Row = Grid(form).Rows(index)
        row.Cells("CmcKarikataCode").Value = krktKmkCd
        ' Amounts are entered as the screen displays them: "5000" becomes "5,000". An empty string
        ' stays empty, since CDec cannot parse it.
        row.Cells("TbcKarikataKingaku").Value = If(krktKngk = "", "", CDec(krktKngk).ToString("#,##0"))
        row.Cells("CmcKashikataCode").Value = ksktKmkCd
        row.Cells("TbcKashikataKingaku").Value = If(ksktKngk = "", "", CDec(ksktKngk).ToString("#,##0"))
        row.Cells("TbcTekiyo").Value = tekiyo
        ' Each fill also sets NCJ.IF_Ba01Gamen_KoshinFlg to True in the session. Tests that save
        ' or close after FillRow therefore run with that flag on.
        BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", True)
    End Sub

    ''' <summary>JD02・IN02 は開いた時にすべての仕訳が選ばれているので、そのまま確定する</summary>
    Private Sub ConfirmSelection(f As Form)
        Dim button As BRAButton = Ctl(Of BRAButton)(f, "BtnEnter")
        ' If Enter is disabled or the first grid has no rows, BtnEsc is clicked instead so the
        ' dialog still closes.
        If Not button.Enabled OrElse f.Controls.OfType(Of GcMultiRow)().First().RowCount = 0 Then
            button = Ctl(Of BRAButton)(f, "BtnEsc")
        End If
        button.PerformClick(button, EventArgs.Empty)
    End Sub
#End Region

End Class
