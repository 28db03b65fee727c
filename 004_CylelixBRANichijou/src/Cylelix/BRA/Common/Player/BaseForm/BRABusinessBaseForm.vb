Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player.UserContorl
Imports GrapeCity.Win.MultiRow

Namespace Global.Cylelix.BRA.Common.Player.BaseForm
    ''' <summary>
    ''' 業務画面の基底フォーム
    ''' </summary>
    ''' <remarks>
    ''' 上部に画面タイトルと基本情報（事業主・事業所）、下部にファンクションキー欄
    ''' （F1～F12・Enter・Esc）を持つ。キー欄のボタンが押されると ClickBtnF1～ClickBtnF12・
    ''' ClickBtnEnter・ClickBtnEsc を発生させる。
    ''' </remarks>
    Public Class BRABusinessBaseForm

#Region "イベント"
        ''' <summary>
        ''' Each event is raised with the clicked key-bar button as sender; screens subscribe to
        ''' these instead of the buttons.
        ''' </summary>
        Public Event ClickBtnF1 As EventHandler
        Public Event ClickBtnF2 As EventHandler
        Public Event ClickBtnF3 As EventHandler
        Public Event ClickBtnF4 As EventHandler
        Public Event ClickBtnF5 As EventHandler
        Public Event ClickBtnF6 As EventHandler
        Public Event ClickBtnF7 As EventHandler
        Public Event ClickBtnF8 As EventHandler
        Public Event ClickBtnF9 As EventHandler
        Public Event ClickBtnF10 As EventHandler
        Public Event ClickBtnF11 As EventHandler
        Public Event ClickBtnF12 As EventHandler
        Public Event ClickBtnEnter As EventHandler
        Public Event ClickBtnEsc As EventHandler
#End Region

#Region "定数"
        ''' <summary>キー欄の左右の余白</summary>
        Private Const KEY_BAR_MARGIN As Integer = 4
        ''' <summary>キー欄のボタンの間隔</summary>
        Private Const KEY_BAR_GAP As Integer = 1
#End Region

