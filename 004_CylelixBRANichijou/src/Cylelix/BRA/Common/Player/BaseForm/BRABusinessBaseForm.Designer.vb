Namespace Global.Cylelix.BRA.Common.Player.BaseForm
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Class BRABusinessBaseForm
        Inherits BRABaseForm

        'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        'Windows フォーム デザイナで必要です。
        Private components As System.ComponentModel.IContainer

        'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
        'Windows フォーム デザイナを使用して変更できます。
        'コード エディタを使って変更しないでください。
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.PibTitleL = New System.Windows.Forms.PictureBox()
            Me.LblTitle = New System.Windows.Forms.Label()
            Me.PibTitleR = New System.Windows.Forms.PictureBox()
            Me.PibCircle = New System.Windows.Forms.PictureBox()
            Me.PibHito = New System.Windows.Forms.PictureBox()
            Me.LblKhJhU = New System.Windows.Forms.Label()
            Me.LblKhJhD = New System.Windows.Forms.Label()
            Me.BtnF1 = New Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton()
            Me.BtnF2 = New Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton()
            Me.BtnF3 = New Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton()
            Me.BtnF4 = New Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton()
            Me.BtnF5 = New Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton()
            Me.BtnF6 = New Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton()
            Me.BtnF7 = New Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton()
            Me.BtnF8 = New Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton()
            Me.BtnF9 = New Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton()
            Me.BtnF10 = New Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton()
            Me.BtnF11 = New Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton()
            Me.BtnF12 = New Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton()
            Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton()
            Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton()
            CType(Me.PibTitleL, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.PibTitleR, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.PibCircle, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.PibHito, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'PibTitleL
            '
            Me.PibTitleL.Location = New System.Drawing.Point(8, 8)
            Me.PibTitleL.Name = "PibTitleL"
            Me.PibTitleL.Size = New System.Drawing.Size(8, 32)
            Me.PibTitleL.TabIndex = 1000
            Me.PibTitleL.TabStop = False
            '
            'LblTitle
            '
            Me.LblTitle.AutoSize = True
            Me.LblTitle.BackColor = System.Drawing.Color.Transparent
            Me.LblTitle.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.LblTitle.Location = New System.Drawing.Point(20, 14)
            Me.LblTitle.Name = "LblTitle"
            Me.LblTitle.TabIndex = 1001
            Me.LblTitle.Text = ""
            '
            'PibTitleR
            '
            Me.PibTitleR.Location = New System.Drawing.Point(330, 8)
            Me.PibTitleR.Name = "PibTitleR"
            Me.PibTitleR.Size = New System.Drawing.Size(8, 32)
            Me.PibTitleR.TabIndex = 1002
            Me.PibTitleR.TabStop = False
            '
            'PibCircle
            '
            Me.PibCircle.Location = New System.Drawing.Point(342, 16)
            Me.PibCircle.Name = "PibCircle"
            Me.PibCircle.Size = New System.Drawing.Size(10, 10)
            Me.PibCircle.TabIndex = 1003
            Me.PibCircle.TabStop = False
            '
            'PibHito
            '
            Me.PibHito.Location = New System.Drawing.Point(356, 13)
            Me.PibHito.Name = "PibHito"
            Me.PibHito.Size = New System.Drawing.Size(12, 24)
            Me.PibHito.TabIndex = 1004
            Me.PibHito.TabStop = False
            '
            'LblKhJhU
            '
            Me.LblKhJhU.AutoSize = True
            Me.LblKhJhU.BackColor = System.Drawing.Color.Transparent
            Me.LblKhJhU.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.LblKhJhU.Location = New System.Drawing.Point(369, 11)
            Me.LblKhJhU.Name = "LblKhJhU"
            Me.LblKhJhU.TabIndex = 1005
            Me.LblKhJhU.Text = ""
            '
            'LblKhJhD
            '
            Me.LblKhJhD.AutoSize = True
            Me.LblKhJhD.BackColor = System.Drawing.Color.Transparent
            Me.LblKhJhD.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.LblKhJhD.Location = New System.Drawing.Point(369, 23)
            Me.LblKhJhD.Name = "LblKhJhD"
            Me.LblKhJhD.TabIndex = 1006
            Me.LblKhJhD.Text = ""
            '
            'BtnF1
            '
            Me.BtnF1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.BtnF1.Location = New System.Drawing.Point(4, 482)
            Me.BtnF1.Margin = New System.Windows.Forms.Padding(0)
            Me.BtnF1.MinimumSize = New System.Drawing.Size(55, 32)
            Me.BtnF1.Name = "BtnF1"
            Me.BtnF1.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F1
            Me.BtnF1.Size = New System.Drawing.Size(55, 32)
            Me.BtnF1.TabIndex = 1010
            Me.BtnF1.TabStop = False
            '
            'BtnF2
            '
            Me.BtnF2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.BtnF2.Location = New System.Drawing.Point(60, 482)
            Me.BtnF2.Margin = New System.Windows.Forms.Padding(0)
            Me.BtnF2.MinimumSize = New System.Drawing.Size(55, 32)
            Me.BtnF2.Name = "BtnF2"
            Me.BtnF2.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F2
            Me.BtnF2.Size = New System.Drawing.Size(55, 32)
            Me.BtnF2.TabIndex = 1011
            Me.BtnF2.TabStop = False
            '
            'BtnF3
            '
            Me.BtnF3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.BtnF3.Location = New System.Drawing.Point(116, 482)
            Me.BtnF3.Margin = New System.Windows.Forms.Padding(0)
            Me.BtnF3.MinimumSize = New System.Drawing.Size(55, 32)
            Me.BtnF3.Name = "BtnF3"
            Me.BtnF3.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F3
            Me.BtnF3.Size = New System.Drawing.Size(55, 32)
            Me.BtnF3.TabIndex = 1012
            Me.BtnF3.TabStop = False
            '
            'BtnF4
            '
            Me.BtnF4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.BtnF4.Location = New System.Drawing.Point(172, 482)
            Me.BtnF4.Margin = New System.Windows.Forms.Padding(0)
            Me.BtnF4.MinimumSize = New System.Drawing.Size(55, 32)
            Me.BtnF4.Name = "BtnF4"
            Me.BtnF4.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F4
            Me.BtnF4.Size = New System.Drawing.Size(55, 32)
            Me.BtnF4.TabIndex = 1013
            Me.BtnF4.TabStop = False
            '
            'BtnF5
            '
            Me.BtnF5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.BtnF5.Location = New System.Drawing.Point(228, 482)
            Me.BtnF5.Margin = New System.Windows.Forms.Padding(0)
            Me.BtnF5.MinimumSize = New System.Drawing.Size(55, 32)
            Me.BtnF5.Name = "BtnF5"
            Me.BtnF5.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F5
            Me.BtnF5.Size = New System.Drawing.Size(55, 32)
            Me.BtnF5.TabIndex = 1014
            Me.BtnF5.TabStop = False
            '
            'BtnF6
            '
            Me.BtnF6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.BtnF6.Location = New System.Drawing.Point(284, 482)
            Me.BtnF6.Margin = New System.Windows.Forms.Padding(0)
            Me.BtnF6.MinimumSize = New System.Drawing.Size(55, 32)
            Me.BtnF6.Name = "BtnF6"
            Me.BtnF6.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F6
            Me.BtnF6.Size = New System.Drawing.Size(55, 32)
            Me.BtnF6.TabIndex = 1015
            Me.BtnF6.TabStop = False
            '
            'BtnF7
            '
            Me.BtnF7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.BtnF7.Location = New System.Drawing.Point(340, 482)
            Me.BtnF7.Margin = New System.Windows.Forms.Padding(0)
            Me.BtnF7.MinimumSize = New System.Drawing.Size(55, 32)
            Me.BtnF7.Name = "BtnF7"
            Me.BtnF7.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F7
            Me.BtnF7.Size = New System.Drawing.Size(55, 32)
            Me.BtnF7.TabIndex = 1016
            Me.BtnF7.TabStop = False
            '
            'BtnF8
            '
            Me.BtnF8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.BtnF8.Location = New System.Drawing.Point(396, 482)
            Me.BtnF8.Margin = New System.Windows.Forms.Padding(0)
            Me.BtnF8.MinimumSize = New System.Drawing.Size(55, 32)
            Me.BtnF8.Name = "BtnF8"
            Me.BtnF8.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F8
            Me.BtnF8.Size = New System.Drawing.Size(55, 32)
            Me.BtnF8.TabIndex = 1017
            Me.BtnF8.TabStop = False
            '
            'BtnF9
            '
            Me.BtnF9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.BtnF9.Location = New System.Drawing.Point(452, 482)
            Me.BtnF9.Margin = New System.Windows.Forms.Padding(0)
            Me.BtnF9.MinimumSize = New System.Drawing.Size(55, 32)
            Me.BtnF9.Name = "BtnF9"
            Me.BtnF9.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F9
            Me.BtnF9.Size = New System.Drawing.Size(55, 32)
            Me.BtnF9.TabIndex = 1018
            Me.BtnF9.TabStop = False
            '
            'BtnF10
            '
            Me.BtnF10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.BtnF10.Location = New System.Drawing.Point(508, 482)
            Me.BtnF10.Margin = New System.Windows.Forms.Padding(0)
            Me.BtnF10.MinimumSize = New System.Drawing.Size(55, 32)
            Me.BtnF10.Name = "BtnF10"
            Me.BtnF10.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F10
            Me.BtnF10.Size = New System.Drawing.Size(55, 32)
            Me.BtnF10.TabIndex = 1019
            Me.BtnF10.TabStop = False
            '
            'BtnF11
            '
            Me.BtnF11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.BtnF11.Location = New System.Drawing.Point(564, 482)
            Me.BtnF11.Margin = New System.Windows.Forms.Padding(0)
            Me.BtnF11.MinimumSize = New System.Drawing.Size(55, 32)
            Me.BtnF11.Name = "BtnF11"
            Me.BtnF11.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F11
            Me.BtnF11.Size = New System.Drawing.Size(55, 32)
            Me.BtnF11.TabIndex = 1020
            Me.BtnF11.TabStop = False
            '
            'BtnF12
            '
            Me.BtnF12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.BtnF12.Location = New System.Drawing.Point(620, 482)
            Me.BtnF12.Margin = New System.Windows.Forms.Padding(0)
            Me.BtnF12.MinimumSize = New System.Drawing.Size(55, 32)
            Me.BtnF12.Name = "BtnF12"
            Me.BtnF12.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F12
            Me.BtnF12.Size = New System.Drawing.Size(55, 32)
            Me.BtnF12.TabIndex = 1021
            Me.BtnF12.TabStop = False
            '
            'BtnEnter
            '
            Me.BtnEnter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.BtnEnter.Location = New System.Drawing.Point(676, 482)
            Me.BtnEnter.Margin = New System.Windows.Forms.Padding(0)
            Me.BtnEnter.MinimumSize = New System.Drawing.Size(55, 32)
            Me.BtnEnter.Name = "BtnEnter"
            Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Enter
            Me.BtnEnter.Size = New System.Drawing.Size(55, 32)
            Me.BtnEnter.TabIndex = 1022
            Me.BtnEnter.TabStop = False
            '
            'BtnEsc
            '
            Me.BtnEsc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.BtnEsc.Location = New System.Drawing.Point(732, 482)
            Me.BtnEsc.Margin = New System.Windows.Forms.Padding(0)
            Me.BtnEsc.MinimumSize = New System.Drawing.Size(55, 32)
            Me.BtnEsc.Name = "BtnEsc"
            Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Escape
            Me.BtnEsc.Size = New System.Drawing.Size(55, 32)
            Me.BtnEsc.TabIndex = 1023
            Me.BtnEsc.TabStop = False
            '
            'BRABusinessBaseForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(792, 518)
            Me.Controls.Add(Me.BtnF1)
            Me.Controls.Add(Me.BtnF2)
            Me.Controls.Add(Me.BtnF3)
            Me.Controls.Add(Me.BtnF4)
            Me.Controls.Add(Me.BtnF5)
            Me.Controls.Add(Me.BtnF6)
            Me.Controls.Add(Me.BtnF7)
            Me.Controls.Add(Me.BtnF8)
            Me.Controls.Add(Me.BtnF9)
            Me.Controls.Add(Me.BtnF10)
            Me.Controls.Add(Me.BtnF11)
            Me.Controls.Add(Me.BtnF12)
            Me.Controls.Add(Me.BtnEnter)
            Me.Controls.Add(Me.BtnEsc)
            Me.Controls.Add(Me.LblKhJhD)
            Me.Controls.Add(Me.LblKhJhU)
            Me.Controls.Add(Me.PibHito)
            Me.Controls.Add(Me.PibCircle)
            Me.Controls.Add(Me.PibTitleR)
            Me.Controls.Add(Me.LblTitle)
            Me.Controls.Add(Me.PibTitleL)
            Me.Name = "BRABusinessBaseForm"
            Me.Text = "BRABusinessBaseForm"
            CType(Me.PibTitleL, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.PibTitleR, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.PibCircle, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.PibHito, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents PibTitleL As System.Windows.Forms.PictureBox
        Friend WithEvents PibTitleR As System.Windows.Forms.PictureBox
        Friend WithEvents PibCircle As System.Windows.Forms.PictureBox
        Friend WithEvents PibHito As System.Windows.Forms.PictureBox
        Friend WithEvents LblTitle As System.Windows.Forms.Label
        Friend WithEvents LblKhJhU As System.Windows.Forms.Label
        Friend WithEvents LblKhJhD As System.Windows.Forms.Label
        Friend WithEvents BtnF1 As Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton
        Friend WithEvents BtnF2 As Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton
        Friend WithEvents BtnF3 As Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton
        Friend WithEvents BtnF4 As Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton
        Friend WithEvents BtnF5 As Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton
        Friend WithEvents BtnF6 As Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton
        Friend WithEvents BtnF7 As Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton
        Friend WithEvents BtnF8 As Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton
        Friend WithEvents BtnF9 As Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton
        Friend WithEvents BtnF10 As Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton
        Friend WithEvents BtnF11 As Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton
        Friend WithEvents BtnF12 As Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton
        Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton
        Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton
    End Class
End Namespace
