Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Common.Player.UserContorl
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Player

''' <summary>
''' 元帳：総勘定元帳 BG01、出納帳 BC01、検索条件 FB01、期間 FK01 の仕事を、メニューと同じく画面を開いて確かめる。
''' データファイルは AA01 で作り、伝票はプログラムの仕訳登録（NichijouCommonFLayer.InsertSwk）で入れる。
''' </summary>
Public Class LedgerScreensTests
    Inherits ScreenTestBase

    ''' <summary>メニューの代わりの MDI の親</summary>
    Private _menu As Form

    ''' <summary>
    ''' Sends report output to a "report" folder under the test directory. Both print tests then
    ''' read the PAB01Report text file from that folder.
    ''' </summary>
    Public Sub New()
        Environment.SetEnvironmentVariable("BRA_REPORT_DIR", Path.Combine(_dir, "report"))
    End Sub

#Region "jobs"
    ''' <summary>
    ''' Cash (100) has an opening balance of 50,000 and three vouchers. The transfer voucher on
    ''' account 102 is left out, so the grid shows the opening row, three entries and the empty
    ''' input row. The running balance goes 50,000 + 10,000 = 60,000, then 60,000 − 3,000 = 57,000,
    ''' then 57,000 + 5,000 = 62,000. The footer shows 3 vouchers, 15,000 debit and 3,000 credit.
    ''' </summary>
    <Fact>
    Public Sub LedgerOfAnAccountShowsItsEntriesWithRunningBalance()
        CreateDataFileWithVouchers()

        Dim bg01 As BG01Form = OpenBG01("100")

        Assert.Equal({"開始残高", "売上", "仕入", "売上", ""}, Column(bg01, "TbcTkyMei"))
        ' The account-name column shows the counter account of each voucher, not the ledger's own
        ' account.
        Assert.Equal({"", "売上（収入）金額", "仕入金額", "売上（収入）金額", ""}, Column(bg01, "LbcKmkMei"))
        Assert.Equal({"", "10,000", "", "5,000", ""}, Column(bg01, "TbcKrktMoney"))
        Assert.Equal({"", "", "3,000", "", ""}, Column(bg01, "TbcKsktMoney"))
        Assert.Equal({"50,000", "60,000", "57,000", "62,000", ""}, Column(bg01, "LbcSshkZndk"))
        Assert.Equal("3", FooterValue(bg01, "LbcDenpsu"))
        Assert.Equal("15,000", FooterValue(bg01, "LbcTotalKrktMoney"))
        Assert.Equal("3,000", FooterValue(bg01, "LbcTotalKsktMoney"))
        Assert.Empty(_shown)
    End Sub

    ''' <summary>
    ''' When the period starts on the first day of February, the two January cash vouchers are
    ''' folded into the brought-forward figure: 50,000 + 10,000 − 3,000 = 57,000. Only the February
    ''' sale is listed, reaching 62,000, and the first row's label changes from opening balance to
    ''' brought forward.
    ''' </summary>
    <Fact>
    Public Sub LedgerOfALaterPeriodStartsFromTheBalanceBroughtForward()
        CreateDataFileWithVouchers()
        Dim bg01 As BG01Form = OpenBG01("100")

        ' _onForm is set before the click so the period dialog (FK01) is filled and confirmed when
        ' it opens. It is reset afterwards so no later dialog runs this handler.
        _onForm = Sub(fk01)
                      Ctl(Of Control)(fk01, "TxtSntuKknStrM").Text = "2"
                      Ctl(Of Control)(fk01, "TxtSntuKknStrD").Text = "1"
                      Click(fk01, "BtnEnter")
                  End Sub
        Click(bg01, "BtnSetteiKikan")
        _onForm = Nothing

        Assert.Equal("2020/2/1～2020/12/31", bg01.TxtSetteiKikan.Text)
        Assert.Equal({"前期繰越", "売上", ""}, Column(bg01, "TbcTkyMei"))
        Assert.Equal({"57,000", "62,000", ""}, Column(bg01, "LbcSshkZndk"))
        Assert.Empty(_shown)
    End Sub

    ''' <summary>
    ''' The cash book is opened through menu button Btn22_1BC01. Two entries are typed into the
    ''' input row, and both get the March date that EnterRow fills in.
    ''' </summary>
    <Fact>
    Public Sub CashBookTakesEntriesInItsInputRow()
        CreateDataFileWithVouchers()

        Dim bc01 As BC01Form = OpenBC01("Btn22_1BC01")
        Assert.True(bc01.BtnF10.Enabled)
        ' An amount in the debit column with counter account 400 is saved with the book's account
        ' (100) on the debit side and 400 on the credit side.
        EnterRow(bc01, "400", "現金売上", "TbcKrktMoney", "8000")
        EnterRow(bc01, "601", "現金仕入", "TbcKsktMoney", "3000")
        Assert.Empty(_shown)

        Dim saved As T001_swk = ReadSwk().Single(Function(s) s.Tky_mei = "現金売上")
        Assert.Equal(#3/10/2020#, saved.Denp_date)
        Assert.Equal({"100", "400"}, {saved.Krkt_kmk_cd, saved.Kskt_kmk_cd})
        Assert.Equal(8000D, saved.Krkt_kmk_kngk.Value)
        ' An amount in the credit column flips the sides: 601 is debited and the book's account
        ' 100 is credited.
        Assert.Equal({"601", "100"}, ReadSwk().Where(Function(s) s.Tky_mei = "現金仕入").Select(Function(s) {s.Krkt_kmk_cd, s.Kskt_kmk_cd}).Single())
        ' Balances are found through each row's description because this test does not fix the row
        ' order. After the 62,000 reached in February, the sale gives 70,000 and the purchase
        ' 67,000.
        Dim balances As String() = Column(bc01, "LbcSshkZndk")
        Assert.Equal({"70,000", "67,000"}, {balances(Array.IndexOf(Column(bc01, "TbcTkyMei"), "現金売上")), balances(Array.IndexOf(Column(bc01, "TbcTkyMei"), "現金仕入"))})
    End Sub

    ''' <summary>
    ''' Account 102 has no opening balance and holds only the 2,000 transfer. A 4,000 entry brings
    ''' the running balance to 2,000 + 4,000 = 6,000.
    ''' </summary>
    <Fact>
    Public Sub GeneralLedgerOfOneAccountTakesAnEntry()
        CreateDataFileWithVouchers()

        Dim bg01 As BG01Form = OpenBG01("102")
        EnterRow(bg01, "400", "振込売上", "TbcKrktMoney", "4000")

        Assert.Empty(_shown)
        Dim saved As T001_swk = ReadSwk().Single(Function(s) s.Tky_mei = "振込売上")
        Assert.Equal({"102", "400"}, {saved.Krkt_kmk_cd, saved.Kskt_kmk_cd})
        Assert.Contains("6,000", Column(bg01, "LbcSshkZndk"))
    End Sub

    ''' <summary>
    ''' After one cash book is opened and closed, a second one is opened for another button. It must
    ''' not show the cash sales, and it must save new entries with its own account, 107, on the
    ''' debit side.
    ''' </summary>
    <Fact>
    Public Sub BookOpenedAfterOneClosedWithTheCloseBoxTakesItsOwnAccount()
        CreateDataFileWithVouchers()
        Drive(Sub() OpenBC01("Btn22_1BC01").Close())

        Dim bc01 As BC01Form = OpenBC01("Btn22_4BC01")
        Assert.DoesNotContain("売上", Column(bc01, "TbcTkyMei"))
        EnterRow(bc01, "400", "掛売上", "TbcKrktMoney", "20000")

        Assert.Empty(_shown)
        Dim saved As T001_swk = ReadSwk().Single(Function(s) s.Tky_mei = "掛売上")
        Assert.Equal({"107", "400"}, {saved.Krkt_kmk_cd, saved.Kskt_kmk_cd})
        Assert.Contains("20,000", Column(bc01, "LbcSshkZndk"))
    End Sub

    ''' <summary>
    ''' Closing the journal form (BB01) must not stop a cash book opened afterwards from finding its
    ''' account. The purchase row proves that the cash vouchers were loaded.
    ''' </summary>
    <Fact>
    Public Sub BookOpenedAfterTheJournalClosedWithTheCloseBoxShowsItsAccount()
        CreateDataFileWithVouchers()
        OpenMenu()
        Dim bb01 As New BB01Form(ZeikubunCodes())
        ShowChild(bb01)
        Drive(Sub() bb01.Close())

        Dim bc01 As BC01Form = OpenBC01("Btn22_1BC01")
        Assert.Empty(_shown)
        Assert.Contains("仕入", Column(bc01, "TbcTkyMei"))
    End Sub

    ''' <summary>
    ''' In correction mode the grid has no empty input row, so four balances are expected. Raising
    ''' the purchase from 3,000 to 3,500 gives 60,000 − 3,500 = 56,500, then 56,500 + 5,000 =
    ''' 61,500. The voucher's accounts stay the same.
    ''' </summary>
    <Fact>
    Public Sub LedgerRowCorrectedInCorrectionModeIsSaved()
        CreateDataFileWithVouchers()
        Dim bg01 As BG01Form = OpenBG01("100")

        SelectCorrectionMode(bg01)
        Dim grid As GcMultiRow = bg01.TblSkjmtList
        grid.CurrentCellPosition = New CellPosition(Array.IndexOf(Column(bg01, "TbcTkyMei"), "仕入"), "TbcKsktMoney")
        ' BeginEdit must return True, which means the credit amount cell is editable in correction
        ' mode.
        Assert.True(grid.BeginEdit(True))
        grid.EditingControl.Text = "3500"
        grid.EndEdit()
        Click(bg01, "BtnEnter")

        Assert.Empty(_shown)
        Dim saved As T001_swk = ReadSwk().Single(Function(s) s.Tky_mei = "仕入")
        Assert.Equal({"601", "100"}, {saved.Krkt_kmk_cd, saved.Kskt_kmk_cd})
        Assert.Equal(3500D, saved.Kskt_kmk_kngk.Value)
        Assert.Equal({"50,000", "60,000", "56,500", "61,500"}, Column(bg01, "LbcSshkZndk"))
    End Sub

    ''' <summary>
    ''' The command is run directly on the grid with the current cell on a sale row's credit amount.
    ''' Enter must move to the debit amount of the next row.
    ''' </summary>
    <Fact>
    Public Sub EnterOnTheCreditAmountOfALedgerRowInCorrectionModeGoesToTheNextRowsDebitAmount()
        CreateDataFileWithVouchers()
        ' 決算仕訳の発生済み（金額の合計行なしで計上）のデータ
        Execute("UPDATE T000_khnjh SET ksnswkhasezm_flg = 1")
        Dim bg01 As BG01Form = OpenBG01("100")
        SelectCorrectionMode(bg01)
        Dim grid As GcMultiRow = bg01.TblSkjmtList
        Dim row As Integer = Array.IndexOf(Column(bg01, "TbcTkyMei"), "売上")
        grid.CurrentCellPosition = New CellPosition(row, "TbcKsktMoney")

        Drive(Sub() Call New BG01CustomNext(Keys.Enter).Execute(grid))

        Assert.Equal(row + 1, grid.CurrentCellPosition.RowIndex)
        Assert.Equal("TbcKrktMoney", grid.CurrentCell.Name)
    End Sub

    ''' <summary>
    ''' Sub-account 001 is added to account 400. An unknown sub-account code ("9") is cleared. A
    ''' code of "1" becomes "001" and takes the sub-account's name.
    ''' </summary>
    <Fact>
    Public Sub LedgerEntryTakesOnlyASubAccountOfItsAccountWithItsOwnName()
        CreateDataFileWithVouchers()
        AddSubAccount("400", "001", "A店")
        Dim bg01 As BG01Form = OpenBG01("100")
        Dim newRow As Integer = bg01.TblSkjmtList.RowCount - 1
        SetCell(bg01, newRow, "CmcKmkCd", "400")
        SetCell(bg01, newRow, "TbcHjKmkCd", "9")
        ' The description cell is set next so that the current cell leaves the sub-account cell
        ' before the check.
        SetCell(bg01, newRow, "TbcTkyMei", "")
        Assert.Equal("", bg01.TblSkjmtList.Rows(newRow).Cells("TbcHjKmkCd").Value)

        SetCell(bg01, newRow, "TbcHjKmkCd", "1")
        SetCell(bg01, newRow, "TbcTkyMei", "")

        Assert.Equal({"001", "A店"}, {bg01.TblSkjmtList.Rows(newRow).Cells("TbcHjKmkCd").Value, bg01.TblSkjmtList.Rows(newRow).Cells("LbcHjKmkMei").Value})
        Assert.Empty(_shown)
    End Sub

    ''' <summary>
    ''' The search dialog (FB01) narrows the ledger to counter account 400 from the first day of
    ''' February. Only the February sale remains after the opening row, and the criteria are kept in
    ''' the session under NCJ.IF_FB01List.
    ''' </summary>
    <Fact>
    Public Sub SearchByAccountAndPeriodNarrowsTheLedger()
        CreateDataFileWithVouchers()
        Dim bg01 As BG01Form = OpenBG01("100")

        _onForm = Sub(fb01)
                      Ctl(Of Control)(fb01, "TxtKkStartMonth").Text = "2"
                      Ctl(Of Control)(fb01, "TxtKkStartDay").Text = "1"
                      Ctl(Of Control)(fb01, "TxtKjKmkCodeStart").Text = "400"
                      Ctl(Of Control)(fb01, "TxtKjKmkCodeEnd").Text = "400"
                      Click(fb01, "BtnEnter")
                  End Sub
        Click(bg01, "BtnF11")
        _onForm = Nothing

        Assert.Equal({"開始残高", "売上", ""}, Column(bg01, "TbcTkyMei"))
        ' The day column is empty on the opening row and reads 5 on the sale row and on the
        ' trailing row.
        Assert.Equal({"", "5", "5"}, Column(bg01, "TbcDenpdateDay"))
        Dim kept As FB01List = DirectCast(BRASession.GetAttribute("NCJ.IF_FB01List"), FB01List)
        Assert.Equal({"400", "400"}, {kept.KjKmkCodeStart, kept.KjKmkCodeEnd})
        Assert.Empty(_shown)
    End Sub

    ''' <summary>
    ''' A start date after the end date is refused with the range message, and the dialog stays
    ''' open. Esc then closes it, the select flag stays False, and the ledger keeps its five rows.
    ''' </summary>
    <Fact>
    Public Sub SearchPeriodEnteredBackwardsIsRefusedWithItsMessage()
        CreateDataFileWithVouchers()
        Dim bg01 As BG01Form = OpenBG01("100")

        Dim stillOpen As Boolean = False
        _onForm = Sub(fb01)
                      Ctl(Of Control)(fb01, "TxtKkStartMonth").Text = "3"
                      Ctl(Of Control)(fb01, "TxtKkStartDay").Text = "1"
                      Ctl(Of Control)(fb01, "TxtKkEndMonth").Text = "2"
                      Ctl(Of Control)(fb01, "TxtKkEndDay").Text = "1"
                      Click(fb01, "BtnEnter")
                      stillOpen = fb01.Visible
                      Click(fb01, "BtnEsc")
                  End Sub
        Click(bg01, "BtnF11")
        _onForm = Nothing

        Assert.Contains("範囲指定が正しくありません", Assert.Single(_shown))
        Assert.True(stillOpen)
        Assert.False(DirectCast(BRASession.GetAttribute("NCJ.IF_SelectFlag"), Boolean))
        Assert.Equal(5, bg01.TblSkjmtList.RowCount)
    End Sub

    ''' <summary>
    ''' A ten-digit amount with separators is put in each amount box. Focusing the box must leave
    ''' ActiveControl on that box rather than moving the focus elsewhere.
    ''' </summary>
    <Fact>
    Public Sub SearchAmountWithTenDigitsKeepsTheFocusWhenEntered()
        CreateDataFileWithVouchers()
        ' Sets the two header flags that this test needs for the amount entry.
        Execute("UPDATE T000_khnjh SET tndshhiz_flg = 1, tndshhiz_kbn = 1")
        Dim bg01 As BG01Form = OpenBG01("100")

        Dim focused As New List(Of String)
        _onForm = Sub(fb01)
                      For Each name As String In {"TxtKngkStart", "TxtKngkEnd"}
                          Ctl(Of TextBox)(fb01, name).Text = "1,234,567,890"
                          Ctl(Of TextBox)(fb01, name).Focus()
                          focused.Add(fb01.ActiveControl.Name)
                      Next
                      Click(fb01, "BtnEsc")
                  End Sub
        Click(bg01, "BtnF11")
        _onForm = Nothing

        Assert.Equal({"TxtKngkStart", "TxtKngkEnd"}, focused)
    End Sub

    ''' <summary>
    ''' Confirms the print dialog (FF01) with its Print button. Exactly one PAB01Report file must
    ''' appear, with the title header, the opening-balance label, the purchase row (3,000 credit,
    ''' empty debit fields) and the closing balance of 62,000.
    ''' </summary>
    <Fact>
    Public Sub LedgerPrintsToTheReportFile()
        CreateDataFileWithVouchers()
        Dim bg01 As BG01Form = OpenBG01("100")

        _onForm = Sub(ff01) Click(ff01, "BtnPrint")
        Click(bg01, "BtnF1")
        _onForm = Nothing

        Assert.Empty(_shown)
        Dim text As String = File.ReadAllText(Directory.GetFiles(Path.Combine(_dir, "report"), "PAB01Report*.txt").Single())
        Assert.Contains("[Header] TxtPrintTitle=《 総勘定元帳 》", text, StringComparison.OrdinalIgnoreCase)
        Assert.Contains("開　始　残　高", text)
        Assert.Contains("TkyuJoub=仕入" & vbTab & "TkyuKb=" & vbTab & "KrktKngk=" & vbTab & "KrktZikbnMi=" & vbTab & "KsktKngk=3,000", text)
        Assert.Contains("SshkZndk=62,000", text)
    End Sub

    ''' <summary>
    ''' With one page per month ticked, the report has 50 [Row] lines. The January total is at index
    ''' 5, the February total at 28 and the grand total at 49.
    ''' </summary>
    <Fact>
    Public Sub LedgerPrintsWithAPageBreakAfterEachMonth()
        CreateDataFileWithVouchers()
        Dim bg01 As BG01Form = OpenBG01("100")

        _onForm = Sub(ff01)
                      Ctl(Of CheckBox)(ff01, "ChkPageBreakTsukitani").Checked = True
                      Click(ff01, "BtnPrint")
                  End Sub
        Click(bg01, "BtnF1")
        _onForm = Nothing

        ' 1月は1ページ目、2月と締めの行（期間合計・次期繰越・合計）は2ページ目に載る
        Assert.Empty(_shown)
        Dim rows As String() = File.ReadAllLines(Directory.GetFiles(Path.Combine(_dir, "report"), "PAB01Report*.txt").Single()).Where(Function(l) l.StartsWith("[Row]")).ToArray()
        Assert.Equal(50, rows.Length)
        Assert.Contains("TkyuJoub=　1月計", rows(5))
        Assert.Contains("TkyuJoub=　2月計", rows(28))
        Assert.Contains("TkyuJoub=合　　　計", rows(49))
    End Sub
#End Region

#Region "helpers"
    ''' <summary>
    ''' AA01 で新しいデータファイル（2020年）を作り、現金の開始残高 50,000 を設定して、現金の伝票を3枚入れる：
    ''' 1/10 売上 10,000（現金／売上）、1/20 仕入 3,000（仕入／現金）、2/5 売上 5,000（現金／売上）、
    ''' ほかに現金を使わない 1/15 の伝票（普通預金／売上 2,000）。
    ''' </summary>
    Private Sub CreateDataFileWithVouchers()
        CreateDataFile("山田太郎", "2020")
        Dim flayer As New NichijouCommonFLayer()
        Dim khnjh As T000_khnjh = flayer.GetKhnjh("TEST")
        ' 開始残高の設定（AC01 の登録と同じ）：現金 50,000、設定日 1/1
        Dim cash As T002_knjkmk = New T002knjkmkDLayer("TEST").SelectT002knjkmk37List().T002_knjkmklist.Single(Function(k) k.Kmk_cd = "100" AndAlso k.Hj_kmk_cd = "   ")
        cash.Krkt_kaiszndk_kngk = 50000
        Call New AC01FLayer().UpdateKaishizan(New List(Of T002_knjkmk) From {cash}, khnjh, #1/1/2020#)
        ' The header is read again after the opening balance is saved, so InsertSwk gets the
        ' header as it now stands.
        khnjh = flayer.GetKhnjh("TEST")
        ' Four balanced vouchers are inserted. The one on account 102 does not touch cash, so the
        ' cash ledger lists three entries.
        flayer.InsertSwk(khnjh, New List(Of T001_swk) From {
            Swk(#1/10/2020#, "100", "400", 10000, "売上"),
            Swk(#1/15/2020#, "102", "400", 2000, "振込"),
            Swk(#1/20/2020#, "601", "100", 3000, "仕入"),
            Swk(#2/5/2020#, "100", "400", 5000, "売上")})
    End Sub

    ''' <summary>
    ''' Builds a voucher with the same amount on both sides. Both sub-account codes are three
    ''' spaces, the code the other helpers match as "no sub-account".
    ''' </summary>
    Private Shared Function Swk(denpDate As Date, krkt As String, kskt As String, kngk As Decimal, tky As String) As T001_swk
        Return New T001_swk With {
            .Denp_date = denpDate, .Krkt_kmk_cd = krkt, .Krkt_hj_kmk_cd = "   ", .Kskt_kmk_cd = kskt, .Kskt_hj_kmk_cd = "   ",
            .Krkt_kmk_kngk = kngk, .Kskt_kmk_kngk = kngk, .Tky_mei = tky}
    End Function

    ''' <summary>
    ''' メニュー（HA01）が画面を開く時と同じ用意をする：MDI の親を NCJ.IF_PARENT_Form に置き、開いたデータファイルの
    ''' コード表（IB01FLayer.CdTbl）と勘定科目・仕訳（GetSwkLockKnjkmk）をセッションに読む。
    ''' </summary>
    Private Sub OpenMenu()
        ' An MDI container that the ledger and book forms are attached to as children.
        _menu = New Form With {.IsMdiContainer = True}
        BRASession.SetAttribute("NCJ.IF_PARENT_Form", _menu)
        BRASession.SetAttribute("NCJ.IF_GamenID", "HA01")
        ' The menu is shown inside Drive before anything is read into the session.
        Drive(Sub() _menu.Show())
        Dim cdTbl As List(Of T006_cd) = New IB01FLayer("HA01").CdTbl
        Call New NichijouCommonPLayer().GetSwkLockKnjkmk(_menu, "HA01")
    End Sub

    ''' <summary>メニューの子画面として表示する</summary>
    Private Sub ShowChild(child As Form)
        child.MdiParent = _menu
        child.WindowState = FormWindowState.Maximized
        Drive(Sub() child.Show())
    End Sub

    ''' <summary>総勘定元帳をメニューと同じく開き（Init で科目参照 FG02 から科目を選ぶ）、表示する</summary>
    Private Function OpenBG01(kmkCd As String) As BG01Form
        ' Each call sets up a new menu. Init is run before the form is shown, and it opens the
        ' account picker (FG02), which _onForm answers with PickAccount. Init must report that an
        ' account was chosen.
        OpenMenu()
        Dim bg01 As New BG01Form(ZeikubunCodes())
        _onForm = Sub(f) PickAccount(f, kmkCd)
        Dim chosen As Boolean = False
        Drive(Sub() chosen = bg01.Init())
        _onForm = Nothing
        Assert.True(chosen)
        ShowChild(bg01)
        Return bg01
    End Function

    ''' <summary>編集モードの「修正」を選ぶ（選択の確定で画面が修正モードに読み直される）</summary>
    Private Sub SelectCorrectionMode(bg01 As BG01Form)
        bg01.CmbModeHenshu.SelectedIndex = 1
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the protected
        ' OnSelectionChangeCommitted is invoked through reflection to run the form's mode switch.
        Drive(Sub() GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(bg01.CmbModeHenshu, {EventArgs.Empty}))
    End Sub

    ''' <summary>出納帳をメニューのボタン（NCJ.IF_BC01ButtonKbnFlag にボタン名）と同じく開く</summary>
    Private Function OpenBC01(buttonName As String) As BC01Form
        OpenMenu()
        ' The button name is stored before the form is created. Per the tests, Btn22_1BC01 gives
        ' the book that saves with account 100 and Btn22_4BC01 the one that saves with 107.
        BRASession.SetAttribute("NCJ.IF_BC01ButtonKbnFlag", buttonName)
        ' BC01Form is passed to helpers typed as BG01Form, so it is a BG01Form and uses the same
        ' TblSkjmtList grid.
        Dim bc01 As New BC01Form(ZeikubunCodes())
        ShowChild(bc01)
        Return bc01
    End Function

    ''' <summary>入力行（最後の行）に 3/10 の取引を入れて登録する</summary>
    Private Sub EnterRow(bg01 As BG01Form, kmkCd As String, tky As String, moneyCell As String, money As String)
        ' The input row is always the last row. The date is fixed to month 3, day 10, and the
        ' amount goes into either the debit or the credit column, whichever moneyCell names.
        Dim newRow As Integer = bg01.TblSkjmtList.RowCount - 1
        SetCell(bg01, newRow, "TbcDenpdateMonth", "3")
        SetCell(bg01, newRow, "TbcDenpdateDay", "10")
        SetCell(bg01, newRow, "CmcKmkCd", kmkCd)
        SetCell(bg01, newRow, "TbcTkyMei", tky)
        SetCell(bg01, newRow, moneyCell, money)
        Click(bg01, "BtnEnter")
    End Sub

    ''' <summary>元帳のセルに値を入れる（行は入力の行に移ってから）</summary>
    Private Shared Sub SetCell(bg01 As BG01Form, rowIndex As Integer, cellName As String, value As String)
        ' The current cell moves to the target cell before the value is written, so the grid
        ' leaves the previously edited cell first.
        bg01.TblSkjmtList.CurrentCellPosition = New CellPosition(rowIndex, cellName)
        bg01.TblSkjmtList.Rows(rowIndex).Cells(cellName).Value = value
    End Sub

    ''' <summary>科目参照（FG02）の一覧で科目の行を選んで確定する</summary>
    Private Sub PickAccount(fg02 As Form, kmkCd As String)
        Dim grid As GcMultiRow = Ctl(Of GcMultiRow)(fg02, "TblKmkList")
        ' Only rows for the requested account with no sub-account are made visible and selected,
        ' and every other row is deselected. If no row matches, nothing is selected when Enter is
        ' pressed.
        For Each row As Row In grid.Rows
            Dim kmk As T002_knjkmk = DirectCast(row.Tag, FG02MultiRowTagInfo).CurrentKmk
            If kmk.Kmk_cd = kmkCd AndAlso kmk.Hj_kmk_cd = "   " Then
                row.Visible = True
                row.Selected = True
            Else
                row.Selected = False
            End If
        Next
        Click(fg02, "BtnEnter")
    End Sub

    ''' <summary>元帳の各行のセルの値（表示の文字列）</summary>
    Private Shared Function Column(bg01 As BG01Form, cellName As String) As String()
        ' A cell with no value is returned as an empty string, which is why the trailing input row
        ' shows up as "" in the expected arrays.
        Return bg01.TblSkjmtList.Rows.Cast(Of Row)().Select(Function(r) If(r.Cells(cellName).Value, "").ToString()).ToArray()
    End Function

    Private Shared Function FooterValue(bg01 As BG01Form, cellName As String) As String
        ' Reads from the first column footer only.
        Return If(bg01.TblSkjmtList.ColumnFooters.First().Cells(cellName).Value, "").ToString()
    End Function
#End Region

End Class
