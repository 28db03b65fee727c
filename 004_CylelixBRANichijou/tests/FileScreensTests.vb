Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports Cylelix.BRA
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player.UserContorl
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Player

''' <summary>
''' バックアップ・繰り越し・ファイル検索・インデックス保守・ネットワーク・申告書設定：
''' DA01、DB01、DD01、EA01/EA02、EC01～EC05、EF01、EH01 の仕事を、画面を作ってボタンを押して確かめる。
''' </summary>
<Collection("004 screens")>
Public Class FileScreensTests
    Inherits ScreenTestBase

#Region "jobs"
    <Fact>
    Public Sub BackupFileAppearsInTheChosenFolder()
        CreateDataFile("山田太郎", "2020")
        Dim backupDir As String = Folder("backup")
        SetBackupFolder(backupDir)
        Dim idx As T500_idx = DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)

        Using da01 As New DA01Form()
            Drive(Sub() da01.Show())
            ' On a freshly created file, the test expects the second option of DA01 to be
            ' unavailable.
            Assert.False(Ctl(Of RadioButton)(da01, "RadioButton2").Enabled)
            Click(da01, "BtnEnter")
        End Using

        ' The backup keeps the data file's base name and changes the extension. For example,
        ' "2020X.sdf" becomes "2020X.sdf_bk" in the chosen folder.
        Dim backup As String = Path.Combine(backupDir, Path.GetFileNameWithoutExtension(idx.File_mei) & ".sdf_bk")
        Assert.True(File.Exists(backup))
        Assert.Contains(BRAMessageCatalog.GetMessage("DAM004I"), _shown)
        '書込のあと、データは開き直されている
        Assert.Equal("山田太郎", DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh).Jgynusi_mei)

        'バックアップのあとに入れた仕訳は、復元（IB01D、取込済みのデータの更新）で消える
        AddEntry(1, #3/1/2020#, "100", 50000D, SalesCode(), 50000D)
        Using ib01d As New IB01DForm()
            Drive(Sub() ib01d.Show())
            ' Reference mode is chosen, and the browse label is set to the backup folder. The
            ' private UpdateForm is then invoked by reflection to fill the list, which skips the
            ' folder dialog.
            ib01d.RadioReference.Checked = True
            ib01d.LblBrowse.Text = backupDir
            Drive(Sub() GetType(IB01DForm).GetMethod("UpdateForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ib01d, Nothing))
            Dim list = Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(ib01d, "TblIB01DList")
            ' Only the single backup written above should be listed.
            Assert.Equal(1, list.RowCount)
            list.Rows(0).Selected = True
            ' The handler confirms IB01H when it appears during the restore. It is cleared right
            ' after, so later forms in this test are not clicked automatically.
            _onForm = Sub(f)
                          If TypeOf f Is IB01HForm Then
                              Click(f, "BtnEnter")
                          End If
                      End Sub
            Click(ib01d, "BtnEnter")
            _onForm = Nothing
        End Using
        Assert.Contains(BRAMessageCatalog.GetMessage("IBM023I"), _shown)
        Assert.Equal(idx.File_mei, DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx).File_mei)
        ' An empty 2020 entry list shows that the restore brought back the data as it was at the
        ' time of the backup.
        Assert.Empty(New NichijouCommonFLayer().SearchSwkList(#1/1/2020#, #12/31/2020#, "TEST"))
    End Sub

    <Fact>
    Public Sub CarryingForwardMakesNextYearsFileWithClosingBalancesAsOpeningBalances()
        CreateDataFile("山田太郎", "2020")
        ' The opening balances are 10,000 on the debit side of 100 and 10,000 on the credit side
        ' of 300, applied only to the main rows.
        SetOpeningBalance("100", 10000D, 0D)
        SetOpeningBalance("300", 0D, 10000D)
        ' The entries debit 100 and credit sales for 50,000, then debit 191 and credit 100 for
        ' 8,000.
        AddEntry(1, #3/1/2020#, "100", 50000D, SalesCode(), 50000D)
        AddEntry(2, #4/1/2020#, "191", 8000D, "100", 8000D)
        Dim oldIdx As T500_idx = DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)

        Using db01 As New DB01Form()
            Drive(Sub() db01.Show())
            Click(db01, "BtnEnter")
        End Using

        Dim khnjh As T000_khnjh = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
        Assert.Equal(2021, khnjh.Kaik_nend.Value)
        Assert.Equal(#1/1/2021#, khnjh.Kaikkknstr_date.Value)
        Dim idx As T500_idx = DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)
        ' The new file name swaps the first four characters for the next year. For example,
        ' "2020abc.sdf" becomes "2021abc.sdf".
        Assert.Equal("2021" & oldIdx.File_mei.Substring(4), idx.File_mei)
        Assert.Equal(2021, idx.Kaik_nend.Value)
        '現金 10,000＋50,000－8,000、元入金 10,000＋利益 50,000－事業主貸 8,000
        Assert.Equal(52000D, Account("100").Krkt_kaiszndk_kngk.Value)
        Assert.Equal(52000D, Account("300").Kskt_kaiszndk_kngk.Value)
        ' The test expects 191 and the sales account to begin the new year at zero, because their
        ' amounts end up in the equity balance of 300.
        Assert.Equal(0D, Account("191").Krkt_kaiszndk_kngk.Value)
        Assert.Equal(0D, Account(SalesCode()).Kskt_kaiszndk_kngk.Value)
        ' The search range covers both years and finds nothing, so no entries were copied into the
        ' new file.
        Assert.Empty(New NichijouCommonFLayer().SearchSwkList(#1/1/2020#, #12/31/2021#, "TEST"))
        '繰越元は繰越済
        Assert.True(File.Exists(Path.Combine(_dir, "USER", "DATA", oldIdx.File_mei)))
        ' OldKhnjh reopens the 2020 file on its own to read the flag, then restores the current
        ' file.
        Assert.True(OldKhnjh(oldIdx).Krkszm_flg.Value)
    End Sub
    <Fact>
    Public Sub SystemGeneratedEntriesOfTheFileAreListed()
        CreateDataFile("山田太郎", "2020")
        AddEntry(1, #3/1/2020#, "100", 50000D, SalesCode(), 50000D)
        Dim fLayer As New NichijouCommonFLayer()
        ' Deleting the only 2020 entry is what produces the single row that DD01 then lists with
        ' status 削除.
        fLayer.DeleteSwk(fLayer.SearchSwkList(#1/1/2020#, #12/31/2020#, "TEST"), Accounts())

        Using dd01 As New DD01Form()
            ' Init returns True here, because there is a row to show. It returns False when there
            ' is none (see SystemEntryListWithNothingToShowSaysSo).
            Assert.True(dd01.Init())
            Drive(Sub() dd01.Show())
            Dim grid = Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(dd01, "TblSwkSysSkjList")
            Assert.Equal(1, grid.RowCount)
            Assert.Equal("削除", grid.Rows(0).Cells("LbcStatus").Value)
            Assert.Equal("50,000", grid.Rows(0).Cells("LbcKrktMoney").Value)
            Assert.Equal("100", grid.Rows(0).Cells("LbcKrktKmkCd").Value)

            '印刷（F1 → FF01 の印刷）は一覧を帳票に書く
            Dim reportDir As String = Folder("report")
            ' The test expects the report to be written under the folder named by BRA_REPORT_DIR.
            ' The Finally block clears the variable even when a click fails, so other tests are
            ' not affected.
            Environment.SetEnvironmentVariable("BRA_REPORT_DIR", reportDir)
            Try
                _onForm = Sub(f)
                              If TypeOf f Is FF01Form Then
                                  Click(f, "BtnPrint")
                              End If
                          End Sub
                Click(dd01, "BtnF1")
                _onForm = Nothing
            Finally
                Environment.SetEnvironmentVariable("BRA_REPORT_DIR", Nothing)
            End Try
            ' Assert.Single fails on zero or several LAB03Report_*.txt files, so exactly one
            ' report must come from the single print.
            Dim text As String = File.ReadAllText(Assert.Single(Directory.GetFiles(reportDir, "LAB03Report_*.txt")))
            Assert.Contains("50,000", text)
        End Using
    End Sub

    <Fact>
    Public Sub DataFilesFoundInAFolderAreRegisteredAndASecondRunAsksBeforeOverwriting()
        CreateDataFile("山田太郎", "2020")
        Dim idx As T500_idx = DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)
        Dim found As String = Folder("found")
        ' Two copies of the same data file under different names give the folder search two rows
        ' to register.
        File.Copy(Path.Combine(_dir, "USER", "DATA", idx.File_mei), Path.Combine(found, "2020_山田_A_1.sdf"))
        File.Copy(Path.Combine(_dir, "USER", "DATA", idx.File_mei), Path.Combine(found, "2020_山田_B_1.sdf"))

        '保存先は、実行のたびに選ぶフォルダ（IB04）
        Dim asked As Integer = 0
        ' The handler answers IB04 by typing the folder name "found" and pressing OK. It counts
        ' each EA02 prompt and answers it with overwrite.
        _onForm = Sub(f)
                      If TypeOf f Is Cylelix.BRA.Nichijou.Player.IB04Form Then
                          Ctl(Of ComboBox)(f, "CmbPath").Text = "found"
                          Ctl(Of Button)(f, "BtnOK").PerformClick()
                      ElseIf TypeOf f Is EA02Form Then
                          asked += 1
                          Click(f, "BtnOverWrite")
                      End If
                  End Sub
        RunBatchSearch(found, 2)
        Dim names As List(Of String) = New SdfFileCommonFLayer().SearchT500IdxAll("TEST").Select(Function(i) i.File_mei).ToList()
        Assert.Contains("2020_山田_A_1.sdf", names)
        Assert.Contains("2020_山田_B_1.sdf", names)
        ' The copy lands in the "found" subfolder of USER\DATA, which is the folder chosen in
        ' IB04.
        Assert.True(File.Exists(Path.Combine(_dir, "USER", "DATA", "found", "2020_山田_B_1.sdf")))
        ' On the first run, neither file is registered yet, so no overwrite prompt appears.
        Assert.Equal(0, asked)

        '二回目：登録済みのデータは上書きを確認する
        RunBatchSearch(found, 2)
        _onForm = Nothing
        Assert.Equal(2, asked)
        ' The unchanged index count shows that overwriting replaces rows instead of adding them.
        Assert.Equal(names.Count, New SdfFileCommonFLayer().SearchT500IdxAll("TEST").Count)
    End Sub

    <Fact>
    Public Sub IndexRowsAreDeletedAndAnInUseMarkIsReleased()
        CreateDataFile("山田太郎", "2020")
        Dim idx As T500_idx = DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)
        '実体の無いインデックスと、使用中のまま残ったインデックス
        AddIndexRow(idx, "2020GONE.sdf", False)
        ' 2020LOCK.sdf is a real copy whose index row carries the in-use mark.
        File.Copy(Path.Combine(_dir, "USER", "DATA", idx.File_mei), Path.Combine(_dir, "USER", "DATA", "2020LOCK.sdf"))
        AddIndexRow(idx, "2020LOCK.sdf", True)

        Using ec01 As New EC01Form()
            Drive(Sub() ec01.Show())
            ' The same handler serves every list that EC01 opens in this block: F9, then delete,
            ' then close.
            _onForm = Sub(f)
                          Click(f, "BtnF9")
                          Click(f, "BtnSakujyo")
                          Click(f, "BtnClose")
                      End Sub
            ' List2 is expected to handle the row without a file, and List3 the row marked in use,
            ' as the assertions below show.
            Click(ec01, "BtnTaishouList2")
            Click(ec01, "BtnTaishouList3")
            _onForm = Nothing
        End Using

        Dim rows As List(Of T500_idx) = New SdfFileCommonFLayer().SearchT500IdxAll("TEST")
        Assert.DoesNotContain(rows, Function(i) i.File_mei = "2020GONE.sdf")
        ' The LOCK row is kept, and only its in-use mark is cleared.
        Assert.False(rows.Single(Function(i) i.File_mei = "2020LOCK.sdf").Ht_flg)
        Assert.Contains(BRAMessageCatalog.GetMessage("ECM013I"), _shown)
        Assert.Contains(BRAMessageCatalog.GetMessage("ECM007I"), _shown)
    End Sub

    <Fact>
    Public Sub AfterF3FindsNothingTheListIsEmptyAndDeletingGivesNoSystemError()
        CreateDataFile("山田太郎", "2020")
        Dim idx As T500_idx = DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)
        AddIndexRow(idx, "2020GONE.sdf", False)

        '一覧を開いたあとで実体が戻り、F3 の再検索では何も出ない
        Dim rowsAfterF3 As Integer = -1
        Using ec01 As New EC01Form()
            Drive(Sub() ec01.Show())
            _onForm = Sub(f)
                          ' The missing file is copied back after the list has opened, so the F3
                          ' search no longer finds anything to show.
                          File.Copy(Path.Combine(_dir, "USER", "DATA", idx.File_mei), Path.Combine(_dir, "USER", "DATA", "2020GONE.sdf"))
                          Click(f, "BtnF3")
                          ' The row count is taken right after F3, before deleting, so the test
                          ' can check that the list was emptied.
                          rowsAfterF3 = Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(f, "TaiSyuDataList").RowCount
                          ' Deleting with an empty list must not raise ZZM499E.
                          Click(f, "BtnF9")
                          Click(f, "BtnSakujyo")
                          Click(f, "BtnClose")
                      End Sub
            Click(ec01, "BtnTaishouList2")
            _onForm = Nothing
        End Using

        Assert.Equal(0, rowsAfterF3)
        Assert.DoesNotContain(BRAMessageCatalog.GetMessage("ZZM499E"), _shown)
        ' Nothing was listed, so nothing was deleted, and the GONE row stays in the index.
        Assert.Contains(New SdfFileCommonFLayer().SearchT500IdxAll("TEST"), Function(i) i.File_mei = "2020GONE.sdf")
    End Sub

    <Fact>
    Public Sub ASecondReleaseInTheSameListReleasesTheTickedRow()
        CreateDataFile("山田太郎", "2020")
        Dim idx As T500_idx = DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)
        ' Three in-use rows are added, named by owner: "2020AAA.sdf", "2020BBB.sdf" and
        ' "2020CCC.sdf".
        For Each owner As String In {"AAA", "BBB", "CCC"}
            AddIndexRow(idx, "2020" & owner & ".sdf", True, owner)
        Next

        '一つ解除したあと、同じ一覧で次の行を解除する
        Using ec01 As New EC01Form()
            Drive(Sub() ec01.Show())
            _onForm = Sub(f)
                          ' The tick and release steps happen inside the list opened by
                          ' BtnTaishouList3, after F10.
                          Click(f, "BtnF10")
                          Tick(f, "AAA")
                          Click(f, "BtnSakujyo")
                          Tick(f, "BBB")
                          Click(f, "BtnSakujyo")
                          Click(f, "BtnClose")
                      End Sub
            Click(ec01, "BtnTaishouList3")
            _onForm = Nothing
        End Using

        Dim rows As List(Of T500_idx) = New SdfFileCommonFLayer().SearchT500IdxAll("TEST")
        ' The second release must act on BBB, the row ticked second, and leave CCC marked. AAA is
        ' not asserted.
        Assert.False(rows.Single(Function(i) i.File_mei = "2020BBB.sdf").Ht_flg)
        Assert.True(rows.Single(Function(i) i.File_mei = "2020CCC.sdf").Ht_flg)
    End Sub

    <Fact>
    Public Sub AnIndexRowAndItsDataFileAreDeleted()
        CreateDataFile("山田太郎", "2020")
        Dim idx As T500_idx = DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)
        Dim other As String = Path.Combine(_dir, "USER", "DATA", "2020_鈴木_A_1.sdf")
        File.Copy(Path.Combine(_dir, "USER", "DATA", idx.File_mei), other)
        ' The extra row points at a real copy, so the delete must remove both the index row and
        ' the file.
        AddIndexRow(idx, "2020_鈴木_A_1.sdf", False, "鈴木一郎")

        Using ec01 As New EC01Form()
            Drive(Sub() ec01.Show())
            _onForm = Sub(f)
                          Tick(f, "鈴木一郎")
                          Click(f, "BtnSakujyo")
                          Click(f, "BtnClose")
                      End Sub
            Click(ec01, "BtnTaishouList1")
            _onForm = Nothing
        End Using

        Assert.DoesNotContain(New SdfFileCommonFLayer().SearchT500IdxAll("TEST"), Function(i) i.File_mei = "2020_鈴木_A_1.sdf")
        Assert.False(File.Exists(other))
        ' The open data file shares its index fields with the deleted row, and it must survive.
        Assert.True(File.Exists(Path.Combine(_dir, "USER", "DATA", idx.File_mei)))
        Assert.Contains(BRAMessageCatalog.GetMessage("ECM003I"), _shown)
    End Sub

    <Fact>
    Public Sub OrganisationCodeAndRemarksAreChanged()
        CreateDataFile("山田太郎", "2020")
        Dim idx As T500_idx = DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)
        For Each name As String In {"鈴木", "佐藤"}
            File.Copy(Path.Combine(_dir, "USER", "DATA", idx.File_mei), Path.Combine(_dir, "USER", "DATA", "2020_" & name & "_A_1.sdf"))
        Next
        ' Two rows are given organisation codes 00000001 and 00000002, which become the combo
        ' choices.
        AddIndexRow(idx, "2020_鈴木_A_1.sdf", False, "鈴木一郎", "00000001")
        AddIndexRow(idx, "2020_佐藤_A_1.sdf", False, "佐藤花子", "00000002")

        Dim choices As Object = Nothing
        Using ec01 As New EC01Form()
            Drive(Sub() ec01.Show())
            _onForm = Sub(f)
                          Dim row As GrapeCity.Win.MultiRow.Row = Tick(f, "鈴木一郎")
                          ' The combo's DataSource is captured before the value is changed, so the
                          ' check below sees the choices as they were built.
                          choices = DirectCast(row.Cells("CbcSskCd"), GrapeCity.Win.MultiRow.ComboBoxCell).DataSource
                          row.Cells("CbcSskCd").Value = "00000002"
                          row.Cells("TxtBk").Value = "確認済"
                          Click(f, "BtnKoshin")
                          Click(f, "BtnClose")
                      End Sub
            Click(ec01, "BtnTaishouList4")
            _onForm = Nothing
        End Using

        '組織コードの選択肢は、インデックスにある組織コードと空
        Assert.Equal({"", "00000001", "00000002"}, DirectCast(choices, List(Of String)))
        Dim changed As T500_idx = New SdfFileCommonFLayer().SearchT500IdxAll("TEST").Single(Function(i) i.File_mei = "2020_鈴木_A_1.sdf")
        Assert.Equal("00000002", changed.Ssk_cd)
        Assert.Equal("確認済", changed.Bk_mei)
        ' The new code is also written into the data file's own header, in Hnnendz_kbn_mei, which
        ' OldKhnjh reads by reopening that file.
        Assert.Equal("00000002", OldKhnjh(changed).Hnnendz_kbn_mei)
        Assert.Contains(BRAMessageCatalog.GetMessage("ECM014I"), _shown)
    End Sub

    <Fact>
    Public Sub AnUnreachableIndexServerGivesItsMessageAndNothingIsSaved()
        ' The index folder is read before the attempt, so the later comparison shows the failed
        ' connection saved nothing.
        Dim before As String = BRAUserXml.GetUserXml().IndexFolder
        Using ef01 As New EF01Form()
            Drive(Sub() ef01.Show())
            '接続先はこのマシン（SQL Server は動いていない）
            ef01.TxtIndexSetuzokuSk.Text = "127.0.0.1"
            Click(ef01, "BtnKakutei")
        End Using
        Assert.Contains(BRAMessageCatalog.GetMessage("EFM000E"), _shown)
        Assert.Equal(before, BRAUserXml.GetUserXml().IndexFolder)
    End Sub

    <Fact>
    Public Sub ReturnFlagsAreSaved()
        CreateDataFile("山田太郎", "2020")
        Using eh01 As New EH01Form()
            Drive(Sub() eh01.Show())
            eh01.ChkJdokeisanShotoku.Checked = True
            eh01.ChkJdokeisanShouhi.Checked = True
            Click(eh01, "BtnKakutei")
        End Using

        ' A second EH01 instance reads back the stored flags. ChkJyufukuCheckNas was never ticked,
        ' so it must stay clear.
        Using eh01 As New EH01Form()
            Drive(Sub() eh01.Show())
            Assert.True(eh01.ChkJdokeisanShotoku.Checked)
            Assert.True(eh01.ChkJdokeisanShouhi.Checked)
            Assert.False(eh01.ChkJyufukuCheckNas.Checked)
        End Using
    End Sub
#End Region

#Region "rules"
    <Fact>
    Public Sub ASecondBackupIsNumberedWhenNotOverwritten()
        CreateDataFile("山田太郎", "2020")
        Dim backupDir As String = Folder("backup")
        SetBackupFolder(backupDir)
        Dim idx As T500_idx = DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)
        Dim name As String = Path.GetFileNameWithoutExtension(idx.File_mei)
        ' A placeholder file with the text "old" takes the backup's normal name, so DA01 must ask
        ' whether to overwrite it.
        File.WriteAllText(Path.Combine(backupDir, name & ".sdf_bk"), "old")

        ' The answers are queued in the order the prompts are expected: No to overwriting, then
        ' Yes to the prompt that follows.
        _answers.Enqueue(DialogResult.No)
        _answers.Enqueue(DialogResult.Yes)
        Using da01 As New DA01Form()
            Drive(Sub() da01.Show())
            Click(da01, "BtnEnter")
        End Using

        Assert.Equal("old", File.ReadAllText(Path.Combine(backupDir, name & ".sdf_bk")))
        ' The numbered copy adds "-1" before the extension, for example "2020X-1.sdf_bk", and
        ' leaves the placeholder as it was.
        Assert.True(File.Exists(Path.Combine(backupDir, name & "-1.sdf_bk")))
    End Sub

    <Fact>
    Public Sub SystemEntryListWithNothingToShowSaysSo()
        CreateDataFile("山田太郎", "2020")
        Using dd01 As New DD01Form()
            ' With no system entries, Init returns False. It runs inside Drive because it shows a
            ' message.
            Assert.False(Drive(Function() dd01.Init()))
        End Using
        Assert.Contains(BRAMessageCatalog.GetMessage("DDM000E"), _shown)
    End Sub

    <Fact>
    Public Sub CarryingForwardOverAFileInUseIsRefused()
        CreateDataFile("山田太郎", "2020")
        Dim idx As T500_idx = DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)
        ' The next year's name is built the same way the carry-forward names its file, so DB01
        ' finds an existing file that is marked in use.
        Dim nextName As String = "2021" & idx.File_mei.Substring(4)
        File.Copy(Path.Combine(_dir, "USER", "DATA", idx.File_mei), Path.Combine(_dir, "USER", "DATA", nextName))
        AddIndexRow(idx, nextName, True)

        Using db01 As New DB01Form()
            Drive(Sub() db01.Show())
            Click(db01, "BtnEnter")
        End Using

        Assert.Contains(BRAMessageCatalog.GetMessage("IBM036W"), _shown)
        ' The refusal leaves the session on the 2020 header.
        Assert.Equal(2020, DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh).Kaik_nend.Value)
    End Sub
#End Region

#Region "helpers"
    ''' <summary>AA01 で新しいデータを作って開く（新しい利用者と同じ手順）</summary>
    Protected Overrides Sub CreateDataFile(owner As String, year As String)
        ' After the base creation, the code table is read by constructing IB01FLayer, mirroring
        ' what the menu does after opening data.
        MyBase.CreateDataFile(owner, year)
        'メニューがデータを開いたあとに読むコード表
        Dim cdTbl As List(Of T006_cd) = New IB01FLayer("TEST").CdTbl
    End Sub

    ''' <summary>参照ボタンのフォルダ選択のあとと同じ検索（フォルダ選択ダイアログは飛ばす）</summary>
    Private Sub Search(ea01 As EA01Form, dir As String)
        ' The private DisplayTaisyoDataList is invoked by reflection with the folder, and its
        ' Boolean result enables or disables BtnJikkou, as the browse button would.
        Dim found As Boolean = Drive(Function() CBool(GetType(EA01Form).GetMethod("DisplayTaisyoDataList", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ea01, {dir})))
        ea01.BtnJikkou.Enabled = found
    End Sub

    ''' <summary>EA01 でフォルダを検索し、見つかったデータをすべて選んで実行する</summary>
    Private Sub RunBatchSearch(dir As String, expected As Integer)
        Using ea01 As New EA01Form()
            Drive(Sub() ea01.Show())
            Search(ea01, dir)
            ' The row count must match before everything is selected, so a wrong folder fails here
            ' instead of at the run.
            Assert.Equal(expected, ea01.TblTsyDataList.RowCount)
            Click(ea01, "BtnSelectedAll")
            Click(ea01, "BtnJikkou")
        End Using
    End Sub

    ''' <summary>開いているデータのインデックスを写して、別のファイルの行を足す</summary>
    Private Shared Sub AddIndexRow(idx As T500_idx, fileName As String, inUse As Boolean, Optional owner As String = Nothing, Optional sskCd As String = Nothing)
        ' Every field except the file name, in-use mark, update time and user is copied from the
        ' open file's row. When owner is Nothing, the current owner's name is used.
        Dim row As New T500_idx With {.Trkm_mei = idx.Trkm_mei, .File_mei = fileName, .Kain_no = idx.Kain_no, .Jgynusi_mei = If(owner, idx.Jgynusi_mei), .Ssk_cd = sskCd,
                                      .Gysh_kbn = idx.Gysh_kbn, .Kaik_nend = idx.Kaik_nend, .Ht_flg = inUse, .Ksn_cnt = 0,
                                      .Ver_cd = idx.Ver_cd, .Sishksn_date = DateTime.Now, .Sishksnusr_mei = "TEST"}
        Call New SdfFileCommonFLayer().InsertT500Idx("TEST", row)
        If inUse Then
            'この版のインデックスは使用中の印を書かないので、前に残った印として直接付ける
            Using conn As New System.Data.SqlServerCe.SqlCeConnection(DBConnection.GetConnectionString(UserInfo.IdxSdfFilePath))
                conn.Open()
                Using command = conn.CreateCommand()
                    command.CommandText = "UPDATE T500_idx SET ht_flg = 1 WHERE file_mei = @p0"
                    command.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("@p0", fileName))
                    command.ExecuteNonQuery()
                End Using
            End Using
        End If
    End Sub

    Private Function Folder(name As String) As String
        Dim dir As String = Path.Combine(_dir, name)
        ' CreateDirectory does nothing if the folder already exists, so calling Folder twice with
        ' one name is harmless.
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    Private Shared Sub SetBackupFolder(dir As String)
        ' The user XML is read, changed and written back, so its other settings are kept.
        Dim userXml As UserXmlList = BRAUserXml.GetUserXml()
        userXml.BackupFolder = dir
        BRAUserXml.SetUserXml(userXml)
    End Sub

    Private Shared Function Accounts() As List(Of T002_knjkmk)
        Return New DbKrksCommonFLayer().SelectKnjkmk("TEST")
    End Function

    Private Shared Function Account(kmkCd As String) As T002_knjkmk
        ' A sub-account code of three spaces selects the main row of the account. Single throws if
        ' there is no such row or more than one.
        Return Accounts().Single(Function(k) k.Kmk_cd = kmkCd AndAlso k.Hj_kmk_cd = "   ")
    End Function

    ''' <summary>売上（収益の最初の科目）</summary>
    Private Shared Function SalesCode() As String
        ' The code of three spaces is skipped, so a group header row in category 004 is not
        ' picked.
        Return Accounts().First(Function(k) k.Kmk_main_cd = "004" AndAlso k.Kmk_cd <> "   " AndAlso k.Hj_kmk_cd = "   ").Kmk_cd
    End Function

    Private Shared Sub SetOpeningBalance(kmkCd As String, krkt As Decimal, kskt As Decimal)
        ' The amounts bind to @p0 and @p1 and the code to @p2, and only the main row of that
        ' account is changed.
        Execute("UPDATE T002_knjkmk SET krkt_kaiszndk_kngk = @p0, kskt_kaiszndk_kngk = @p1 WHERE kmk_cd = @p2 AND hj_kmk_cd = '   '", krkt, kskt, kmkCd)
    End Sub

    Private Shared Sub AddEntry(no As Integer, day As Date, krktCd As String, krkt As Decimal, ksktCd As String, kskt As Decimal)
        ' @p2 fills both the entry date and the update date, and kaik_nend comes from the date's
        ' year. For example, #3/1/2020# gives 2020. The sub number is always 1.
        Execute("INSERT INTO T001_swk(kaik_nend, dnpy_main_no, dnpy_sub_no, denp_date, krkt_kmk_cd, krkt_hj_kmk_cd, krkt_kmk_kngk, " &
                "kskt_kmk_cd, kskt_hj_kmk_cd, kskt_kmk_kngk, tky_mei, fti_jh_kbn, shse_cnt, sishksn_date) " &
                "VALUES (@p0, @p1, 1, @p2, @p3, '   ', @p4, @p5, '   ', @p6, '', 1, 0, @p2)",
                day.Year, no, day, krktCd, krkt, ksktCd, kskt)
    End Sub

    Private Shared Function OldKhnjh(idx As T500_idx) As T000_khnjh
        Dim saved As String = UserInfo.SdfFilePath
        ' The current connection is closed before the path is switched, and it is closed again in
        ' Finally before the saved path is restored, so later calls work on the original file.
        DBConnection.CloseDB()
        UserInfo.SdfFilePath = Path.Combine(UserInfo.UserDirPath, "USER", "DATA", idx.File_mei)
        Try
            Return New NichijouCommonFLayer().GetKhnjh("TEST")
        Finally
            DBConnection.CloseDB()
            UserInfo.SdfFilePath = saved
        End Try
    End Function

    ''' <summary>保守の一覧で、事業主名の行に選択の印を付ける</summary>
    Private Shared Function Tick(form As Form, owner As String) As GrapeCity.Win.MultiRow.Row
        ' Only the first row whose owner cell equals the name is ticked and returned. If no row
        ' matches, InvalidOperationException is thrown.
        For Each row As GrapeCity.Win.MultiRow.Row In Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(form, "TaiSyuDataList").Rows
            If owner.Equals(row.Cells("LbcJgynusiMei").Value) Then
                row.Cells("CkcSelect").Value = True
                Return row
            End If
        Next
        Throw New InvalidOperationException("row " & owner)
    End Function
#End Region

End Class
