Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Player.UserContorl
    ''' <summary>
    ''' 行編集ポップアップ
    ''' </summary>
    ''' <remarks>
    ''' RowEditOptionsList の項目ごとにボタンを一つ並べ、RowEditEnabledList の同じ位置の値で
    ''' 使用可否を決める。ボタンを押すと項目の表示名（"行コピー" など）で EditRow を発生させ、
    ''' 連続貼り付け中（RenzokuHaritukeKbn）でなければ自身を閉じる。
    ''' 右クリックメニュー（BRACommonPlayer.GetContextMenu）も同じ EditRow を発生させる。
    ''' </remarks>
    Public Class RowEdit

#Region "イベント"
        ''' <summary>
        ''' 行編集の項目が選ばれた
        ''' </summary>
        ''' <param name="editRowOption">項目の表示名</param>
        Public Event EditRow(editRowOption As String)
#End Region

#Region "メンバー変数"
        ''' <summary>
        ''' The logger is named after this control's type, found by reflection.
        ''' </summary>
        Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
        ''' <summary>
        ''' 既定の項目（順番は画面の RowEditEnabledList の添字と対応する）
        ''' </summary>
        Private _rowEditOptionsList As BRACommonConst.RowEditOptions() = {
            BRACommonConst.RowEditOptions.Copy,
            BRACommonConst.RowEditOptions.Delete,
            BRACommonConst.RowEditOptions.Paste,
            BRACommonConst.RowEditOptions.Clear,
            BRACommonConst.RowEditOptions.Insert}
        ''' <summary>
        ''' Nothing is the initial state; SetButtonsEnabled looks each value up by button index
        ''' through IsRowEditEnabled.
        ''' </summary>
        Private _rowEditEnabledList As Boolean() = Nothing
#End Region

#Region "コンストラクタ"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
            'この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()

            'ポップアップのため、初期状態は非表示
            Me.Visible = False
            ' Buttons are built from the default list at construction, so the popup works without
            ' RowEditOptionsList ever being set.
            CreateButtons()
        End Sub
#End Region

#Region "プロパティ"
        ''' <summary>
        ''' 行編集の項目
        ''' </summary>
        <System.ComponentModel.Browsable(False)>
        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
        Public Property RowEditOptionsList As BRACommonConst.RowEditOptions()
            Get
                Return _rowEditOptionsList
            End Get
            Set(value As BRACommonConst.RowEditOptions())
                ' Nothing is replaced by an empty array, so CreateButtons and the height
                ' calculation never meet Nothing. An empty list leaves a popup 4 px tall with no
                ' buttons.
                _rowEditOptionsList = If(value, New BRACommonConst.RowEditOptions() {})
                ' Rebuilding ends by reapplying the current enabled list, so options and enabled
                ' list can be set in either order.
                CreateButtons()
            End Set
        End Property

        ''' <summary>
        ''' 項目ごとの使用可否（RowEditOptionsList と同じ順番。Nothing はすべて使用可）
        ''' </summary>
        <System.ComponentModel.Browsable(False)>
        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
        Public Property RowEditEnabledList As Boolean()
            Get
                Return _rowEditEnabledList
            End Get
            Set(value As Boolean())
                ' Only the enabled state of existing buttons changes here; nothing is rebuilt.
                ' Pairing is by position: value i applies to button i.
                _rowEditEnabledList = value
                SetButtonsEnabled()
            End Set
        End Property

        ''' <summary>
        ''' 連続貼り付け区分（True の間は項目を押してもポップアップを閉じない）
        ''' </summary>
        <System.ComponentModel.DefaultValue(False)>
        Public Property RenzokuHaritukeKbn As Boolean = False
#End Region

#Region "メソッド"
        ''' <summary>
        ''' 項目の表示名で EditRow を発生させる
        ''' </summary>
        ''' <param name="editRowOption">項目の表示名</param>
        Friend Sub OnEditRow(editRowOption As String)
            ' Friend, so other code in the assembly can raise EditRow with the same caption
            ' strings the buttons send.
            RaiseEvent EditRow(editRowOption)
        End Sub

        ''' <summary>
        ''' 項目のボタンを作り直す
        ''' </summary>
        Private Sub CreateButtons()
            PnlRowEdit.SuspendLayout()
            Try
                ' The controls are copied to a list first, because removing from Controls while
                ' enumerating it would change the collection. Each old button is disposed after
                ' removal.
                For Each old As Control In PnlRowEdit.Controls.Cast(Of Control).ToList()
                    PnlRowEdit.Controls.Remove(old)
                    old.Dispose()
                Next
                ' Buttons are added in option order. Because the panel was emptied first, control
                ' index i in PnlRowEdit is option i, which is what SetButtonsEnabled relies on.
                For index As Integer = 0 To _rowEditOptionsList.Length - 1
                    Dim btn As New Button
                    btn.Name = "BtnRowEdit" & index
                    ' The caption is also the event payload: RowEditButton_Click sends btn.Text,
                    ' so handlers of EditRow compare caption strings, not enum values.
                    btn.Text = BRACommonPlayer.GetRowEditCaption(_rowEditOptionsList(index))
                    btn.Size = New Size(100, 26)
                    btn.Margin = New Padding(1)
                    btn.TabStop = False
                    btn.UseVisualStyleBackColor = True
                    AddHandler btn.Click, AddressOf RowEditButton_Click
                    PnlRowEdit.Controls.Add(btn)
                Next
                ' Each button is 26 px tall with a 1 px margin above and below, which makes 28 px
                ' per row. The default five options give 5 * 28 + 4 = 144 px.
                Me.Height = _rowEditOptionsList.Length * 28 + 4
            Finally
                PnlRowEdit.ResumeLayout()
            End Try
            ' This runs after ResumeLayout so the new buttons take the current enabled list.
            SetButtonsEnabled()
        End Sub

        ''' <summary>
        ''' 使用可否をボタンに反映する
        ''' </summary>
        Private Sub SetButtonsEnabled()
            For index As Integer = 0 To PnlRowEdit.Controls.Count - 1
                ' Each control is enabled by its position, so the panel must hold only the option
                ' buttons for this to line up.
                PnlRowEdit.Controls(index).Enabled = BRACommonPlayer.IsRowEditEnabled(_rowEditEnabledList, index)
            Next
        End Sub

        ''' <summary>
        ''' 表示されたら最前面に出す
        ''' </summary>
        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Me.Visible Then
                ' Bringing the control to the front keeps the popup drawn above sibling controls
                ' in the same parent when it is shown.
                Me.BringToFront()
            End If
        End Sub
#End Region

#Region "イベント処理"
        ''' <summary>
        ''' 項目ボタン押下
        ''' </summary>
        Private Sub RowEditButton_Click(sender As Object, e As EventArgs)
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")
                ' EditRow is raised before the popup hides, so handlers still see it visible. The
                ' caption text is the argument.
                OnEditRow(DirectCast(sender, Button).Text)
                ' 連続貼り付け中は開いたままにする
                If Not RenzokuHaritukeKbn Then
                    ' The popup hides only outside continuous-paste mode; in that mode it stays
                    ' open for the next item.
                    Me.Visible = False
                End If
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                ' This is a user control, so the owning form is found through FindForm for the
                ' error display.
                BRAExceptionHandler.Execute(Me.FindForm(), ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' 閉じるボタン押下
        ''' </summary>
        Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
            ' Closing ends continuous-paste mode, so the next time the popup opens it hides again
            ' after an item is clicked.
            RenzokuHaritukeKbn = False
            Me.Visible = False
        End Sub
#End Region
    End Class
End Namespace
