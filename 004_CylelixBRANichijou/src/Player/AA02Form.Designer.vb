Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AA02Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LblFileName = New System.Windows.Forms.TextBox()
        Me.TxtHozonSaki = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnConfirm = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnClose = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF12 = New Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(487, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "入力された事業情報に基づきデータファイルを新規に作成します。"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LblFileName)
        Me.GroupBox1.Controls.Add(Me.TxtHozonSaki)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 54)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(668, 93)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "保存場所"
        '
        'LblFileName
        '
        Me.LblFileName.BackColor = System.Drawing.SystemColors.Control
        Me.LblFileName.Location = New System.Drawing.Point(109, 49)
        Me.LblFileName.Name = "LblFileName"
        Me.LblFileName.ReadOnly = True
        Me.LblFileName.ShortcutsEnabled = False
        Me.LblFileName.Size = New System.Drawing.Size(501, 22)
        Me.LblFileName.TabIndex = 5
        Me.LblFileName.TabStop = False
        Me.LblFileName.Text = "2011_青色太郎_農業_20110316_133200.sdf"
        '
        'TxtHozonSaki
        '
        Me.TxtHozonSaki.BackColor = System.Drawing.SystemColors.Control
        Me.TxtHozonSaki.Location = New System.Drawing.Point(109, 24)
        Me.TxtHozonSaki.Name = "TxtHozonSaki"
        Me.TxtHozonSaki.ReadOnly = True
        Me.TxtHozonSaki.ShortcutsEnabled = False
        Me.TxtHozonSaki.Size = New System.Drawing.Size(501, 22)
        Me.TxtHozonSaki.TabIndex = 10
        Me.TxtHozonSaki.Tag = "10"
        Me.TxtHozonSaki.Text = "C:\Program Files\BLUERETURNA\BR21\Data"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(13, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 15)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "ファイル名："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 15)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "保存先："
        '
        'BtnConfirm
        '
        Me.BtnConfirm.Caption = "確定"
        Me.BtnConfirm.Location = New System.Drawing.Point(567, 161)
        Me.BtnConfirm.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnConfirm.Name = "BtnConfirm"
        Me.BtnConfirm.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F5
        Me.BtnConfirm.Size = New System.Drawing.Size(55, 32)
        Me.BtnConfirm.TabIndex = 21
        Me.BtnConfirm.TabStop = False
        '
        'BtnClose
        '
        Me.BtnClose.Caption = "キャンセル"
        Me.BtnClose.Location = New System.Drawing.Point(626, 161)
        Me.BtnClose.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F4
        Me.BtnClose.Size = New System.Drawing.Size(55, 32)
        Me.BtnClose.TabIndex = 20
        Me.BtnClose.TabStop = False
        '
        'BtnF12
        '
        Me.BtnF12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnF12.Caption = "フォルダ設定"
        Me.BtnF12.Location = New System.Drawing.Point(487, 161)
        Me.BtnF12.Margin = New System.Windows.Forms.Padding(1, 3, 1, 3)
        Me.BtnF12.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnF12.Name = "BtnF12"
        Me.BtnF12.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F12
        Me.BtnF12.Size = New System.Drawing.Size(76, 32)
        Me.BtnF12.TabIndex = 22
        '
        'AA02Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(692, 202)
        Me.Controls.Add(Me.BtnF12)
        Me.Controls.Add(Me.BtnConfirm)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "AA02Form"
        Me.ShowIcon = False
        Me.Text = "データの格納先設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblFileName As System.Windows.Forms.TextBox
    Friend WithEvents TxtHozonSaki As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents BtnConfirm As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Public WithEvents BtnClose As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF12 As Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton
End Class
End Namespace
