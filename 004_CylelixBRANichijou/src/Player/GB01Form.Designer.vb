Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GB01Form
    Inherits  Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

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
        Me.LblIdCd = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtKcd1 = New System.Windows.Forms.TextBox()
        Me.TxtKcd2 = New System.Windows.Forms.TextBox()
        Me.TxtKcd3 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnJiKou = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LblIdCd
        '
        Me.LblIdCd.AutoSize = True
        Me.LblIdCd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblIdCd.Location = New System.Drawing.Point(131, 23)
        Me.LblIdCd.Name = "LblIdCd"
        Me.LblIdCd.Size = New System.Drawing.Size(119, 15)
        Me.LblIdCd.TabIndex = 0
        Me.LblIdCd.Text = "9810-5120-5812"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(45, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(407, 45)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "上記の「ＩＤコード」をご所属の青色申告会に連絡し、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "キーコードの発行を受けてください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※[キャンセル]で１０回まで起動できます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(48, 125)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(167, 15)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "発行されたキーコード"
        '
        'TxtKcd1
        '
        Me.TxtKcd1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKcd1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKcd1.Location = New System.Drawing.Point(48, 143)
        Me.TxtKcd1.MaxLength = 4
        Me.TxtKcd1.Name = "TxtKcd1"
        Me.TxtKcd1.ShortcutsEnabled = false
        Me.TxtKcd1.Size = New System.Drawing.Size(51, 22)
        Me.TxtKcd1.TabIndex = 10
        Me.TxtKcd1.Text = "7894"
        '
        'TxtKcd2
        '
        Me.TxtKcd2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKcd2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKcd2.Location = New System.Drawing.Point(117, 143)
        Me.TxtKcd2.MaxLength = 4
        Me.TxtKcd2.Name = "TxtKcd2"
        Me.TxtKcd2.ShortcutsEnabled = false
        Me.TxtKcd2.Size = New System.Drawing.Size(51, 22)
        Me.TxtKcd2.TabIndex = 20
        Me.TxtKcd2.Text = "6426"
        '
        'TxtKcd3
        '
        Me.TxtKcd3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKcd3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKcd3.Location = New System.Drawing.Point(186, 143)
        Me.TxtKcd3.MaxLength = 4
        Me.TxtKcd3.Name = "TxtKcd3"
        Me.TxtKcd3.ShortcutsEnabled = false
        Me.TxtKcd3.Size = New System.Drawing.Size(51, 22)
        Me.TxtKcd3.TabIndex = 30
        Me.TxtKcd3.Text = "5611"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(101, 145)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 15)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "-"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(170, 145)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(15, 15)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "-"
        '
        'BtnClose
        '
        Me.BtnClose.Font = New System.Drawing.Font("MS UI Gothic", 9.25!)
        Me.BtnClose.Location = New System.Drawing.Point(540, 181)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(75, 28)
        Me.BtnClose.TabIndex = 60
        Me.BtnClose.Text = "終了"
        Me.BtnClose.UseVisualStyleBackColor = true
        '
        'BtnCancel
        '
        Me.BtnCancel.Font = New System.Drawing.Font("MS UI Gothic", 9.25!)
        Me.BtnCancel.Location = New System.Drawing.Point(459, 181)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 28)
        Me.BtnCancel.TabIndex = 50
        Me.BtnCancel.Text = "キャンセル"
        Me.BtnCancel.UseVisualStyleBackColor = true
        '
        'BtnJiKou
        '
        Me.BtnJiKou.Font = New System.Drawing.Font("MS UI Gothic", 9.25!)
        Me.BtnJiKou.Location = New System.Drawing.Point(378, 181)
        Me.BtnJiKou.Name = "BtnJiKou"
        Me.BtnJiKou.Size = New System.Drawing.Size(75, 28)
        Me.BtnJiKou.TabIndex = 40
        Me.BtnJiKou.Text = "実行"
        Me.BtnJiKou.UseVisualStyleBackColor = true
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(48, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "IDコード :"
        '
        'GB01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(628, 230)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnJiKou)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtKcd3)
        Me.Controls.Add(Me.TxtKcd2)
        Me.Controls.Add(Me.TxtKcd1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LblIdCd)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "GB01Form"
        Me.ShowIcon = false
        Me.Text = "青色申告会の会計ソフト　ブルーリターンA 20XX"
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents LblIdCd As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtKcd1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtKcd2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtKcd3 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnJiKou As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
