Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CA01Form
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtSykeTermY = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtSykeTermM = New System.Windows.Forms.TextBox
        Me.TxtSykeTermD = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.LblGz = New System.Windows.Forms.Label
        Me.ChkHjkmkStrk = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LblSegz = New System.Windows.Forms.Label
        Me.BtnKakutei = New Cylelix.BRA.Common.Player.UserContorl.BRAButton
        Me.BtnClose = New Cylelix.BRA.Common.Player.UserContorl.BRAButton
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "集計期間："
        '
        'TxtSykeTermY
        '
        Me.TxtSykeTermY.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtSykeTermY.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtSykeTermY.Location = New System.Drawing.Point(105, 23)
        Me.TxtSykeTermY.MaxLength = 4
        Me.TxtSykeTermY.Name = "TxtSykeTermY"
        Me.TxtSykeTermY.ShortcutsEnabled = False
        Me.TxtSykeTermY.Size = New System.Drawing.Size(38, 22)
        Me.TxtSykeTermY.TabIndex = 1
        Me.TxtSykeTermY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(149, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "年"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(207, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "月"
        '
        'TxtSykeTermM
        '
        Me.TxtSykeTermM.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtSykeTermM.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtSykeTermM.Location = New System.Drawing.Point(177, 23)
        Me.TxtSykeTermM.MaxLength = 2
        Me.TxtSykeTermM.Name = "TxtSykeTermM"
        Me.TxtSykeTermM.ShortcutsEnabled = False
        Me.TxtSykeTermM.Size = New System.Drawing.Size(24, 22)
        Me.TxtSykeTermM.TabIndex = 3
        Me.TxtSykeTermM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtSykeTermD
        '
        Me.TxtSykeTermD.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtSykeTermD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtSykeTermD.Location = New System.Drawing.Point(235, 23)
        Me.TxtSykeTermD.MaxLength = 2
        Me.TxtSykeTermD.Name = "TxtSykeTermD"
        Me.TxtSykeTermD.ShortcutsEnabled = False
        Me.TxtSykeTermD.Size = New System.Drawing.Size(24, 22)
        Me.TxtSykeTermD.TabIndex = 5
        Me.TxtSykeTermD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(265, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 15)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "日"
        '
        'LblGz
        '
        Me.LblGz.AutoSize = True
        Me.LblGz.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblGz.Location = New System.Drawing.Point(293, 30)
        Me.LblGz.Name = "LblGz"
        Me.LblGz.Size = New System.Drawing.Size(37, 15)
        Me.LblGz.TabIndex = 7
        Me.LblGz.Text = "現在"
        '
        'ChkHjkmkStrk
        '
        Me.ChkHjkmkStrk.AutoSize = True
        Me.ChkHjkmkStrk.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChkHjkmkStrk.Location = New System.Drawing.Point(6, 75)
        Me.ChkHjkmkStrk.Name = "ChkHjkmkStrk"
        Me.ChkHjkmkStrk.Size = New System.Drawing.Size(116, 19)
        Me.ChkHjkmkStrk.TabIndex = 8
        Me.ChkHjkmkStrk.Text = "補助科目出力"
        Me.ChkHjkmkStrk.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LblSegz)
        Me.GroupBox1.Controls.Add(Me.ChkHjkmkStrk)
        Me.GroupBox1.Controls.Add(Me.LblGz)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TxtSykeTermY)
        Me.GroupBox1.Controls.Add(Me.TxtSykeTermD)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TxtSykeTermM)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(357, 100)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'LblSegz
        '
        Me.LblSegz.AutoSize = True
        Me.LblSegz.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblSegz.Location = New System.Drawing.Point(236, 30)
        Me.LblSegz.Name = "LblSegz"
        Me.LblSegz.Size = New System.Drawing.Size(52, 15)
        Me.LblSegz.TabIndex = 9
        Me.LblSegz.Text = "末現在"
        '
        'BtnKakutei
        '
        Me.BtnKakutei.Caption = "確定"
        Me.BtnKakutei.Location = New System.Drawing.Point(247, 121)
        Me.BtnKakutei.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnKakutei.Name = "BtnKakutei"
        Me.BtnKakutei.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F1
        Me.BtnKakutei.Size = New System.Drawing.Size(55, 32)
        Me.BtnKakutei.TabIndex = 70
        Me.BtnKakutei.TabStop = False
        '
        'BtnClose
        '
        Me.BtnClose.Caption = "閉じる"
        Me.BtnClose.Location = New System.Drawing.Point(314, 121)
        Me.BtnClose.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F2
        Me.BtnClose.Size = New System.Drawing.Size(55, 32)
        Me.BtnClose.TabIndex = 71
        Me.BtnClose.TabStop = False
        '
        'CA01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(380, 166)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnKakutei)
        Me.Controls.Add(Me.GroupBox1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.MaximumSize = New System.Drawing.Size(435, 200)
        Me.Name = "CA01Form"
        Me.ShowIcon = False
        Me.Text = "合計残高試算表"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtSykeTermY As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtSykeTermM As System.Windows.Forms.TextBox
    Friend WithEvents TxtSykeTermD As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblGz As System.Windows.Forms.Label
    Friend WithEvents ChkHjkmkStrk As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnKakutei As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnClose As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents LblSegz As System.Windows.Forms.Label
End Class
End Namespace
