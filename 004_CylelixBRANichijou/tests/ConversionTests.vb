Imports System.IO
Imports System.Data.SqlServerCe
Imports Xunit
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Player

''' <summary>
''' データファイルの変換：古い形式のデータを IB01A で開くと SdfVersionUp が変換にかかり、
''' プログラムより新しいデータは開かない。
''' </summary>
<Collection("004 screens")>
Public Class ConversionTests
    Inherits ScreenTestBase

    <Fact>
    Public Sub AnOlderDataFileGoesToTheConversionWhichThisEditionRefuses()
        CreateDataFile("山田太郎", "2020")
        Dim old As T500_idx = OpenIdx()
        CreateDataFile("鈴木花子", "2020")
        Dim oldPath As String = Path.Combine(_dir, "USER", "DATA", old.File_mei)
        '2013年版（整理番号の枝番 12）：変換（2013⇒2014 以降）が作るテーブルを除く（T020_sdfver がない）
        Execute(oldPath, "UPDATE T000_khnjh SET seir_no = @p0", "12.0.0")
        For Each table As String In {"T020_sdfver", "T014_zeikubun_seigyo", "T021_keigen_seigyo", "T022_etax_basic_info", "T222_sytkj1seimeihokenmeisai",
                                     "T332_shohizei_kani_fuhyo4", "T333_shohizei_kani_fuhyo4_zeiritsubetsu", "T334_shohizei_kani_fuhyo5_2",
                                     "T335_shohizei_kani_fuhyo5_2_zeiritsubetsu", "T336_shohizei_ippan_fuhyo1", "T337_shohizei_ippan_fuhyo1_zeiritsubetsu",
                                     "T338_shohizei_ippan_fuhyo2_2", "T339_shohizei_ippan_fuhyo2_2_zeiritsubetsu", "T340_shohizei_kani_uriageseirihyo_kyotsu_zeiritsubetsu",
                                     "T341_shohizei_kani_uriageseirihyo_taioshinai", "T342_shohizei_kani_uriageseirihyo_taioshinai_jigyobetsu",
                                     "T344_shohizei_kani_uriageseirihyo_taiosuru", "T345_shohizei_kani_uriageseirihyo_taiosuru_jigyokubun",
                                     "T346_shohizei_kani_uriageseirihyo_taiosuru_sonota"}
            ' Execute runs one command per call, so each table gets its own DROP statement and its
            ' own connection.
            Execute(oldPath, "DROP TABLE " & table)
        Next
        ' The bytes are read only after every edit, so the later equality shows that opening the
        ' file from the list wrote nothing to it.
        Dim before As Byte() = File.ReadAllBytes(oldPath)

        OpenFromList(old.File_mei)

        '体験版では変換しない（ConvSdfMainF.VersionUpCheck のエディション判定）：データはそのまま、退避もしない
        Assert.Contains(BRAMessageCatalog.GetMessage("MXM007E"), _shown)
        ' A missing header record in the session means the old file never became the open data
        ' file.
        Assert.Null(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"))
        Assert.Equal(before, File.ReadAllBytes(oldPath))
        Assert.Empty(TaihiCopies(old.File_mei))
        ' Pointing UserInfo.SdfFilePath at the old file and counting its tables through
        ' TableCountDLayer checks that the count still equals the 2013 value in SDF_VER_INFO, so
        ' no table was added.
        UserInfo.SdfFilePath = oldPath
        Assert.Equal(CInt(SDF_VER_INFO.Sdf_ver_navi_no_2013), New TableCountDLayer("", Nothing).CountSdfTable().TableCnt)
        ' The connection opened by the count is closed here, so the old file is not left held by
        ' this test.
        DBConnection.CloseDB()
    End Sub

    <Fact>
    Public Sub ADataFileOfANewerVersionIsRefused()
        CreateDataFile("山田太郎", "2020")
        Dim newer As T500_idx = OpenIdx()
        CreateDataFile("鈴木花子", "2020")
        Dim newerPath As String = Path.Combine(_dir, "USER", "DATA", newer.File_mei)
        ' Setting sdf_ver to "2020" in the first file's T020_sdfver marks that file as newer than
        ' the program.
        Execute(newerPath, "UPDATE T020_sdfver SET sdf_ver = @p0", "2020")

        OpenFromList(newer.File_mei)

        Assert.Contains(BRAMessageCatalog.GetMessage("AZM034E"), _shown)
        ' The session still holds the second file's header (鈴木花子), so the file that was already
        ' open stays current after the refusal.
        Assert.Equal("鈴木花子", DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh).Jgynusi_mei)
        ' SdfVersionUp hands back the same path for the newer file, which shows it returns without
        ' converting.
        Assert.Equal(newerPath, NichijouCommon.SdfVersionUp(Nothing, newerPath))
        Assert.Empty(TaihiCopies(newer.File_mei))
    End Sub

    ''' <summary>TAIHI フォルダに退避されたデータファイル</summary>
    Private Function TaihiCopies(fileName As String) As String()
        Dim taihi As String = Path.Combine(_dir, "USER", "TAIHI")
        ' The search covers subfolders. When the TAIHI folder does not exist, an empty array is
        ' returned, so Assert.Empty also passes for a folder that was never created.
        Return If(Directory.Exists(taihi), Directory.GetFiles(taihi, fileName, SearchOption.AllDirectories), New String() {})
    End Function

    Private Shared Function OpenIdx() As T500_idx
        Return DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)
    End Function

    ''' <summary>起動画面と同じく IB01A を開き、ファイル名の行を選んで開く</summary>
    Private Sub OpenFromList(fileName As String)
        BRASession.SetAttribute("NCJ.IF_GamenID", "IT01")
        Using ib01a As New IB01AForm()
            Drive(Sub() ib01a.Show())
            ' Single throws when the file name is missing from the list or appears in more than
            ' one row, so a duplicate registration fails the test here.
            Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(ib01a, "TblIB01AList").Rows.Cast(Of GrapeCity.Win.MultiRow.Row)() _
                .Single(Function(r) CStr(r.Cells("LbcFileMei").Value) = fileName).Selected = True
            Click(ib01a, "BtnEnter")
        End Using
    End Sub

    ''' <summary>閉じているデータファイルに直接 SQL を実行する</summary>
    Private Shared Sub Execute(sdfPath As String, sql As String, ParamArray values() As Object)
        Using conn As New SqlCeConnection(DBConnection.GetConnectionString(sdfPath))
            conn.Open()
            Using command = conn.CreateCommand()
                command.CommandText = sql
                For i As Integer = 0 To values.Length - 1
                    ' Parameter names follow the position of each value. For example, Execute(p,
                    ' sql, "a", 5) binds "a" to @p0 and 5 to @p1.
                    command.Parameters.Add(New SqlCeParameter("@p" & i, values(i)))
                Next
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class
