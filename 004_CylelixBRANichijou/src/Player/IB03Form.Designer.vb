Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IB03Form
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
        Me.BtnF2 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkTaishoNenOnly = New System.Windows.Forms.CheckBox()
        Me.txtDnpyNoTo = New System.Windows.Forms.TextBox()
        Me.txtDnpyNoFrom = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CmbPath = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CmbKgy = New System.Windows.Forms.ComboBox()
        Me.CmbGysh = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtKaikNen = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtSiteValue = New System.Windows.Forms.TextBox()
        Me.CmbSiteKey = New System.Windows.Forms.ComboBox()
        Me.RdiSiteFukumu = New System.Windows.Forms.RadioButton()
        Me.RdiSiteBegin = New System.Windows.Forms.RadioButton()
        Me.RdiSiteAll = New System.Windows.Forms.RadioButton()
        Me.BtnF4 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnF2
        '
        Me.BtnF2.Caption = "半角/全角"
        Me.BtnF2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnF2.Location = New System.Drawing.Point(76, 417)
        Me.BtnF2.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnF2.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnF2.Name = "BtnF2"
        Me.BtnF2.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F2
        Me.BtnF2.Size = New System.Drawing.Size(55, 32)
        Me.BtnF2.TabIndex = 70
        Me.BtnF2.TabStop = False
        '
        'BtnEsc
        '
        Me.BtnEsc.Caption = "閉じる"
        Me.BtnEsc.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEsc.Location = New System.Drawing.Point(458, 417)
        Me.BtnEsc.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnEsc.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEsc.Name = "BtnEsc"
        Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.ESC
        Me.BtnEsc.Size = New System.Drawing.Size(55, 32)
        Me.BtnEsc.TabIndex = 90
        Me.BtnEsc.TabStop = False
        '
        'BtnEnter
        '
        Me.BtnEnter.Caption = "確定"
        Me.BtnEnter.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEnter.Location = New System.Drawing.Point(397, 417)
        Me.BtnEnter.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnEnter.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.RETURN
        Me.BtnEnter.Size = New System.Drawing.Size(55, 32)
        Me.BtnEnter.TabIndex = 80
        Me.BtnEnter.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkTaishoNenOnly)
        Me.GroupBox2.Controls.Add(Me.txtDnpyNoTo)
        Me.GroupBox2.Controls.Add(Me.txtDnpyNoFrom)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.CmbPath)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.CmbKgy)
        Me.GroupBox2.Controls.Add(Me.CmbGysh)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.TxtKaikNen)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 135)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(501, 276)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "詳細指定"
        '
        'chkTaishoNenOnly
        '
        Me.chkTaishoNenOnly.AutoSize = True
        Me.chkTaishoNenOnly.Location = New System.Drawing.Point(20, 235)
        Me.chkTaishoNenOnly.Name = "chkTaishoNenOnly"
        Me.chkTaishoNenOnly.Size = New System.Drawing.Size(266, 19)
        Me.chkTaishoNenOnly.TabIndex = 100
        Me.chkTaishoNenOnly.Text = "で利用できる会計年のみ表示する"
        Me.chkTaishoNenOnly.UseVisualStyleBackColor = True
        '
        'txtDnpyNoTo
        '
        Me.txtDnpyNoTo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtDnpyNoTo.Location = New System.Drawing.Point(242, 197)
        Me.txtDnpyNoTo.MaxLength = 5
        Me.txtDnpyNoTo.Name = "txtDnpyNoTo"
        Me.txtDnpyNoTo.ShortcutsEnabled = False
        Me.txtDnpyNoTo.Size = New System.Drawing.Size(65, 22)
        Me.txtDnpyNoTo.TabIndex = 90
        Me.txtDnpyNoTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDnpyNoFrom
        '
        Me.txtDnpyNoFrom.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtDnpyNoFrom.Location = New System.Drawing.Point(142, 197)
        Me.txtDnpyNoFrom.MaxLength = 5
        Me.txtDnpyNoFrom.Name = "txtDnpyNoFrom"
        Me.txtDnpyNoFrom.ShortcutsEnabled = False
        Me.txtDnpyNoFrom.Size = New System.Drawing.Size(65, 22)
        Me.txtDnpyNoFrom.TabIndex = 80
        Me.txtDnpyNoFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(213, 200)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 15)
        Me.Label7.TabIndex = 70
        Me.Label7.Text = "～"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 200)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(119, 15)
        Me.Label6.TabIndex = 67
        Me.Label6.Text = "最終伝票番号："
        '
        'CmbPath
        '
        Me.CmbPath.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPath.FormattingEnabled = True
        Me.CmbPath.Location = New System.Drawing.Point(142, 157)
        Me.CmbPath.Name = "CmbPath"
        Me.CmbPath.Size = New System.Drawing.Size(166, 23)
        Me.CmbPath.TabIndex = 70
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(49, 160)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 15)
        Me.Label5.TabIndex = 65
        Me.Label5.Text = "フォルダ："
        '
        'CmbKgy
        '
        Me.CmbKgy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKgy.FormattingEnabled = True
        Me.CmbKgy.Items.AddRange(New Object() {"すべて"})
        Me.CmbKgy.Location = New System.Drawing.Point(142, 115)
        Me.CmbKgy.Name = "CmbKgy"
        Me.CmbKgy.Size = New System.Drawing.Size(166, 23)
        Me.CmbKgy.TabIndex = 60
        '
        'CmbGysh
        '
        Me.CmbGysh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbGysh.FormattingEnabled = True
        Me.CmbGysh.Items.AddRange(New Object() {"すべて"})
        Me.CmbGysh.Location = New System.Drawing.Point(142, 73)
        Me.CmbGysh.Name = "CmbGysh"
        Me.CmbGysh.Size = New System.Drawing.Size(166, 23)
        Me.CmbGysh.TabIndex = 50
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(187, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(263, 15)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "年（省略時は全年を対象とします）"
        '
        'TxtKaikNen
        '
        Me.TxtKaikNen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKaikNen.Location = New System.Drawing.Point(142, 32)
        Me.TxtKaikNen.MaxLength = 4
        Me.TxtKaikNen.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtKaikNen.MinValue = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.TxtKaikNen.Name = "TxtKaikNen"
        Me.TxtKaikNen.ShortcutsEnabled = False
        Me.TxtKaikNen.Size = New System.Drawing.Size(39, 22)
        Me.TxtKaikNen.TabIndex = 40
        Me.TxtKaikNen.Text = "2011"
        Me.TxtKaikNen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(65, 118)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 15)
        Me.Label3.TabIndex = 62
        Me.Label3.Text = "兼　業："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(65, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 15)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "業　種："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(65, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 15)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "会計年："
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxtSiteValue)
        Me.GroupBox1.Controls.Add(Me.CmbSiteKey)
        Me.GroupBox1.Controls.Add(Me.RdiSiteFukumu)
        Me.GroupBox1.Controls.Add(Me.RdiSiteBegin)
        Me.GroupBox1.Controls.Add(Me.RdiSiteAll)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(501, 117)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "事業主名指定"
        '
        'TxtSiteValue
        '
        Me.TxtSiteValue.Enabled = False
        Me.TxtSiteValue.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtSiteValue.Location = New System.Drawing.Point(198, 71)
        Me.TxtSiteValue.MaxLength = 12
        Me.TxtSiteValue.Name = "TxtSiteValue"
        Me.TxtSiteValue.ShortcutsEnabled = False
        Me.TxtSiteValue.Size = New System.Drawing.Size(284, 22)
        Me.TxtSiteValue.TabIndex = 30
        '
        'CmbSiteKey
        '
        Me.CmbSiteKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSiteKey.Enabled = False
        Me.CmbSiteKey.FormattingEnabled = True
        Me.CmbSiteKey.Location = New System.Drawing.Point(15, 70)
        Me.CmbSiteKey.Name = "CmbSiteKey"
        Me.CmbSiteKey.Size = New System.Drawing.Size(166, 23)
        Me.CmbSiteKey.TabIndex = 20
        '
        'RdiSiteFukumu
        '
        Me.RdiSiteFukumu.AutoSize = True
        Me.RdiSiteFukumu.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RdiSiteFukumu.Location = New System.Drawing.Point(277, 27)
        Me.RdiSiteFukumu.Name = "RdiSiteFukumu"
        Me.RdiSiteFukumu.Size = New System.Drawing.Size(105, 19)
        Me.RdiSiteFukumu.TabIndex = 12
        Me.RdiSiteFukumu.TabStop = True
        Me.RdiSiteFukumu.Text = "下記を含む"
        Me.RdiSiteFukumu.UseVisualStyleBackColor = False
        '
        'RdiSiteBegin
        '
        Me.RdiSiteBegin.AutoSize = True
        Me.RdiSiteBegin.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RdiSiteBegin.Location = New System.Drawing.Point(119, 27)
        Me.RdiSiteBegin.Name = "RdiSiteBegin"
        Me.RdiSiteBegin.Size = New System.Drawing.Size(137, 19)
        Me.RdiSiteBegin.TabIndex = 11
        Me.RdiSiteBegin.TabStop = True
        Me.RdiSiteBegin.Text = "下記から始まる"
        Me.RdiSiteBegin.UseVisualStyleBackColor = False
        '
        'RdiSiteAll
        '
        Me.RdiSiteAll.AutoSize = True
        Me.RdiSiteAll.Checked = True
        Me.RdiSiteAll.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RdiSiteAll.Location = New System.Drawing.Point(15, 27)
        Me.RdiSiteAll.Name = "RdiSiteAll"
        Me.RdiSiteAll.Size = New System.Drawing.Size(73, 19)
        Me.RdiSiteAll.TabIndex = 10
        Me.RdiSiteAll.TabStop = True
        Me.RdiSiteAll.Text = "すべて"
        Me.RdiSiteAll.UseVisualStyleBackColor = False
        '
        'BtnF4
        '
        Me.BtnF4.Caption = "初期化"
        Me.BtnF4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnF4.Location = New System.Drawing.Point(198, 417)
        Me.BtnF4.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnF4.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnF4.Name = "BtnF4"
        Me.BtnF4.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F4
        Me.BtnF4.Size = New System.Drawing.Size(55, 32)
        Me.BtnF4.TabIndex = 92
        Me.BtnF4.TabStop = False
        '
        'IB03Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(527, 461)
        Me.Controls.Add(Me.BtnF4)
        Me.Controls.Add(Me.BtnF2)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.BtnEnter)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "IB03Form"
        Me.ShowIcon = False
        Me.Text = "検索(フィルタ)"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtSiteValue As System.Windows.Forms.TextBox
    Friend WithEvents CmbSiteKey As System.Windows.Forms.ComboBox
    Friend WithEvents RdiSiteFukumu As System.Windows.Forms.RadioButton
    Friend WithEvents RdiSiteBegin As System.Windows.Forms.RadioButton
    Friend WithEvents RdiSiteAll As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CmbKgy As System.Windows.Forms.ComboBox
    Friend WithEvents CmbGysh As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtKaikNen As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF2 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents CmbPath As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDnpyNoTo As System.Windows.Forms.TextBox
    Friend WithEvents txtDnpyNoFrom As System.Windows.Forms.TextBox
    Friend WithEvents BtnF4 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents chkTaishoNenOnly As System.Windows.Forms.CheckBox
End Class
End Namespace
