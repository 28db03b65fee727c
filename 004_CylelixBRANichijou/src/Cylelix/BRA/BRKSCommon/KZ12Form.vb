Imports System.Windows.Forms
Imports Cylelix.BRA.BRKSCommon.Common

Namespace Global.Cylelix.BRA.BRKSCommon.Player

    ''' <summary>
    ''' 印刷指示画面（KZ12）
    ''' </summary>
    ''' <remarks>
    ''' 「印刷」で決算共通セッションの KSC.IF_PRINT_SHORI_KBN に "3"（印刷）を、「キャンセル」で "0" を設定して閉じる。
    ''' </remarks>
    Public Class KZ12Form
        Inherits Form

        ''' <summary>印刷処理区分のセッションキー</summary>
        Public Const KSC_IF_PRINT_SHORI_KBN As String = "KSC.IF_PRINT_SHORI_KBN"
        ''' <summary>印刷処理区分：印刷</summary>
        Public Const PRINT_SHORI_KBN_PRINT As String = "3"
        ''' <summary>印刷処理区分：キャンセル</summary>
        Public Const PRINT_SHORI_KBN_CANCEL As String = "0"

        ''' <summary>
        ''' WithEvents lets the Handles clauses below attach the click handlers.
        ''' </summary>
        Friend WithEvents LblMessage As Label
        Friend WithEvents BtnPrint As Button
        Friend WithEvents BtnCancel As Button

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub

        Private Sub InitializeComponent()
            Me.LblMessage = New Label()
            Me.BtnPrint = New Button()
            Me.BtnCancel = New Button()
            Me.SuspendLayout()
            '
            'LblMessage
            '
            Me.LblMessage.Location = New System.Drawing.Point(20, 20)
            Me.LblMessage.Name = "LblMessage"
            Me.LblMessage.Size = New System.Drawing.Size(300, 40)
            Me.LblMessage.Text = "減価償却資産の一覧を印刷します。"
            '
            'BtnPrint
            '
            Me.BtnPrint.Location = New System.Drawing.Point(120, 80)
            Me.BtnPrint.Name = "BtnPrint"
            Me.BtnPrint.Size = New System.Drawing.Size(90, 30)
            Me.BtnPrint.TabIndex = 0
            Me.BtnPrint.Text = "印刷"
            '
            'BtnCancel
            '
            Me.BtnCancel.DialogResult = DialogResult.Cancel
            Me.BtnCancel.Location = New System.Drawing.Point(220, 80)
            Me.BtnCancel.Name = "BtnCancel"
            Me.BtnCancel.Size = New System.Drawing.Size(90, 30)
            Me.BtnCancel.TabIndex = 1
            Me.BtnCancel.Text = "キャンセル"
            '
            'KZ12Form
            '
            Me.AcceptButton = Me.BtnPrint
            Me.CancelButton = Me.BtnCancel
            Me.ClientSize = New System.Drawing.Size(340, 130)
            Me.Controls.Add(Me.LblMessage)
            Me.Controls.Add(Me.BtnPrint)
            Me.Controls.Add(Me.BtnCancel)
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "KZ12Form"
            Me.StartPosition = FormStartPosition.CenterParent
            Me.Text = "印刷指示"
            Me.ResumeLayout(False)
        End Sub

        Private Sub KZ12Form_Load(sender As Object, e As EventArgs) Handles Me.Load
            ' Starts every display at cancel, so closing from the title bar leaves "0" rather than
            ' a value from an earlier display.
            BRASession.SetAttribute(KSC_IF_PRINT_SHORI_KBN, PRINT_SHORI_KBN_CANCEL)
        End Sub

        Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
            BRASession.SetAttribute(KSC_IF_PRINT_SHORI_KBN, PRINT_SHORI_KBN_PRINT)
            ' Marks the dialog OK so ShowDialog reports a print; the session value is set first so
            ' it is in place when the caller resumes.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End Sub

        Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
            ' Esc also lands here through CancelButton, and the button's DialogResult makes
            ' ShowDialog return Cancel.
            BRASession.SetAttribute(KSC_IF_PRINT_SHORI_KBN, PRINT_SHORI_KBN_CANCEL)
            Me.Close()
        End Sub
    End Class
End Namespace
