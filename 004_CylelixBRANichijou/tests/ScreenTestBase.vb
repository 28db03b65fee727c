Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player.UserContorl
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Player

''' <summary>
''' 画面テストの共通部分：一時的なユーザーフォルダ（ひな型の設定・テンプレート・インデックス）、
''' AA01 によるデータの作成、メッセージボックスへの応答、ボタン押下。
''' </summary>
Public MustInherit Class ScreenTestBase
    Implements IDisposable

    Protected ReadOnly _dir As String
    Private ReadOnly _cwd As String
    ''' <summary>表示されたメッセージ</summary>
    Protected ReadOnly _shown As New List(Of String)
    ''' <summary>表示されたメッセージのボタン</summary>
    Protected ReadOnly _shownButtons As New List(Of MessageBoxButtons)
    ''' <summary>メッセージボックスへの答え（なくなれば Yes）</summary>
    Protected ReadOnly _answers As New Queue(Of DialogResult)
    ''' <summary>メッセージボックス以外に開いたモーダル画面を受け取る</summary>
    Protected _onForm As Action(Of Form)
    Protected ReadOnly _handled As New HashSet(Of Form)

    Protected Sub New()
        _dir = Path.Combine(Path.GetTempPath(), "bra004-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(_dir, "CONF"))
        _cwd = Environment.CurrentDirectory
        For Each f As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CONF"))
            File.Copy(f, Path.Combine(_dir, "CONF", Path.GetFileName(f)))
        Next
        Environment.CurrentDirectory = _dir
        NichijouCommon.setDefaultCalture()
        UserInfo.UserDirPath = _dir
        UserInfo.UserId = "TEST"
        SdfTemplate.CreateIfMissing(BRAUserXml.GetUserXml().TemplateFilePath, UserInfo.IdxSdfFilePath)
        BRASession.RemoveAll()
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            f.Dispose()
        Next
        BRASession.RemoveAll()
        DBConnection.CloseDB()
        Environment.CurrentDirectory = _cwd
        Try
            Directory.Delete(_dir, True)
        Catch ex As IOException
        End Try
    End Sub

    ''' <summary>AA01 で新しいデータを作って開く（新しい利用者と同じ手順）</summary>
    Protected Sub CreateDataFile(owner As String, year As String)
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
        _handled.Clear()
        _shown.Clear()
    End Sub

    ''' <summary>メニューと同じ税区分の一覧（HA01.CreateZeikubunCodeCollection と同じ）</summary>
    Protected Shared Function ZeikubunCodes() As SortedZeikubunCodeCollection
        Dim flayer As New NichijouCommonFLayer()
        Dim khnjh As T000_khnjh = flayer.GetKhnjh(Nothing)
        flayer.InitializeShohizei10pc(khnjh)
        Return New SortedZeikubunCodeCollection(khnjh, flayer.GetT014税区分制御List())
    End Function

    Protected Shared Function Ctl(Of T As Control)(form As Form, name As String) As T
        Return DirectCast(form.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>ボタンを押す（開いたメッセージボックスには答え、他の画面は _onForm に渡す）</summary>
    Protected Sub Click(form As Form, name As String)
        Dim button As Control = form.Controls.Find(name, True).Single()
        If TypeOf button Is BRAButton Then
            Drive(Sub() DirectCast(button, BRAButton).PerformClick(button, EventArgs.Empty))
        Else
            Drive(Sub() DirectCast(button, Button).PerformClick())
        End If
    End Sub

    Protected Sub Drive(action As Action)
        Drive(Function()
                  action()
                  Return True
              End Function)
    End Sub

    ''' <summary>action の間、メッセージボックスに答え（Mono は本文を非公開のフィールドに持つ）、他の画面を _onForm に渡す</summary>
    Protected Function Drive(Of T)(action As Func(Of T)) As T
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub(s, e)
                For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible).ToArray()
                    Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If text IsNot Nothing Then
                        _shown.Add(CStr(text.GetValue(f)))
                        _shownButtons.Add(CType(f.GetType().GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), MessageBoxButtons))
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
End Class
