Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AB02Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

    'Form は、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.components = New System.ComponentModel.Container()
        Me.LblKamokuKubun = New System.Windows.Forms.Label()
        Me.CmbKmkSubCd = New System.Windows.Forms.ComboBox()
        Me.LblKamokuCode = New System.Windows.Forms.Label()
        Me.LblKamokuName = New System.Windows.Forms.Label()
        Me.LblKeyWordRome = New System.Windows.Forms.Label()
        Me.LblKeyWordKana = New System.Windows.Forms.Label()
        Me.LblHyouji = New System.Windows.Forms.Label()
        Me.ChkHjKbn = New System.Windows.Forms.CheckBox()
        Me.CmbKmkCd = New System.Windows.Forms.ComboBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.BtnClose = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnToroku = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnKanji = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtKmkMei = New Microsoft.International.Windows.Forms.YomiganaTextBox(Me.components)
        Me.LblShukeisaki = New System.Windows.Forms.Label()
        Me.TxtKmkMeiSub = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlZeikubn = New System.Windows.Forms.Panel()
        Me.CmbZeikubun = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtKwdKanaMei = New Cylelix.BRA.Nichijou.Common.KanaText()
        Me.TxtKwdRomanMei = New Cylelix.BRA.Nichijou.Common.RomanText()
        Me.Panel9.SuspendLayout()
        Me.pnlZeikubn.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblKamokuKubun
        '
        Me.LblKamokuKubun.AutoSize = True
        Me.LblKamokuKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblKamokuKubun.Location = New System.Drawing.Point(25, 24)
        Me.LblKamokuKubun.Name = "LblKamokuKubun"
        Me.LblKamokuKubun.Size = New System.Drawing.Size(215, 15)
        Me.LblKamokuKubun.TabIndex = 0
        Me.LblKamokuKubun.Text = "科　　　目　　　区　　　分"
        '
        'CmbKmkSubCd
        '
        Me.CmbKmkSubCd.DropDownHeight = 200
        Me.CmbKmkSubCd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKmkSubCd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbKmkSubCd.FormattingEnabled = True
        Me.CmbKmkSubCd.IntegralHeight = False
        Me.CmbKmkSubCd.Items.AddRange(New Object() {"新規作成用（売上）", "新規作成用（その他の収入）", "その他"})
        Me.CmbKmkSubCd.Location = New System.Drawing.Point(287, 21)
        Me.CmbKmkSubCd.Name = "CmbKmkSubCd"
        Me.CmbKmkSubCd.Size = New System.Drawing.Size(255, 23)
        Me.CmbKmkSubCd.TabIndex = 0
        '
        'LblKamokuCode
        '
        Me.LblKamokuCode.AutoSize = True
        Me.LblKamokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblKamokuCode.Location = New System.Drawing.Point(25, 59)
        Me.LblKamokuCode.Name = "LblKamokuCode"
        Me.LblKamokuCode.Size = New System.Drawing.Size(215, 15)
        Me.LblKamokuCode.TabIndex = 0
        Me.LblKamokuCode.Text = "科　　目　　コ　　ー　　ド"
        '
        'LblKamokuName
        '
        Me.LblKamokuName.AutoSize = True
        Me.LblKamokuName.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblKamokuName.Location = New System.Drawing.Point(25, 94)
        Me.LblKamokuName.Name = "LblKamokuName"
        Me.LblKamokuName.Size = New System.Drawing.Size(215, 15)
        Me.LblKamokuName.TabIndex = 0
        Me.LblKamokuName.Text = "科      目　    名      称"
        '
        'LblKeyWordRome
        '
        Me.LblKeyWordRome.AutoSize = True
        Me.LblKeyWordRome.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblKeyWordRome.Location = New System.Drawing.Point(25, 129)
        Me.LblKeyWordRome.Name = "LblKeyWordRome"
        Me.LblKeyWordRome.Size = New System.Drawing.Size(223, 15)
        Me.LblKeyWordRome.TabIndex = 0
        Me.LblKeyWordRome.Text = "キ ー ワ ー ド(ロ ー マ 字)"
        '
        'LblKeyWordKana
        '
        Me.LblKeyWordKana.AutoSize = True
        Me.LblKeyWordKana.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblKeyWordKana.Location = New System.Drawing.Point(25, 164)
        Me.LblKeyWordKana.Name = "LblKeyWordKana"
        Me.LblKeyWordKana.Size = New System.Drawing.Size(223, 15)
        Me.LblKeyWordKana.TabIndex = 0
        Me.LblKeyWordKana.Text = "キ　ー　ワ　ー　ド (カ　ナ)"
        '
        'LblHyouji
        '
        Me.LblHyouji.AutoSize = True
        Me.LblHyouji.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblHyouji.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblHyouji.Location = New System.Drawing.Point(25, 199)
        Me.LblHyouji.Name = "LblHyouji"
        Me.LblHyouji.Size = New System.Drawing.Size(215, 15)
        Me.LblHyouji.TabIndex = 0
        Me.LblHyouji.Text = "表　　　　　　　　　　　示"
        '
        'ChkHjKbn
        '
        Me.ChkHjKbn.AutoSize = True
        Me.ChkHjKbn.Checked = True
        Me.ChkHjKbn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkHjKbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChkHjKbn.Location = New System.Drawing.Point(287, 198)
        Me.ChkHjKbn.Name = "ChkHjKbn"
        Me.ChkHjKbn.Size = New System.Drawing.Size(15, 14)
        Me.ChkHjKbn.TabIndex = 5
        Me.ChkHjKbn.UseVisualStyleBackColor = True
        '
        'CmbKmkCd
        '
        Me.CmbKmkCd.DropDownHeight = 210
        Me.CmbKmkCd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKmkCd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbKmkCd.FormattingEnabled = True
        Me.CmbKmkCd.IntegralHeight = False
        Me.CmbKmkCd.Location = New System.Drawing.Point(287, 56)
        Me.CmbKmkCd.Name = "CmbKmkCd"
        Me.CmbKmkCd.Size = New System.Drawing.Size(88, 23)
        Me.CmbKmkCd.TabIndex = 1
        '
        'Panel9
        '
        Me.Panel9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel9.BackColor = System.Drawing.SystemColors.Control
        Me.Panel9.Controls.Add(Me.BtnClose)
        Me.Panel9.Controls.Add(Me.BtnToroku)
        Me.Panel9.Controls.Add(Me.BtnKanji)
        Me.Panel9.Location = New System.Drawing.Point(-1, 323)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(595, 43)
        Me.Panel9.TabIndex = 62
        '
        'BtnClose
        '
        Me.BtnClose.Caption = "閉じる"
        Me.BtnClose.Location = New System.Drawing.Point(527, 9)
        Me.BtnClose.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnClose.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.CloseKey
        Me.BtnClose.Size = New System.Drawing.Size(55, 32)
        Me.BtnClose.TabIndex = 2
        Me.BtnClose.TabStop = False
        '
        'BtnToroku
        '
        Me.BtnToroku.Caption = "登録"
        Me.BtnToroku.Location = New System.Drawing.Point(466, 9)
        Me.BtnToroku.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnToroku.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnToroku.Name = "BtnToroku"
        Me.BtnToroku.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.InsertKey
        Me.BtnToroku.Size = New System.Drawing.Size(55, 32)
        Me.BtnToroku.TabIndex = 1
        Me.BtnToroku.TabStop = False
        '
        'BtnKanji
        '
        Me.BtnKanji.Caption = "半角/全角"
        Me.BtnKanji.Location = New System.Drawing.Point(14, 9)
        Me.BtnKanji.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnKanji.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnKanji.Name = "BtnKanji"
        Me.BtnKanji.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.KanjiKey
        Me.BtnKanji.Size = New System.Drawing.Size(55, 32)
        Me.BtnKanji.TabIndex = 0
        Me.BtnKanji.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(254, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(254, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(254, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(254, 129)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 15)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(254, 164)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(254, 199)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 15)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "："
        '
        'TxtKmkMei
        '
        Me.TxtKmkMei.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKmkMei.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtKmkMei.Location = New System.Drawing.Point(287, 91)
        Me.TxtKmkMei.MaxLength = 8
        Me.TxtKmkMei.Name = "TxtKmkMei"
        Me.TxtKmkMei.ShortcutsEnabled = False
        Me.TxtKmkMei.Size = New System.Drawing.Size(255, 22)
        Me.TxtKmkMei.TabIndex = 2
        Me.TxtKmkMei.TextCapturedPreferredConversion = Microsoft.International.Windows.Forms.PreferredConversion.Hiragana
        '
        'LblShukeisaki
        '
        Me.LblShukeisaki.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblShukeisaki.Location = New System.Drawing.Point(381, 59)
        Me.LblShukeisaki.Name = "LblShukeisaki"
        Me.LblShukeisaki.Size = New System.Drawing.Size(161, 15)
        Me.LblShukeisaki.TabIndex = 63
        Me.LblShukeisaki.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtKmkMeiSub
        '
        Me.TxtKmkMeiSub.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKmkMeiSub.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtKmkMeiSub.Location = New System.Drawing.Point(287, 91)
        Me.TxtKmkMeiSub.MaxLength = 8
        Me.TxtKmkMeiSub.Name = "TxtKmkMeiSub"
        Me.TxtKmkMeiSub.ShortcutsEnabled = False
        Me.TxtKmkMeiSub.Size = New System.Drawing.Size(255, 22)
        Me.TxtKmkMeiSub.TabIndex = 2
        Me.TxtKmkMeiSub.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(13, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(215, 15)
        Me.Label7.TabIndex = 64
        Me.Label7.Text = "消　　費　　税　　区　　分"
        '
        'pnlZeikubn
        '
        Me.pnlZeikubn.Controls.Add(Me.CmbZeikubun)
        Me.pnlZeikubn.Controls.Add(Me.Label8)
        Me.pnlZeikubn.Controls.Add(Me.Label7)
        Me.pnlZeikubn.Location = New System.Drawing.Point(13, 224)
        Me.pnlZeikubn.Name = "pnlZeikubn"
        Me.pnlZeikubn.Size = New System.Drawing.Size(514, 37)
        Me.pnlZeikubn.TabIndex = 6
        Me.pnlZeikubn.Visible = False
        '
        'CmbZeikubun
        '
        Me.CmbZeikubun.DropDownHeight = 210
        Me.CmbZeikubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbZeikubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbZeikubun.FormattingEnabled = True
        Me.CmbZeikubun.IntegralHeight = False
        Me.CmbZeikubun.Location = New System.Drawing.Point(271, 7)
        Me.CmbZeikubun.Name = "CmbZeikubun"
        Me.CmbZeikubun.Size = New System.Drawing.Size(120, 23)
        Me.CmbZeikubun.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(242, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 15)
        Me.Label8.TabIndex = 66
        Me.Label8.Text = "："
        '
        'TxtKwdKanaMei
        '
        Me.TxtKwdKanaMei.BackColor = System.Drawing.SystemColors.Control
        Me.TxtKwdKanaMei.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKwdKanaMei.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.TxtKwdKanaMei.Location = New System.Drawing.Point(287, 161)
        Me.TxtKwdKanaMei.MaxLength = 9
        Me.TxtKwdKanaMei.Name = "TxtKwdKanaMei"
        Me.TxtKwdKanaMei.ShortcutsEnabled = False
        Me.TxtKwdKanaMei.Size = New System.Drawing.Size(255, 22)
        Me.TxtKwdKanaMei.TabIndex = 4
        '
        'TxtKwdRomanMei
        '
        Me.TxtKwdRomanMei.BackColor = System.Drawing.SystemColors.Control
        Me.TxtKwdRomanMei.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKwdRomanMei.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.TxtKwdRomanMei.Location = New System.Drawing.Point(287, 126)
        Me.TxtKwdRomanMei.MaxLength = 27
        Me.TxtKwdRomanMei.Name = "TxtKwdRomanMei"
        Me.TxtKwdRomanMei.ShortcutsEnabled = False
        Me.TxtKwdRomanMei.Size = New System.Drawing.Size(255, 22)
        Me.TxtKwdRomanMei.TabIndex = 3
        '
        'AB02Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(589, 368)
        Me.Controls.Add(Me.pnlZeikubn)
        Me.Controls.Add(Me.TxtKmkMeiSub)
        Me.Controls.Add(Me.LblShukeisaki)
        Me.Controls.Add(Me.TxtKmkMei)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.TxtKwdKanaMei)
        Me.Controls.Add(Me.TxtKwdRomanMei)
        Me.Controls.Add(Me.ChkHjKbn)
        Me.Controls.Add(Me.CmbKmkCd)
        Me.Controls.Add(Me.CmbKmkSubCd)
        Me.Controls.Add(Me.LblHyouji)
        Me.Controls.Add(Me.LblKeyWordKana)
        Me.Controls.Add(Me.LblKeyWordRome)
        Me.Controls.Add(Me.LblKamokuName)
        Me.Controls.Add(Me.LblKamokuCode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblKamokuKubun)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.MinimumSize = New System.Drawing.Size(595, 300)
        Me.Name = "AB02Form"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "勘定科目の新規作成"
        Me.Panel9.ResumeLayout(False)
        Me.pnlZeikubn.ResumeLayout(False)
        Me.pnlZeikubn.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblKamokuKubun As System.Windows.Forms.Label
    Friend WithEvents CmbKmkSubCd As System.Windows.Forms.ComboBox
    Friend WithEvents LblKamokuCode As System.Windows.Forms.Label
    Friend WithEvents LblKamokuName As System.Windows.Forms.Label
    Friend WithEvents LblKeyWordRome As System.Windows.Forms.Label
    Friend WithEvents LblKeyWordKana As System.Windows.Forms.Label
    Friend WithEvents LblHyouji As System.Windows.Forms.Label
    Friend WithEvents ChkHjKbn As System.Windows.Forms.CheckBox
    Friend WithEvents TxtKwdRomanMei As Cylelix.BRA.Nichijou.Common.RomanText
    Friend WithEvents TxtKwdKanaMei As Cylelix.BRA.Nichijou.Common.KanaText
    Friend WithEvents CmbKmkCd As System.Windows.Forms.ComboBox
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents BtnClose As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnToroku As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnKanji As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents TxtKmkMei As Microsoft.International.Windows.Forms.YomiganaTextBox
    Friend WithEvents LblShukeisaki As System.Windows.Forms.Label
    Friend WithEvents TxtKmkMeiSub As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlZeikubn As System.Windows.Forms.Panel
    Friend WithEvents CmbZeikubun As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label

End Class
End Namespace
