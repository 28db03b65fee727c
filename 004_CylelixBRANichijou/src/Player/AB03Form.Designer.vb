Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AB03Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.BtnClose = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnToroku = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnKanji = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.GrbKnjkmkCdMei = New System.Windows.Forms.GroupBox()
        Me.TxtHjkmkMeiSub = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtHjkmkMei = New Microsoft.International.Windows.Forms.YomiganaTextBox(Me.components)
        Me.TxtHjkmkCd = New System.Windows.Forms.TextBox()
        Me.ChkKwdInyo = New System.Windows.Forms.CheckBox()
        Me.Chk999Settei = New System.Windows.Forms.CheckBox()
        Me.LblKeyWordKana = New System.Windows.Forms.Label()
        Me.LblKeyWordRome = New System.Windows.Forms.Label()
        Me.LblHojyoKamokuName = New System.Windows.Forms.Label()
        Me.LblHojyoKamokuCode = New System.Windows.Forms.Label()
        Me.pnlZeikubn = New System.Windows.Forms.Panel()
        Me.CmbZeikubun = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtKwdKanaMei = New Cylelix.BRA.Nichijou.Common.KanaText()
        Me.TxtKwdRomanMei = New Cylelix.BRA.Nichijou.Common.RomanText()
        Me.Panel9.SuspendLayout
        Me.GrbKnjkmkCdMei.SuspendLayout
        Me.pnlZeikubn.SuspendLayout
        Me.SuspendLayout
        '
        'Panel9
        '
        Me.Panel9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Panel9.BackColor = System.Drawing.SystemColors.Control
        Me.Panel9.Controls.Add(Me.BtnClose)
        Me.Panel9.Controls.Add(Me.BtnToroku)
        Me.Panel9.Controls.Add(Me.BtnKanji)
        Me.Panel9.Location = New System.Drawing.Point(0, 248)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(593, 43)
        Me.Panel9.TabIndex = 62
        '
        'BtnClose
        '
        Me.BtnClose.Caption = "閉じる"
        Me.BtnClose.Location = New System.Drawing.Point(520, 5)
        Me.BtnClose.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnClose.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.ShortcutKeyF12
        Me.BtnClose.Size = New System.Drawing.Size(55, 32)
        Me.BtnClose.TabIndex = 2
        Me.BtnClose.TabStop = false
        '
        'BtnToroku
        '
        Me.BtnToroku.Caption = "登録"
        Me.BtnToroku.Location = New System.Drawing.Point(460, 5)
        Me.BtnToroku.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnToroku.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnToroku.Name = "BtnToroku"
        Me.BtnToroku.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.ShortcutKeyF13
        Me.BtnToroku.Size = New System.Drawing.Size(55, 32)
        Me.BtnToroku.TabIndex = 1
        Me.BtnToroku.TabStop = false
        '
        'BtnKanji
        '
        Me.BtnKanji.Caption = "半角/全角"
        Me.BtnKanji.Location = New System.Drawing.Point(27, 5)
        Me.BtnKanji.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnKanji.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnKanji.Name = "BtnKanji"
        Me.BtnKanji.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.ShortcutKeyF1
        Me.BtnKanji.Size = New System.Drawing.Size(55, 32)
        Me.BtnKanji.TabIndex = 0
        Me.BtnKanji.TabStop = false
        '
        'GrbKnjkmkCdMei
        '
        Me.GrbKnjkmkCdMei.Controls.Add(Me.pnlZeikubn)
        Me.GrbKnjkmkCdMei.Controls.Add(Me.TxtHjkmkMeiSub)
        Me.GrbKnjkmkCdMei.Controls.Add(Me.Label4)
        Me.GrbKnjkmkCdMei.Controls.Add(Me.Label3)
        Me.GrbKnjkmkCdMei.Controls.Add(Me.Label2)
        Me.GrbKnjkmkCdMei.Controls.Add(Me.Label1)
        Me.GrbKnjkmkCdMei.Controls.Add(Me.TxtHjkmkMei)
        Me.GrbKnjkmkCdMei.Controls.Add(Me.TxtHjkmkCd)
        Me.GrbKnjkmkCdMei.Controls.Add(Me.TxtKwdKanaMei)
        Me.GrbKnjkmkCdMei.Controls.Add(Me.TxtKwdRomanMei)
        Me.GrbKnjkmkCdMei.Controls.Add(Me.ChkKwdInyo)
        Me.GrbKnjkmkCdMei.Controls.Add(Me.Chk999Settei)
        Me.GrbKnjkmkCdMei.Controls.Add(Me.LblKeyWordKana)
        Me.GrbKnjkmkCdMei.Controls.Add(Me.LblKeyWordRome)
        Me.GrbKnjkmkCdMei.Controls.Add(Me.LblHojyoKamokuName)
        Me.GrbKnjkmkCdMei.Controls.Add(Me.LblHojyoKamokuCode)
        Me.GrbKnjkmkCdMei.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.GrbKnjkmkCdMei.Location = New System.Drawing.Point(12, 13)
        Me.GrbKnjkmkCdMei.Name = "GrbKnjkmkCdMei"
        Me.GrbKnjkmkCdMei.Size = New System.Drawing.Size(563, 228)
        Me.GrbKnjkmkCdMei.TabIndex = 1
        Me.GrbKnjkmkCdMei.TabStop = false
        Me.GrbKnjkmkCdMei.Text = "[100]現金"
        '
        'TxtHjkmkMeiSub
        '
        Me.TxtHjkmkMeiSub.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.TxtHjkmkMeiSub.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtHjkmkMeiSub.Location = New System.Drawing.Point(274, 60)
        Me.TxtHjkmkMeiSub.MaxLength = 12
        Me.TxtHjkmkMeiSub.Name = "TxtHjkmkMeiSub"
        Me.TxtHjkmkMeiSub.ShortcutsEnabled = false
        Me.TxtHjkmkMeiSub.Size = New System.Drawing.Size(255, 22)
        Me.TxtHjkmkMeiSub.TabIndex = 1
        Me.TxtHjkmkMeiSub.Visible = false
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.Label4.Location = New System.Drawing.Point(250, 133)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 15)
        Me.Label4.TabIndex = 77
        Me.Label4.Text = "："
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.Label3.Location = New System.Drawing.Point(250, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 15)
        Me.Label3.TabIndex = 76
        Me.Label3.Text = "："
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.Label2.Location = New System.Drawing.Point(250, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 15)
        Me.Label2.TabIndex = 75
        Me.Label2.Text = "："
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.Label1.Location = New System.Drawing.Point(250, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 15)
        Me.Label1.TabIndex = 74
        Me.Label1.Text = "："
        '
        'TxtHjkmkMei
        '
        Me.TxtHjkmkMei.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtHjkmkMei.Location = New System.Drawing.Point(274, 60)
        Me.TxtHjkmkMei.MaxLength = 12
        Me.TxtHjkmkMei.Name = "TxtHjkmkMei"
        Me.TxtHjkmkMei.ShortcutsEnabled = false
        Me.TxtHjkmkMei.Size = New System.Drawing.Size(255, 22)
        Me.TxtHjkmkMei.TabIndex = 1
        Me.TxtHjkmkMei.TextCapturedPreferredConversion = CType(3, Microsoft.International.Windows.Forms.PreferredConversion)
        '
        'TxtHjkmkCd
        '
        Me.TxtHjkmkCd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.TxtHjkmkCd.Location = New System.Drawing.Point(274, 25)
        Me.TxtHjkmkCd.MaxLength = 3
        Me.TxtHjkmkCd.Name = "TxtHjkmkCd"
        Me.TxtHjkmkCd.ReadOnly = true
        Me.TxtHjkmkCd.Size = New System.Drawing.Size(34, 22)
        Me.TxtHjkmkCd.TabIndex = 0
        Me.TxtHjkmkCd.TabStop = false
        Me.TxtHjkmkCd.Text = "000"
        '
        'ChkKwdInyo
        '
        Me.ChkKwdInyo.AutoSize = true
        Me.ChkKwdInyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.ChkKwdInyo.Location = New System.Drawing.Point(274, 159)
        Me.ChkKwdInyo.Name = "ChkKwdInyo"
        Me.ChkKwdInyo.Size = New System.Drawing.Size(186, 19)
        Me.ChkKwdInyo.TabIndex = 4
        Me.ChkKwdInyo.Text = "主科目キーワード引用"
        Me.ChkKwdInyo.UseVisualStyleBackColor = true
        '
        'Chk999Settei
        '
        Me.Chk999Settei.AutoSize = true
        Me.Chk999Settei.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.Chk999Settei.Location = New System.Drawing.Point(323, 25)
        Me.Chk999Settei.Name = "Chk999Settei"
        Me.Chk999Settei.Size = New System.Drawing.Size(162, 19)
        Me.Chk999Settei.TabIndex = 5
        Me.Chk999Settei.Text = "999[その他]を設定"
        Me.Chk999Settei.UseVisualStyleBackColor = true
        '
        'LblKeyWordKana
        '
        Me.LblKeyWordKana.AutoSize = true
        Me.LblKeyWordKana.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.LblKeyWordKana.Location = New System.Drawing.Point(23, 133)
        Me.LblKeyWordKana.Name = "LblKeyWordKana"
        Me.LblKeyWordKana.Size = New System.Drawing.Size(223, 15)
        Me.LblKeyWordKana.TabIndex = 61
        Me.LblKeyWordKana.Text = "キ　ー　ワ　ー　ド (カ　ナ)"
        '
        'LblKeyWordRome
        '
        Me.LblKeyWordRome.AutoSize = true
        Me.LblKeyWordRome.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.LblKeyWordRome.Location = New System.Drawing.Point(21, 98)
        Me.LblKeyWordRome.Name = "LblKeyWordRome"
        Me.LblKeyWordRome.Size = New System.Drawing.Size(223, 15)
        Me.LblKeyWordRome.TabIndex = 63
        Me.LblKeyWordRome.Text = "キ ー ワ ー ド(ロ ー マ 字)"
        '
        'LblHojyoKamokuName
        '
        Me.LblHojyoKamokuName.AutoSize = true
        Me.LblHojyoKamokuName.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.LblHojyoKamokuName.Location = New System.Drawing.Point(23, 63)
        Me.LblHojyoKamokuName.Name = "LblHojyoKamokuName"
        Me.LblHojyoKamokuName.Size = New System.Drawing.Size(223, 15)
        Me.LblHojyoKamokuName.TabIndex = 65
        Me.LblHojyoKamokuName.Text = "補　 助　 科　 目　 名　 称"
        '
        'LblHojyoKamokuCode
        '
        Me.LblHojyoKamokuCode.AutoSize = true
        Me.LblHojyoKamokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.LblHojyoKamokuCode.Location = New System.Drawing.Point(23, 28)
        Me.LblHojyoKamokuCode.Name = "LblHojyoKamokuCode"
        Me.LblHojyoKamokuCode.Size = New System.Drawing.Size(223, 15)
        Me.LblHojyoKamokuCode.TabIndex = 64
        Me.LblHojyoKamokuCode.Text = "補　助　科　目　 コ　ー　ド"
        '
        'pnlZeikubn
        '
        Me.pnlZeikubn.Controls.Add(Me.CmbZeikubun)
        Me.pnlZeikubn.Controls.Add(Me.Label8)
        Me.pnlZeikubn.Controls.Add(Me.Label7)
        Me.pnlZeikubn.Location = New System.Drawing.Point(8, 183)
        Me.pnlZeikubn.Name = "pnlZeikubn"
        Me.pnlZeikubn.Size = New System.Drawing.Size(514, 37)
        Me.pnlZeikubn.TabIndex = 78
        Me.pnlZeikubn.Visible = false
        '
        'CmbZeikubun
        '
        Me.CmbZeikubun.DropDownHeight = 210
        Me.CmbZeikubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbZeikubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.CmbZeikubun.FormattingEnabled = true
        Me.CmbZeikubun.IntegralHeight = false
        Me.CmbZeikubun.Location = New System.Drawing.Point(266, 7)
        Me.CmbZeikubun.Name = "CmbZeikubun"
        Me.CmbZeikubun.Size = New System.Drawing.Size(120, 23)
        Me.CmbZeikubun.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.Label8.Location = New System.Drawing.Point(242, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 15)
        Me.Label8.TabIndex = 66
        Me.Label8.Text = "："
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.Label7.Location = New System.Drawing.Point(13, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(215, 15)
        Me.Label7.TabIndex = 64
        Me.Label7.Text = "消　　費　　税　　区　　分"
        '
        'TxtKwdKanaMei
        '
        Me.TxtKwdKanaMei.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.TxtKwdKanaMei.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.TxtKwdKanaMei.Location = New System.Drawing.Point(274, 130)
        Me.TxtKwdKanaMei.MaxLength = 9
        Me.TxtKwdKanaMei.Name = "TxtKwdKanaMei"
        Me.TxtKwdKanaMei.ShortcutsEnabled = false
        Me.TxtKwdKanaMei.Size = New System.Drawing.Size(255, 22)
        Me.TxtKwdKanaMei.TabIndex = 3
        '
        'TxtKwdRomanMei
        '
        Me.TxtKwdRomanMei.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.TxtKwdRomanMei.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.TxtKwdRomanMei.Location = New System.Drawing.Point(274, 95)
        Me.TxtKwdRomanMei.MaxLength = 27
        Me.TxtKwdRomanMei.Name = "TxtKwdRomanMei"
        Me.TxtKwdRomanMei.ShortcutsEnabled = false
        Me.TxtKwdRomanMei.Size = New System.Drawing.Size(255, 22)
        Me.TxtKwdRomanMei.TabIndex = 2
        '
        'AB03Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(587, 289)
        Me.Controls.Add(Me.GrbKnjkmkCdMei)
        Me.Controls.Add(Me.Panel9)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "AB03Form"
        Me.ShowIcon = false
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "補助科目の新規作成"
        Me.Panel9.ResumeLayout(false)
        Me.GrbKnjkmkCdMei.ResumeLayout(false)
        Me.GrbKnjkmkCdMei.PerformLayout
        Me.pnlZeikubn.ResumeLayout(false)
        Me.pnlZeikubn.PerformLayout
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents Panel9 As Panel
    Friend WithEvents GrbKnjkmkCdMei As GroupBox
    Friend WithEvents TxtKwdKanaMei As Cylelix.BRA.Nichijou.Common.KanaText
    Friend WithEvents TxtKwdRomanMei As Cylelix.BRA.Nichijou.Common.RomanText
    Friend WithEvents Chk999Settei As CheckBox
    Friend WithEvents LblKeyWordKana As Label
    Friend WithEvents LblKeyWordRome As Label
    Friend WithEvents LblHojyoKamokuName As Label
    Friend WithEvents LblHojyoKamokuCode As Label
    Friend WithEvents TxtHjkmkCd As TextBox
    Friend WithEvents ChkKwdInyo As CheckBox
    Friend WithEvents BtnKanji As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnToroku As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnClose As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents TxtHjkmkMei As Microsoft.International.Windows.Forms.YomiganaTextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtHjkmkMeiSub As TextBox
    Friend WithEvents pnlZeikubn As Panel
    Friend WithEvents CmbZeikubun As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
End Class
End Namespace
