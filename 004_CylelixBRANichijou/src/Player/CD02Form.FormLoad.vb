Imports System.Reflection
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
Partial Public Class CD02Form

    ''' <summary>
    ''' 画面ロード：ドメインモデル（CD02Data）を作り、コンボボックスと一覧を表示する
    ''' </summary>
    ''' <remarks>
    ''' 期間（NCJ.IF_StkTermFrom / NCJ.IF_StkTermTo）と補助科目表示（NCJ.IF_HjkmkStrk）は CD01 がセッションに置いたもの。
    ''' 仕訳は会計期間の全件を読み、期間の絞り込みはドメインモデルの Update で行う（期間ボタンで再指定できる）。
    ''' </remarks>
    Private Sub CD02Form_Load(sender As Object, e As EventArgs)
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Base info, the display period and sub-account visibility all come from session
            ' attributes set before this screen opens.
            Dim khnjhTbl As T000_khnjh = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            Dim x開始 As Date = DirectCast(BRASession.GetAttribute("NCJ.IF_StkTermFrom"), Date)
            Dim x終了 As Date = DirectCast(BRASession.GetAttribute("NCJ.IF_StkTermTo"), Date)
            ' The session value becomes the initial sub-account visibility that
            ' Handle補助科目VisibleChanged reacts to later.
            _補助科目Visible = DirectCast(BRASession.GetAttribute("NCJ.IF_HjkmkStrk"), Boolean)

            'ボタン制御
            BtnF1.Enabled = True
            BtnF1.Caption = "印刷"
            BtnF2.Enabled = False
            BtnF3.Enabled = False
            BtnF4.Enabled = False
            BtnF5.Enabled = False
            BtnF6.Enabled = False
            BtnF7.Enabled = False
            BtnF8.Enabled = False
            BtnF9.Enabled = False
            BtnF10.Enabled = False
            BtnF11.Enabled = False
            BtnF12.Enabled = False
            BtnEnter.Enabled = False
            BtnEsc.Enabled = True
            BtnEsc.Caption = "メニューへ"
            TxtStkk.ReadOnly = True

            'データ取得
            Dim flayer As New NichijouCommonFLayer
            ' Journal lines are read for the whole accounting period from base info, not the
            ' display period, so the domain model can filter again when the period changes.
            Dim swkList As List(Of T001_swk) = flayer.SearchSwkList(khnjhTbl.Kaikkknstr_date.Value, khnjhTbl.Kaikkknend_date.Value, "CD02")
            Dim knjkmkList As List(Of T002_knjkmk) = flayer.SearchKnjkmkList(khnjhTbl.Gysh_kbn, khnjhTbl.Fdsnchntikng_flg, _
                                                                             khnjhTbl.Nogykng_flg, khnjhTbl.Szgenkaksn_flg, "CD02")
            ' Code list "015" feeds the sub-account display combo, which shows out_cd and returns
            ' in_cd.
            _t006CodeList = flayer.SearchCdList("015", "CD02")

            '補助科目表示コンボボックス（0：表示する、1：表示しない）
            CmbKmkHjkmkHyoji.DataSource = _t006CodeList
            CmbKmkHjkmkHyoji.DisplayMember = "out_cd"
            CmbKmkHjkmkHyoji.ValueMember = "in_cd"

            '税率コンボボックス（合計と、使用している税率）
            CmbZeiritsuKubun.Items.Clear()
            CmbZeiritsuKubun.Items.Add(_zeiSum)
            For Each xInfo As ZeiritsuKubunInfo In {_zei10pc, _zeiKeigen8pc, _zei8pc, _zei5pc}
                If _available税区分CodeCollection.Contains税率(xInfo.税率.Value) Then
                    CmbZeiritsuKubun.Items.Add(xInfo)
                End If
            Next
            CmbZeiritsuKubun.SelectedIndex = 0
            ' 税率が一つだけのときは合計のみ（UpdateForm と同じ条件）
            CmbZeiritsuKubun.Enabled = (_available税区分CodeCollection.税率Collection.Count > 2)

            'ドメインモデル
            _domainModel = New Common.CD02Data(khnjhTbl, x開始, x終了, swkList, knjkmkList, _
                                               _available税区分CodeCollection.税率Collection.Where(Function(rate) rate <> ZeikubunIDBaseNumber.課税以外))
            ' Handlers are attached before UpdateForm, so later model changes and visibility
            ' changes redraw the screen.
            AddHandler _domainModel.DataChanged, AddressOf HandleDomainModelChanged
            AddHandler 補助科目VisibleChanged, AddressOf Handle補助科目VisibleChanged

            Me.UpdateForm()

            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
            Me.WindowState = FormWindowState.Maximized
            Me.FocusOnSelectedMultiRow()

        Catch ex As BRASystemException
            ' A BRASystemException goes straight to the handler. Any other exception is first
            ' logged with message ZZM499E.
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

End Class
End Namespace
