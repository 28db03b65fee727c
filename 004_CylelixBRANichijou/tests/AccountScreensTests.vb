Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Common.Player.UserContorl
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Player

''' <summary>
''' 事業情報・勘定科目・開始残高：AA01～AA04、AB01～AB04、AC01 の仕事を、画面を作ってボタンを押して確かめる。
''' </summary>
<Collection("004 screens")>
Public Class AccountScreensTests
    Inherits ScreenTestBase

    ''' <summary>
    ''' Report output goes to a folder under _dir, and the printing test reads its file from there.
    ''' </summary>
    Public Sub New()
        Environment.SetEnvironmentVariable("BRA_REPORT_DIR", Path.Combine(_dir, "report"))
    End Sub

#Region "jobs"
    <Fact>
    Public Sub NewDataFileIsCreatedWithOwnerAndYearAndOpens()
        CreateDataFile("山田太郎", "2020")

        Dim khnjh As T000_khnjh = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
        Assert.Equal("山田太郎", khnjh.Jgynusi_mei)
        ' A fresh read through the file layer checks what was saved, not only the session copy.
        Dim opened As T000_khnjh = New NichijouCommonFLayer().GetKhnjh("TEST")
        Assert.Equal("山田太郎", opened.Jgynusi_mei)
        Assert.Equal("山田太郎商店", opened.Jgysho_mei)
        Assert.Equal(2020, opened.Kaik_nend.Value)
        ' The fiscal-year start is expected to be January 1 of the entered year.
        Assert.Equal(#1/1/2020#, opened.Kaikkknstr_date.Value)
        Dim idx As T500_idx = DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)
        Assert.Equal("山田太郎", idx.Jgynusi_mei)
        ' The data file must exist under USER/DATA with the name stored in the index.
        Assert.True(File.Exists(Path.Combine(_dir, "USER", "DATA", idx.File_mei)))
        ' No message may have been shown while the file was created.
        Assert.Empty(_shown)
    End Sub
    <Fact>
    Public Sub BusinessInformationOfTheOpenFileIsChangedAndSaved()
        CreateDataFile("山田太郎", "2020")

        ' The screen ID must be in the session before AA01 opens. This test uses HA01, while
        ' EnterNewDataFile uses IT01.
        BRASession.SetAttribute("NCJ.IF_GamenID", "HA01")
        Using form As New AA01Form()
            Drive(Sub() form.Show())
            Assert.Equal("山田太郎商店", form.TxtJgyshoMei.Text)
            form.TxtJgyshoMei.Text = "山田青果店"
            form.TxtKainNo.Text = "12345678"
            Click(form, "BtnEnter")
        End Using

        Dim saved As T000_khnjh = FromFile(Function() New NichijouCommonFLayer().GetKhnjh("TEST"))
        Assert.Equal("山田青果店", saved.Jgysho_mei)
        Assert.Equal("12345678", saved.Kain_no)
        Assert.Equal("山田太郎", saved.Jgynusi_mei)
        ' The session copy must carry the new business name too.
        Assert.Equal("山田青果店", DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh).Jgysho_mei)
        Assert.Empty(_shown)
    End Sub

    <Fact>
    Public Sub TaxRatesInUseAreChangedFromBusinessInformation()
        CreateDataFile("山田太郎", "2020")
        Dim flayer As New AA01FLayer()
        ' Precondition: the 5% rate is available before the change.
        Assert.Contains(ZeikubunIDBaseNumber.税率5pc, flayer.GetAvailable消費税率FromT014税区分制御())

        BRASession.SetAttribute("NCJ.IF_GamenID", "HA01")
        Using form As New AA01Form()
            Drive(Sub() form.Show())
            ' 課税事業者にすると消費税率の設定ボタンが出る
            Drive(Sub() form.RdiTndshhizFlg2.PerformClick())
            Assert.True(form.BtnZeikuritsu.Visible)
            ' The handler is set before the click that opens AA04. It clears the 5% transitional
            ' box and confirms.
            _onForm = Sub(f)
                          If TypeOf f Is AA04Form Then
                              DirectCast(f, AA04Form).CheckBoxKeikasochi5pcTekiyo.Checked = False
                              Ctl(Of Button)(f, "BtnConfirm").PerformClick()
                          End If
                      End Sub
            Drive(Sub() form.BtnZeikuritsu.PerformClick())
        End Using

        Dim rates As ISet(Of ZeikubunIDBaseNumber) = FromFile(Function() flayer.GetAvailable消費税率FromT014税区分制御())
        Assert.DoesNotContain(ZeikubunIDBaseNumber.税率5pc, rates)
        ' The 5% rate must be gone, but some rates must remain.
        Assert.NotEmpty(rates)
    End Sub

    <Fact>
    Public Sub AccountsAndASubAccountAreAddedEditedAndDeleted()
        CreateDataFile("山田太郎", "2020")

        Using ab01 As AB01Form = OpenAB01()
            ' 経費に科目を二つ作る
            AddAccount(ab01, "708", "研修費")
            AddAccount(ab01, "708", "図書費")
            Dim kenshu As T002_knjkmk = FromFile(Function() Accounts()).Single(Function(k) k.Kmk_mei = "研修費")
            Assert.Equal("008", kenshu.Kmk_main_cd)
            Assert.Equal(1, kenshu.Hj_kbn.Value)
            Assert.Single(Accounts(), Function(k) k.Kmk_mei = "図書費")

            ' 科目名が空では登録できない
            SelectRow(ab01, kenshu.Kmk_cd, "   ")
            _onForm = Sub(f)
                          Dim ab02 As AB02Form = DirectCast(f, AB02Form)
                          ' An empty name must be refused. The prompt that follows on Close is
                          ' answered No from _answers.
                          ab02.TxtKmkMei.Text = ""
                          Click(ab02, "BtnToroku")
                          _answers.Enqueue(DialogResult.No)
                          Click(ab02, "BtnClose")
                      End Sub
            Click(ab01, "BtnHenko")
            ' Exactly one message mentions 科目名称, and the name in the table stays unchanged.
            Assert.Single(_shown, Function(m) m.Contains("科目名称"))
            Assert.Single(Accounts(), Function(k) k.Kmk_mei = "研修費")

            ' 編集
            _onForm = Sub(f)
                          Dim ab02 As AB02Form = DirectCast(f, AB02Form)
                          ab02.TxtKmkMei.Text = "研修講習費"
                          Click(ab02, "BtnToroku")
                      End Sub
            Click(ab01, "BtnHenko")
            ' The edit keeps the account code and changes only the name.
            Assert.Single(Accounts(), Function(k) k.Kmk_mei = "研修講習費" AndAlso k.Kmk_cd = kenshu.Kmk_cd)

            ' 補助科目
            SelectRow(ab01, kenshu.Kmk_cd, "   ")
            _onForm = Sub(f)
                          Dim ab03 As AB03Form = DirectCast(f, AB03Form)
                          ab03.TxtHjkmkMei.Text = "外部研修"
                          Click(ab03, "BtnToroku")
                          _answers.Enqueue(DialogResult.No)
                          Click(ab03, "BtnClose")
                          ' Leftover answers are cleared so they cannot answer later prompts.
                          _answers.Clear()
                      End Sub
            Click(ab01, "BtnHjkmkSakusei")
            Dim hj As T002_knjkmk = Accounts().Single(Function(k) k.Kmk_mei = "外部研修")
            Assert.Equal(kenshu.Kmk_cd, hj.Kmk_cd)
            ' The new sub-account must get a code of its own, not the parent's three-space code.
            Assert.NotEqual("   ", hj.Hj_kmk_cd)

            ' 削除（図書費）
            Dim tosho As T002_knjkmk = Accounts().Single(Function(k) k.Kmk_mei = "図書費")
            SelectRow(ab01, tosho.Kmk_cd, "   ")
            Assert.True(ab01.BtnDelete.Enabled)
            ' No dialog is expected, so no handler is set.
            _onForm = Nothing
            Click(ab01, "BtnDelete")
            Assert.DoesNotContain(Accounts(), Function(k) k.Kmk_mei = "図書費")
            Assert.Contains(Accounts(), Function(k) k.Kmk_mei = "研修講習費")
        End Using
    End Sub

    <Fact>
    Public Sub KeywordsOfTheOtherSubAccountAreKeptWhenItIsEdited()
        CreateDataFile("山田太郎", "2020")
        ' 「その他」(999) の補助科目に科目と違うキーワードを持たせる
        AddSubAccount("100", "999", "その他")
        ' Gives sub-account 999 keywords that differ from its parent's, so the test can see
        ' whether the edit keeps them.
        Execute("UPDATE T002_knjkmk SET kwd_kana_mei = 'ｿﾉﾀ', kwd_roman_mei = 'sonota' WHERE kmk_cd = '100' AND hj_kmk_cd = '999'")

        Using ab01 As AB01Form = OpenAB01()
            SelectRow(ab01, "100", "999")
            _onForm = Sub(f)
                          Dim ab03 As AB03Form = DirectCast(f, AB03Form)
                          ab03.TxtKwdRomanMei.Text = "sonotagenkin"
                          Click(ab03, "BtnToroku")
                      End Sub
            Click(ab01, "BtnHenko")
        End Using

        Dim hj As T002_knjkmk = FromFile(Function() Accounts()).Single(Function(k) k.Kmk_cd = "100" AndAlso k.Hj_kmk_cd = "999")
        Assert.Equal("sonotagenkin", hj.Kwd_roman_mei)
        ' Only the roman keyword was edited, so the kana keyword must stay as it was seeded.
        Assert.Equal("ｿﾉﾀ", hj.Kwd_kana_mei)
    End Sub

    <Fact>
    Public Sub OpeningBalancesOfTwoAccountsAreSavedAndShownAgain()
        CreateDataFile("山田太郎", "2020")

        Using ac01 As AC01Form = OpenAC01()
            ac01.TxtKasTs.Text = "1"
            ac01.TxtKasHi.Text = "1"
            ' The grid takes focus before any cell is edited.
            Drive(Sub() Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(ac01, "TblKshznList").Focus())
            SetBalance(ac01, "100", "150000")
            SetBalance(ac01, "102", "2500000")
            Click(ac01, "BtnTrk")
        End Using

        Dim kmk As List(Of T002_knjkmk) = Accounts()
        ' Both amounts are expected as debit opening balances.
        Assert.Equal(150000D, kmk.Single(Function(k) k.Kmk_cd = "100").Krkt_kaiszndk_kngk.Value)
        Assert.Equal(2500000D, kmk.Single(Function(k) k.Kmk_cd = "102").Krkt_kaiszndk_kngk.Value)
        Using ac01 As AC01Form = OpenAC01()
            Assert.Equal("150,000", CStr(BalanceCell(ac01, "100").Value))
            Assert.Equal("2,500,000", CStr(BalanceCell(ac01, "102").Value))
            ' The total is 150,000 + 2,500,000 = 2,650,000.
            Assert.Equal("2,650,000", ac01.LblKariKokei.Text)
        End Using
    End Sub

    <Fact>
    Public Sub StatementsOnlyDataFileIsCreated()
        Using form As New AA03Form()
            EnterNewDataFile(form, "佐藤花子", "2020")
        End Using

        Dim opened As T000_khnjh = New NichijouCommonFLayer().GetKhnjh("TEST")
        Assert.Equal("佐藤花子", opened.Jgynusi_mei)
        ' A file created from AA03 is expected to have Data_kbn 2.
        Assert.Equal(2, opened.Data_kbn.Value)
        Assert.Equal(2020, opened.Kaik_nend.Value)
    End Sub

    <Fact>
    Public Sub OpeningBalancesArePrintedToTheReportFile()
        CreateDataFile("山田太郎", "2020")
        ' The balance and its setting date are seeded directly through SQL.
        Execute("UPDATE T002_knjkmk SET krkt_kaiszndk_kngk = 150000 WHERE kmk_cd = '100'")
        Execute("UPDATE T000_khnjh SET kaiszndksete_date = '2020-01-01 00:00:00'")

        Using ac01 As AC01Form = OpenAC01()
            _onForm = Sub(f)
                          If TypeOf f Is FF01Form Then
                              Ctl(Of Button)(f, "BtnPrint").PerformClick()
                          End If
                      End Sub
            Click(ac01, "BtnPrint")
        End Using

        ' Single fails unless exactly one LAB02Report file was written.
        Dim text As String = File.ReadAllText(Directory.GetFiles(Path.Combine(_dir, "report"), "LAB02Report_*.txt").Single())
        Assert.Contains("[Header] TxtJgynusiMei=山田太郎", text, StringComparison.OrdinalIgnoreCase)
        Assert.Contains("KmkMei=現金", text)
        Assert.Contains("Kngk=150,000", text)
    End Sub

    <Fact>
    Public Sub TaxCategoryOfTickedAccountsIsSetAtOnce()
        CreateDataFile("山田太郎", "2020")
        ' 財務諸表の消費税（課税）を使う事業者だけが一括設定できる
        Execute("UPDATE T000_khnjh SET tndshhiz_flg = 1")

        Using ab01 As AB01Form = OpenAB01()
            Assert.True(ab01.BtnZeikuBatch.Visible)
            _onForm = Sub(f)
                          Dim ab04 As AB04Form = DirectCast(f, AB04Form)
                          For Each code As String In {"702", "704"}
                              Dim index As Integer = ab04.TblKnjkmkList.Rows.Cast(Of GrapeCity.Win.MultiRow.Row)().First(
                                  Function(r) DirectCast(r.Tag, MultiRowTagInfo).CurrentKmk.Kmk_cd = code).Index
                              ab04.TblKnjkmkList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(index, "ChcSettei")
                              ' スペースキーでチェックする
                              GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ab04, {New KeyEventArgs(Keys.Space)})
                          Next
                          ab04.CmbZeikubun.SelectedItem = ab04.CmbZeikubun.Items.Cast(Of Cylelix.BRA.Common.Player.DisplayItem(Of ZeikubunCode))().First(
                              Function(i) i.Value IsNot Nothing AndAlso i.Value.IDNumber = ZeikubunIDNumber.課税3_税率10pc)
                          Click(ab04, "BtnEntry")
                          Click(ab04, "BtnClose")
                      End Sub
            Click(ab01, "BtnZeikuBatch")
        End Using

        Dim kmk As List(Of T002_knjkmk) = Accounts()
        Assert.Equal(CByte(ZeikubunIDNumber.課税3_税率10pc), kmk.Single(Function(k) k.Kmk_cd = "702").Shhz_kbn.Value)
        Assert.Equal(CByte(ZeikubunIDNumber.課税3_税率10pc), kmk.Single(Function(k) k.Kmk_cd = "704").Shhz_kbn.Value)
        ' The unticked account 701 must keep its own code, 101.
        Assert.Equal(CByte(101), kmk.Single(Function(k) k.Kmk_cd = "701").Shhz_kbn.Value)
    End Sub

