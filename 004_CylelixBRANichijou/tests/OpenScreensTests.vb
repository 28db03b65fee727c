Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player.UserContorl
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Player

''' <summary>
''' データを開く・取込み・一括処理・終了・設定・バージョン・体験版キー：
''' IB01A～IB01I、IB03、IB04、IE01、IG01、IH01、II01、IJ01/IJ02、IS01、GB01 の仕事を、画面を作ってボタンを押して確かめる。
''' </summary>
<Collection("004 screens")>
Public Class OpenScreensTests
    Inherits ScreenTestBase

#Region "jobs"
    ''' <summary>
    ''' Creating each data file also opens it, so OpenIdx right after each call returns that file's
    ''' index row. Both files are listed, picking the first and pressing Enter opens it, and F5 on
    ''' the second deletes its file and its index row.
    ''' </summary>
    <Fact>
    Public Sub TwoDataFilesAreListedThePickedOneOpensAndOneIsDeleted()
        CreateDataFile("山田太郎", "2020")
        Dim yamada As T500_idx = OpenIdx()
        CreateDataFile("鈴木花子", "2020")
        Dim suzuki As T500_idx = OpenIdx()

        ' The screen ID is set before each list form is created, the same as the startup path in
        ' OpenFromList.
        BRASession.SetAttribute("NCJ.IF_GamenID", "IT01")
        Using ib01a As New IB01AForm()
            Drive(Sub() ib01a.Show())
            Dim grid = Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(ib01a, "TblIB01AList")
            Assert.Equal(2, grid.RowCount)
            Select_(grid, yamada.File_mei)
            Click(ib01a, "BtnEnter")
        End Using
        Assert.Equal("山田太郎", DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh).Jgynusi_mei)
        Assert.Equal(yamada.File_mei, OpenIdx().File_mei)

        BRASession.SetAttribute("NCJ.IF_GamenID", "IT01")
        Using ib01a As New IB01AForm()
            Drive(Sub() ib01a.Show())
            Dim grid = Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(ib01a, "TblIB01AList")
            Select_(grid, suzuki.File_mei)
            Click(ib01a, "BtnF5")
            ' The deleted row leaves the grid at once, while the form is still open.
            Assert.Equal(1, grid.RowCount)
        End Using
        Assert.Contains(BRAMessageCatalog.GetMessage("IBM033I"), _shown)
        Assert.False(File.Exists(Path.Combine(_dir, "USER", "DATA", suzuki.File_mei)))
        Assert.Equal({yamada.File_mei}, New SdfFileCommonFLayer().SearchT500IdxAll("TEST").Select(Function(i) i.File_mei).ToArray())
    End Sub

    ''' <summary>
    ''' The search dialog (IB03) filters with "contains" on the owner-name key, leaving a single
    ''' row. F3 clears the filter and brings both rows back.
    ''' </summary>
    <Fact>
    Public Sub TheListIsFilteredByOwnerNameAndTheFilterIsCleared()
        CreateDataFile("山田太郎", "2020")
        CreateDataFile("鈴木花子", "2020")
        BRASession.SetAttribute("NCJ.IF_GamenID", "IT01")
        Using ib01a As New IB01AForm()
            Drive(Sub() ib01a.Show())
            Dim grid = Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(ib01a, "TblIB01AList")
            _onForm = Sub(f)
                          If TypeOf f Is IB03Form Then
                              Dim ib03 As IB03Form = DirectCast(f, IB03Form)
                              ib03.RdiSiteFukumu.PerformClick()
                              ib03.CmbSiteKey.SelectedItem = "事業主名"
                              ib03.TxtSiteValue.Text = "花子"
                              Click(ib03, "BtnEnter")
                          End If
                      End Sub
            Click(ib01a, "BtnF11")
            _onForm = Nothing
            Assert.Equal({"鈴木花子"}, grid.Rows.Cast(Of GrapeCity.Win.MultiRow.Row)().Select(Function(r) CStr(r.Cells("LbcJgynusiMei").Value)).ToArray())
            Click(ib01a, "BtnF3")
            Assert.Equal(2, grid.RowCount)
        End Using
    End Sub

    ''' <summary>
    ''' The name filter is applied only on the first turn, and its comment says it carries over to
    ''' the second form. On each turn, the number of rows marked done equals the number already
    ''' opened.
    ''' </summary>
    <Fact>
    Public Sub FilesAreOpenedOneAfterAnotherForUpdating()
        CreateDataFile("山田太郎", "2020")
        CreateDataFile("鈴木花子", "2020")
        CreateDataFile("佐藤一郎", "2020")
        Dim opened As New List(Of String)
        For Each turn As Integer In {1, 2}
            Using ib01b As New IB01BForm()
                Drive(Sub() ib01b.Show())
                Dim grid = Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(ib01b, "TblIB01BList")
                '事業主名で二件に絞り込む（条件は次も残る）
                If turn = 1 Then Filter(ib01b, "郎", "")
                Assert.Equal(2, grid.RowCount)
                Assert.Equal(turn - 1, grid.Rows.Cast(Of GrapeCity.Win.MultiRow.Row)().Count(Function(r) CStr(r.Cells("LbcStatus").Value) = "済"))
                '一件目は「開く」、次からは「次へ」
                Click(ib01b, If(turn = 1, "BtnEnter", "BtnNext"))
            End Using
            opened.Add(DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh).Jgynusi_mei)
        Next
        ' The names are sorted before comparing, so only which two files were opened is checked,
        ' not their order.
        Assert.Equal({"佐藤一郎", "山田太郎"}, opened.OrderBy(Function(n) n).ToArray())
    End Sub

    ''' <summary>
    ''' Pressing Next again must open a different file each time until all three have been opened.
    ''' </summary>
    <Fact>
    Public Sub NextPressedAgainOpensTheFileAfterTheOneJustOpened()
        CreateDataFile("山田太郎", "2020")
        CreateDataFile("鈴木花子", "2020")
        CreateDataFile("佐藤一郎", "2020")
        Dim opened As New List(Of String)
        For Each turn As Integer In {1, 2, 3}
            Using ib01b As New IB01BForm()
                Drive(Sub() ib01b.Show())
                Click(ib01b, If(turn = 1, "BtnEnter", "BtnNext"))
            End Using
            opened.Add(DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh).Jgynusi_mei)
        Next
        Assert.Equal({"佐藤一郎", "山田太郎", "鈴木花子"}, opened.OrderBy(Function(n) n).ToArray())
    End Sub

    ''' <summary>
    ''' A password is set on the first file through IJ01 with a matching confirmation. Another file
    ''' is then created, and it becomes the open file before the password test starts.
    ''' </summary>
    <Fact>
    Public Sub AFileWithAPasswordAsksForItRefusesAWrongOneAndItIsRemovedAfterAskingAgain()
        CreateDataFile("山田太郎", "2020")
        Dim yamada As T500_idx = OpenIdx()
        Using ij01 As New IJ01Form()
            Drive(Sub() ij01.Show())
            ij01.ChkPswdSt.Checked = True
            ij01.TxtPswd.Text = "1234"
            ij01.TxtPswdConform.Text = "1234"
            Click(ij01, "BtnEnter")
        End Using
        Assert.False(String.IsNullOrEmpty(New NichijouCommonFLayer().GetKhnjh("TEST").Pswd_cd))
        CreateDataFile("鈴木花子", "2020")

        '違うパスワードは断られ、開いているデータはそのまま
        Dim password As String = "9999"
        Dim asked As Integer = 0
        _onForm = Sub(f)
                      ' Each password prompt (IJ02) is counted. If the dialog is still visible
                      ' after Enter, the password was refused and Esc closes it.
                      If TypeOf f Is IJ02Form Then
                          asked += 1
                          DirectCast(f, IJ02Form).TxtPswd.Text = password
                          Click(f, "BtnEnter")
                          If f.Visible Then Click(f, "BtnEsc")
                      End If
                  End Sub
        OpenFromList(yamada.File_mei)
        Assert.Contains(BRAMessageCatalog.GetMessage("IJM002E"), _shown)
        Assert.Equal("鈴木花子", DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh).Jgynusi_mei)

        password = "1234"
        ' Cleared before opening again, so what the first attempt left in _handled does not carry
        ' over.
        _handled.Clear()
        OpenFromList(yamada.File_mei)
        Assert.Equal("山田太郎", DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh).Jgynusi_mei)

        '設定を外すと、今のパスワードを確かめてから消す
        Using ij01 As New IJ01Form()
            Drive(Sub() ij01.Show())
            Assert.True(ij01.ChkPswdSt.Checked)
            ' Setting Checked in code raises no Click, so the protected OnClick is invoked. It
            ' unticks the box and makes the form ask for the current password, which is the third
            ' prompt counted.
            Drive(Sub() GetType(CheckBox).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ij01.ChkPswdSt, {EventArgs.Empty}))
        End Using
        _onForm = Nothing
        Assert.Equal(3, asked)
        ' Once the current password is confirmed, the stored password code becomes empty.
        Assert.Equal("", New NichijouCommonFLayer().GetKhnjh("TEST").Pswd_cd)
    End Sub

    ''' <summary>
    ''' An IJ02 dialog shown with ShowDialog is never disposed, and it closes after a wrong
    ''' password. Forcing a collection must not lay it out on a thread other than the UI thread, and
    ''' the menu must still open BB01 as its only MDI child.
    ''' </summary>
    <Fact>
    Public Sub APasswordDialogLeftUndisposedIsNotLaidOutByTheFinalizerAndTheMenuStillAnswers()
        CreateDataFile("山田太郎", "2020")
        Using menu As New HA01Form()
            Drive(Sub() menu.Show())
            'ShowDialog で表示し破棄しない IJ02 が、違うパスワードのメッセージボックスを所有したまま閉じる
            Dim laidOutElsewhere As Boolean = False
            _onForm = Sub(f)
                          If TypeOf f Is IJ02Form Then
                              Dim ui As Threading.Thread = Threading.Thread.CurrentThread
                              ' Records whether Layout is ever raised on a thread other than the
                              ' one that showed the dialog.
                              AddHandler f.Layout, Sub(s, e) laidOutElsewhere = laidOutElsewhere OrElse Threading.Thread.CurrentThread IsNot ui
                              DirectCast(f, IJ02Form).TxtPswd.Text = "9999"
                              Click(f, "BtnEnter")
                              Click(f, "BtnEsc")
                          End If
                      End Sub
            Drive(Sub() Call New IJ02Form().ShowDialog())
            _onForm = Nothing
            _handled.Clear()
            ' Collects and waits for finalizers so that any finalizer of the abandoned dialog has
            ' run before the flag is checked.
            GC.Collect()
            GC.WaitForPendingFinalizers()
            Assert.False(laidOutElsewhere)
            Click(menu, "BtnBB01")
            Assert.IsType(Of BB01Form)(menu.MdiChildren.Single())
        End Using
    End Sub

    <Fact>
    Public Sub BatchPrintPrintsEachFileAndTheListIsSavedAsCsv()
        CreateDataFile("山田太郎", "2020")
        ' Inserts one fixed-asset row into the first file so the batch print has something to
        ' print for it.
        Execute("INSERT INTO T114_gnkssn(trk_no, gysh_bnr_cd, kmk_cd, hj_kmk_cd, gnkshkyk_ssn_mei, seny_wr_su, swk_trk_umu_kbn, shtk_kngk, nyryk_nend_date, sishksn_date) " &
                "VALUES (1, 1, '143', '   ', '営業用車両', 100, 0, 1000000, '2020-12-31', '2020-12-31')")
        Dim yamada As T500_idx = OpenIdx()
        CreateDataFile("鈴木花子", "2020")
        CreateDataFile("佐藤一郎", "2020")

        Using menu As New HA01Form(), ib01f As New IB01FForm(menu)
            Drive(Sub() ib01f.Show())
            Dim grid = Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(ib01f, "TblIB01FList")
            Assert.Equal(3, grid.RowCount)
            Filter(ib01f, "山田", "")
            ' The name filter must leave exactly one row, the first file's. Ticking its select box
            ' marks it for the print.
            Dim picked = grid.Rows.Cast(Of GrapeCity.Win.MultiRow.Row)().Single()
            Assert.Equal(yamada.File_mei, CStr(picked.Cells("LbcFileMei").Value))
            picked.Cells("CkcSelect").Value = True
            _onForm = Sub(f)
                          ' The print dialog (KZ12) is confirmed through its Print button.
                          If TypeOf f Is Cylelix.BRA.BRKSCommon.Player.KZ12Form Then Ctl(Of Button)(f, "BtnPrint").PerformClick()
                      End Sub
            Click(ib01f, "BtnF1")
            Assert.Equal("済", CStr(picked.Cells("LbcStatus").Value))
            ' The completion message is built with the arguments 1, 1, 0 and 0.
            Assert.Contains(BRAMessageCatalog.GetMessage("IBM017I", "1", "1", "0", "0"), _shown)

            '一覧を CSV に保存する
            _shown.Clear()
            SaveListAsCsv(ib01f)
        End Using
        Dim csv As String() = File.ReadAllLines(Path.Combine(_dir, "list.csv"), System.Text.Encoding.GetEncoding("Shift_JIS"))
        ' The CSV has two lines: a header and the one filtered row, which holds the owner's name
        ' and file name.
        Assert.Equal(2, csv.Length)
        Assert.Contains(csv, Function(l) l.Contains(",山田太郎,") AndAlso l.Contains(yamada.File_mei))
    End Sub

    <Fact>
    Public Sub ARemarkWithACommaStaysInItsOwnCsvColumn()
        CreateDataFile("山田太郎", "2020")
        Using menu As New HA01Form(), ib01f As New IB01FForm(menu)
            Drive(Sub() ib01f.Show())
            ' A remark with a comma must be written wrapped in double quotes, so it stays in one
            ' CSV field.
            Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(ib01f, "TblIB01FList").Rows(0).Cells("TbcBkMei").Value = "本店,営業部"
            SaveListAsCsv(ib01f)
        End Using
        Dim csv As String() = File.ReadAllLines(Path.Combine(_dir, "list.csv"), System.Text.Encoding.GetEncoding("Shift_JIS"))
        Assert.Contains(",""本店,営業部"",", csv(1))
    End Sub

    ''' <summary>
    ''' A backup is taken, the open file is force-deleted from the list, and the backup is restored.
    ''' The restore must bring back the same file name, the file in the data folder and the open
    ''' session.
    ''' </summary>
    <Fact>
    Public Sub ABackupIsRestoredAsANewFile()
        CreateDataFile("山田太郎", "2020")
        Dim yamada As T500_idx = OpenIdx()
        Dim backupDir As String = Backup()
        '元のデータは削除する（開いているデータの強制削除）
        BRASession.SetAttribute("NCJ.IF_GamenID", "IT01")
        Using ib01a As New IB01AForm()
            Drive(Sub() ib01a.Show())
            Click(ib01a, "BtnF5")
        End Using
        Assert.Empty(New SdfFileCommonFLayer().SearchT500IdxAll("TEST"))

        _onForm = Sub(f)
                      ' When AA02 appears during the restore, it is confirmed with its Confirm
                      ' button.
                      If TypeOf f Is AA02Form Then Ctl(Of Button)(f, "BtnConfirm").PerformClick()
                  End Sub
        Restore(backupDir)
        _onForm = Nothing

        Dim restored As T500_idx = New SdfFileCommonFLayer().SearchT500IdxAll("TEST").Single()
        Assert.Equal(yamada.File_mei, restored.File_mei)
        Assert.True(File.Exists(Path.Combine(_dir, "USER", "DATA", yamada.File_mei)))
        Assert.Equal("山田太郎", DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh).Jgynusi_mei)
    End Sub

    <Fact>
    Public Sub ARestoredBackupKeepsTheLastUpdateStoredInIt()
        CreateDataFile("山田太郎", "2020")
        Dim backupDir As String = Backup()
        'バックアップの最終更新日（今日）とファイルの更新日時は違う
        For Each f As String In Directory.GetFiles(backupDir)
            File.SetLastWriteTime(f, #1/1/2019#)
        Next
        _onForm = Sub(f)
                      ' IB01H opens because the file's name already exists, and Enter accepts the
                      ' listed location.
                      If TypeOf f Is IB01HForm Then Click(f, "BtnEnter")
                  End Sub
        Restore(backupDir)
        _onForm = Nothing
        ' The index's update date must come from the value stored in the backup (today), not from
        ' the file timestamps.
        Assert.Equal(Date.Today, New SdfFileCommonFLayer().SearchT500IdxAll("TEST").Single().Update_date.Value.Date)
    End Sub
    ''' <summary>
    ''' The name typed into IB04 becomes a new folder under USER\DATA, and its path is kept in the
    ''' session.
    ''' </summary>
    <Fact>
    Public Sub AFolderIsMadeInTheMasterDataFolder()
        Using ib04 As New IB04Form()
            Drive(Sub() ib04.Show())
            ib04.CmbPath.Text = "農業"
            Click(ib04, "BtnOK")
        End Using
        Assert.True(Directory.Exists(Path.Combine(_dir, "USER", "DATA", "農業")))
        Assert.EndsWith("農業", CStr(BRASession.GetAttribute("NCJ.IF_New_Folder_Path")))
    End Sub

    ''' <summary>
    ''' Four options are ticked and saved. The large-font option must reach the user XML, and a
    ''' fresh IG01 must show all four ticked.
    ''' </summary>
    <Fact>
    Public Sub PreferencesAreSavedAndReadBack()
        CreateDataFile("山田太郎", "2020")
        Using ig01 As New IG01Form()
            Drive(Sub() ig01.Show())
            ig01.RdiHjkmksyhdSort.Checked = True
            ig01.RdiSwkjrsyhdSort.Checked = True
            ig01.ChkNrdsSt.Checked = True
            ig01.chkLargeFont.Checked = True
            Click(ig01, "BtnEnter")
        End Using
        Assert.True(BRAUserXml.GetUserXml().UseLargeFont)
        Using ig01 As New IG01Form()
            Drive(Sub() ig01.Show())
            Assert.True(ig01.RdiHjkmksyhdSort.Checked)
            Assert.True(ig01.RdiSwkjrsyhdSort.Checked)
            Assert.True(ig01.ChkNrdsSt.Checked)
            Assert.True(ig01.chkLargeFont.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub FiscalPeriodIsSavedAndReadBack()
        CreateDataFile("山田太郎", "2020")
        '開業日（開始残高の設定日）が４月１日のデータ
        Execute("UPDATE T000_khnjh SET kaiszndksete_date = '2020-04-01'")
        ' The session copy of the header is set to the same date as the table, so the two agree
        ' when IH01 opens.
        DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh).Kaiszndksete_date = #4/1/2020#
        Using ih01 As New IH01Form()
            Drive(Sub() ih01.Show())
            ' Type raises Validated so that the month takes effect the way it does when the user
            ' tabs away.
            Type(ih01.TxtKaikkknstrMonth, "4")
            Click(ih01, "BtnEnter")
        End Using
        Assert.Equal(#4/1/2020#, New NichijouCommonFLayer().GetKhnjh("TEST").Kaikkknstr_date.Value)
        Using ih01 As New IH01Form()
            Drive(Sub() ih01.Show())
            Assert.Equal(4, CInt(ih01.TxtKaikkknstrMonth.Text))
        End Using
    End Sub

    ''' <summary>
    ''' A lock period of the first quarter is saved and read back. A voucher dated inside it must
    ''' then be refused with BAM000E, and no voucher may be stored for the year.
    ''' </summary>
    <Fact>
    Public Sub ALockPeriodIsSavedAndStopsAVoucherDatedInsideIt()
        CreateDataFile("山田太郎", "2020")
        Using ii01 As New II01Form()
            Drive(Sub() ii01.Show())
            ii01.ChkInputLock.Checked = True
            Type(ii01.TxtKkn1StrYear, "2020")
            Type(ii01.TxtKkn1StrMonth, "1")
            Type(ii01.TxtKkn1StrDay, "1")
            Type(ii01.TxtKkn1EndYear, "2020")
            Type(ii01.TxtKkn1EndMonth, "3")
            Type(ii01.TxtKkn1EndDay, "31")
            Click(ii01, "BtnEnter")
        End Using
        Using ii01 As New II01Form()
            Drive(Sub() ii01.Show())
            Assert.True(ii01.ChkInputLock.Checked)
            Assert.Equal(3, CInt(ii01.TxtKkn1EndMonth.Text))
        End Using

        ' The transfer-voucher form is created through its factory inside Drive, in new-entry
        ' mode.
        Using ba01 As BA01Form = Drive(Function() BA01Form.CreateFuridenTanitsu(NCJConst.NCJBA01DisplayMode.Shinki, "HA01", ZeikubunCodes()))
            Drive(Sub() ba01.Show())
            Ctl(Of TextBox)(ba01, "TxtYear").Text = "2020"
            Ctl(Of TextBox)(ba01, "TxtMonth").Text = "02"
            Ctl(Of TextBox)(ba01, "TxtDay").Text = "10"
            Dim row = Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(ba01, "TblFrkeDnpyNyryList").Rows(0)
            row.Cells("CmcKarikataCode").Value = "100"
            row.Cells("TbcKarikataKingaku").Value = "1,000"
            row.Cells("CmcKashikataCode").Value = "300"
            row.Cells("TbcKashikataKingaku").Value = "1,000"
            row.Cells("TbcTekiyo").Value = "ロック中"
            Click(ba01, "BtnEnter")
        End Using
        Assert.Contains(BRAMessageCatalog.GetMessage("BAM000E"), _shown)
        Assert.Empty(New NichijouCommonFLayer().SearchSwkList(#1/1/2020#, #12/31/2020#, "TEST"))
    End Sub

    ''' <summary>
    ''' Two files get organisation code 00000001, and a third file, the one left open, does not.
    ''' Filtering the carry-forward list by that code leaves two rows, and both are carried forward
    ''' in one run.
    ''' </summary>
    <Fact>
    Public Sub TwoFilesAreCarriedForwardInOneBatch()
        CreateDataFile("山田太郎", "2020")
        Dim yamada As T500_idx = OpenIdx()
        CreateDataFile("鈴木花子", "2020")
        Dim suzuki As T500_idx = OpenIdx()
        '開いているデータは別のもの
        CreateDataFile("佐藤一郎", "2020")
        SetSskCd(yamada.File_mei, "00000001")
        SetSskCd(suzuki.File_mei, "00000001")

        Using menu As New HA01Form(), ib01e As New IB01EForm(menu)
            Drive(Sub() ib01e.Show())
            Dim grid = Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(ib01e, "TblIB01EList")
            Assert.Equal(3, grid.RowCount)
            Filter(ib01e, "", "00000001")
            Dim picked = grid.Rows.Cast(Of GrapeCity.Win.MultiRow.Row)().ToList()
            Assert.Equal(2, picked.Count)
            picked.ForEach(Sub(r) r.Cells("CkcSelect").Value = True)
            Click(ib01e, "BtnEnter")
            Assert.Equal({"済", "済"}, picked.Select(Function(r) CStr(r.Cells("LbcStatus").Value)).ToArray())
        End Using
        Assert.Contains(BRAMessageCatalog.GetMessage("IBM024I"), _shown)
        Dim rows As List(Of T500_idx) = New SdfFileCommonFLayer().SearchT500IdxAll("TEST")
        For Each name As String In {yamada.File_mei, suzuki.File_mei}
            ' The next year's file name is "2021" followed by the old name minus its first four
            ' characters. That row must record 2021 as its opening year.
            Dim nextYear As T500_idx = rows.Single(Function(i) i.File_mei = "2021" & name.Substring(4))
            Assert.Equal(2021, nextYear.Kaik_nend.Value)
            ' The file's existence is checked at the master path built from the index row, with
            ' backslashes turned into forward slashes.
            Assert.True(File.Exists(New SdfFileCommonFLayer().JoinPath(New SdfFileCommonFLayer().GetMasterAbsolutePath(nextYear.Trkm_mei), nextYear.File_mei).Replace("\", "/")))
        Next
    End Sub

    <Fact>
    Public Sub QuittingWritesTheWorkingCopyBackToTheDataFolderAndIndex()
        CreateDataFile("山田太郎", "2020")
        Dim idx As T500_idx = OpenIdx()
        ' The owner name is changed in both the working data and the session before quitting.
        Execute("UPDATE T000_khnjh SET jgynusi_mei = '山田次郎'")
        DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh).Jgynusi_mei = "山田次郎"

        ' After quitting, the close-kind value is 1 and the index row carries the new name.
        Drive(Sub() Call New IE01Form().CloseDiaglog())

        Assert.Equal(1, CInt(BRASession.GetAttribute("NCJ.IF_IE01_CloseKbn")))
        Assert.Equal("山田次郎", New SdfFileCommonFLayer().SearchT500IdxAll("TEST").Single().Jgynusi_mei)
        ' Pointing SdfFilePath at the copy in USER\DATA and reading its header shows the change
        ' was written back there, not only to the working copy.
        UserInfo.SdfFilePath = Path.Combine(_dir, "USER", "DATA", idx.File_mei)
        Assert.Equal("山田次郎", New NichijouCommonFLayer().GetKhnjh("TEST").Jgynusi_mei)
    End Sub

    ''' <summary>
    ''' With no licence, IS01 shows the trial application name and the trial label, and the version
    ''' text starts with the trial build version.
    ''' </summary>
    <Fact>
    Public Sub VersionInformationShowsTheTrialEditionWithoutALicence()
        Using is01 As New IS01Form()
            Drive(Sub() is01.Show())
            Assert.Equal(NCJConst.NCJ_APPLICATION_NAME_TAIKEN, is01.LblSoftName.Text)
            Assert.True(is01.LblSoftTyknName.Visible)
            Assert.StartsWith("バージョン：" & PackageEnv.TrialEdition.BuildVersion & " (", is01.LblVersion.Text)
        End Using
    End Sub

    ''' <summary>
    ''' A made-up key is refused with GBM000E and leaves BraValue False. Cancel then raises
    ''' NotStartCount from nothing to "1" and shows GBM001I with the argument "10".
    ''' </summary>
    <Fact>
    Public Sub AMadeUpTrialKeyIsRefusedAndTheTrialStartIsCounted()
        Using gb01 As New GB01Form()
            Drive(Sub() gb01.Show())
            gb01.TxtKcd1.Text = "1234"
            gb01.TxtKcd2.Text = "5678"
            gb01.TxtKcd3.Text = "9012"
            Click(gb01, "BtnJiKou")
            Assert.Contains(BRAMessageCatalog.GetMessage("GBM000E"), _shown)
            Assert.False(BRAUserXml.GetUserXml().BraValue)
            Click(gb01, "BtnCancel")
        End Using
        Assert.Equal("1", BRAUserXml.GetUserXml().NotStartCount)
        Assert.Contains(BRAMessageCatalog.GetMessage("GBM001I", "10"), _shown)
    End Sub
#End Region

#Region "rules"
    ''' <summary>
    ''' With the count already at "11", Cancel is refused: the form stays visible, GBM002E is shown
    ''' and the count does not change.
    ''' </summary>
    <Fact>
    Public Sub TheTrialEndsAfterTenStarts()
        Dim userXml As UserXmlList = BRAUserXml.GetUserXml()
        userXml.NotStartCount = "11"
        BRAUserXml.SetUserXml(userXml)
        Using gb01 As New GB01Form()
            Drive(Sub() gb01.Show())
            Click(gb01, "BtnCancel")
            Assert.True(gb01.Visible)
        End Using
        Assert.Contains(BRAMessageCatalog.GetMessage("GBM002E"), _shown)
        Assert.Equal("11", BRAUserXml.GetUserXml().NotStartCount)
    End Sub

    ''' <summary>
    ''' In IB01C, a last-update range that ends before it starts is refused. The dialog stays
    ''' visible, exactly that message is shown, and the list keeps its one row.
    ''' </summary>
    <Fact>
    Public Sub AFilterWhoseLastUpdateEndsBeforeItStartsIsRefused()
        CreateDataFile("山田太郎", "2020")
        Dim stillOpen As Boolean
        Using ib01b As New IB01BForm()
            Drive(Sub() ib01b.Show())
            _onForm = Sub(f)
                          Dim ib01c As IB01CForm = DirectCast(f, IB01CForm)
                          ib01c.TxtDateStartYYYY.Text = "2020"
                          ib01c.TxtDateStartMM.Text = "12"
                          ib01c.TxtDateStartDD.Text = "31"
                          ib01c.TxtDateEndYYYY.Text = "2020"
                          ib01c.TxtDateEndMM.Text = "1"
                          ib01c.TxtDateEndDD.Text = "1"
                          Click(f, "BtnEnter")
                          stillOpen = f.Visible
                          Click(f, "BtnEsc")
                      End Sub
            Click(ib01b, "BtnF11")
            _onForm = Nothing
            Assert.Equal(1, Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(ib01b, "TblIB01BList").RowCount)
        End Using
        Assert.True(stillOpen)
        Assert.Equal({"範囲指定が正しくありません。"}, _shown)
    End Sub

    ''' <summary>
    ''' The backup is restored over the file it came from, and IB01H lists just one location. The
    ''' owner name comes back from the backup, and the index still has a single row.
    ''' </summary>
    <Fact>
    Public Sub ABackupRestoredOverItsStoredFileBringsBackItsData()
        CreateDataFile("山田太郎", "2020")
        Dim backupDir As String = Backup()
        Execute("UPDATE T000_khnjh SET jgynusi_mei = '山田次郎'")
        DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh).Jgynusi_mei = "山田次郎"

        '同じ名前のデータがあるので、保存場所（IB01H）で今の場所を選ぶ
        Dim versions As Integer = -1
        _onForm = Sub(f)
                      If TypeOf f Is IB01HForm Then
                          versions = Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(f, "TblIB01HList").RowCount
                          Click(f, "BtnEnter")
                      End If
                  End Sub
        Restore(backupDir)
        _onForm = Nothing
        Assert.Equal(1, versions)
        Assert.Equal("山田太郎", DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh).Jgynusi_mei)
        Assert.Single(New SdfFileCommonFLayer().SearchT500IdxAll("TEST"))
    End Sub
