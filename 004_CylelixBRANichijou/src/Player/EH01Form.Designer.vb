Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EH01Form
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
        Me.BtnKakutei = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnClose = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ChkJdokeisanShouhi = New System.Windows.Forms.CheckBox()
        Me.ChkJyufukuCheckNas = New System.Windows.Forms.CheckBox()
        Me.ChkJdokeisanShotoku = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtSiteiDataPath = New System.Windows.Forms.TextBox()
        Me.TxtKaikNend = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtKainNo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtSyJgyo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtNogykngFlg = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtFdsnKngFlg = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtShhizFlg = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnKakutei
        '
        Me.BtnKakutei.Caption = "確定"
        Me.BtnKakutei.Location = New System.Drawing.Point(344, 308)
        Me.BtnKakutei.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnKakutei.Name = "BtnKakutei"
        Me.BtnKakutei.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F1
        Me.BtnKakutei.Size = New System.Drawing.Size(55, 32)
        Me.BtnKakutei.TabIndex = 10
        Me.BtnKakutei.TabStop = False
        '
        'BtnClose
        '
        Me.BtnClose.Caption = "メニューへ"
        Me.BtnClose.Location = New System.Drawing.Point(405, 308)
        Me.BtnClose.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F2
        Me.BtnClose.Size = New System.Drawing.Size(55, 32)
        Me.BtnClose.TabIndex = 10
        Me.BtnClose.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ChkJdokeisanShouhi)
        Me.GroupBox1.Controls.Add(Me.ChkJyufukuCheckNas)
        Me.GroupBox1.Controls.Add(Me.ChkJdokeisanShotoku)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(443, 125)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        '
        'ChkJdokeisanShouhi
        '
        Me.ChkJdokeisanShouhi.AutoSize = True
        Me.ChkJdokeisanShouhi.Location = New System.Drawing.Point(15, 57)
        Me.ChkJdokeisanShouhi.Name = "ChkJdokeisanShouhi"
        Me.ChkJdokeisanShouhi.Size = New System.Drawing.Size(307, 16)
        Me.ChkJdokeisanShouhi.TabIndex = 15
        Me.ChkJdokeisanShouhi.Text = "（消費税）全項目を上書き可能にし、自動計算を行わない。"
        Me.ChkJdokeisanShouhi.UseVisualStyleBackColor = True
        '
        'ChkJyufukuCheckNas
        '
        Me.ChkJyufukuCheckNas.AutoSize = True
        Me.ChkJyufukuCheckNas.Location = New System.Drawing.Point(15, 91)
        Me.ChkJyufukuCheckNas.Name = "ChkJyufukuCheckNas"
        Me.ChkJyufukuCheckNas.Size = New System.Drawing.Size(292, 16)
        Me.ChkJyufukuCheckNas.TabIndex = 20
        Me.ChkJyufukuCheckNas.Text = "配偶者・専従者・扶養者氏名の重複チェックを行わない。"
        Me.ChkJyufukuCheckNas.UseVisualStyleBackColor = True
        '
        'ChkJdokeisanShotoku
        '
        Me.ChkJdokeisanShotoku.AutoSize = True
        Me.ChkJdokeisanShotoku.Location = New System.Drawing.Point(15, 24)
        Me.ChkJdokeisanShotoku.Name = "ChkJdokeisanShotoku"
        Me.ChkJdokeisanShotoku.Size = New System.Drawing.Size(307, 16)
        Me.ChkJdokeisanShotoku.TabIndex = 10
        Me.ChkJdokeisanShotoku.Text = "（所得税）全項目を上書き可能にし、自動計算を行わない。"
        Me.ChkJdokeisanShotoku.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 174)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "指定データパス"
        '
        'TxtSiteiDataPath
        '
        Me.TxtSiteiDataPath.BackColor = System.Drawing.SystemColors.Control
        Me.TxtSiteiDataPath.Enabled = False
        Me.TxtSiteiDataPath.Location = New System.Drawing.Point(98, 171)
        Me.TxtSiteiDataPath.MaxLength = 255
        Me.TxtSiteiDataPath.Multiline = True
        Me.TxtSiteiDataPath.Name = "TxtSiteiDataPath"
        Me.TxtSiteiDataPath.Size = New System.Drawing.Size(358, 41)
        Me.TxtSiteiDataPath.TabIndex = 30
        Me.TxtSiteiDataPath.TabStop = False
        '
        'TxtKaikNend
        '
        Me.TxtKaikNend.BackColor = System.Drawing.SystemColors.Control
        Me.TxtKaikNend.Enabled = False
        Me.TxtKaikNend.Location = New System.Drawing.Point(98, 224)
        Me.TxtKaikNend.MaxLength = 4
        Me.TxtKaikNend.Name = "TxtKaikNend"
        Me.TxtKaikNend.Size = New System.Drawing.Size(85, 19)
        Me.TxtKaikNend.TabIndex = 32
        Me.TxtKaikNend.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(39, 227)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "会計年度"
        '
        'TxtKainNo
        '
        Me.TxtKainNo.BackColor = System.Drawing.SystemColors.Control
        Me.TxtKainNo.Enabled = False
        Me.TxtKainNo.Location = New System.Drawing.Point(295, 224)
        Me.TxtKainNo.MaxLength = 8
        Me.TxtKainNo.Name = "TxtKainNo"
        Me.TxtKainNo.Size = New System.Drawing.Size(85, 19)
        Me.TxtKainNo.TabIndex = 34
        Me.TxtKainNo.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(236, 227)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "会員番号"
        '
        'TxtSyJgyo
        '
        Me.TxtSyJgyo.BackColor = System.Drawing.SystemColors.Control
        Me.TxtSyJgyo.Enabled = False
        Me.TxtSyJgyo.Location = New System.Drawing.Point(98, 249)
        Me.TxtSyJgyo.MaxLength = 6
        Me.TxtSyJgyo.Name = "TxtSyJgyo"
        Me.TxtSyJgyo.Size = New System.Drawing.Size(85, 19)
        Me.TxtSyJgyo.TabIndex = 36
        Me.TxtSyJgyo.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(51, 252)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "主事業"
        '
        'TxtNogykngFlg
        '
        Me.TxtNogykngFlg.BackColor = System.Drawing.SystemColors.Control
        Me.TxtNogykngFlg.Enabled = False
        Me.TxtNogykngFlg.Location = New System.Drawing.Point(98, 274)
        Me.TxtNogykngFlg.MaxLength = 2
        Me.TxtNogykngFlg.Name = "TxtNogykngFlg"
        Me.TxtNogykngFlg.Size = New System.Drawing.Size(85, 19)
        Me.TxtNogykngFlg.TabIndex = 38
        Me.TxtNogykngFlg.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(39, 277)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "農業兼業"
        '
        'TxtFdsnKngFlg
        '
        Me.TxtFdsnKngFlg.BackColor = System.Drawing.SystemColors.Control
        Me.TxtFdsnKngFlg.Enabled = False
        Me.TxtFdsnKngFlg.Location = New System.Drawing.Point(295, 274)
        Me.TxtFdsnKngFlg.MaxLength = 2
        Me.TxtFdsnKngFlg.Name = "TxtFdsnKngFlg"
        Me.TxtFdsnKngFlg.Size = New System.Drawing.Size(85, 19)
        Me.TxtFdsnKngFlg.TabIndex = 40
        Me.TxtFdsnKngFlg.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(224, 277)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "不動産兼業"
        '
        'TxtShhizFlg
        '
        Me.TxtShhizFlg.BackColor = System.Drawing.SystemColors.Control
        Me.TxtShhizFlg.Enabled = False
        Me.TxtShhizFlg.Location = New System.Drawing.Point(295, 249)
        Me.TxtShhizFlg.MaxLength = 3
        Me.TxtShhizFlg.Name = "TxtShhizFlg"
        Me.TxtShhizFlg.Size = New System.Drawing.Size(85, 19)
        Me.TxtShhizFlg.TabIndex = 42
        Me.TxtShhizFlg.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(224, 252)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 41
        Me.Label9.Text = "消費税対応"
        '
        'EH01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(472, 352)
        Me.Controls.Add(Me.TxtShhizFlg)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtFdsnKngFlg)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtNogykngFlg)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtSyJgyo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtKainNo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtKaikNend)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtSiteiDataPath)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnKakutei)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "EH01Form"
        Me.ShowIcon = False
        Me.Text = "申告書動作設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnKakutei As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnClose As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkJyufukuCheckNas As System.Windows.Forms.CheckBox
    Friend WithEvents ChkJdokeisanShotoku As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtSiteiDataPath As System.Windows.Forms.TextBox
    Friend WithEvents TxtKaikNend As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtKainNo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtSyJgyo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtNogykngFlg As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtFdsnKngFlg As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtShhizFlg As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ChkJdokeisanShouhi As System.Windows.Forms.CheckBox
End Class
End Namespace
