Imports System.Drawing.Printing
Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.UserContorl
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Player

''' <summary>
''' 印刷：AB01 の科目一覧を、印刷設定 FF01 から印刷・プレビュー・取消する。
''' 印刷はレポートの代替（stubs/CrystalDecisions）が BRA_REPORT_DIR に書くテキストファイルで確かめる。
''' 画面はプリンタの有効性を確かめるため、プリンタのキューが一つ要る（.ci/run が CUPS に作る）。
''' </summary>
<Collection("004 screens")>
Public Class PrintingTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder under the temp path, so report files from one test
    ''' never count in another test's Assert.Single or Assert.Empty checks.
    ''' </summary>
    Private ReadOnly _reportDir As String
    ''' <summary>FF01・プレビュー以外に開いた画面（メッセージなど）</summary>
    Private ReadOnly _otherForms As New List(Of String)
    ''' <summary>プレビューに表示された内容</summary>
    Private _previewText As String

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test starts with an empty session that
    ''' holds only the header record and subject list the AB01 load would leave.
    ''' </summary>
    Public Sub New()
        ' The "N" format writes the Guid as 32 hex digits with no hyphens, which keeps the folder
        ' name plain.
        _reportDir = Path.Combine(Path.GetTempPath(), "BRAPrintTests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(_reportDir)
        Environment.SetEnvironmentVariable("BRA_REPORT_DIR", _reportDir)
        ' Clearing before seeding drops anything an earlier test in the same collection left in
        ' the shared session.
        BRASession.RemoveAll()

        ' AB01 のロードがセッションに置く基本情報と科目一覧（科目行は表示中の一覧にあるものを印刷する）
        BRASession.SetAttribute("NCJ.IF_KhnjhTbl", New T000_khnjh With {
            .Jgynusi_mei = "山田太郎", .Jgysho_mei = "山田商店", .Kain_no = "K0001",
            .Tndshhiz_flg = False, .Jndshhiz_flg = False})
        ' Two subjects, 111 and 131, which the printed report must list by code and name.
        Dim kmkList As New List(Of T002_knjkmk) From {Kmk("111", "現金"), Kmk("131", "普通預金")}
        BRASession.SetAttribute("NCJ.IF_AB01KnjkmkTbl", kmkList)
        ' A second List object with the same elements goes under the other key, so adding or
        ' removing entries in one list leaves the other's membership unchanged.
        BRASession.SetAttribute("NCJ.IF_HjknjkmkTbl", New List(Of T002_knjkmk)(kmkList))
    End Sub

    ''' <summary>
    ''' Undoes the constructor: clears the session, unsets the report folder variable and deletes
    ''' the folder with everything in it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        BRASession.RemoveAll()
        Environment.SetEnvironmentVariable("BRA_REPORT_DIR", Nothing)
        Directory.Delete(_reportDir, True)
    End Sub

    <Fact>
    Public Sub AB01の印刷はFF01で印刷を押すと科目一覧をファイルに書く()
        RequirePrinter()
        PrintAB01(Sub(ff01) Click(ff01, "BtnPrint"))

        ' Assert.Single checks that exactly one LAB01Report file was written and returns its path
        ' for reading.
        Dim text As String = File.ReadAllText(Assert.Single(Directory.GetFiles(_reportDir, "LAB01Report_*.txt")))
        Assert.Contains("[Header] TxtJgynusiMei=山田太郎", text, StringComparison.OrdinalIgnoreCase)
        Assert.Contains("[Header] TxtJgyshoMei=山田商店", text, StringComparison.OrdinalIgnoreCase)
        Assert.Contains("[Header] TxtKainNo=K0001", text, StringComparison.OrdinalIgnoreCase)
        ' The date has no zero padding, so a day such as March 5 is expected as 2020年3月5日.
        Assert.Contains("[Header] TxtPrintDate=" & DateTime.Today.ToString("yyyy年M月d日"), text, StringComparison.OrdinalIgnoreCase)
        Assert.Contains("KmkCd=111", text)
        Assert.Contains("KmkMei=現金", text)
        Assert.Contains("KmkMei=普通預金", text)
        ' With no page range chosen, the print line records the range as 0-0.
        Assert.Contains("[Print] copies=1 collated=True pages=0-0", text)
        Assert.Empty(_otherForms)
    End Sub

    <Fact>
    Public Sub AB01のプレビューは同じ内容をPreviewFormに表示し印刷しない()
        RequirePrinter()
        PrintAB01(Sub(ff01) Click(ff01, "BtnPreview"))

        ' _previewText is set only when the timer sees a PreviewForm, so a non-null value shows
        ' that the preview opened.
        Assert.NotNull(_previewText)
        Assert.Contains("[Report] LAB01Report.rpt", _previewText)
        Assert.Contains("[Header] TxtJgynusiMei=山田太郎", _previewText, StringComparison.OrdinalIgnoreCase)
        Assert.Contains("KmkMei=現金", _previewText)
        Assert.Contains("KmkMei=普通預金", _previewText)
        Assert.Empty(Directory.GetFiles(_reportDir))
        Assert.Empty(_otherForms)
    End Sub

    <Fact>
    Public Sub FF01を閉じると何も印刷もプレビューもしない()
        ' RequirePrinter is not called here, because the test only closes FF01.
        PrintAB01(Sub(ff01) Click(ff01, "BtnEsc"))

        Assert.Null(_previewText)
        Assert.Empty(Directory.GetFiles(_reportDir))
        Assert.Empty(_otherForms)
    End Sub

    <Fact>
    Public Sub FF01で選んだページ範囲と印刷しない項目が帳票に渡る()
        RequirePrinter()
        PrintAB01(Sub(ff01)
                      DirectCast(Find(ff01, "RdiPage"), RadioButton).Checked = True
                      Find(ff01, "TxtPageStart").Text = "1"
                      Find(ff01, "TxtPageEnd").Text = "1"
                      DirectCast(Find(ff01, "ChkPrintDate"), CheckBox).Checked = False
                      DirectCast(Find(ff01, "ChkJgynusiMei"), CheckBox).Checked = False
                      DirectCast(Find(ff01, "ChkKainNo"), CheckBox).Checked = False
                      Click(ff01, "BtnPrint")
                  End Sub)

        Dim text As String = File.ReadAllText(Assert.Single(Directory.GetFiles(_reportDir, "LAB01Report_*.txt")))
        Assert.Contains("[Print] copies=1 collated=True pages=1-1", text)
        ' The pattern is multiline and case-insensitive and requires the line to end right after
        ' "=" (an optional CR is allowed), so an unchecked item is still written but with an empty
        ' value.
        Assert.Matches("(?im)^\[Header\] TxtJgynusiMei=\r?$", text)
        Assert.Matches("(?im)^\[Header\] TxtKainNo=\r?$", text)
        Assert.Matches("(?im)^\[Header\] TxtPrintDate=\r?$", text)
        ' The shop name checkbox was left on, so this header keeps its value.
        Assert.Contains("[Header] TxtJgyshoMei=山田商店", text, StringComparison.OrdinalIgnoreCase)
        Assert.Empty(_otherForms)
    End Sub

    <Fact>
    Public Sub FF01は帳票のページ数を超える範囲を受け付けない()
        RequirePrinter()
        Dim stillOpen As Boolean = False
        PrintAB01(Sub(ff01)
                      DirectCast(Find(ff01, "RdiPage"), RadioButton).Checked = True
                      Find(ff01, "TxtPageStart").Text = "1"
                      ' The two subjects fit on one page, so an end page of 2 is beyond the
                      ' report.
                      Find(ff01, "TxtPageEnd").Text = "2"
                      Click(ff01, "BtnPrint")
                      ' Read before BtnEsc closes the form; still visible means FF01 refused the
                      ' range.
                      stillOpen = ff01.Visible
                      Click(ff01, "BtnEsc")
                  End Sub)

        Assert.True(stillOpen)
        ' The single recorded form is the message FF01 showed when it refused.
        Assert.Single(_otherForms)
        Assert.Empty(Directory.GetFiles(_reportDir))
    End Sub

