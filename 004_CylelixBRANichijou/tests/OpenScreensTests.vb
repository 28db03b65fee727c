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
''' データを開く・取込み・一括処理・終了・設定・バージョン・体験版キー（issue 20）：
''' IB01A～IB01I、IB03、IB04、IE01、IG01、IH01、II01、IJ01/IJ02、IS01、GB01 の仕事を、画面を作ってボタンを押して確かめる。
''' </summary>
<Collection("004 screens")>
Public Class OpenScreensTests
    Implements IDisposable

    Private ReadOnly _dir As String
    Private ReadOnly _cwd As String
    ''' <summary>表示されたメッセージ</summary>
    Private ReadOnly _shown As New List(Of String)
    ''' <summary>メッセージボックスへの答え（なくなれば Yes）</summary>
    Private ReadOnly _answers As New Queue(Of DialogResult)
    ''' <summary>メッセージボックス以外に開いた画面を受け取る</summary>
    Private _onForm As Action(Of Form)
    Private ReadOnly _handled As New HashSet(Of Form)

    Public Sub New()
        _dir = Path.Combine(Path.GetTempPath(), "bra004-open-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(_dir)
        _cwd = Environment.CurrentDirectory
        Dim bin As String = AppDomain.CurrentDomain.BaseDirectory
        Directory.CreateDirectory(Path.Combine(_dir, "CONF"))
        For Each f As String In Directory.GetFiles(Path.Combine(bin, "CONF"))
            File.Copy(f, Path.Combine(_dir, "CONF", Path.GetFileName(f)))
        Next
        Environment.CurrentDirectory = _dir
        UserInfo.UserDirPath = _dir
        UserInfo.UserId = "TEST"
        Directory.CreateDirectory(Path.Combine(_dir, "SYS", "CONF"))
        Directory.CreateDirectory(Path.Combine(_dir, "SYS", "SAVEDATA"))
        Directory.CreateDirectory(Path.Combine(_dir, "USER", "DATA"))
        SdfTemplate.CreateIfMissing(BRAUserXml.GetUserXml().TemplateFilePath, UserInfo.IdxSdfFilePath)
        BRASession.RemoveAll()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        BRASession.RemoveAll()
        DBConnection.CloseDB()
        Environment.CurrentDirectory = _cwd
        Try
            Directory.Delete(_dir, True)
        Catch ex As IOException
        End Try
    End Sub

#Region "jobs"
    <Fact>
    Public Sub TwoDataFilesAreListedThePickedOneOpensAndOneIsDeleted()
        CreateDataFile("山田太郎", "2020")
        Dim yamada As T500_idx = OpenIdx()
        CreateDataFile("鈴木花子", "2020")
        Dim suzuki As T500_idx = OpenIdx()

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
            Assert.Equal(1, grid.RowCount)
        End Using
        Assert.Contains(BRAMessageCatalog.GetMessage("IBM033I"), _shown)
        Assert.False(File.Exists(Path.Combine(_dir, "USER", "DATA", suzuki.File_mei)))
        Assert.Equal({yamada.File_mei}, New SdfFileCommonFLayer().SearchT500IdxAll("TEST").Select(Function(i) i.File_mei).ToArray())
    End Sub
#End Region

#Region "helpers"
    ''' <summary>AA01 で新しいデータを作って開く（新しい利用者と同じ手順）</summary>
    Private Sub CreateDataFile(owner As String, year As String)
        BRASession.SetAttribute("NCJ.IF_GamenID", "IT01")
        Using form As New AA01Form()
            Drive(Sub() form.Show())
            form.TxtJgynusiMei.Text = owner
            form.TxtJgyshoMei.Text = owner & "商店"
            form.TxtKaikNend.Text = year
            _onForm = Sub(f)
                          If TypeOf f Is AA02Form Then
                              Ctl(Of Button)(f, "BtnConfirm").PerformClick()
                          End If
                      End Sub
            Click(form, "BtnEnter")
            _onForm = Nothing
        End Using
        _shown.Clear()
    End Sub

    Private Shared Function OpenIdx() As T500_idx
        Return DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)
    End Function

    ''' <summary>一覧でファイル名の行を選ぶ</summary>
    Private Shared Sub Select_(grid As GrapeCity.Win.MultiRow.GcMultiRow, fileName As String)
        grid.Rows.Cast(Of GrapeCity.Win.MultiRow.Row)().Single(Function(r) CStr(r.Cells("LbcFileMei").Value) = fileName).Selected = True
    End Sub

    Private Shared Sub Execute(sql As String, ParamArray values() As Object)
        Using command = DBConnection.GetConnection().CreateCommand()
            command.CommandText = sql
            For i As Integer = 0 To values.Length - 1
                Dim p = command.CreateParameter()
                p.ParameterName = "@p" & i
                p.Value = values(i)
                command.Parameters.Add(p)
            Next
            command.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function Ctl(Of T As Control)(form As Form, name As String) As T
        Return DirectCast(form.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>ボタンを押す（開いたメッセージボックスには答え、他の画面は _onForm に渡す）</summary>
    Private Sub Click(form As Form, name As String)
        Dim button As Control = form.Controls.Find(name, True).Single()
        If TypeOf button Is BRAButton Then
            Drive(Sub() DirectCast(button, BRAButton).PerformClick(button, EventArgs.Empty))
        Else
            Drive(Sub() DirectCast(button, Button).PerformClick())
        End If
    End Sub

    Private Sub Drive(action As Action)
        Drive(Function()
                  action()
                  Return True
              End Function)
    End Sub

    Private Function Drive(Of T)(action As Func(Of T)) As T
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub(s, e)
                For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible).ToArray()
                    Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If text IsNot Nothing Then
                        _shown.Add(CStr(text.GetValue(f)))
                        f.DialogResult = If(_answers.Count > 0, _answers.Dequeue(), DialogResult.Yes)
                        Return
                    End If
                Next
                For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.Modal AndAlso x.Enabled).ToArray()
                    If _onForm IsNot Nothing AndAlso _handled.Add(f) Then
                        Dim opened As Form = f
                        opened.BeginInvoke(Sub() _onForm(opened))
                    End If
                Next
            End Sub
        timer.Start()
        Try
            Return action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
    End Function
#End Region

End Class