#Region "メンバー変数"
        ''' <summary>
        ''' Reflection runs in this class, so log entries carry the name BRABusinessBaseForm.
        ''' </summary>
        Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
#End Region

#Region "コンストラクタ"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
            'この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()

            ' The buttons exist only after InitializeComponent, so the first layout must follow
            ' it; OnResize keeps it current afterwards.
            LayoutKeyBar()
        End Sub
#End Region

#Region "メソッド"
        ''' <summary>
        ''' キー欄のボタン名を設定する
        ''' </summary>
        ''' <param name="btnNameList">F1～F12、Enter、Esc の順のボタン名（足りない分は変更しない）</param>
        Public Sub SetBtnNameList(btnNameList As String())
            Dim buttons As BRAReSizeButton() = KeyBarButtons()
            ' Only the shorter length is used: three names change F1 to F3, and the rest keep
            ' their captions; extra names are ignored.
            For index As Integer = 0 To Math.Min(buttons.Length, btnNameList.Length) - 1
                buttons(index).Caption = btnNameList(index)
            Next
        End Sub

        ''' <summary>
        ''' キー欄のボタン（F1～F12、Enter、Esc の順）
        ''' </summary>
        Private Function KeyBarButtons() As BRAReSizeButton()
            ' This order sets both the name index used by SetBtnNameList and the left-to-right
            ' position in LayoutKeyBar.
            Return {BtnF1, BtnF2, BtnF3, BtnF4, BtnF5, BtnF6, BtnF7, BtnF8, BtnF9, BtnF10, BtnF11, BtnF12, BtnEnter, BtnEsc}
        End Function

        ''' <summary>
        ''' キー欄のボタンを画面の幅に合わせて下端に並べる
        ''' </summary>
        Private Sub LayoutKeyBar()
            Dim buttons As BRAReSizeButton() = KeyBarButtons()
            ' A Nothing entry, such as during a resize raised before every button is created,
            ' skips the layout entirely.
            If buttons.Contains(Nothing) Then
                Return
            End If
            ' Example: a client width of 1024 gives (1024 - 8 - 13) \ 14 = 71 pixels per button,
            ' using integer division.
            Dim width As Integer = (Me.ClientSize.Width - KEY_BAR_MARGIN * 2 - KEY_BAR_GAP * (buttons.Length - 1)) \ buttons.Length
            ' With the minimum width as a floor, the row can run past the right edge on narrow
            ' forms.
            width = Math.Max(width, BtnF1.MinimumSize.Width)
            ' BtnF1's height sets the row's top, leaving a 4-pixel margin under it.
            Dim top As Integer = Me.ClientSize.Height - BtnF1.Height - KEY_BAR_MARGIN
            For index As Integer = 0 To buttons.Length - 1
                ' Each button's x is 4 + index × (width + 1): with width 71, Esc (index 13) starts
                ' at 940 and ends at 1011; each button keeps its own height.
                buttons(index).SetBounds(KEY_BAR_MARGIN + index * (width + KEY_BAR_GAP), top, width, buttons(index).Height)
            Next
        End Sub

        ''' <summary>
        ''' 基本情報（会計年度・事業主名・事業所名）を表示する
        ''' </summary>
        ''' <remarks>開いている帳簿の基本情報（セッションの NCJ.IF_KhnjhTbl）から表示する。</remarks>
        Private Sub SetKihonJoho()
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")
                ' TryCast makes a value of another type behave like a missing one.
                Dim khnjh As T000_khnjh = TryCast(Global.Cylelix.BRA.Nichijou.Common.BRASession.GetAttribute(
                    Global.Cylelix.BRA.Nichijou.Common.NCJSessionKey.NCJ_IF_KHNJHTBL), T000_khnjh)
                If khnjh Is Nothing Then
                    ' Clearing both labels removes any designer text when no book is open.
                    LblKhJhU.Text = String.Empty
                    LblKhJhD.Text = String.Empty
                    Return
                End If
                Dim nend As String = String.Empty
                ' The year prefix is added only when Kaik_nend has a value; otherwise the upper
                ' label shows the owner name alone.
                If khnjh.Kaik_nend.HasValue Then
                    nend = khnjh.Kaik_nend.Value.ToString() & "年分　"
                End If
                LblKhJhU.Text = nend & khnjh.Jgynusi_mei
                LblKhJhD.Text = khnjh.Jgysho_mei
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' Enter キーを入力に使うコントロールか
        ''' </summary>
        Private Shared Function UsesEnterKey(control As Control) As Boolean
            ' Descends through nested containers to the innermost focused control before testing
            ' its type.
            While TypeOf control Is ContainerControl AndAlso DirectCast(control, ContainerControl).ActiveControl IsNot Nothing
                control = DirectCast(control, ContainerControl).ActiveControl
            End While
            If control Is Nothing Then
                Return False
            End If
            ' Buttons use Enter to click themselves, combo boxes to choose, and GcMultiRow to move
            ' between cells, so Enter must reach them.
            If TypeOf control Is ButtonBase OrElse TypeOf control Is ComboBox OrElse TypeOf control Is GcMultiRow Then
                Return True
            End If
            If TypeOf control Is TextBoxBase AndAlso DirectCast(control, TextBoxBase).Multiline Then
                Return True
            End If
            ' Editing controls hosted inside a GcMultiRow also keep Enter, found by walking their
            ' parents.
            Dim owner As Control = control.Parent
            While owner IsNot Nothing
                If TypeOf owner Is GcMultiRow Then
                    Return True
                End If
                owner = owner.Parent
            End While
            Return False
        End Function
#End Region

