Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EF01Form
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtIndexSetuzokuSk = New System.Windows.Forms.TextBox()
        Me.BtnClose = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnKakutei = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnSansyo = New System.Windows.Forms.Button()
        Me.LbcMasterDataFolder = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(183, 15)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "マスタデータフォルダ："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 121)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(183, 15)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "インデックス接続先　："
        '
        'TxtIndexSetuzokuSk
        '
        Me.TxtIndexSetuzokuSk.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtIndexSetuzokuSk.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtIndexSetuzokuSk.Location = New System.Drawing.Point(192, 119)
        Me.TxtIndexSetuzokuSk.MaxLength = 15
        Me.TxtIndexSetuzokuSk.Name = "TxtIndexSetuzokuSk"
        Me.TxtIndexSetuzokuSk.ShortcutsEnabled = False
        Me.TxtIndexSetuzokuSk.Size = New System.Drawing.Size(324, 22)
        Me.TxtIndexSetuzokuSk.TabIndex = 20
        Me.TxtIndexSetuzokuSk.Text = "192.168.1.1"
        '
        'BtnClose
        '
        Me.BtnClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnClose.Caption = "メニューへ"
        Me.BtnClose.Location = New System.Drawing.Point(513, 174)
        Me.BtnClose.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnClose.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F10Key
        Me.BtnClose.Size = New System.Drawing.Size(55, 32)
        Me.BtnClose.TabIndex = 10
        Me.BtnClose.TabStop = False
        '
        'BtnKakutei
        '
        Me.BtnKakutei.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnKakutei.Caption = "確定"
        Me.BtnKakutei.Location = New System.Drawing.Point(452, 174)
        Me.BtnKakutei.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnKakutei.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnKakutei.Name = "BtnKakutei"
        Me.BtnKakutei.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F11Key
        Me.BtnKakutei.Size = New System.Drawing.Size(55, 32)
        Me.BtnKakutei.TabIndex = 10
        Me.BtnKakutei.TabStop = False
        '
        'BtnSansyo
        '
        Me.BtnSansyo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnSansyo.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnSansyo.Location = New System.Drawing.Point(522, 17)
        Me.BtnSansyo.Name = "BtnSansyo"
        Me.BtnSansyo.Size = New System.Drawing.Size(46, 23)
        Me.BtnSansyo.TabIndex = 10
        Me.BtnSansyo.Text = "参照"
        Me.BtnSansyo.UseVisualStyleBackColor = True
        '
        'LbcMasterDataFolder
        '
        Me.LbcMasterDataFolder.BackColor = System.Drawing.SystemColors.Window
        Me.LbcMasterDataFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbcMasterDataFolder.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LbcMasterDataFolder.Location = New System.Drawing.Point(192, 19)
        Me.LbcMasterDataFolder.Name = "LbcMasterDataFolder"
        Me.LbcMasterDataFolder.Size = New System.Drawing.Size(324, 79)
        Me.LbcMasterDataFolder.TabIndex = 60
        Me.LbcMasterDataFolder.Text = "Z:\NewBRA\MasterFolder"
        Me.LbcMasterDataFolder.UseCompatibleTextRendering = True
        '
        'EF01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(592, 223)
        Me.Controls.Add(Me.LbcMasterDataFolder)
        Me.Controls.Add(Me.BtnSansyo)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnKakutei)
        Me.Controls.Add(Me.TxtIndexSetuzokuSk)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "EF01Form"
        Me.ShowIcon = False
        Me.Text = "ネットワーク共有設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtIndexSetuzokuSk As System.Windows.Forms.TextBox
    Friend WithEvents BtnClose As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnKakutei As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnSansyo As System.Windows.Forms.Button
    Friend WithEvents LbcMasterDataFolder As System.Windows.Forms.Label
End Class
End Namespace