#End Region

#Region "rules"
    <Fact>
    Public Sub NewDataFileNeedsTheOwnerName()
        Using form As New AA01Form()
            EnterNewDataFile(form, "", "2020")
        End Using

        ' A missing owner name must produce a message mentioning 事業主名, and no index may be set.
        Assert.Single(_shown, Function(m) m.Contains("事業主名"))
        Assert.Null(BRASession.GetAttribute("NCJ.IF_IdxTbl"))
        ' No .sdf file may exist on any path containing DATA.
        Assert.Empty(Directory.GetFiles(_dir, "*.sdf", SearchOption.AllDirectories).Where(Function(f) f.Contains("DATA")))
    End Sub

    <Fact>
    Public Sub AccountsInUseOrKeptByTheSystemCannotBeDeleted()
        CreateDataFile("山田太郎", "2020")

        Using ab01 As AB01Form = OpenAB01()
            ' 科目マスタにもとからある科目（システム管理）は削除できない
            SelectRow(ab01, "100", "   ")
            Assert.False(ab01.BtnDelete.Enabled)

            ' 作った科目も、仕訳で使うと削除できない
            AddAccount(ab01, "708", "研修費")
            Dim kenshu As T002_knjkmk = Accounts().Single(Function(k) k.Kmk_mei = "研修費")
            SelectRow(ab01, kenshu.Kmk_cd, "   ")
            Assert.True(ab01.BtnDelete.Enabled)
        End Using
        ' The new account is inserted as the debit side of an entry, passed as @p0.
        Execute("INSERT INTO T001_swk(krkt_kmk_cd, krkt_hj_kmk_cd, kskt_kmk_cd, kskt_hj_kmk_cd, krkt_kmk_kngk, kskt_kmk_kngk, denp_date, fti_jh_kbn, shse_cnt, kaik_nend, dnpy_main_no, dnpy_sub_no, sishksn_date) " &
                "VALUES (@p0, '   ', '100', '   ', 1000, 1000, '2020-04-01 00:00:00', 0, 0, 2020, 1, 1, '2020-04-01 00:00:00')", Accounts().Single(Function(k) k.Kmk_mei = "研修費").Kmk_cd)
        ' A new AB01 is opened after the insert so that the delete check runs with the entry
        ' present.
        Using ab01 As AB01Form = OpenAB01()
            SelectRow(ab01, Accounts().Single(Function(k) k.Kmk_mei = "研修費").Kmk_cd, "   ")
            Assert.False(ab01.BtnDelete.Enabled)
        End Using
    End Sub
