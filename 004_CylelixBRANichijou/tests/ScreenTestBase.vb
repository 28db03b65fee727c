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

    ''' <summary>
    ''' Per-instance temporary user folder. The constructor creates it and makes it the working
    ''' directory and UserInfo.UserDirPath. Dispose deletes it with everything in it, and derived
    ''' tests put their report output under it.
    ''' </summary>
    Protected ReadOnly _dir As String
    ''' <summary>
    ''' Working directory saved before the constructor switches into _dir, and put back in Dispose.
    ''' </summary>
    Private ReadOnly _cwd As String
    ''' <summary>表示されたメッセージ</summary>
    Protected ReadOnly _shown As New List(Of String)
    ''' <summary>表示されたメッセージのボタン</summary>
    Protected ReadOnly _shownButtons As New List(Of MessageBoxButtons)
    ''' <summary>メッセージボックスへの答え（なくなれば Yes）</summary>
    Protected ReadOnly _answers As New Queue(Of DialogResult)
    ''' <summary>メッセージボックス以外に開いたモーダル画面を受け取る</summary>
    Protected _onForm As Action(Of Form)
    ''' <summary>
    ''' Modal forms already passed to _onForm. The timer ticks every 100 ms while a form stays open,
    ''' so without this set the same form would reach the callback again on every tick.
    ''' CreateDataFile clears it after setup.
    ''' </summary>
    Protected ReadOnly _handled As New HashSet(Of Form)
    ''' <summary>入れ子になった Drive の深さ（画面を操作中の内側の Drive だけが答える）</summary>
    Private _depth As Integer

    ''' <summary>
    ''' Steps run in order: make the folder, copy CONF, switch the working directory, then set
    ''' culture and user info. The template and index paths are read only after UserDirPath and
    ''' UserId are set, so they are read with the test user in place.
    ''' </summary>
    Protected Sub New()
        ' The "N" format gives 32 hex digits with no hyphens, so each test instance gets a folder
        ' of its own and shares no files with other tests.
        _dir = Path.Combine(Path.GetTempPath(), "bra004-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(_dir, "CONF"))
        _cwd = Environment.CurrentDirectory
        ' Copies only the top-level files of the CONF folder beside the test assembly. File.Copy
        ' does not overwrite, which is fine because the target folder was just created.
        For Each f As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CONF"))
            File.Copy(f, Path.Combine(_dir, "CONF", Path.GetFileName(f)))
        Next
        Environment.CurrentDirectory = _dir
        NichijouCommon.setDefaultCalture()
        UserInfo.UserDirPath = _dir
        UserInfo.UserId = "TEST"
        SdfTemplate.CreateIfMissing(BRAUserXml.GetUserXml().TemplateFilePath, UserInfo.IdxSdfFilePath)
        ' Drops session attributes left by an earlier test in the same process.
        BRASession.RemoveAll()
    End Sub

    ''' <summary>
    ''' Open forms are copied to an array before disposing, because a disposed form leaves
    ''' Application.OpenForms while it is being enumerated. The connection is closed and the working
    ''' directory moved out of _dir before the folder is deleted.
    ''' </summary>
    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            f.Dispose()
        Next
        BRASession.RemoveAll()
        DBConnection.CloseDB()
        Environment.SetEnvironmentVariable("BRA_REPORT_DIR", Nothing)
        Environment.CurrentDirectory = _cwd
        Try
            ' Only IOException is swallowed. A file still in use leaves the temporary folder
            ' behind instead of failing the test, while other exceptions still propagate.
            Directory.Delete(_dir, True)
        Catch ex As IOException
        End Try
    End Sub

    ''' <summary>AA01 で新しいデータを作って開く（新しい利用者と同じ手順）</summary>
    Protected Overridable Sub CreateDataFile(owner As String, year As String)
        ' The session screen ID is set before AA01Form is created, so it is in place from the
        ' form's construction on.
        BRASession.SetAttribute("NCJ.IF_GamenID", "IT01")
        Using form As New AA01Form()
            ' Show runs under Drive so any message box raised while the form loads is answered.
            Drive(Sub() form.Show())
            form.TxtJgynusiMei.Text = owner
            form.TxtJgyshoMei.Text = owner & "商店"
            form.TxtKaikNend.Text = year
            ' Enter on AA01 is expected to open AA02 modally, and the callback confirms it.
            ' Afterwards the callback is reset so it does not act during the test's own steps.
            _onForm = Sub(f)
                          If TypeOf f Is AA02Form Then
                              Ctl(Of Button)(f, "BtnConfirm").PerformClick()
                          End If
                      End Sub
            Click(form, "BtnEnter")
            _onForm = Nothing
        End Using
        ' Forgets the forms and messages seen during setup, so a test's assertions on _shown see
        ' only its own messages.
        _handled.Clear()
        _shown.Clear()
    End Sub

    ''' <summary>メニューと同じ税区分の一覧（HA01.CreateZeikubunCodeCollection と同じ）</summary>
    Protected Shared Function ZeikubunCodes() As SortedZeikubunCodeCollection
        ' Builds the collection from the basic-information row after InitializeShohizei10pc has
        ' been applied to it, together with the T014 control list.
        Dim flayer As New NichijouCommonFLayer()
        Dim khnjh As T000_khnjh = flayer.GetKhnjh(Nothing)
        flayer.InitializeShohizei10pc(khnjh)
        Return New SortedZeikubunCodeCollection(khnjh, flayer.GetT014税区分制御List())
    End Function

    ''' <summary>画面のコントロール（画面が同じ名前で持つものを先に、なければ子の中から探す）</summary>
    Protected Shared Function Ctl(Of T As Control)(form As Form, name As String) As T
        ' Looks first for a property of that name, public or not, on the form's type. Failing
        ' that, it searches all nested controls by Name. First throws when nothing matches, and
        ' DirectCast throws when the type differs.
        Dim member As PropertyInfo = form.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        If member IsNot Nothing Then
            Return DirectCast(member.GetValue(form), T)
        End If
        Return DirectCast(form.Controls.Find(name, True).First(), T)
    End Function

    ''' <summary>ボタンを押す（開いたメッセージボックスには答え、他の画面は _onForm に渡す）</summary>
    Protected Sub Click(form As Form, name As String)
        Dim button As Control = Ctl(Of Control)(form, name)
        ' BRAButton is clicked through its own PerformClick(sender, args) overload, any other
        ' control as a standard Button. Under Drive, message boxes and modal forms opened by the
        ' click are answered while PerformClick is still blocked.
        If TypeOf button Is BRAButton Then
            Drive(Sub() DirectCast(button, BRAButton).PerformClick(button, EventArgs.Empty))
        Else
            Drive(Sub() DirectCast(button, Button).PerformClick())
        End If
    End Sub

    ''' <summary>
    ''' Wraps a Sub in a Func returning True, so both overloads go through the one generic Drive.
    ''' </summary>
    Protected Sub Drive(action As Action)
        Drive(Function()
                  action()
                  Return True
              End Function)
    End Sub

    ''' <summary>action の間、メッセージボックスに答え（Mono は本文を非公開のフィールドに持つ）、他の画面を _onForm に渡す</summary>
    Protected Function Drive(Of T)(action As Func(Of T)) As T
        ' This is a Windows Forms timer, so its Tick runs on the UI thread's message loop. It
        ' fires while a modal loop (ShowDialog or a message box) opened inside action is pumping
        ' messages, which is how the code answers while action is still blocked.
        Dim timer As New Timer With {.Interval = 100}
        ' Each Drive captures its own depth. Example: an outer Click at depth 1 opens a modal
        ' form, and its callback calls Click, which raises the depth to 2. Ticks of the outer
        ' timer then return at once until the inner Drive ends and the depth falls back to 1.
        _depth += 1
        Dim depth As Integer = _depth
        AddHandler timer.Tick,
            Sub(s, e)
                If depth <> _depth Then
                    Return
                End If
                ' A visible form with a private msgbox_text field is treated as a message box. Its
                ' text and buttons are recorded, and setting DialogResult closes it. Only one box
                ' is answered per tick; a further box waits for the next tick.
                For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible).ToArray()
                    Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If text IsNot Nothing Then
                        _shown.Add(CStr(text.GetValue(f)))
                        _shownButtons.Add(CType(f.GetType().GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), MessageBoxButtons))
                        ' Answers are taken in queue order, then Yes. Example: with the queue
                        ' holding {No}, the first box gets No and every later box gets Yes.
                        f.DialogResult = If(_answers.Count > 0, _answers.Dequeue(), DialogResult.Yes)
                        Return
                    End If
                Next
                ' Only visible, modal and enabled forms count, so a modal form disabled while it
                ' shows another modal form is skipped. HashSet.Add returns False for a form
                ' already handled. BeginInvoke lets the tick handler return before the callback,
                ' which may itself block in a nested Drive, starts.
                For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.Modal AndAlso x.Enabled).ToArray()
                    If _onForm IsNot Nothing AndAlso _handled.Add(f) Then
                        Dim opened As Form = f
                        opened.BeginInvoke(Sub() _onForm(opened))
                    End If
                Next
            End Sub
        timer.Start()
        ' The finally block stops and disposes the timer and restores the depth even when action
        ' throws, so the enclosing Drive resumes answering.
        Try
            Return action()
        Finally
            timer.Stop()
            timer.Dispose()
            _depth -= 1
        End Try
    End Function

    ''' <summary>仕訳を登録する（日付・摘要、省略時は借方現金・貸方売上 1,000 円、科目と金額を渡すと借方その科目・貸方現金）</summary>
    Protected Shared Sub AddVouchers(ParamArray vouchers As Object()())
        ' v(0) is the date and v(1) the summary. With three or more items, the debit code is v(2)
        ' and the credit code is "100"; otherwise they are "100" and "400". v(3) is the amount for
        ' both sides, else 1000. Example: {date, "電気代", "706", 10000D} gives debit 706 and credit
        ' 100, both 10000.
        Dim flayer As New NichijouCommonFLayer()
        Dim swk As List(Of T001_swk) = vouchers.Select(Function(v) New T001_swk With {
            .Denp_date = CDate(v(0)), .Krkt_kmk_cd = If(v.Length > 2, CStr(v(2)), "100"), .Krkt_kmk_kngk = If(v.Length > 3, CDec(v(3)), 1000D), .Krkt_hj_kmk_cd = "",
            .Kskt_kmk_cd = If(v.Length > 2, "100", "400"), .Kskt_kmk_kngk = If(v.Length > 3, CDec(v(3)), 1000D), .Kskt_hj_kmk_cd = "", .Tky_mei = CStr(v(1))}).ToList()
        ' Inserted for the basic-information row of user "TEST", the user set in the constructor.
        flayer.InsertSwk(flayer.GetKhnjh("TEST"), swk)
    End Sub

    ''' <summary>科目に補助科目を置く（科目の行を写し、科目は補助科目ありになる。AB03 で作ったときと同じ行）</summary>
    Protected Shared Sub AddSubAccount(kmkCd As String, hjKmkCd As String, name As String)
        ' Copies the account's row whose hj_kmk_cd is three spaces, with the new sub-account code
        ' and name and hj_kmk_umu_kbn 2. If that row does not exist, both statements change
        ' nothing.
        Execute("INSERT INTO T002_knjkmk (kmk_main_cd, kmk_sub_cd, kmk_cd, hj_kmk_cd, kmk_mei, kurors_flg, siz_flg, rbyo_flg, inshk_flg, knchk_flg, srvc_flg, unso_flg, nogy_flg, fdsnchnti_flg, othe_flg, hj_kbn, shhz_kbn, knikz_flg, hj_kmk_umu_kbn, sishksn_date) " &
                "SELECT kmk_main_cd, kmk_sub_cd, kmk_cd, @p1, @p2, kurors_flg, siz_flg, rbyo_flg, inshk_flg, knchk_flg, srvc_flg, unso_flg, nogy_flg, fdsnchnti_flg, othe_flg, hj_kbn, shhz_kbn, knikz_flg, 2, sishksn_date FROM T002_knjkmk WHERE kmk_cd = @p0 AND hj_kmk_cd = '   '", kmkCd, hjKmkCd, name)
        Execute("UPDATE T002_knjkmk SET hj_kmk_umu_kbn = 1 WHERE kmk_cd = @p0 AND hj_kmk_cd = '   '", kmkCd)
    End Sub

    Protected Shared Function ReadSwk() As List(Of T001_swk)
        Dim flayer As New NichijouCommonFLayer()
        ' Fixed range from 2019-01-01 to 2020-12-31. Sorting by main then sub voucher number keeps
        ' the order that assertions index into stable.
        Return flayer.SearchSwkList(#1/1/2019#, #12/31/2020#, "TEST").OrderBy(Function(s) s.Dnpy_main_no).ThenBy(Function(s) s.Dnpy_sub_no).ToList()
    End Function

    ''' <summary>接続を閉じてから読む（次の起動と同じくファイルから読むので、コミットされていない書込みは見えない）</summary>
    Protected Shared Function FromFile(Of T)(read As Func(Of T)) As T
        DBConnection.CloseDB()
        Return read()
    End Function

    ''' <summary>開いているデータに SQL を実行する（値は @p0, @p1 … のパラメータ）</summary>
    Protected Shared Sub Execute(sql As String, ParamArray values() As Object)
        Using command As Data.Common.DbCommand = Prepare(sql, values)
            command.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Meant for COUNT-style queries; a result that CInt cannot convert throws.
    ''' </summary>
    Protected Shared Function Scalar(sql As String, ParamArray values() As Object) As Integer
        Using command As Data.Common.DbCommand = Prepare(sql, values)
            Return CInt(command.ExecuteScalar())
        End Using
    End Function

    Private Shared Function Prepare(sql As String, values() As Object) As Data.Common.DbCommand
        Dim command As Data.Common.DbCommand = DBConnection.GetConnection().CreateCommand()
        command.CommandText = sql
        ' Parameters are named @p0, @p1, … in the order of values, so the SQL must use those
        ' names. With no values, no parameters are added. The caller owns and disposes the
        ' command.
        For i As Integer = 0 To values.Length - 1
            Dim p As Data.Common.DbParameter = command.CreateParameter()
            p.ParameterName = "@p" & i
            p.Value = values(i)
            command.Parameters.Add(p)
        Next
        Return command
    End Function
End Class
