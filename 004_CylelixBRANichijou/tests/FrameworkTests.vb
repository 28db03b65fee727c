Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Nichijou
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Player
Imports GrapeCity.Win.MultiRow

''' <summary>
''' 共通部品：テンプレートとインデックスのデータファイル、F層を通した仕訳の読み書き、
''' メッセージ、エディション、入力規則、データファイルの検査、キーバー、メニュー。
''' </summary>
<Collection("004 screens")>
Public Class FrameworkTests
    Inherits ScreenTestBase

    ''' <summary>
    ''' The template data file is checked in place, without copying it: it must hold 102 tables,
    ''' exactly one T000_khnjh row and a non-empty T006_cd table.
    ''' </summary>
    <Fact>
    Public Sub TemplateDataFileHoldsEveryTableAndTheStartingRows()
        ' Pointing UserInfo.SdfFilePath at the template makes the table count, the data context
        ' and the FLayer calls below all read the template itself.
        UserInfo.SdfFilePath = Path.GetFullPath(BRAUserXml.GetUserXml().TemplateFilePath)
        Assert.Equal(102, New TableCountDLayer("", Nothing).CountSdfTable().TableCnt)
        Using db As New BRADataContext(DBConnection.GetConnection())
            Assert.Equal(1, db.T000_khnjh.Count())
            Assert.NotEmpty(db.T006_cd.ToList())
        End Using
        ' The arguments 1, False, False, False are passed as they stand; the check only needs
        ' account 100 named 現金 to come back for screen HA01.
        Dim accounts As List(Of T002_knjkmk) = New NichijouCommonFLayer().SearchKnjkmkList(1, False, False, False, "HA01")
        Assert.Contains(accounts, Function(k) k.Kmk_cd = "100" AndAlso k.Kmk_mei = "現金")
        Assert.NotNull(New NichijouCommonFLayer().GetNyrykLock("HA01"))
        ' The connection is closed before SearchT500IdxAll, so the index search runs without the
        ' connection used above; the template is expected to hold no index rows.
        DBConnection.CloseDB()
        Assert.Empty(New SdfFileCommonFLayer().SearchT500IdxAll("HA01"))
    End Sub

    ''' <summary>
    ''' InsertSwk should stamp the new row with the current Dnpysiban_no and then raise the stored
    ''' counter by one; e.g. a counter of 5 gives a row with Dnpy_main_no 5 and a counter of 6
    ''' afterwards.
    ''' </summary>
    <Fact>
    Public Sub JournalRowRoundTripsThroughTheFLayerAndAdvancesTheVoucherNumber()
        CreateDataFile("山田太郎", "2020")
        Dim flayer As New NichijouCommonFLayer()
        ' Reading the header before the insert makes first the number the insert must use.
        Dim khnjh As T000_khnjh = flayer.GetKhnjh(Nothing)
        Dim first As Integer = CInt(khnjh.Dnpysiban_no)
        ' Three spaces is the sub-account code for an account with no sub-account.
        flayer.InsertSwk(khnjh, New List(Of T001_swk) From {
            New T001_swk With {.Denp_date = #3/1/2020#, .Krkt_kmk_cd = "102", .Krkt_hj_kmk_cd = "   ", .Krkt_kmk_kngk = 12000D,
                               .Kskt_kmk_cd = "100", .Kskt_hj_kmk_cd = "   ", .Kskt_kmk_kngk = 12000D, .Tky_mei = "預け入れ"}})

        ' The whole of 2020 is searched for screen BB01; Single fails if the insert stored
        ' anything other than one row.
        Dim row As T001_swk = flayer.SearchSwkList(#1/1/2020#, #12/31/2020#, "BB01").Single()
        Assert.Equal(first, row.Dnpy_main_no)
        Assert.Equal("102", row.Krkt_kmk_cd)
        Assert.Equal(12000D, row.Kskt_kmk_kngk)
        Assert.Equal("預け入れ", row.Tky_mei)
        ' GetKhnjh is called again so the check sees the counter as stored after the insert.
        Assert.Equal(first + 1, flayer.GetKhnjh(Nothing).Dnpysiban_no)
    End Sub

    <Fact>
    Public Sub MessageBoxShowsTheCatalogueTextAndAsksByTheIdsLastLetter()
        ' The queued result is the reply the driven message box returns, so no user is needed.
        _answers.Enqueue(DialogResult.OK)
        Assert.Equal(DialogResult.OK, Drive(Function() BRAMsgBox.Show(Nothing, "AZM010E", "集計期間")))
        _answers.Enqueue(DialogResult.No)
        Assert.Equal(DialogResult.No, Drive(Function() BRAMsgBox.Show(Nothing, "ABM000I")))
        ' 集計期間 is filled into the AZM010E text; ABM000I is shown with no argument.
        Assert.Equal({"集計期間に無効な日付が入力されました。", "選択した科目を削除します。よろしいですか？"}, _shown)
        Assert.Equal(New MessageBoxButtons() {MessageBoxButtons.OK, MessageBoxButtons.YesNo}, _shownButtons.ToArray())
    End Sub

    ''' <summary>
    ''' With no edition installed on the machine, only the trial check is true.
    ''' </summary>
    <Fact>
    Public Sub WithNothingInstalledTheProgramIsTheTrialEdition()
        Dim edition As New EditionCheck()
        Assert.True(edition.GetTrialEdition())
        Assert.False(edition.GetProductEdition())
        Assert.False(edition.GetSecretariatNetEdition())
    End Sub

    ''' <summary>
    ''' IsCanInput gets the cell name, current text, screen id, a flag, an empty string, the caret
    ''' position and the key, and returns a code compared as a string: "0" accepts the key and "1"
    ''' refuses it.
    ''' </summary>
    <Fact>
    Public Sub CellInputRulesAcceptRejectAndMoveOn()
        Dim key = Function(k As Keys) New KeyEventArgs(k)
        ' 科目コード（3桁）：数字のみ、3桁目で次のセルへ、いっぱいなら入力せず次へ
        Assert.Equal("0", NichijouCommon.IsCanInput("CmcKmkCd", "1", "BA01", False, "", 1, key(Keys.D0)))
        ' With "10" and the caret at 2, the key fills the third digit, so "8" is returned instead
        ' of a plain "0".
        Assert.Equal("8", NichijouCommon.IsCanInput("CmcKmkCd", "10", "BA01", False, "", 2, key(Keys.D0)))
        ' With "100" already in the cell, the key is not added and "9" is returned.
        Assert.Equal("9", NichijouCommon.IsCanInput("CmcKmkCd", "100", "BA01", False, "", 3, key(Keys.D1)))
        ' A letter in a code cell is refused.
        Assert.Equal("1", NichijouCommon.IsCanInput("CmcKmkCd", "", "BA01", False, "", 0, key(Keys.A)))
        ' 金額（10桁）：先頭のマイナスは可、11桁目は不可
        Assert.Equal("0", NichijouCommon.IsCanInput("TbcKrktMoney", "", "BA01", False, "", 0, key(Keys.OemMinus)))
        ' Ten digits fill the amount cell, so an eleventh digit is refused.
        Assert.Equal("1", NichijouCommon.IsCanInput("TbcKrktMoney", "1234567890", "BA01", False, "", 10, key(Keys.D1)))
        ' 日本語入力は不可
        Assert.Equal("1", NichijouCommon.IsCanInput("TbcKrktMoney", "", "BA01", False, "", 0, key(Keys.ProcessKey)))
    End Sub

    ''' <summary>
    ''' verifySdf must be True only for a file that opens as a data file.
    ''' </summary>
    <Fact>
    Public Sub DataFileCheckTellsAGoodFileFromAMissingOrDamagedOne()
        Dim template As String = Path.GetFullPath(BRAUserXml.GetUserXml().TemplateFilePath)
        Dim damaged As String = Path.Combine(_dir, "damaged.sdf")
        ' Writing text under an .sdf name gives a file that exists but is not a data file.
        File.WriteAllText(damaged, "not a data file")
        Assert.True(NichijouCommon.verifySdf(template))
        Assert.False(NichijouCommon.verifySdf(Path.Combine(_dir, "missing.sdf")))
        Assert.False(NichijouCommon.verifySdf(damaged))
    End Sub

    <Fact>
    Public Sub FunctionKeyPressesTheScreensButtonWithThatKey()
        Using form As New IS01Form()
            Drive(Sub() form.Show())
            ' OnKeyDown is protected, so reflection is used to feed Escape as a key press would;
            ' the screen's Esc button then closes IS01Form.
            GetType(Form).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {New KeyEventArgs(Keys.Escape)})
            Assert.False(form.Visible)
        End Using
    End Sub

    ''' <summary>
    ''' With the update flag set, Esc asks whether to save; answering No closes just the child
    ''' screen and leaves the HA01 menu shown.
    ''' </summary>
    <Fact>
    Public Sub EscOnAScreenOfTheMenuClosesOnlyTheScreen()
        CreateDataFile("山田太郎", "2020")
        Using menu As New HA01Form()
            Drive(Sub() menu.Show())
            Click(menu, "BtnBA01")
            Dim screen As Form = menu.MdiChildren.Single()
            ' 金額のセル（テキストの入力欄）に入力した後で Esc、保存の確認に「いいえ」（閉じた画面の明細は編集に戻らない）
            Dim grid As GcMultiRow = Ctl(Of GcMultiRow)(screen, "TblFrkeDnpyNyryList")
            ' The amount is typed into a cell that is then made current, so Esc arrives while a
            ' text cell is being edited.
            grid.Rows(0).Cells("TbcKarikataKingaku").Value = "1,000"
            grid.CurrentCellPosition = New CellPosition(0, "TbcKarikataKingaku")
            ' The flag marks the screen as changed, which is what makes Esc ask the AZM037I
            ' question.
            BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", True)
            _answers.Enqueue(DialogResult.No)
            Drive(Sub() GetType(Form).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(screen, {New KeyEventArgs(Keys.Escape)}))
            Assert.True(screen.IsDisposed)
            Assert.True(menu.Visible)
            ' Only AZM037I may be shown; a second message would mean the closed screen had gone
            ' back to editing.
            Assert.Equal({BRAMessageCatalog.GetMessage("AZM037I")}, _shown)
        End Using
    End Sub

    ''' <summary>
    ''' The form is never shown: the Esc button's bottom-right corner must already lie inside the
    ''' client area of AA01Form.
    ''' </summary>
    <Fact>
    Public Sub KeyBarOfAnInheritedScreenStaysInsideItsWindow()
        Using form As New AA01Form()
            Dim esc As Control = form.Controls.Find("BtnEsc", False).Single()
            Assert.InRange(esc.Bottom, 1, form.ClientSize.Height)
            Assert.InRange(esc.Right, 1, form.ClientSize.Width)
        End Using
    End Sub

    ''' <summary>
    ''' Showing the menu stores it in the session as the parent form; BB01 then opens as its only
    ''' MDI child while the session keeps HA01 as screen id and holds the code table.
    ''' </summary>
    <Fact>
    Public Sub MenuOpensAScreenInsideItselfWithTheOpenFilesSessionRows()
        CreateDataFile("山田太郎", "2020")
        Using menu As New HA01Form()
            Drive(Sub() menu.Show())
            Assert.Same(menu, BRASession.GetAttribute("NCJ.IF_PARENT_Form"))
            Click(menu, "BtnBB01")
            Assert.IsType(Of BB01Form)(menu.MdiChildren.Single())
            Assert.Equal("HA01", BRASession.GetAttribute("NCJ.IF_GamenID"))
            Assert.NotNull(BRASession.GetAttribute("NCJ.IF_CdTbl"))
        End Using
    End Sub

    <Fact>
    Public Sub ScreensOfTheMenuLieInsideItsArea()
        CreateDataFile("山田太郎", "2020")
        ' メニュー入力の質問欄（表示時に中央へ置く）、振替伝票入力の Esc（閉じる）は、メニューの領域の内（右半分まで）にある
        For Each item As String() In {New String() {"BtnBI02", "PnlMenu"}, New String() {"BtnBA01", "BtnClose"}}
            ' A new menu per pair keeps MdiChildren.Single to one screen.
            Using menu As New HA01Form()
                Drive(Sub() menu.Show())
                Click(menu, item(0))
                Dim area As MdiClient = menu.Controls.OfType(Of MdiClient)().Single()
                Dim screen As Form = menu.MdiChildren.Single()
                ' The control's bounds go from the child screen's coordinates to screen
                ' coordinates and then to the MDI client area's, so both rectangles are compared
                ' in one space.
                Dim shown As System.Drawing.Rectangle = area.RectangleToClient(screen.RectangleToScreen(Ctl(Of Control)(screen, item(1)).Bounds))
                ' Contains fails for a control cut off by the area; the Right test requires it to
                ' reach past the area's middle; the message names the control and its rectangle.
                Assert.True(area.ClientRectangle.Contains(shown) AndAlso shown.Right > area.ClientSize.Width \ 2, item(1) & shown.ToString())
            End Using
        Next
    End Sub
End Class
