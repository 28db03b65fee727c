Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IJ02Form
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LblFilePath = New System.Windows.Forms.TextBox
        Me.LblFileName = New System.Windows.Forms.TextBox
        Me.LblKaikNend = New System.Windows.Forms.Label
        Me.LblJgynusiMei = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.TxtPswd = New System.Windows.Forms.TextBox
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LblFilePath)
        Me.GroupBox1.Controls.Add(Me.LblFileName)
        Me.GroupBox1.Controls.Add(Me.LblKaikNend)
        Me.GroupBox1.Controls.Add(Me.LblJgynusiMei)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(388, 75)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'LblFilePath
        '
        Me.LblFilePath.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LblFilePath.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFilePath.Location = New System.Drawing.Point(186, 127)
        Me.LblFilePath.Multiline = True
        Me.LblFilePath.Name = "LblFilePath"
        Me.LblFilePath.ReadOnly = True
        Me.LblFilePath.ShortcutsEnabled = False
        Me.LblFilePath.Size = New System.Drawing.Size(351, 44)
        Me.LblFilePath.TabIndex = 11
        Me.LblFilePath.TabStop = False
        Me.LblFilePath.Visible = False
        '
        'LblFileName
        '
        Me.LblFileName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LblFileName.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFileName.Location = New System.Drawing.Point(186, 75)
        Me.LblFileName.Multiline = True
        Me.LblFileName.Name = "LblFileName"
        Me.LblFileName.ReadOnly = True
        Me.LblFileName.ShortcutsEnabled = False
        Me.LblFileName.Size = New System.Drawing.Size(351, 44)
        Me.LblFileName.TabIndex = 10
        Me.LblFileName.TabStop = False
        Me.LblFileName.Visible = False
        '
        'LblKaikNend
        '
        Me.LblKaikNend.AutoSize = True
        Me.LblKaikNend.Location = New System.Drawing.Point(184, 47)
        Me.LblKaikNend.Name = "LblKaikNend"
        Me.LblKaikNend.Size = New System.Drawing.Size(0, 15)
        Me.LblKaikNend.TabIndex = 9
        '
        'LblJgynusiMei
        '
        Me.LblJgynusiMei.AutoSize = True
        Me.LblJgynusiMei.Location = New System.Drawing.Point(184, 18)
        Me.LblJgynusiMei.Name = "LblJgynusiMei"
        Me.LblJgynusiMei.Size = New System.Drawing.Size(0, 15)
        Me.LblJgynusiMei.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(155, 127)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 15)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "："
        Me.Label8.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(155, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 15)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "："
        Me.Label7.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(155, 47)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 15)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(155, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 15)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 127)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(143, 15)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "フ ァ イ ル パ ス"
        Me.Label4.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(143, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "フ　ァ　イ　ル 名"
        Me.Label3.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(135, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "会　　 計 　　年"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(143, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "事 　業 　主 　名"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(10, 113)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(247, 15)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "パスワードを入力してください。"
        '
        'TxtPswd
        '
        Me.TxtPswd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtPswd.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtPswd.Location = New System.Drawing.Point(275, 109)
        Me.TxtPswd.MaxLength = 4
        Me.TxtPswd.Name = "TxtPswd"
        Me.TxtPswd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPswd.ShortcutsEnabled = False
        Me.TxtPswd.Size = New System.Drawing.Size(110, 22)
        Me.TxtPswd.TabIndex = 1
        Me.TxtPswd.UseSystemPasswordChar = True
        '
        'BtnEsc
        '
        Me.BtnEsc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnEsc.AutoSize = True
        Me.BtnEsc.Caption = "閉じる"
        Me.BtnEsc.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEsc.Location = New System.Drawing.Point(345, 146)
        Me.BtnEsc.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.BtnEsc.MaximumSize = New System.Drawing.Size(55, 32)
        Me.BtnEsc.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEsc.Name = "BtnEsc"
        Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Esc
        Me.BtnEsc.Size = New System.Drawing.Size(55, 32)
        Me.BtnEsc.TabIndex = 3
        Me.BtnEsc.TabStop = False
        '
        'BtnEnter
        '
        Me.BtnEnter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnEnter.AutoSize = True
        Me.BtnEnter.Caption = "確定"
        Me.BtnEnter.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEnter.Location = New System.Drawing.Point(288, 146)
        Me.BtnEnter.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.BtnEnter.MaximumSize = New System.Drawing.Size(55, 32)
        Me.BtnEnter.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Enter
        Me.BtnEnter.Size = New System.Drawing.Size(55, 32)
        Me.BtnEnter.TabIndex = 2
        Me.BtnEnter.TabStop = False
        '
        'IJ02Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(411, 190)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.BtnEnter)
        Me.Controls.Add(Me.TxtPswd)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.GroupBox1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "IJ02Form"
        Me.ShowIcon = False
        Me.Text = "パスワード入力"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblFilePath As System.Windows.Forms.TextBox
    Friend WithEvents LblFileName As System.Windows.Forms.TextBox
    Friend WithEvents LblKaikNend As System.Windows.Forms.Label
    Friend WithEvents LblJgynusiMei As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtPswd As System.Windows.Forms.TextBox
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
End Class
End Namespace
