Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IJ01Form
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
        Me.PassGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtPswdConform = New System.Windows.Forms.TextBox()
        Me.TxtPswd = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ChkPswdSt = New System.Windows.Forms.CheckBox()
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.PassGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PassGroupBox1
        '
        Me.PassGroupBox1.Controls.Add(Me.TxtPswdConform)
        Me.PassGroupBox1.Controls.Add(Me.TxtPswd)
        Me.PassGroupBox1.Controls.Add(Me.Label2)
        Me.PassGroupBox1.Controls.Add(Me.Label1)
        Me.PassGroupBox1.Controls.Add(Me.TextBox1)
        Me.PassGroupBox1.Controls.Add(Me.ChkPswdSt)
        Me.PassGroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.PassGroupBox1.Name = "PassGroupBox1"
        Me.PassGroupBox1.Size = New System.Drawing.Size(299, 152)
        Me.PassGroupBox1.TabIndex = 0
        Me.PassGroupBox1.TabStop = False
        '
        'TxtPswdConform
        '
        Me.TxtPswdConform.Enabled = False
        Me.TxtPswdConform.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtPswdConform.Location = New System.Drawing.Point(160, 104)
        Me.TxtPswdConform.MaxLength = 4
        Me.TxtPswdConform.Name = "TxtPswdConform"
        Me.TxtPswdConform.ShortcutsEnabled = False
        Me.TxtPswdConform.Size = New System.Drawing.Size(120, 19)
        Me.TxtPswdConform.TabIndex = 30
        Me.TxtPswdConform.UseSystemPasswordChar = True
        '
        'TxtPswd
        '
        Me.TxtPswd.Enabled = False
        Me.TxtPswd.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtPswd.Location = New System.Drawing.Point(160, 66)
        Me.TxtPswd.MaxLength = 4
        Me.TxtPswd.Name = "TxtPswd"
        Me.TxtPswd.ShortcutsEnabled = False
        Me.TxtPswd.Size = New System.Drawing.Size(120, 19)
        Me.TxtPswd.TabIndex = 20
        Me.TxtPswd.UseSystemPasswordChar = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(30, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "パスワードの確認："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(30, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "パ　ス　ワ　ー　ド："
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(32, 24)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(209, 16)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "（数字4桁で入力してください。）"
        '
        'ChkPswdSt
        '
        Me.ChkPswdSt.AutoSize = True
        Me.ChkPswdSt.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChkPswdSt.Location = New System.Drawing.Point(17, 0)
        Me.ChkPswdSt.Name = "ChkPswdSt"
        Me.ChkPswdSt.Size = New System.Drawing.Size(143, 18)
        Me.ChkPswdSt.TabIndex = 10
        Me.ChkPswdSt.Text = "パスワードを設定する"
        Me.ChkPswdSt.UseVisualStyleBackColor = True
        '
        'BtnEnter
        '
        Me.BtnEnter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnEnter.AutoSize = True
        Me.BtnEnter.Caption = "確定"
        Me.BtnEnter.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEnter.Location = New System.Drawing.Point(198, 170)
        Me.BtnEnter.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.BtnEnter.MaximumSize = New System.Drawing.Size(55, 32)
        Me.BtnEnter.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.KEY_ENTER
        Me.BtnEnter.Size = New System.Drawing.Size(55, 32)
        Me.BtnEnter.TabIndex = 40
        Me.BtnEnter.TabStop = False
        '
        'BtnEsc
        '
        Me.BtnEsc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnEsc.AutoSize = True
        Me.BtnEsc.Caption = "メニューへ"
        Me.BtnEsc.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEsc.Location = New System.Drawing.Point(256, 170)
        Me.BtnEsc.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.BtnEsc.MaximumSize = New System.Drawing.Size(55, 32)
        Me.BtnEsc.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEsc.Name = "BtnEsc"
        Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.KEY_ESC
        Me.BtnEsc.Size = New System.Drawing.Size(55, 32)
        Me.BtnEsc.TabIndex = 50
        Me.BtnEsc.TabStop = False
        '
        'IJ01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 206)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.BtnEnter)
        Me.Controls.Add(Me.PassGroupBox1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "IJ01Form"
        Me.ShowIcon = False
        Me.Text = "パスワード設定"
        Me.PassGroupBox1.ResumeLayout(False)
        Me.PassGroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PassGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtPswdConform As System.Windows.Forms.TextBox
    Friend WithEvents TxtPswd As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ChkPswdSt As System.Windows.Forms.CheckBox
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
End Class
End Namespace