#End Region

#Region "helpers"
    Private Shared Function OpenIdx() As T500_idx
        Return DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)
    End Function

    ''' <summary>IB01F の一覧を Enter で list.csv に保存する（保存ダイアログの後の問いには「いいえ」）</summary>
    Private Sub SaveListAsCsv(ib01f As IB01FForm)
        ' In the save dialog, the combo box holding the default file name gets the full path to
        ' list.csv. Then the button whose text, without "&", reads Save is clicked.
        _onForm = Sub(f)
                      Dim controls As List(Of Control) = AllControls(f)
                      controls.OfType(Of ComboBox).First(Function(c) c.Text = "減価償却印刷一覧.csv").Text = Path.Combine(_dir, "list.csv")
                      controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                  End Sub
        ' A No is queued for the question that follows the save.
        _answers.Enqueue(DialogResult.No)
        Click(ib01f, "BtnEnter")
        _onForm = Nothing
    End Sub

    ''' <summary>DA01 で開いているデータをバックアップフォルダにバックアップする</summary>
    Private Function Backup() As String
        ' The backup folder is stored in the user XML before DA01 runs, so the backup is written
        ' there.
        Dim backupDir As String = Path.Combine(_dir, "backup")
        Directory.CreateDirectory(backupDir)
        Dim userXml As UserXmlList = BRAUserXml.GetUserXml()
        userXml.BackupFolder = backupDir
        BRAUserXml.SetUserXml(userXml)
        Using da01 As New DA01Form()
            Drive(Sub() da01.Show())
            Click(da01, "BtnEnter")
        End Using
        Return backupDir
    End Function

    ''' <summary>IB01D でフォルダのバックアップを一つ選んで取込む</summary>
    Private Sub Restore(backupDir As String)
        Using ib01d As New IB01DForm()
            Drive(Sub() ib01d.Show())
            '参照ボタンでフォルダを選んだあとと同じ検索（フォルダ選択ダイアログは飛ばす）
            Ctl(Of RadioButton)(ib01d, "RadioReference").Checked = True
            Ctl(Of TextBox)(ib01d, "LblBrowse").Text = backupDir
            ' Runs the form's private UpdateForm, the same search as after choosing a folder with
            ' the browse button. Exactly one backup must be listed, and it is selected.
            Drive(Sub() GetType(IB01DForm).GetMethod("UpdateForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ib01d, Nothing))
            Dim grid = Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(ib01d, "TblIB01DList")
            Assert.Equal(1, grid.RowCount)
            grid.Rows(0).Selected = True
            Click(ib01d, "BtnEnter")
        End Using
    End Sub

    ''' <summary>起動画面と同じく IB01A を開き、ファイル名の行を選んで開く</summary>
    Private Sub OpenFromList(fileName As String)
        BRASession.SetAttribute("NCJ.IF_GamenID", "IT01")
        Using ib01a As New IB01AForm()
            Drive(Sub() ib01a.Show())
            Select_(Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(ib01a, "TblIB01AList"), fileName)
            Click(ib01a, "BtnEnter")
        End Using
    End Sub

    ''' <summary>入力欄に入力して次へ移る（Validated を起こす）</summary>
    Private Sub Type(box As TextBox, text As String)
        box.Text = text
        ' Setting Text does not raise Validated, so the protected OnValidated is invoked through
        ' reflection.
        Drive(Sub() GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {EventArgs.Empty}))
    End Sub

    ''' <summary>インデックスの行に組織コードを付ける（EC05 で変えたあとと同じ）</summary>
    Private Shared Sub SetSskCd(fileName As String, sskCd As String)
        Dim flayer As New SdfFileCommonFLayer()
        ' Single fails if the file name is not in the index or appears more than once.
        Dim idx As T500_idx = flayer.SearchT500IdxAll("TEST").Single(Function(i) i.File_mei = fileName)
        idx.Ssk_cd = sskCd
        flayer.UpdateT500Idx("TEST", idx)
    End Sub

    ''' <summary>一覧詳細（F11）の検索条件画面（IB01C・IB01G）で事業主名と組織コードを指定して絞り込む</summary>
    Private Sub Filter(form As Form, name As String, sskCd As String)
        ' The name and the organisation-code range are both set; an empty string selects no code.
        ' If Enter leaves the dialog open, Esc closes it, and the check on _shown then fails the
        ' test because a message was shown.
        _onForm = Sub(f)
                      Ctl(Of TextBox)(f, "TxtName").Text = name
                      Ctl(Of ComboBox)(f, "cmbSskCdFrom").SelectedItem = sskCd
                      Ctl(Of ComboBox)(f, "cmbSskCdTo").SelectedItem = sskCd
                      Click(f, "BtnEnter")
                      If f.Visible Then Click(f, "BtnEsc")
                  End Sub
        Click(form, "BtnF11")
        _onForm = Nothing
        Assert.Empty(_shown)
    End Sub

    ''' <summary>一覧でファイル名の行を選ぶ</summary>
    Private Shared Sub Select_(grid As GrapeCity.Win.MultiRow.GcMultiRow, fileName As String)
        ' Single fails unless exactly one row shows the file name.
        grid.Rows.Cast(Of GrapeCity.Win.MultiRow.Row)().Single(Function(r) CStr(r.Cells("LbcFileMei").Value) = fileName).Selected = True
    End Sub

    ''' <summary>
    ''' Collects every control depth-first, each parent before its children, so nested dialog
    ''' controls can be found by type and text.
    ''' </summary>
    Private Shared Function AllControls(parent As Control) As List(Of Control)
        Dim list As New List(Of Control)
        For Each c As Control In parent.Controls
            list.Add(c)
            list.AddRange(AllControls(c))
        Next
        Return list
    End Function
#End Region

End Class
