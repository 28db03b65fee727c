' A dialog for choosing which consumption-tax rates a book uses, one checkbox per rate. For a book
' still being created the choice is saved to the session; for an existing book it is saved through
' AA01FLayer. Load reads the rates chosen earlier, ticks the matching boxes, and only then hooks
' CheckChanged, so the initial ticks do not count as edits. Confirming (button, Enter key, or Yes
' at the closing prompt) runs ValidateData, which builds _dstZeiKbn and fills the three usage
' lists that BtnConfirm_Click then reads before saving. _hasChanged links the checkboxes to the
' closing prompt, and SaveClosed tells FormClosing whether the save went through.
Imports Cylelix.BRA.Common
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
Public Class AA04Form

    ''' <summary>
    ''' The logger is tagged with this class's name, taken through reflection, so every log line
    ''' from the form carries it.
    ''' </summary>
    Dim _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name)

    Dim _khnjhTbl As T000_khnjh = New T000_khnjh
    Dim _zeikbnTbl As T014_zeikubun_seigyo = New T014_zeikubun_seigyo
    Dim _keigenChanged As Boolean

    Private _flayer As AA01FLayer
    '呼び出し元から渡された税率。
    Private _srcZeiKbn As ISet(Of ZeikubunIDBaseNumber)
    'チェックされた税率。
    Private _dstZeiKbn As HashSet(Of ZeikubunIDBaseNumber)
    ''' <summary>
    ''' Maps each rate to its checkbox. Any loop that looks up _chkboxDic(x) assumes x is one of the
    ''' four keys added in Load.
    ''' </summary>
    Private _chkboxDic As IDictionary(Of ZeikubunIDBaseNumber, CheckBox)

    ''' <summary>
    ''' _swkList and _knjkmkList are loaded only for an existing book and stay Nothing for a new
    ''' one, so ValidateData's usage checks guard each list with IsNothing.
    ''' </summary>
    Private _swkList As List(Of T001_swk)
    Private _t003List As List(Of T003_swkjr)
    Private _knjkmkList As List(Of T002_knjkmk)
    Private _zeiStrs As IDictionary(Of ZeikubunIDBaseNumber, String)

    ''' <summary>
    ''' Set by CheckChanged and cleared in ValidateData's Finally. FormClosing reads it to decide
    ''' whether to offer saving.
    ''' </summary>
    Private _hasChanged As Boolean = False

    ''' <summary>
    ''' Chooses the load and save paths: True reads and writes session attributes, False reads the
    ''' database layers and updates through _flayer.
    ''' </summary>
    Public Property NewData As Boolean = False
    ''' <summary>
    ''' Becomes True only after a successful confirm, just before Close. FormClosing uses it to tell
    ''' whether the save it triggered actually succeeded.
    ''' </summary>
    Public Property SaveClosed As Boolean = False

    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' On Yes, the confirm handler runs. If validation or saving did not reach SaveClosed = True,
    ''' the close is cancelled so the user can correct the choice. Any other answer lets the form
    ''' close without saving.
    ''' </summary>
    Private Sub AA04Form_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_START)
            If _hasChanged Then
                Dim ans As DialogResult = BRAMsgBox.Show(Me, "AZM002I")
                If Windows.Forms.DialogResult.Yes = ans Then
                    BtnConfirm.PerformClick(Nothing, Nothing)
                    ' The Close call inside the confirm handler raises FormClosing again, but
                    ' ValidateData has already reset _hasChanged, so that nested call does not
                    ' prompt a second time.
                    If Not SaveClosed Then
                        e.Cancel = True
                    End If
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, BRACommonConst.ZZM499E)
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_END)
        End Try

    End Sub

    ''' <summary>
    ''' 画面ロード処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub AA04Form_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Builds the lookup maps, loads the source rates and reference data for the new or
        ' existing case, enables the boxes by fiscal year, and ticks the source rates. Handlers
        ' are attached last.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_START)

            '各処理で使うマップ類の初期化
            _chkboxDic = New Dictionary(Of ZeikubunIDBaseNumber, CheckBox)
            _chkboxDic.Add(ZeikubunIDBaseNumber.税率10pc, CheckBoxShouhi10pcTorihiki)
            _chkboxDic.Add(ZeikubunIDBaseNumber.税率軽減8pc, CheckBoxShouhiKeigen8pcTorihiki)
            _chkboxDic.Add(ZeikubunIDBaseNumber.税率8pc, CheckBoxKeikasochi8pcTekiyo)
            _chkboxDic.Add(ZeikubunIDBaseNumber.税率5pc, CheckBoxKeikasochi5pcTekiyo)

            ' Short rate labels used in the warning messages. The checkbox texts are used
            ' separately as longer names.
            _zeiStrs = New Dictionary(Of ZeikubunIDBaseNumber, String)
            _zeiStrs.Add(ZeikubunIDBaseNumber.税率10pc, "10％")
            _zeiStrs.Add(ZeikubunIDBaseNumber.税率8pc, "8％")
            _zeiStrs.Add(ZeikubunIDBaseNumber.税率5pc, "5％")
            _zeiStrs.Add(ZeikubunIDBaseNumber.税率軽減8pc, "軽減8％")

            Me._flayer = New AA01FLayer
            Dim commonFLayer As NichijouCommonFLayer = New NichijouCommonFLayer()
            ' An existing book reads its rates from T014 through _flayer and also loads the
            ' journal, journal-example and account lists. A new book takes everything, including
            ' the example list, from session attributes set earlier.
            If Not Me.NewData Then
                '既存のデータを開いた場合。
                Me._khnjhTbl = DirectCast(Common.BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
                Me._swkList = commonFLayer.SearchSwkList(_khnjhTbl.Kaikkknstr_date, _khnjhTbl.Kaikkknend_date, "AA01")
                Me._t003List = commonFLayer.GetSwkjr("AA01")
                Dim _ab01Flayer As AB01FLayer = New AB01FLayer()
                Dim kmkjhItems As KmkjhList = _ab01Flayer.SearchKmkjhList()
                Me._knjkmkList = _ab01Flayer.GetKnjkmkTbl(_khnjhTbl.Fdsnchntikng_flg, _khnjhTbl.Nogykng_flg, _khnjhTbl.Szgenkaksn_flg)
                Me._srcZeiKbn = _flayer.GetAvailable消費税率FromT014税区分制御()
            Else
                '新規作成で入った場合、すでに情報があって保存していないだけ。
                Me._khnjhTbl = DirectCast(Common.BRASession.GetAttribute("NCJ.NCJ_IF_AA01_SHINKI_KHNJHTBL"), T000_khnjh)
                Me._t003List = DirectCast(Common.BRASession.GetAttribute("NCJ.NCJ_IF_A001_SHINKI_SWKJR"), List(Of T003_swkjr))
                Me._srcZeiKbn = DirectCast(Common.BRASession.GetAttribute("NCJ.NCJ_IF_AA01_SHINKI_ZEIKUBUN_LIST"), ISet(Of ZeikubunIDBaseNumber))
            End If

            ' The 10% and reduced-8% boxes are usable only when the fiscal year is at least the
            ' year the 10% rate starts. For example, if that start year is Y, a Kaik_nend of Y−1
            ' disables both boxes and Y enables them. A missing Kaik_nend also disables them.
            Dim available消費税率導入日以降 As Boolean = True
            If Not IsNothing(Me._khnjhTbl.Kaik_nend) Then
                If (ZeikubunCode.StartDateOf税率10pc.Year > _khnjhTbl.Kaik_nend) Then
                    available消費税率導入日以降 = False
                End If
            Else
                available消費税率導入日以降 = False
            End If
            Me.CheckBoxShouhi10pcTorihiki.Enabled = available消費税率導入日以降
            Me.CheckBoxShouhiKeigen8pcTorihiki.Enabled = available消費税率導入日以降
            ' A source rate whose box is disabled stays unticked here. ValidateData then treats it
            ' as removed and checks whether it is still in use.
            For Each zeiritsu As ZeikubunIDBaseNumber In Me._srcZeiKbn
                Select Case zeiritsu
                    Case ZeikubunIDBaseNumber.税率10pc
                        '日付上、押せるなら。
                        If Me.CheckBoxShouhi10pcTorihiki.Enabled Then
                            Me.CheckBoxShouhi10pcTorihiki.Checked = True
                        End If

                    Case ZeikubunIDBaseNumber.税率軽減8pc
                        If Me.CheckBoxShouhiKeigen8pcTorihiki.Enabled Then
                            Me.CheckBoxShouhiKeigen8pcTorihiki.Checked = True
                        End If
                    Case ZeikubunIDBaseNumber.税率8pc
                        Me.CheckBoxKeikasochi8pcTekiyo.Checked = True
                    Case ZeikubunIDBaseNumber.税率5pc
                        Me.CheckBoxKeikasochi5pcTekiyo.Checked = True
                End Select
            Next
            ' Attached after the initial ticking so that programmatic Checked changes during load
            ' do not set _hasChanged.
            AddHandler CheckBoxKeikasochi5pcTekiyo.CheckedChanged, AddressOf CheckChanged
            AddHandler CheckBoxKeikasochi8pcTekiyo.CheckedChanged, AddressOf CheckChanged
            AddHandler CheckBoxShouhi10pcTorihiki.CheckedChanged, AddressOf CheckChanged
            AddHandler CheckBoxShouhiKeigen8pcTorihiki.CheckedChanged, AddressOf CheckChanged

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, BRACommonConst.ZZM499E)
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_END)
        End Try
    End Sub

    ''' <summary>
    ''' Shared handler for all four checkboxes. Any toggle, including ValidateData re-ticking boxes,
    ''' marks the form as changed.
    ''' </summary>
    Private Sub CheckChanged(sender As Object, e As EventArgs)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_START)
            _hasChanged = True
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, BRACommonConst.ZZM499E)
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_END)
        End Try
    End Sub

    ''' <summary>
    ''' Saves only when ValidateData returns True, which also leaves _dstZeiKbn and the three usage
    ''' lists filled for this call.
    ''' </summary>
    Private Sub BtnConfirm_Click(sender As Object, e As EventArgs) Handles BtnConfirm.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_START)
            If ValidateData() Then
                ' For a new book, the chosen set is written back under the same session key Load
                ' read _srcZeiKbn from, so reopening the dialog shows the new choice.
                If Me.NewData Then
                    Common.BRASession.SetAttribute("NCJ.NCJ_IF_AA01_SHINKI_ZEIKUBUN_LIST", Me._dstZeiKbn)
                Else
                    '新規作成ではない場合の消費税率変更処理。
                    Dim availableZeiKbn As HashSet(Of ZeikubunIDBaseNumber) = New HashSet(Of ZeikubunIDBaseNumber)(_dstZeiKbn)
                    '20190809 ISSUE-1997 テキスト選択タイプのとき"なし"で仕訳データ事例データの内容を上書く
                    availableZeiKbn.Add(0)
                    ' The extra 0 member goes into a copy only, so UpdateZeikbn still receives
                    ' exactly the ticked rates. Clearing uses the wider collection.
                    Dim availableZeiKbnClctn As SortedZeikubunCodeCollection = New SortedZeikubunCodeCollection(availableZeiKbn, [Enum].GetValues(GetType(ZeikubunCategory)))

                    ' Codes are cleared only in the tables where ValidateData found a removed rate
                    ' in use, and the clearing happens before the rate update.
                    If _hasJirei.Count > 0 Then
                        _flayer.ClearNotAvailable税区分CodesOfT003仕訳事例(availableZeiKbnClctn)
                    End If

                    If _hasKamoku.Count > 0 Then
                        _flayer.ClearNotAvailable税区分CodesOfT002(availableZeiKbnClctn)
                    End If

                    _flayer.UpdateZeikbn(_khnjhTbl, Me._dstZeiKbn)
                End If
                ' Marks success before Close, so the FormClosing triggered by Close, or the
                ' caller's check there, sees a completed save.
                Me.SaveClosed = True
                Me.Close()
            End If
        Catch ue As UnauthorizedAccessException
            ' An access failure shows its own message and leaves the form open with SaveClosed
            ' still False.
            BRAMsgBox.Show(Me, "AAM015E")
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, BRACommonConst.ZZM499E)
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_END)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when at least one rate is ticked and no removed rate is still used by journals,
    ''' and the user accepts clearing any removed rate used by examples or accounts. On every False
    ''' path the boxes involved are re-ticked.
    ''' </summary>
    Private Function ValidateData() As Boolean
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim commonFLayer As NichijouCommonFLayer = New NichijouCommonFLayer()
        Try
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_START)
            ' Enum values without a checkbox are skipped by the ContainsKey test, so only the four
            ' mapped rates can enter the set.
            Me._dstZeiKbn = New HashSet(Of ZeikubunIDBaseNumber)
            For Each zeiritsu As ZeikubunIDBaseNumber In [Enum].GetValues(GetType(ZeikubunIDBaseNumber))
                'チェックしてあるものの追加。
                If Me._chkboxDic.ContainsKey(zeiritsu) AndAlso Me._chkboxDic(zeiritsu).Checked Then
                    Me._dstZeiKbn.Add(zeiritsu)
                End If
            Next
            '0件なら警告。
            If Me._dstZeiKbn.Count = 0 Then
                ' With nothing ticked, every source rate is re-ticked, restoring the state from
                ' load.
                BRAMsgBox.Show(Me, "AAM018E")
                For Each removed As ZeikubunIDBaseNumber In Me._srcZeiKbn
                    Me._chkboxDic(removed).Checked = True
                Next
                Return False
            Else
                'チェックを外された税率が、仕訳・仕訳事例・勘定科目で使われているか確認する。
                Me._hasShiwake = New List(Of ZeikubunIDBaseNumber)
                Me._hasJirei = New List(Of ZeikubunIDBaseNumber)
                Me._hasKamoku = New List(Of ZeikubunIDBaseNumber)

                Dim jireiss As String = ""
                Dim jiresis As String = ""

                ' A rate counts as removed when it was a source rate and is no longer ticked. Each
                ' removed rate is tested against the debit and credit tax codes of journals and
                ' examples, and against the account's tax code.
                For Each removed As ZeikubunIDBaseNumber In Me._srcZeiKbn
                    If Not Me._dstZeiKbn.Contains(removed) Then
                        '消された。
                        If Not IsNothing(_swkList) AndAlso _swkList.Any(Function(var仕訳) ZeikubunCode.Get税率(var仕訳.Krkt_z_kbn).Equals(removed) _
                                                                    OrElse ZeikubunCode.Get税率(var仕訳.Kskt_z_kbn).Equals(removed)) Then
                            Me._hasShiwake.Add(removed)
                        End If
                        If Not IsNothing(_t003List) AndAlso Me._t003List.Any(Function(var仕訳事例) ZeikubunCode.Get税率(var仕訳事例.Krkt_z_kbn).Equals(removed) _
                                                                             OrElse ZeikubunCode.Get税率(var仕訳事例.Kskt_z_kbn).Equals(removed)) Then
                            Me._hasJirei.Add(removed)
                        End If
                        If Not IsNothing(_knjkmkList) AndAlso Me._knjkmkList.Any(Function(var勘定科目) ZeikubunCode.Get税率(var勘定科目.Shhz_kbn).Equals(removed)) Then
                            '消された区分を参照している科目がある。
                            Me._hasKamoku.Add(removed)
                        End If

                    End If
                Next
                '参照されているものがある場合、警告。

                If Me._hasShiwake.Count > 0 Then
                    ' Journals using a removed rate block the change outright. For example, if 10%
                    ' and 5% are removed and both are used, the message gets "10％,5％" plus the two
                    ' checkbox texts, in _srcZeiKbn order.
                    Dim _name10 As String = ""
                    Dim names10 As String = ""
                    For Each hasSkw As ZeikubunIDBaseNumber In Me._hasShiwake
                        If _name10.Length > 0 Then
                            _name10 &= ","
                        End If
                        If names10.Length > 0 Then
                            names10 &= ","
                        End If
                        _name10 &= Me._zeiStrs(hasSkw)
                        names10 &= Me._chkboxDic(hasSkw).Text
                    Next
                    BRAMsgBox.Show(Me, "KZM031W", _name10, names10)
                    ' The blocked rates are re-ticked and the method returns before the example
                    ' and account check, so that dialog is not shown.
                    For Each hasSkw As ZeikubunIDBaseNumber In Me._hasShiwake
                        Me._chkboxDic(hasSkw).Checked = True
                    Next
                    Return False
                End If
                If Me._hasJirei.Count > 0 OrElse Me._hasKamoku.Count > 0 Then
                    Dim txt As String = ""
                    ' deleted removes duplicates between the two lists. For example, examples [8%]
                    ' and accounts [8%, 5%] give the text "8％,5％".
                    Dim deleted As HashSet(Of ZeikubunIDBaseNumber) = New HashSet(Of ZeikubunIDBaseNumber)
                    For Each jrei As ZeikubunIDBaseNumber In Me._hasJirei
                        If txt.Length > 0 Then
                            txt &= ","
                        End If
                        txt &= Me._zeiStrs(jrei)
                        deleted.Add(jrei)
                    Next
                    For Each kmk As ZeikubunIDBaseNumber In Me._hasKamoku
                        If Not deleted.Contains(kmk) Then
                            If txt.Length > 0 Then
                                txt &= ","
                            End If
                            txt &= Me._zeiStrs(kmk)
                            deleted.Add(kmk)
                        End If
                    Next
                    Dim ans = BRAMsgBox.Show(Me, "KZM036W", txt)
                    ' Only OK or Yes accepts clearing. Any other answer re-ticks the affected
                    ' rates and cancels the save.
                    If Windows.Forms.DialogResult.OK <> ans _
                       AndAlso Windows.Forms.DialogResult.Yes <> ans Then
                        For Each chk As ZeikubunIDBaseNumber In deleted
                            Me._chkboxDic(chk).Checked = True
                        Next
                        Return False
                    End If
                End If
            End If
            Return True

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, BRACommonConst.ZZM499E)
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_END)
            ' Runs after every return, including the False paths, so re-ticks made above do not
            ' leave the form marked changed.
            Me._hasChanged = False
        End Try
        ' Reached only when an exception was caught, so a failure is treated as not validated.
        Return False
    End Function
    ''' <summary>
    ''' Closing goes through FormClosing, which offers saving if boxes were toggled since load or
    ''' since the last validation.
    ''' </summary>
    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_START)
            Me.Close()

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, BRACommonConst.ZZM499E)
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_END)
        End Try
    End Sub


    ''' <summary>
    ''' Filled by ValidateData with the removed rates still in use. BtnConfirm_Click reads _hasJirei
    ''' and _hasKamoku right after a successful validation.
    ''' </summary>
    Private _hasShiwake As List(Of ZeikubunIDBaseNumber)
    Private _hasJirei As List(Of ZeikubunIDBaseNumber)
    Private _hasKamoku As List(Of ZeikubunIDBaseNumber)

    ''' <summary>
    ''' Enter anywhere on the form, even inside a checkbox, runs the confirm handler directly
    ''' instead of the default key handling.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Enter Then
            BtnConfirm_Click(Nothing, Nothing)
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
End Class
End Namespace
