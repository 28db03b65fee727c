Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player.UserContorl
Imports GrapeCity.Win.MultiRow

Namespace Global.Cylelix.BRA.Common.Player.BaseForm
    ''' <summary>
    ''' 画面の基底フォーム
    ''' </summary>
    ''' <remarks>
    ''' F1～F12・Esc・Ctrl+Enter など、押されたキーと ShortcutKey が一致する画面上の
    ''' ボタン（BRAButton）をクリックする。処理中表示とマルチロウの取得を提供する。
    ''' </remarks>
    Public Class BRABaseForm

#Region "メンバー変数"
        ''' <summary>
        ''' The name comes from reflection in this class's initializer, so it is BRABaseForm even
        ''' for derived screens.
        ''' </summary>
        Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
        ''' <summary>
        ''' 処理中表示
        ''' </summary>
        Private _loadingLabel As Label
        ''' <summary>
        ''' Captured when the label is first created and restored by closeLoadingScreen.
        ''' </summary>
        Private _loadingCursor As Cursor
        ''' <summary>
        ''' 自動スケーリングで拡大済みの子コントロール
        ''' </summary>
        Private _scaledControls As New List(Of Control)
#End Region

#Region "コンストラクタ"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
            'この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()
        End Sub
#End Region

#Region "キー操作"
        ''' <summary>
        ''' キー押下（フォームが先に受け取る）
        ''' </summary>
        ''' <remarks>
        ''' 画面の KeyDown 処理が Handled にしなかったキーについて、ShortcutKey が一致する
        ''' 使用可能なボタンをクリックする。
        ''' </remarks>
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            ' The base call raises KeyDown first, so screen handlers can set Handled; plain Enter
            ' (And binds tighter than OrElse) is left to derived forms to map.
            MyBase.OnKeyDown(e)
            If e.Handled OrElse e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.None Then
                Return
            End If
            If PerformShortcutKey(e.KeyData) Then
                e.Handled = True
                ' SuppressKeyPress keeps the focused control from also receiving the character
                ' after the button was clicked.
                e.SuppressKeyPress = True
            End If
        End Sub

        ''' <summary>
        ''' ShortcutKey が一致する、表示中で使用可能な最初のボタンをクリックする
        ''' </summary>
        ''' <param name="keyData">押されたキー（修飾キーを含む）</param>
        ''' <returns>クリックした場合 True</returns>
        Protected Function PerformShortcutKey(keyData As Keys) As Boolean
            ' The cast is numeric, so a press matches only if ShortcutKeyEnum has a member equal
            ' to the full Keys value, modifiers included; for example, Ctrl+Enter is Keys.Control
            ' Or Keys.Enter.
            Dim key As BRAButton.ShortcutKeyEnum = CType(keyData, BRAButton.ShortcutKeyEnum)
            For Each button As BRAButton In BRACommonPlayer.FindBRAButtons(Me, key)
                ' Hidden or disabled buttons are skipped, and at most one button is clicked per
                ' key press, the first in depth-first order.
                If button.Visible AndAlso button.Enabled Then
                    button.PerformClick(button, EventArgs.Empty)
                    Return True
                End If
            Next
            Return False
        End Function
#End Region

#Region "レイアウト"
        ''' <summary>
        ''' レイアウト（画面を作ったスレッドでだけ行う）
        ''' </summary>
        ''' <remarks>
        ''' ShowDialog で表示して破棄されない画面は、ファイナライザのスレッドで Mono の Form.Dispose(False) が
        ''' 所有するメッセージボックスの Owner を外し、この画面のレイアウトが走る（フォントが先に解放されていると
        ''' GDI+ の例外でプログラムが終わる）。メッセージボックス側のファイナライザも同じ。
        ''' </remarks>
        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            If Me.InvokeRequired Then
                ' The layout is dropped rather than marshalled to the creating thread; the next
                ' layout on that thread does the work.
                Return
            End If
            MyBase.OnLayout(levent)
        End Sub

        ''' <summary>
        ''' 自動スケーリング（フォントの大きさに合わせて画面を拡大する）
        ''' </summary>
        ''' <remarks>
        ''' Mono では MS UI Gothic の代わりのフォントが 6x12 より大きく、継承した画面の InitializeComponent ごとに拡大される。
        ''' 子コントロールは一度だけ拡大し（基底フォームのキー欄が二重に拡大されて画面の下に外れないように）、
        ''' 拡大した画面が作業領域に収まらない場合は収まる倍率に抑える。
        ''' </remarks>
        Protected Overrides Sub ScaleControl(factor As SizeF, specified As BoundsSpecified)
            Dim area As Rectangle = Screen.FromControl(Me).WorkingArea
            ' Example: a 1280x1024 work area and an 800x600 form give 1.6 and 1.706, so fit is
            ' 1.6; fit is never below 1.
            Dim fit As Single = Math.Max(1.0F, CSng(Math.Min(area.Width / Me.Width, area.Height / Me.Height)))
            ' A factor of 2.0 is cut to 1.6, a factor of 1.25 is kept, and a factor below 1 is
            ' never changed.
            factor = New SizeF(Math.Min(factor.Width, fit), Math.Min(factor.Height, fit))
            ' Because ScaleChildren is False, the base scales only the form itself, and the loop
            ' below handles the children.
            MyBase.ScaleControl(factor, specified)
            For Each child As Control In Me.Controls
                ' Each later call, one per derived InitializeComponent, scales only children not
                ' yet seen; Scale on a child also resizes that child's descendants.
                If Not _scaledControls.Contains(child) Then
                    _scaledControls.Add(child)
                    child.Scale(factor)
                End If
            Next
        End Sub

        ''' <summary>
        ''' 親の変更（MDI 子画面になった場合、拡大した画面が MDI の領域に収まらなければ収まる倍率に縮める）
        ''' </summary>
        ''' <remarks>自動スケーリングは画面を作るとき（MDI 親を持つ前）に行われ、作業領域までしか抑えられない。</remarks>
        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            If Me.Parent Is Nothing OrElse Not Me.IsMdiChild Then
                Return
            End If
            Dim area As Size = Me.Parent.ClientSize
            ' Example: an MDI client of 1000x700 and a child of 1200x800 give 0.833 and 0.875, so
            ' the form shrinks by 0.833.
            Dim fit As Single = CSng(Math.Min(area.Width / Me.ClientSize.Width, area.Height / Me.ClientSize.Height))
            If fit < 1.0F AndAlso _scaledControls.Count > 0 Then
                ' Clearing the list lets ScaleControl apply the shrink to every child again; the
                ' count check limits this to forms that were auto-scaled.
                _scaledControls.Clear()
                Me.Scale(New SizeF(fit, fit))
            End If
        End Sub

        ''' <summary>
        ''' 子コントロールは ScaleControl で拡大する
        ''' </summary>
        Protected Overrides ReadOnly Property ScaleChildren As Boolean
            Get
                ' This stops the base Scale from resizing children a second time on top of
                ' ScaleControl.
                Return False
            End Get
        End Property

        ''' <summary>
        ''' ドッキング（MDI 子画面の Fill は持たない。最大化した MDI 子画面は親の領域を埋める）
        ''' </summary>
        ''' <remarks>
        ''' Mono では最大化した MDI 子画面に Fill を持たせると、MDI の最大化と Fill の配置が互いに大きさを変え続け、
        ''' Resize が止まらない（画面が描けず、入力もできない）。
        ''' </remarks>
        Public Overrides Property Dock As DockStyle
            Get
                Return MyBase.Dock
            End Get
            Set(value As DockStyle)
                If value = DockStyle.Fill AndAlso Me.IsMdiChild Then
                    ' The request is dropped, so Dock keeps its previous value.
                    Return
                End If
                MyBase.Dock = value
            End Set
        End Property