#Region "ヘルパー"
    ''' <summary>
    ''' AB01 の印刷ボタンの処理を実行し、開いた FF01 を ff01Action で操作する。
    ''' プレビューは表示内容を取って閉じ、そのほかに開いた画面（メッセージ）は記録して閉じる。
    ''' </summary>
    Private Sub PrintAB01(ff01Action As Action(Of Form))
        ' The timer fires every 100 ms while forms stay open, so this set makes sure each form is
        ' handled only once.
        Dim seen As New HashSet(Of Form)
        Using ab01 As New AB01Form, timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    ' A snapshot is taken because closing forms changes Application.OpenForms
                    ' while the loop runs.
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If Not f.Visible OrElse f Is ab01 OrElse seen.Contains(f) Then
                            Continue For
                        End If
                        seen.Add(f)
                        ' 操作は Tick を抜けてから行う（操作中に開くメッセージも Tick で閉じられるように）
                        Dim opened As Form = f
                        If TypeOf opened Is FF01Form Then
                            opened.BeginInvoke(Sub() ff01Action(opened))
                        ElseIf TypeOf opened Is PreviewForm Then
                            ' The text is read before BtnEsc closes the preview.
                            _previewText = Find(opened, "CrvPreview").Text
                            opened.BeginInvoke(Sub() Click(opened, "BtnEsc"))
                        Else
                            _otherForms.Add(opened.GetType().Name & ":" & opened.Text)
                            opened.BeginInvoke(Sub() opened.Close())
                        End If
                        ' Only one new form is handled per tick; any others are picked up on later
                        ' ticks.
                        Return
                    Next
                End Sub
            timer.Start()
            ' The Windows Forms timer only ticks while a message loop runs, so the handler acts
            ' while this click is inside a dialog's loop. Both the timer and AB01 are disposed
            ' once the click returns.
            DirectCast(Find(ab01, "BtnPrint"), BRAButton).PerformClick(Nothing, EventArgs.Empty)
        End Using
    End Sub

    Private Shared Function Kmk(kmkCd As String, kmkMei As String) As T002_knjkmk
        ' Only the code and name vary; the main code, sub code and the blank-padded field are the
        ' same for every row.
        Return New T002_knjkmk With {.Kmk_main_cd = "100", .Kmk_sub_cd = "110", .Kmk_cd = kmkCd,
                                     .Hj_kmk_cd = "   ", .Kmk_mei = kmkMei,
                                     .Kwd_roman_mei = String.Empty, .Kwd_kana_mei = String.Empty}
    End Function

    Private Shared Function Find(f As Form, name As String) As Control
        ' The search covers nested controls, and Single throws if the name is missing or appears
        ' more than once.
        Return f.Controls.Find(name, True).Single()
    End Function

    Private Shared Sub Click(f As Form, name As String)
        ' The cast fails if the named control is not a Button.
        DirectCast(Find(f, name), Button).PerformClick()
    End Sub

    Private Shared Sub RequirePrinter()
        ' Fails the test at once, with this message, when no printer is installed, instead of
        ' letting the print path break later.
        Assert.True(PrinterSettings.InstalledPrinters.Count > 0,
                    "印刷の経路にはプリンタのキューが要る（.ci/run は cupsd を起動し lpadmin でキューを作る）")
    End Sub
#End Region
End Class