#End Region

#Region "helpers"
    ''' <summary>新規作成の画面（AA01・AA03）に入力して登録する（格納先は AA02 の初期値）。出たメッセージは _shown に残る</summary>
    Private Sub EnterNewDataFile(form As Form, owner As String, year As String)
        ' New-file screens are opened with screen ID IT01.
        BRASession.SetAttribute("NCJ.IF_GamenID", "IT01")
        Drive(Sub() form.Show())
        Ctl(Of Control)(form, "TxtJgynusiMei").Text = owner
        Ctl(Of Control)(form, "TxtJgyshoMei").Text = "佐藤農園"
        Ctl(Of Control)(form, "TxtKaikNend").Text = year
        ' The AA02 handler accepts the default storage location.
        _onForm = Sub(f)
                      If TypeOf f Is AA02Form Then Ctl(Of Button)(f, "BtnConfirm").PerformClick()
                  End Sub
        Click(form, "BtnEnter")
        ' The handler is cleared so it cannot act on dialogs opened later.
        _onForm = Nothing
    End Sub

    Private Function OpenAB01() As AB01Form
        ' This session flag is set before every AB01 is opened.
        BRASession.SetAttribute("NCJ.IF_AB01DelkeyDiplay", True)
        Dim form As New AB01Form()
        Drive(Sub() form.Show())
        Return form
    End Function

    Private Function OpenAC01() As AC01Form
        Dim form As New AC01Form()
        Drive(Sub() form.Show())
        Return form
    End Function

    ''' <summary>科目の行を選び、科目作成ボタンで AB02 を開いて登録する</summary>
    Private Sub AddAccount(ab01 As AB01Form, nearKmkCd As String, name As String)
        ' The anchor row is selected first, then the create dialog is opened and the name is
        ' registered.
        SelectRow(ab01, nearKmkCd, "   ")
        _onForm = Sub(f)
                      Dim ab02 As AB02Form = DirectCast(f, AB02Form)
                      ab02.TxtKmkMei.Text = name
                      Click(ab02, "BtnToroku")
                  End Sub
        Click(ab01, "BtnKmkSakusei")
        _onForm = Nothing
    End Sub

    Private Shared Sub SelectRow(ab01 As AB01Form, kmkCd As String, hjKmkCd As String)
        For Each row As GrapeCity.Win.MultiRow.Row In ab01.TblKnjkmkList.Rows
            Dim kmk As T002_knjkmk = DirectCast(row.Tag, MultiRowTagInfo).CurrentKmk
            ' Both codes must match exactly, padding included. When no row matches, the method
            ' throws so the test fails at once.
            If kmk.Kmk_cd = kmkCd AndAlso kmk.Hj_kmk_cd = hjKmkCd Then
                row.Selected = True
                Return
            End If
        Next
        Throw New InvalidOperationException("row " & kmkCd)
    End Sub

    Private Shared Function BalanceCell(ac01 As AC01Form, kmkCd As String) As GrapeCity.Win.MultiRow.Cell
        For Each row As GrapeCity.Win.MultiRow.Row In Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(ac01, "TblKshznList").Rows
            Dim kmk As T002_knjkmk = DirectCast(row.Tag, MultiRowTagInfo).CurrentKmk
            ' Only the parent row of the account has its balance cell returned.
            If kmk.Kmk_cd = kmkCd AndAlso kmk.Hj_kmk_cd = "   " Then
                Return row.Cells("TbcZanko")
            End If
        Next
        Throw New InvalidOperationException("row " & kmkCd)
    End Function

    ''' <summary>開始残高のセルに入力して確定する（入力のたびに合計が計算し直される）</summary>
    Private Sub SetBalance(ac01 As AC01Form, kmkCd As String, amount As String)
        Dim cell As GrapeCity.Win.MultiRow.Cell = BalanceCell(ac01, kmkCd)
        ' The current cell is moved, edited through the editing control and committed with
        ' EndEdit, which makes the form recalculate its totals.
        Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(ac01, "TblKshznList").CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(cell.RowIndex, "TbcZanko")
        Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(ac01, "TblKshznList").BeginEdit(True)
        Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(ac01, "TblKshznList").EditingControl.Text = amount
        Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(ac01, "TblKshznList").EndEdit()
    End Sub

    Private Shared Function Accounts() As List(Of T002_knjkmk)
        ' Each call reads the "TEST" data again, so the result reflects the latest saved state.
        Return New T002knjkmkDLayer("TEST").SelectT002knjkmk37List().T002_knjkmklist
    End Function

#End Region

End Class
