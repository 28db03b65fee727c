Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IG01Form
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.RdiSwkjrtrSort = New System.Windows.Forms.RadioButton
        Me.RdiSwkjrsyhdSort = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.RdiHjkmksyhdSort = New System.Windows.Forms.RadioButton
        Me.RdiHjkmkcdSort = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ChkNrdsSt = New System.Windows.Forms.CheckBox
        Me.chkLargeFont = New System.Windows.Forms.CheckBox
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ChkTjdRequiresPassword = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(402, 122)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "入力候補一覧の順序設定"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.RdiSwkjrtrSort)
        Me.Panel2.Controls.Add(Me.RdiSwkjrsyhdSort)
        Me.Panel2.Location = New System.Drawing.Point(101, 70)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(245, 26)
        Me.Panel2.TabIndex = 5
        '
        'RdiSwkjrtrSort
        '
        Me.RdiSwkjrtrSort.AutoSize = True
        Me.RdiSwkjrtrSort.Checked = True
        Me.RdiSwkjrtrSort.Location = New System.Drawing.Point(9, 3)
        Me.RdiSwkjrtrSort.Name = "RdiSwkjrtrSort"
        Me.RdiSwkjrtrSort.Size = New System.Drawing.Size(73, 19)
        Me.RdiSwkjrtrSort.TabIndex = 3
        Me.RdiSwkjrtrSort.TabStop = True
        Me.RdiSwkjrtrSort.Text = "登録順"
        Me.RdiSwkjrtrSort.UseVisualStyleBackColor = True
        '
        'RdiSwkjrsyhdSort
        '
        Me.RdiSwkjrsyhdSort.AutoSize = True
        Me.RdiSwkjrsyhdSort.Location = New System.Drawing.Point(133, 3)
        Me.RdiSwkjrsyhdSort.Name = "RdiSwkjrsyhdSort"
        Me.RdiSwkjrsyhdSort.Size = New System.Drawing.Size(105, 19)
        Me.RdiSwkjrsyhdSort.TabIndex = 4
        Me.RdiSwkjrsyhdSort.Text = "使用頻度順"
        Me.RdiSwkjrsyhdSort.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RdiHjkmksyhdSort)
        Me.Panel1.Controls.Add(Me.RdiHjkmkcdSort)
        Me.Panel1.Location = New System.Drawing.Point(101, 29)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(245, 25)
        Me.Panel1.TabIndex = 4
        '
        'RdiHjkmksyhdSort
        '
        Me.RdiHjkmksyhdSort.AutoSize = True
        Me.RdiHjkmksyhdSort.Location = New System.Drawing.Point(133, 3)
        Me.RdiHjkmksyhdSort.Name = "RdiHjkmksyhdSort"
        Me.RdiHjkmksyhdSort.Size = New System.Drawing.Size(105, 19)
        Me.RdiHjkmksyhdSort.TabIndex = 2
        Me.RdiHjkmksyhdSort.Text = "使用頻度順"
        Me.RdiHjkmksyhdSort.UseVisualStyleBackColor = True
        '
        'RdiHjkmkcdSort
        '
        Me.RdiHjkmkcdSort.AutoSize = True
        Me.RdiHjkmkcdSort.Checked = True
        Me.RdiHjkmkcdSort.Location = New System.Drawing.Point(9, 3)
        Me.RdiHjkmkcdSort.Name = "RdiHjkmkcdSort"
        Me.RdiHjkmkcdSort.Size = New System.Drawing.Size(121, 19)
        Me.RdiHjkmkcdSort.TabIndex = 1
        Me.RdiHjkmkcdSort.TabStop = True
        Me.RdiHjkmkcdSort.Text = "科目コード順"
        Me.RdiHjkmkcdSort.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(19, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "仕訳事例："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "補助科目："
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.ChkNrdsSt)
        Me.GroupBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 140)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(402, 65)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "入力設定"
        '
        'ChkNrdsSt
        '
        Me.ChkNrdsSt.AutoSize = True
        Me.ChkNrdsSt.Location = New System.Drawing.Point(22, 30)
        Me.ChkNrdsSt.Name = "ChkNrdsSt"
        Me.ChkNrdsSt.Size = New System.Drawing.Size(250, 19)
        Me.ChkNrdsSt.TabIndex = 5
        Me.ChkNrdsSt.Text = "仕訳帳入力時に前行を複写する"
        Me.ChkNrdsSt.UseVisualStyleBackColor = True
        '
        'chkLargeFont
        '
        Me.chkLargeFont.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkLargeFont.Location = New System.Drawing.Point(21, 21)
        Me.chkLargeFont.Name = "chkLargeFont"
        Me.chkLargeFont.Size = New System.Drawing.Size(354, 52)
        Me.chkLargeFont.TabIndex = 0
        Me.chkLargeFont.Text = "大きい文字・数字で(仕訳帳入力・帳簿入力・メニュー入力・帳票出力)画面を表示する"
        Me.chkLargeFont.UseVisualStyleBackColor = True
        '
        'BtnEnter
        '
        Me.BtnEnter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnEnter.Caption = "確定"
        Me.BtnEnter.Location = New System.Drawing.Point(298, 392)
        Me.BtnEnter.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnEnter.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Enter
        Me.BtnEnter.Size = New System.Drawing.Size(55, 32)
        Me.BtnEnter.TabIndex = 10
        Me.BtnEnter.TabStop = False
        '
        'BtnEsc
        '
        Me.BtnEsc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnEsc.Caption = "メニューへ"
        Me.BtnEsc.Location = New System.Drawing.Point(359, 392)
        Me.BtnEsc.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnEsc.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEsc.Name = "BtnEsc"
        Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Esc
        Me.BtnEsc.Size = New System.Drawing.Size(55, 32)
        Me.BtnEsc.TabIndex = 11
        Me.BtnEsc.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.chkLargeFont)
        Me.GroupBox3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(13, 211)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(401, 83)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "表示設定"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.ChkTjdRequiresPassword)
        Me.GroupBox4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(13, 300)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(401, 83)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "イータックス（電子申告）設定"
        '
        'ChkTjdRequiresPassword
        '
        Me.ChkTjdRequiresPassword.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChkTjdRequiresPassword.Location = New System.Drawing.Point(21, 21)
        Me.ChkTjdRequiresPassword.Name = "ChkTjdRequiresPassword"
        Me.ChkTjdRequiresPassword.Size = New System.Drawing.Size(354, 52)
        Me.ChkTjdRequiresPassword.TabIndex = 0
        Me.ChkTjdRequiresPassword.Text = "「電子申告データファイル」にパスワードを設定する"
        Me.ChkTjdRequiresPassword.UseVisualStyleBackColor = True
        '
        'IG01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(426, 431)
        Me.Controls.Add(Me.BtnEnter)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "IG01Form"
        Me.ShowIcon = False
        Me.Text = "動作環境設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RdiSwkjrsyhdSort As System.Windows.Forms.RadioButton
    Friend WithEvents RdiSwkjrtrSort As System.Windows.Forms.RadioButton
    Friend WithEvents RdiHjkmksyhdSort As System.Windows.Forms.RadioButton
    Friend WithEvents RdiHjkmkcdSort As System.Windows.Forms.RadioButton
    Friend WithEvents ChkNrdsSt As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Private WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents chkLargeFont As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkTjdRequiresPassword As System.Windows.Forms.CheckBox
End Class
End Namespace