#Region "オーバーライド"
        ''' <summary>
        ''' 画面表示前に基本情報を表示する（画面の Load 処理より先）
        ''' </summary>
        Protected Overrides Sub OnLoad(e As EventArgs)
            ' Skipped in the designer so the session is not read there.
            If Not Me.DesignMode Then
                SetKihonJoho()
            End If
            ' The base OnLoad raises Load afterwards, so the screen's Load handlers see the labels
            ' already filled.
            MyBase.OnLoad(e)
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            LayoutKeyBar()
        End Sub

        ''' <summary>
        ''' Enter キーで Enter ボタンを押す（Enter を入力に使うコントロールにいる場合を除く）
        ''' </summary>
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            ' Only plain Enter qualifies, since KeyData must equal Keys.Enter exactly; this runs
            ' before the KeyDown event, so a successful press hides the key from the screen's
            ' handlers.
            If Not e.Handled AndAlso e.KeyData = Keys.Enter AndAlso Not UsesEnterKey(Me.ActiveControl) Then
                ' Any visible, enabled button whose ShortcutKey is Enter is clicked, not only
                ' BtnEnter.
                If PerformShortcutKey(Keys.Enter) Then
                    e.Handled = True
                    e.SuppressKeyPress = True
                    Return
                End If
            End If
            ' Other keys, and plain Enter when no button was clicked, go to BRABaseForm, which
            ' skips plain Enter itself.
            MyBase.OnKeyDown(e)
        End Sub
#End Region

#Region "イベント処理"
        ''' <summary>
        ''' Each handler passes the original sender and arguments through unchanged.
        ''' </summary>
        Private Sub BtnF1_Click(sender As Object, e As EventArgs) Handles BtnF1.Click
            RaiseEvent ClickBtnF1(sender, e)
        End Sub

        Private Sub BtnF2_Click(sender As Object, e As EventArgs) Handles BtnF2.Click
            RaiseEvent ClickBtnF2(sender, e)
        End Sub

        Private Sub BtnF3_Click(sender As Object, e As EventArgs) Handles BtnF3.Click
            RaiseEvent ClickBtnF3(sender, e)
        End Sub

        Private Sub BtnF4_Click(sender As Object, e As EventArgs) Handles BtnF4.Click
            RaiseEvent ClickBtnF4(sender, e)
        End Sub

        Private Sub BtnF5_Click(sender As Object, e As EventArgs) Handles BtnF5.Click
            RaiseEvent ClickBtnF5(sender, e)
        End Sub

        Private Sub BtnF6_Click(sender As Object, e As EventArgs) Handles BtnF6.Click
            RaiseEvent ClickBtnF6(sender, e)
        End Sub

        Private Sub BtnF7_Click(sender As Object, e As EventArgs) Handles BtnF7.Click
            RaiseEvent ClickBtnF7(sender, e)
        End Sub

        Private Sub BtnF8_Click(sender As Object, e As EventArgs) Handles BtnF8.Click
            RaiseEvent ClickBtnF8(sender, e)
        End Sub

        Private Sub BtnF9_Click(sender As Object, e As EventArgs) Handles BtnF9.Click
            RaiseEvent ClickBtnF9(sender, e)
        End Sub

        Private Sub BtnF10_Click(sender As Object, e As EventArgs) Handles BtnF10.Click
            RaiseEvent ClickBtnF10(sender, e)
        End Sub

        Private Sub BtnF11_Click(sender As Object, e As EventArgs) Handles BtnF11.Click
            RaiseEvent ClickBtnF11(sender, e)
        End Sub

        Private Sub BtnF12_Click(sender As Object, e As EventArgs) Handles BtnF12.Click
            RaiseEvent ClickBtnF12(sender, e)
        End Sub

        Private Sub BtnEnter_Click(sender As Object, e As EventArgs) Handles BtnEnter.Click
            RaiseEvent ClickBtnEnter(sender, e)
        End Sub

        Private Sub BtnEsc_Click(sender As Object, e As EventArgs) Handles BtnEsc.Click
            RaiseEvent ClickBtnEsc(sender, e)
        End Sub
#End Region
    End Class
End Namespace
