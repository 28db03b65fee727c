Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IS01Form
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
        Me.LblSoftName = New System.Windows.Forms.Label
        Me.LblVersion = New System.Windows.Forms.Label
        Me.LblKkHbSs = New System.Windows.Forms.Label
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton
        Me.LblCopyRight = New System.Windows.Forms.Label
        Me.LblSoftTyknName = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblSoftName
        '
        Me.LblSoftName.AutoSize = True
        Me.LblSoftName.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblSoftName.Location = New System.Drawing.Point(85, 24)
        Me.LblSoftName.Name = "LblSoftName"
        Me.LblSoftName.Size = New System.Drawing.Size(567, 15)
        Me.LblSoftName.TabIndex = 0
        Me.LblSoftName.Text = "青色申告会の会計ソフト　ブルーリターンＡ　2014(事務局版(ネットワーク))"
        '
        'LblVersion
        '
        Me.LblVersion.AutoSize = True
        Me.LblVersion.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblVersion.Location = New System.Drawing.Point(85, 102)
        Me.LblVersion.Name = "LblVersion"
        Me.LblVersion.Size = New System.Drawing.Size(247, 15)
        Me.LblVersion.TabIndex = 2
        Me.LblVersion.Text = "Version : 1.0.0.0（1.00.0000）"
        '
        'LblKkHbSs
        '
        Me.LblKkHbSs.AutoSize = True
        Me.LblKkHbSs.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblKkHbSs.Location = New System.Drawing.Point(85, 117)
        Me.LblKkHbSs.Name = "LblKkHbSs"
        Me.LblKkHbSs.Size = New System.Drawing.Size(519, 15)
        Me.LblKkHbSs.TabIndex = 3
        Me.LblKkHbSs.Text = "企画：サンプル協議会　　　販売・製作：株式会社サンプルシステム"
        '
        'BtnEsc
        '
        Me.BtnEsc.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnEsc.Caption = "閉じる"
        Me.BtnEsc.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEsc.Location = New System.Drawing.Point(570, 181)
        Me.BtnEsc.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.BtnEsc.MinimumSize = New System.Drawing.Size(55, 29)
        Me.BtnEsc.Name = "BtnEsc"
        Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.ESC
        Me.BtnEsc.Size = New System.Drawing.Size(55, 32)
        Me.BtnEsc.TabIndex = 72
        Me.BtnEsc.TabStop = False
        '
        'LblCopyRight
        '
        Me.LblCopyRight.AutoSize = True
        Me.LblCopyRight.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblCopyRight.Location = New System.Drawing.Point(85, 161)
        Me.LblCopyRight.Name = "LblCopyRight"
        Me.LblCopyRight.Size = New System.Drawing.Size(487, 15)
        Me.LblCopyRight.TabIndex = 73
        Me.LblCopyRight.Text = "Copyright 株式会社サンプルシステム 2000-2014 All rights reserved"
        '
        'LblSoftTyknName
        '
        Me.LblSoftTyknName.AutoSize = True
        Me.LblSoftTyknName.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblSoftTyknName.ForeColor = System.Drawing.Color.Red
        Me.LblSoftTyknName.Location = New System.Drawing.Point(535, 24)
        Me.LblSoftTyknName.Name = "LblSoftTyknName"
        Me.LblSoftTyknName.Size = New System.Drawing.Size(87, 15)
        Me.LblSoftTyknName.TabIndex = 74
        Me.LblSoftTyknName.Text = "（体験版）"
        Me.LblSoftTyknName.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.bra_logo
        Me.PictureBox1.Location = New System.Drawing.Point(21, 63)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(36, 35)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'IS01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 216)
        Me.Controls.Add(Me.LblSoftTyknName)
        Me.Controls.Add(Me.LblCopyRight)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.LblKkHbSs)
        Me.Controls.Add(Me.LblVersion)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LblSoftName)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "IS01Form"
        Me.ShowIcon = False
        Me.Text = "バージョン情報"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblSoftName As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LblVersion As System.Windows.Forms.Label
    Friend WithEvents LblKkHbSs As System.Windows.Forms.Label
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents LblCopyRight As System.Windows.Forms.Label
    Friend WithEvents LblSoftTyknName As System.Windows.Forms.Label
End Class
End Namespace
