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
''' メニュー入力（BI02）、仕訳事例（IK01）、摘要辞書（IL01）、メニュー入力の設定（IM01）、
''' 家事按分（IN01）、重複仕訳（IP01・IP02）：新しいデータをメニューから操作する
''' </summary>
<Collection("004 screens")>
Public Class TemplateScreensTests
    Inherits ScreenTestBase

    ''' <summary>
    ''' Each test starts with new data. The report folder variable points under _dir, which is where
    ''' ReportText reads from, and Dispose clears it. A data file is then created through AA01 for
    ''' fiscal year 2020.
    ''' </summary>
    Public Sub New()
        Environment.SetEnvironmentVariable("BRA_REPORT_DIR", Path.Combine(_dir, "report"))
        CreateDataFile("山田太郎", "2020")
    End Sub

#Region "jobs"
    <Fact>
    Public Sub DuplicatedVoucherIsFoundAndDeleted()
        ' Two identical vouchers and one other. The callback runs IP01 and then closes it, prints
        ' from FF01, and in IP02 records the listed summaries, prints with F1, selects only the
        ' second row, and deletes it with F10 and Enter.
        AddVouchers({#6/5/2020#, "二重"}, {#6/5/2020#, "二重"}, {#6/9/2020#, "一件"})
        Dim listed As String() = Nothing
        _onForm = Sub(f)
                      If TypeOf f Is IP01Form Then
                          Press(f, "BtnJikko")
                          f.Close()
                      ElseIf TypeOf f Is FF01Form Then
                          Press(f, "BtnPrint")
                      ElseIf TypeOf f Is IP02Form Then
                          Dim grid As GcMultiRow = Ctl(Of GcMultiRow)(f, "TblJfkSelectList")
                          listed = grid.Rows.Select(Function(r) CStr(r.Cells("TbcTkyMei").Value)).ToArray()
                          ' Click inside the callback starts a nested Drive, so only its timer
                          ' answers the print screens it opens.
                          Click(f, "BtnF1")
                          For Each r As Row In grid.Rows
                              ' Selected becomes True only for index 1, the second duplicate.
                              r.Selected = r.Index = 1
                          Next
                          Press(f, "BtnF10")
                          Press(f, "BtnEnter")
                      End If
                  End Sub
        Click(OpenMenu(), "BtnIP01")
        Assert.Equal({"二重", "二重"}, listed)
        Assert.Contains("二重", ReportText())
        ' ReadSwk orders by voucher number, so the surviving duplicate comes before "一件".
        Assert.Equal({"二重", "一件"}, ReadSwk().Select(Function(s) s.Tky_mei).ToArray())
    End Sub

    <Fact>
    Public Sub SummaryTextAddedIsFoundInTheSummaryLookup()
        Using form As IL01Form = FromMenu(Of IL01Form)("BtnIL01")
            Dim grid As GcMultiRow = Ctl(Of GcMultiRow)(form, "TblTkyJryList")
            ' The last row of the grid receives the new summary, registered with debit "704" and
            ' credit "100".
            FillSummary(grid, grid.RowCount - 1, "携帯電話料金", "704", "100")
            Click(form, "BtnEnter")
            _onForm = Sub(f) Press(f, "BtnPrint")
            Click(form, "BtnF1")
        End Using
        Assert.Contains("携帯電話料金", ReportText())
        _handled.Clear()
        ' Session attributes are set before FG01 is created. They give the same debit and credit
        ' codes as the summary added above, which the lookup is then expected to list.
        BRASession.SetAttribute("NCJ.IF_KrktKmkCode", "704")
        BRASession.SetAttribute("NCJ.IF_KrktHjoKmkCode", "")
        BRASession.SetAttribute("NCJ.IF_KsktKmkCode", "100")
        BRASession.SetAttribute("NCJ.IF_KsktHjoKmkCode", "")
        Dim listed As String() = Nothing
        _onForm = Sub(f)
                      listed = Ctl(Of GcMultiRow)(f, "TblTkyList").Rows.Select(Function(r) CStr(r.Cells("LbcTky").Value)).ToArray()
                      Press(f, "BtnEsc")
                  End Sub
        ' FG01 is shown modally under Drive; the callback reads its list and closes it with Esc.
        Using fg01 As New FG01Form()
            Drive(Sub() fg01.ShowDialog())
        End Using
        Assert.Contains("携帯電話料金", listed)
    End Sub

    <Fact>
    Public Sub TemplateIsAddedEditedDeletedAndPrinted()
        Dim standard As Integer = ReadSwkjr().Count
        Using form As IK01Form = FromMenu(Of IK01Form)("BtnIK01")
            Dim grid As GcMultiRow = Ctl(Of GcMultiRow)(form, "TblSwkjrList")
            FillTemplate(grid, grid.RowCount - 1, "ふりこみ", "102", "100", "現金を預け入れ")
            Click(form, "BtnEnter")
            Assert.Contains("現金を預け入れ", ReadSwkjr().Select(Function(s) s.Tky_mei))

            ' The grid is fetched again after each save, so the test works on the grid instance
            ' the form holds at that moment.
            grid = Ctl(Of GcMultiRow)(form, "TblSwkjrList")
            Dim index As Integer = grid.Rows.First(Function(r) CStr(r.Cells("TbcTkyMei").Value) = "現金を預け入れ").Index
            FillTemplate(grid, index, "ふりこみ", "102", "100", "預け入れ")
            Click(form, "BtnEnter")
            Assert.Equal(standard + 1, ReadSwkjr().Count)
            Assert.Contains("預け入れ", ReadSwkjr().Select(Function(s) s.Tky_mei))

            grid = Ctl(Of GcMultiRow)(form, "TblSwkjrList")
            index = grid.Rows.First(Function(r) CStr(r.Cells("TbcTkyMei").Value) = "預け入れ").Index
            ' The current cell and a single selected row fix the target. The private
            ' RowEdit_EditRow is then invoked with "行削除" under Drive, so its confirmation is
            ' answered Yes from the empty queue.
            grid.CurrentCellPosition = New CellPosition(index, "TbcTkyMei")
            For Each r As Row In grid.Rows
                r.Selected = r.Index = index
            Next
            Drive(Sub() form.GetType().GetMethod("RowEdit_EditRow", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, {"行削除"}))
            Click(form, "BtnEnter")
            Assert.Equal(standard, ReadSwkjr().Count)
            Assert.DoesNotContain("預け入れ", ReadSwkjr().Select(Function(s) s.Tky_mei))

            _onForm = Sub(f) Press(f, "BtnPrint")
            Click(form, "BtnF1")
        End Using
        ' ReadSwkjr sorts by Swkjr_no, so this is the summary of the lowest-numbered template that
        ' remains.
        Assert.Contains(ReadSwkjr()(0).Tky_mei, ReportText())
    End Sub

    <Fact>
    Public Sub DebitCodePastedOverOneWithASubAccountDropsTheSubAccount()
        ' The row gets debit "102" with sub-account "001". Typing "100" into the debit-code editor
        ' must clear the sub-account cell without raising ZZM499E.
        AddSubAccount("102", "001", "みずほ銀行")
        Dim subAccount As String
        Using form As IK01Form = FromMenu(Of IK01Form)("BtnIK01")
            Dim grid As GcMultiRow = Ctl(Of GcMultiRow)(form, "TblSwkjrList")
            Dim index As Integer = grid.RowCount - 1
            FillTemplate(grid, index, "ふりこみ", "102", "100", "補助科目あり")
            grid.Rows(index).Cells("TbcKrktHjKmkCd").Value = "001"
            grid.CurrentCellPosition = New CellPosition(index, "CmcKrktKmkCd")
            grid.BeginEdit(False)
            ' Under Drive because changing the editor text may open a message box.
            Drive(Sub() grid.EditingControl.Text = "100")
            subAccount = CStr(grid.Rows(index).Cells("TbcKrktHjKmkCd").Value)
        End Using
        Assert.DoesNotContain(BRAMessageCatalog.GetMessage("ZZM499E"), _shown)
        Assert.Equal("", subAccount)
    End Sub

    <Fact>
    Public Sub MenuTemplatesAreEditedAndResetToTheStandardSet()
        Dim standard As String = ReadMnnyryk()(0).Trhk_dtl_mei
        Using form As IM01Form = FromMenu(Of IM01Form)("BtnIM01")
            Dim grid As GcMultiRow = Ctl(Of GcMultiRow)(form, "TblNyrykJrList")
            grid.CurrentCellPosition = New CellPosition(0, "CmcTrhkDtlMei")
            grid.Rows(0).Cells("CmcTrhkDtlMei").Value = "書き換えた内容"
            ' Each row edited by setting Value directly is flagged IsChanged on its tag before
            ' Enter, as the fill helpers below also do.
            CType(grid.Rows(0).Tag, MultiRowTagInfoMnnyryk).IsChanged = True
            Click(form, "BtnEnter")
            Assert.Contains("書き換えた内容", ReadMnnyryk().Select(Function(m) m.Trhk_dtl_mei))
            FillMenuTemplate(grid, "経費", "通信費", "携帯電話代", "704", "100")
            Click(form, "BtnEnter")
            ' An empty debit code is expected to be refused with AZM000E naming "借方科目コード".
            FillMenuTemplate(grid, "経費", "通信費", "借方なし", "", "100")
            Click(form, "BtnEnter")
            Assert.Contains(BRAMessageCatalog.GetMessage("AZM000E", "借方科目コード"), _shown)
            _onForm = Sub(f) Press(f, "BtnPrint")
            Click(form, "BtnF1")
            Assert.Contains("書き換えた内容", ReportText())
            Assert.Contains("事業主貸", ReportText())
            Assert.Contains("売上（収入）金額", ReportText())

            ' F9 resets the templates to the standard set. Its confirmation gets Yes, after which
            ' the edited text is gone and the first detail matches the value read at the start.
            Click(form, "BtnF9")
        End Using
        Assert.DoesNotContain(BRAMessageCatalog.GetMessage("ZZM499E"), _shown)
        Assert.DoesNotContain("書き換えた内容", ReadMnnyryk().Select(Function(m) m.Trhk_dtl_mei))
        Assert.Equal(standard, ReadMnnyryk()(0).Trhk_dtl_mei)
    End Sub

    <Fact>
    Public Sub MenuTemplateDetailsAddedUnderANameGetTheirOwnNumbers()
        Dim standard As Integer = ReadMnnyryk().Count
        Using form As IM01Form = FromMenu(Of IM01Form)("BtnIM01")
            Dim grid As GcMultiRow = Ctl(Of GcMultiRow)(form, "TblNyrykJrList")
            ' First saves a row with an empty detail name. It then fills that row's detail and
            ' adds a second detail under the same name, so two rows more than the standard set are
            ' expected.
            FillMenuTemplate(grid, "経費", "通信費", "", "704", "100")
            Click(form, "BtnEnter")
            '内容のない行に内容を入れ、同じ名称の下にもう一つ内容を足す
            Dim index As Integer = grid.Rows.First(Function(r) CStr(r.Cells("CmcTrhkNyMei").Value) = "通信費").Index
            grid.CurrentCellPosition = New CellPosition(index, "CmcTrhkDtlMei")
            grid.Rows(index).Cells("CmcTrhkDtlMei").Value = "携帯電話代"
            CType(grid.Rows(index).Tag, MultiRowTagInfoMnnyryk).IsChanged = True
            FillMenuTemplate(grid, "経費", "通信費", "固定電話代", "704", "100")
            Click(form, "BtnEnter")
        End Using
        Assert.DoesNotContain(BRAMessageCatalog.GetMessage("ZZM499E"), _shown)
        ' Read after closing the connection, so only rows written to the data file count.
        Dim saved As List(Of T005_mnnyryk) = FromFile(Function() ReadMnnyryk())
        Assert.Equal(standard + 2, saved.Count)
        Assert.Contains("固定電話代", saved.Select(Function(m) m.Trhk_dtl_mei))
    End Sub

    <Fact>
    Public Sub ApportionmentRatioIsSetAndItsEntryTakenIntoTheVoucher()
        ' Starts at -1 so the assertion fails clearly if IN02 never opens.
        Dim candidates As Integer = -1
        AddVouchers({#6/5/2020#, "電気代", "706", 10000D})
        Using form As IN01Form = FromMenu(Of IN01Form)("BtnIN01")
            Dim grid As GcMultiRow = Ctl(Of GcMultiRow)(form, "TblKjAnbnHrList")
            ' A ratio of 30 on a 10,000 voucher: 10,000 × 30 % = 3,000, shown as "3,000" and later
            ' posted as the credit amount on "706".
            FillRatio(grid, grid.RowCount - 1, "706", "30")
            Assert.Equal("3,000", CStr(grid.Rows(0).Cells("LbcKjFkGk").Value))
            Click(form, "BtnEnter")
            Dim kjbn As T008_kjbn = New IN01FLayer().SearchKjAnbnList().Single()
            Assert.Equal(30D, kjbn.Kjbn_ps_su)
            _onForm = Sub(f) Press(f, "BtnPrint")
            Click(form, "BtnF1")
            Assert.Contains("接待交際費", ReportText())

            candidates = TakeApportionmentIntoVoucher(form)
        End Using
        Assert.Equal(1, candidates)
        Dim entry As T001_swk = ReadSwk().Single(Function(s) s.Kskt_kmk_cd = "706")
        Assert.Equal(3000D, entry.Kskt_kmk_kngk)
    End Sub

    <Fact>
    Public Sub ApportionmentWithZeroDenominatorLeavesTheOtherEntryToTheVoucher()
        Dim candidates As Integer = -1
        AddVouchers({#6/5/2020#, "電気代", "706", 10000D}, {#6/6/2020#, "電話代", "704", 5000D})
        Using form As IN01Form = FromMenu(Of IN01Form)("BtnIN01")
            Dim grid As GcMultiRow = Ctl(Of GcMultiRow)(form, "TblKjAnbnHrList")
            FillRatio(grid, grid.RowCount - 1, "706", "30")
            Click(form, "BtnEnter")
        End Using
        '分母が 0 の比率指定の設定（画面では入らない）
        Execute("INSERT INTO T008_kjbn (swk_kjbn_flg, kmk_cd, hj_kmk_cd, anbn_kbn, kjbn_bs__su, kjbn_bb_su, kjanbknr_no, sishksn_date) " &
                "SELECT 0, '704', hj_kmk_cd, 2, 1, 0, kjanbknr_no + 1, sishksn_date FROM T008_kjbn")
        ' The reopened IN01 reads the row with a zero denominator added for "704". Only the "706"
        ' entry may become a candidate, and it must be posted without ZZM499E.
        Using form As IN01Form = FromMenu(Of IN01Form)("BtnIN01")
            candidates = TakeApportionmentIntoVoucher(form)
        End Using
        Assert.DoesNotContain(BRAMessageCatalog.GetMessage("ZZM499E"), _shown)
        Assert.Equal(1, candidates)
        Assert.Equal(3000D, ReadSwk().Single(Function(s) s.Kskt_kmk_cd = "706").Kskt_kmk_kngk)
    End Sub

    <Fact>
    Public Sub MenuInputTransactionIsSavedAsAJournalRow()
        Using form As BI02Form = FromMenu(Of BI02Form)("BtnBI02")
            AnswerMenuInput(form, "メニューで入力")
            Click(form, "BtnConfirmYes")
        End Using
        ' Single: exactly one journal row is expected, carrying the 5000 amount and 2020/6/5 date
        ' that AnswerMenuInput entered.
        Dim swk As T001_swk = FromFile(Function() ReadSwk()).Single()
        Assert.Equal("メニューで入力", swk.Tky_mei)
        Assert.Equal(5000D, swk.Krkt_kmk_kngk)
        Assert.Equal(#6/5/2020#, swk.Denp_date)
    End Sub

    <Fact>
    Public Sub MenuInputRowIsRegisteredAsTemplateOnce()
        ' Sets the two tndshhiz columns on every basic-information row. The template saved
        ' afterwards is expected to carry both tax categories.
        Execute("UPDATE T000_khnjh SET tndshhiz_flg = 1, tndshhiz_kbn = 1")
        Dim standard As Integer = ReadSwkjr().Count
        ' The first F4 opens FH01, which is confirmed with Enter. The second F4 must add nothing
        ' and show AZM008W instead, so the count rises by one.
        _onForm = Sub(f) If TypeOf f Is FH01Form Then Press(f, "BtnEnter")
        Using form As BI02Form = FromMenu(Of BI02Form)("BtnBI02")
            AnswerMenuInput(form, "事例にする")
            '税区分のある行を事例にし（FH01 で確定）、同じ行をもう一度事例にしようとする
            Click(form, "BtnF4")
            Click(form, "BtnF4")
        End Using
        Assert.Equal(standard + 1, ReadSwkjr().Count)
        Dim added As T003_swkjr = ReadSwkjr().Last()
        Assert.Equal("事例にする", added.Tky_mei)
        Assert.True(added.Krkt_z_kbn.HasValue AndAlso added.Kskt_z_kbn.HasValue)
        Assert.Contains(BRAMessageCatalog.GetMessage("AZM008W"), _shown)
    End Sub

    <Fact>
    Public Sub MenuInputRowIsRegisteredBesideTemplateWithoutTaxCategory()
        Execute("UPDATE T000_khnjh SET tndshhiz_flg = 1, tndshhiz_kbn = 1")
        Dim standard As Integer = ReadSwkjr().Count
        _onForm = Sub(f) If TypeOf f Is FH01Form Then Press(f, "BtnEnter")
        Using form As BI02Form = FromMenu(Of BI02Form)("BtnBI02")
            AnswerMenuInput(form, "税区分なしの事例あり")
            '同じ借方科目で税区分のない事例がある（税区分を使う前に登録した事例）
            Dim krktKmkCd As String = CStr(Ctl(Of GcMultiRow)(form, "TblMenuNyryList").Rows(0).Cells("CmcKrktKmkCd").Value)
            ' Adds template 900 under the same debit code, with credit "999". Together with the
            ' one F4 saves, the count rises by two, and the new one has the highest number.
            Execute("INSERT INTO T003_swkjr (swk_kbn, swkjr_no, swkjr_sub_no, kwd_mei, fkg_kbn, krkt_kmk_cd, krkt_hj_kmk_cd, kskt_kmk_cd, kskt_hj_kmk_cd, tky_mei, sishksn_date) " &
                    "VALUES (1, 900, 1, '税区分なし', 1, @p0, '   ', '999', '   ', '税区分なし', '2020-06-01')", krktKmkCd)
            Click(form, "BtnF4")
        End Using
        Assert.DoesNotContain(BRAMessageCatalog.GetMessage("ZZM499E"), _shown)
        Assert.Equal(standard + 2, ReadSwkjr().Count)
        Assert.Equal("税区分なしの事例あり", ReadSwkjr().Last().Tky_mei)
    End Sub

    <Fact>
    Public Sub MenuInputSummaryIsRegisteredOnce()
        Using form As BI02Form = FromMenu(Of BI02Form)("BtnBI02")
            AnswerMenuInput(form, "摘要にする")
            '補助科目のない行の摘要を辞書に登録し、同じ摘要をもう一度登録しようとする
            Click(form, "BtnF8")
            Click(form, "BtnF8")
        End Using
        Assert.Equal(1, FromFile(Function() Scalar("SELECT COUNT(*) FROM T004_tkyjr WHERE tky_mei = @p0", "摘要にする")))
        Assert.Contains(BRAMessageCatalog.GetMessage("AZM014W"), _shown)
    End Sub
#End Region

#Region "rules and error paths"
    <Fact>
    Public Sub RatioOver100IsRefused()
        AddVouchers({#6/5/2020#, "電気代", "706", 10000D})
        Using form As IN01Form = FromMenu(Of IN01Form)("BtnIN01")
            Dim grid As GcMultiRow = Ctl(Of GcMultiRow)(form, "TblKjAnbnHrList")
            ' 100 % is refused with INM003E and nothing is stored.
            FillRatio(grid, grid.RowCount - 1, "706", "100")
            Click(form, "BtnEnter")
        End Using
        Assert.Contains(BRAMessageCatalog.GetMessage("INM003E"), _shown)
        Assert.Empty(New IN01FLayer().SearchKjAnbnList())
    End Sub

    <Fact>
    Public Sub MenuTemplateSaveThatFailsKeepsTheStoredTemplates()
        Dim stored As List(Of T005_mnnyryk) = Nothing
        Using form As IM01Form = FromMenu(Of IM01Form)("BtnIM01")
            Dim grid As GcMultiRow = Ctl(Of GcMultiRow)(form, "TblNyrykJrList")
            '分類を 10 番まで足し、11 番目の分類は 10 番と番号が重なって登録に失敗する
            For i As Integer = 1 To 7
                ' The snapshot is taken just before the last save, so the names read from the file
                ' afterwards are compared with what stood before the failing save.
                If i = 7 Then stored = ReadMnnyryk()
                FillMenuTemplate(grid, "分類" & i, "通信費", "", "704", "100")
                Click(form, "BtnEnter")
            Next
        End Using
        Assert.Contains(BRAMessageCatalog.GetMessage("ZZM499E"), _shown)
        Assert.Equal(stored.Select(Function(m) m.Trhk_ny_mei), FromFile(Function() ReadMnnyryk()).Select(Function(m) m.Trhk_ny_mei))
    End Sub

    <Fact>
    Public Sub TemplateWithoutAccountsIsRefused()
        Dim standard As Integer = ReadSwkjr().Count
        Using form As IK01Form = FromMenu(Of IK01Form)("BtnIK01")
            Dim grid As GcMultiRow = Ctl(Of GcMultiRow)(form, "TblSwkjrList")
            ' With the debit code left empty, the template count must stay unchanged.
            FillTemplate(grid, grid.RowCount - 1, "なし", "", "100", "科目なし")
            Click(form, "BtnEnter")
        End Using
        Assert.Contains(BRAMessageCatalog.GetMessage("AZM000E", "借方科目コード"), _shown)
        Assert.Equal(standard, ReadSwkjr().Count)
    End Sub
#End Region

#Region "helpers"
    ''' <summary>メニューを開く</summary>
    ''' <summary>メニュー入力で 2020/6/5 を入れ、どの質問でも一覧の先頭を選び、金額と摘要を入れて、確認まで進む</summary>
    Private Sub AnswerMenuInput(form As BI02Form, summary As String)
        Ctl(Of TextBox)(form, "TxtMenuYear").Text = "2020"
        Ctl(Of TextBox)(form, "TxtMenuMonth").Text = "6"
        Ctl(Of TextBox)(form, "TxtMenuDay").Text = "5"
        Click(form, "BtnMenuNext")
        ' At most 15 steps. Each step fills the amount and summary when shown, selects the first
        ' row of each visible list that has no selection, and presses Next; it stops once the
        ' confirmation panel is visible.
        For i As Integer = 1 To 15
            If Ctl(Of Panel)(form, "PnlConfirm").Visible Then Exit For
            If Ctl(Of GroupBox)(form, "GrpMoney").Visible Then Ctl(Of TextBox)(form, "TxtMoney").Text = "5000"
            If Ctl(Of GroupBox)(form, "GrpSummary").Visible Then Ctl(Of TextBox)(form, "TxtSummary").Text = summary
            For Each list As GcMultiRow In Ctl(Of GroupBox)(form, "GrpMenu").Controls.OfType(Of GcMultiRow)().Where(Function(l) l.Visible AndAlso l.RowCount > 0 AndAlso l.SelectedRows.Count = 0)
                list.Rows(0).Selected = True
            Next
            Click(form, "BtnMenuNext")
        Next
    End Sub

    Private Function OpenMenu() As HA01Form
        Dim menu As New HA01Form()
        ' Show, not ShowDialog, so the menu stays open. Base Dispose disposes it with the other
        ' open forms.
        Drive(Sub() menu.Show())
        Return menu
    End Function

    ''' <summary>メニューのボタンで画面を開く（メニューの中に開く画面）</summary>
    Private Function FromMenu(Of T As Form)(button As String) As T
        Dim menu As HA01Form = OpenMenu()
        Click(menu, button)
        ' Single requires exactly one MDI child and throws otherwise.
        Return DirectCast(menu.MdiChildren.Single(), T)
    End Function

    ''' <summary>モーダル画面の中でボタンを押す</summary>
    Private Shared Sub Press(form As Form, name As String)
        ' Unlike Click, there is no property lookup and no Drive. Inside an _onForm callback, the
        ' Drive that opened the current modal form keeps answering what this press opens. Single
        ' requires exactly one control with that name.
        Dim button As Control = form.Controls.Find(name, True).Single()
        If TypeOf button Is BRAButton Then
            DirectCast(button, BRAButton).PerformClick(button, EventArgs.Empty)
        Else
            DirectCast(button, Button).PerformClick()
        End If
    End Sub

    ''' <summary>摘要辞書の１行に入力する</summary>
    Private Shared Sub FillSummary(grid As GcMultiRow, index As Integer, tekiyo As String, krktKmkCd As String, ksktKmkCd As String)
        grid.CurrentCellPosition = New CellPosition(index, "TbcTkyMei")
        grid.Rows(index).Cells("TbcTkyMei").Value = tekiyo
        grid.Rows(index).Cells("CmcKrktKmkCd").Value = krktKmkCd
        grid.Rows(index).Cells("CmcKsktKmkCd").Value = ksktKmkCd
        CType(grid.Rows(index).Tag, MultiRowTagInfoTkyjr).IsChanged = True
    End Sub

    ''' <summary>仕訳事例の１行に入力する</summary>
    Private Shared Sub FillTemplate(grid As GcMultiRow, index As Integer, keyword As String, krktKmkCd As String, ksktKmkCd As String, tekiyo As String)
        ' Keyword and summary go through the editing control, while the code cells are set by
        ' Value.
        TypeInto(grid, index, "TbcKwdMei", keyword)
        TypeInto(grid, index, "TbcTkyMei", tekiyo)
        grid.Rows(index).Cells("CmcKrktKmkCd").Value = krktKmkCd
        grid.Rows(index).Cells("CmcKsktKmkCd").Value = ksktKmkCd
        CType(grid.Rows(index).Tag, MultiRowTagInfoSwkjr).IsChanged = True
    End Sub

    ''' <summary>メニュー入力の設定の最終行（空行）に入力する</summary>
    Private Shared Sub FillMenuTemplate(grid As GcMultiRow, brMei As String, nyMei As String, dtlMei As String, krktKmkCd As String, ksktKmkCd As String)
        ' Always fills the last row; the five cell values are set in one loop over name-value
        ' pairs.
        Dim index As Integer = grid.RowCount - 1
        grid.CurrentCellPosition = New CellPosition(index, "CmcTrhkBrMei")
        For Each c In {Tuple.Create("CmcTrhkBrMei", brMei), Tuple.Create("CmcTrhkNyMei", nyMei), Tuple.Create("CmcTrhkDtlMei", dtlMei), Tuple.Create("CmcKrktKmkCd", krktKmkCd), Tuple.Create("CmcKsktKmkCd", ksktKmkCd)}
            grid.Rows(index).Cells(c.Item1).Value = c.Item2
        Next
        CType(grid.Rows(index).Tag, MultiRowTagInfoMnnyryk).IsChanged = True
    End Sub

    ''' <summary>家事按分の１行に科目とパーセントを入力する</summary>
    Private Shared Sub FillRatio(grid As GcMultiRow, index As Integer, kmkCd As String, percent As String)
        ' The account code is first mapped to the matching combo item text, and
        ' NCJConst.NCJ_PERCENT is then entered as the method before the percentage.
        TypeInto(grid, index, "CmcKmkCd", AccountItem(grid, index, "CmcKmkCd", kmkCd))
        TypeInto(grid, index, "CmcAbHh", NCJConst.NCJ_PERCENT)
        TypeInto(grid, index, "TbcKjbnPsSu", percent)
    End Sub

    ''' <summary>セルに入力する（編集できるセルは編集コントロールに打ち込む）</summary>
    Private Shared Sub TypeInto(grid As GcMultiRow, index As Integer, cellName As String, text As String)
        grid.CurrentCellPosition = New CellPosition(index, cellName)
        ' BeginEdit(False) returns False for a cell that cannot be edited, and its Value is then
        ' set directly. EndEdit commits in both cases.
        If grid.BeginEdit(False) AndAlso grid.EditingControl IsNot Nothing Then
            grid.EditingControl.Text = text
        Else
            grid.Rows(index).Cells(cellName).Value = text
        End If
        grid.EndEdit()
    End Sub

    ''' <summary>科目コンボの一覧から科目コードの項目を探す（ない・空のときはそのまま）</summary>
    Private Shared Function AccountItem(grid As GcMultiRow, index As Integer, cellName As String, kmkCd As String) As String
        ' Matches an item whose trimmed text begins with the code plus a space. Example: "706"
        ' matches "706 name" but not "7061 name". An empty code matches nothing and is returned as
        ' it is.
        Dim item As Object = CType(grid.Rows(index).Cells(cellName), ComboBoxCell).Items.Cast(Of Object)().
            FirstOrDefault(Function(i) kmkCd <> "" AndAlso CStr(i).Trim().StartsWith(kmkCd & " "))
        Return If(item Is Nothing, kmkCd, CStr(item))
    End Function

    ''' <summary>家事按分の仕訳作成：IN02 で候補を全部選び BA01 に取り込んで登録する。IN02 の候補数を返す</summary>
    Private Function TakeApportionmentIntoVoucher(form As IN01Form) As Integer
        Dim candidates As Integer = -1
        ' BA01 takes the apportionment, registers with Enter and closes. IN02 counts its rows,
        ' selects them all and confirms, pressing Esc if it is still open.
        _onForm = Sub(f)
                      If TypeOf f Is BA01Form Then
                          Press(f, "BtnKajianbun")
                          Press(f, "BtnEnter")
                          f.Close()
                      ElseIf TypeOf f Is IN02Form Then
                          Dim list As GcMultiRow = Ctl(Of GcMultiRow)(f, "TblKjAnbnSwkKktiList")
                          candidates = list.RowCount
                          For Each r As Row In list.Rows
                              r.Selected = True
                          Next
                          Press(f, "BtnEnter")
                          If f.Visible Then Press(f, "BtnEsc")
                      End If
                  End Sub
        Click(form, "BtnSwkSksi")
        Return candidates
    End Function

    ''' <summary>印刷した帳票ファイル（最後のもの）の内容</summary>
    Private Function ReportText() As String
        ' The newest file in the report folder by LastWriteTimeUtc. It throws if the folder is
        ' missing or empty.
        Return File.ReadAllText(New DirectoryInfo(Path.Combine(_dir, "report")).GetFiles().OrderBy(Function(f) f.LastWriteTimeUtc).Last().FullName)
    End Function

    Private Shared Function ReadSwkjr() As List(Of T003_swkjr)
        ' Sorted by Swkjr_no, so index 0 and Last() mean the lowest and highest numbers.
        Return New IK01FLayer().SelectSwkjrList().OrderBy(Function(s) s.Swkjr_no).ToList()
    End Function

    Private Shared Function ReadMnnyryk() As List(Of T005_mnnyryk)
        Return New BI02Flayer().SearchMenuInputList()
    End Function
#End Region

End Class
