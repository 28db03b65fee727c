Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CB01Form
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CmbSentakuTerm = New System.Windows.Forms.ComboBox()
        Me.ChkHjkmkStrk = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnKakutei = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnClose = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CmbSentakuTerm)
        Me.GroupBox1.Controls.Add(Me.ChkHjkmkStrk)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(329, 100)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'CmbSentakuTerm
        '
        Me.CmbSentakuTerm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSentakuTerm.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbSentakuTerm.FormattingEnabled = True
        Me.CmbSentakuTerm.Location = New System.Drawing.Point(99, 15)
        Me.CmbSentakuTerm.Name = "CmbSentakuTerm"
        Me.CmbSentakuTerm.Size = New System.Drawing.Size(121, 23)
        Me.CmbSentakuTerm.TabIndex = 1
        '
        'ChkHjkmkStrk
        '
        Me.ChkHjkmkStrk.AutoSize = True
        Me.ChkHjkmkStrk.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChkHjkmkStrk.Location = New System.Drawing.Point(12, 68)
        Me.ChkHjkmkStrk.Name = "ChkHjkmkStrk"
        Me.ChkHjkmkStrk.Size = New System.Drawing.Size(116, 19)
        Me.ChkHjkmkStrk.TabIndex = 2
        Me.ChkHjkmkStrk.Text = "補助科目出力"
        Me.ChkHjkmkStrk.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "選択期間："
        '
        'BtnKakutei
        '
        Me.BtnKakutei.Caption = "確定"
        Me.BtnKakutei.Location = New System.Drawing.Point(222, 121)
        Me.BtnKakutei.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnKakutei.Name = "BtnKakutei"
        Me.BtnKakutei.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.ENTER
        Me.BtnKakutei.Size = New System.Drawing.Size(55, 32)
        Me.BtnKakutei.TabIndex = 70
        Me.BtnKakutei.TabStop = False
        '
        'BtnClose
        '
        Me.BtnClose.Caption = "閉じる"
        Me.BtnClose.Location = New System.Drawing.Point(288, 121)
        Me.BtnClose.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F12
        Me.BtnClose.Size = New System.Drawing.Size(55, 32)
        Me.BtnClose.TabIndex = 71
        Me.BtnClose.TabStop = False
        '
        'CB01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(352, 166)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnKakutei)
        Me.Controls.Add(Me.GroupBox1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "CB01Form"
        Me.ShowIcon = False
        Me.Text = "月別総括集計表"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbSentakuTerm As System.Windows.Forms.ComboBox
    Friend WithEvents ChkHjkmkStrk As System.Windows.Forms.CheckBox
    Friend WithEvents BtnKakutei As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnClose As Cylelix.BRA.Common.Player.UserContorl.BRAButton
End Class
End Namespace