#End Region

#Region "処理中表示"
        ''' <summary>
        ''' 処理中表示を出す
        ''' </summary>
        ''' <param name="message">表示する文言（空の場合は既定の文言）</param>
        Public Sub showLoadingScreen(message As String)
            ' The label is built once and reused; later calls only change its text and position.
            If _loadingLabel Is Nothing Then
                _loadingLabel = New Label
                _loadingLabel.Name = "LblLoading"
                _loadingLabel.AutoSize = False
                _loadingLabel.BorderStyle = BorderStyle.FixedSingle
                _loadingLabel.BackColor = Color.White
                _loadingLabel.TextAlign = ContentAlignment.MiddleCenter
                _loadingLabel.Size = New Size(300, 60)
                Me.Controls.Add(_loadingLabel)
                _loadingCursor = Me.Cursor
            End If
            _loadingLabel.Text = If(String.IsNullOrEmpty(message), "処理中です。しばらくお待ちください。", message)
            ' The label is centred and clamped to 0: an 800x600 client gives (250, 270), and a
            ' client narrower than 300 puts it at the left edge.
            _loadingLabel.Location = New Point(Math.Max(0, (Me.ClientSize.Width - _loadingLabel.Width) \ 2),
                                               Math.Max(0, (Me.ClientSize.Height - _loadingLabel.Height) \ 2))
            ' Bringing it to the front keeps it above controls the screen added after it.
            _loadingLabel.BringToFront()
            _loadingLabel.Visible = True
            Me.Cursor = Cursors.WaitCursor
            ' Refresh paints the label before the caller goes on working on this thread instead of
            ' waiting for the next message-loop pass.
            _loadingLabel.Refresh()
        End Sub

        ''' <summary>
        ''' 処理中表示を消す
        ''' </summary>
        Public Sub closeLoadingScreen()
            If _loadingLabel Is Nothing Then
                ' Closing without a prior show does nothing.
                Return
            End If
            Me.Controls.Remove(_loadingLabel)
            _loadingLabel.Dispose()
            ' Clearing the field makes the next show build a new label and capture the cursor
            ' again.
            _loadingLabel = Nothing
            Me.Cursor = _loadingCursor
        End Sub
#End Region

#Region "マルチロウ"
        ''' <summary>
        ''' 現在のマルチロウを取得する
        ''' </summary>
        ''' <returns>
        ''' フォーカスのあるマルチロウ（編集中のセルを含む）。ない場合は画面上の最初のマルチロウ
        ''' </returns>
        Public Function getCurrentMultiRow() As GcMultiRow
            Dim active As Control = Me.ActiveControl
            ' Each pass checks the active control and its parents up to the form, so an editing
            ' box inside a GcMultiRow returns that GcMultiRow, then steps into nested containers.
            While active IsNot Nothing
                If TypeOf active Is GcMultiRow Then
                    Return DirectCast(active, GcMultiRow)
                End If
                Dim owner As Control = active.Parent
                While owner IsNot Nothing AndAlso owner IsNot Me
                    If TypeOf owner Is GcMultiRow Then
                        Return DirectCast(owner, GcMultiRow)
                    End If
                    owner = owner.Parent
                End While
                Dim container As ContainerControl = TryCast(active, ContainerControl)
                active = If(container Is Nothing, Nothing, container.ActiveControl)
            End While
            ' If the focus chain has no GcMultiRow, this returns the first one in depth-first
            ' Controls order, or Nothing if the form has none.
            Return BRACommonPlayer.FindControl(Of GcMultiRow)(Me)
        End Function
#End Region
    End Class
End Namespace
