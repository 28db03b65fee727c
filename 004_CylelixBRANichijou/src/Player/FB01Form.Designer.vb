Namespace Player
Partial Class FB01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TxtKjKmkCodeEnd = New System.Windows.Forms.TextBox()
        Me.TxtKjKmkCodeStart = New System.Windows.Forms.TextBox()
        Me.CmbKjKmkFskKbn = New System.Windows.Forms.ComboBox()
        Me.BtnKjKmkEnd = New System.Windows.Forms.Button()
        Me.BtnKjKmkStart = New System.Windows.Forms.Button()
        Me.TxtKjKmkHjCodeEnd = New System.Windows.Forms.TextBox()
        Me.TxtKjKmkHjCodeStart = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblKjKmkHjNameEnd = New System.Windows.Forms.Label()
        Me.LblKjKmkNameEnd = New System.Windows.Forms.Label()
        Me.LblKjKmkHjNameStart = New System.Windows.Forms.Label()
        Me.LblKjKmkNameStart = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CmbKsSwkSelect = New System.Windows.Forms.ComboBox()
        Me.TxtKkEndDay = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.TxtKkStartDay = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtKkEndMonth = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.TxtKkStartMonth = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtKkEndYear = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtKkStartYear = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.RdiTkyoSelectAll = New System.Windows.Forms.RadioButton()
        Me.RdiTkySelectElse = New System.Windows.Forms.RadioButton()
        Me.RdiKhkuSelect = New System.Windows.Forms.RadioButton()
        Me.BtnTkyoSsyo = New System.Windows.Forms.Button()
        Me.CmbTkyoSelectJken = New System.Windows.Forms.ComboBox()
        Me.TxtTkyoSelect = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CmbSohiKbnFsk = New System.Windows.Forms.ComboBox()
        Me.CmbSyhziKbnEnd = New System.Windows.Forms.ComboBox()
        Me.CmbSyhziKbnStart = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TxtKngkEnd = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtKngkStart = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.groupBoxSlipCode = New System.Windows.Forms.GroupBox()
        Me.TxtDnpyNoEnd = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.TxtDnpyNoStart = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.lblTo1 = New System.Windows.Forms.Label()
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF2 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF4 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.groupBoxSlipCode.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TxtKjKmkCodeEnd)
        Me.GroupBox2.Controls.Add(Me.TxtKjKmkCodeStart)
        Me.GroupBox2.Controls.Add(Me.CmbKjKmkFskKbn)
        Me.GroupBox2.Controls.Add(Me.BtnKjKmkEnd)
        Me.GroupBox2.Controls.Add(Me.BtnKjKmkStart)
        Me.GroupBox2.Controls.Add(Me.TxtKjKmkHjCodeEnd)
        Me.GroupBox2.Controls.Add(Me.TxtKjKmkHjCodeStart)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.LblKjKmkHjNameEnd)
        Me.GroupBox2.Controls.Add(Me.LblKjKmkNameEnd)
        Me.GroupBox2.Controls.Add(Me.LblKjKmkHjNameStart)
        Me.GroupBox2.Controls.Add(Me.LblKjKmkNameStart)
        Me.GroupBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 146)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 10)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(592, 88)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "勘定科目"
        '
        'TxtKjKmkCodeEnd
        '
        Me.TxtKjKmkCodeEnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKjKmkCodeEnd.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.TxtKjKmkCodeEnd.Location = New System.Drawing.Point(259, 20)
        Me.TxtKjKmkCodeEnd.MaxLength = 3
        Me.TxtKjKmkCodeEnd.Name = "TxtKjKmkCodeEnd"
        Me.TxtKjKmkCodeEnd.ShortcutsEnabled = False
        Me.TxtKjKmkCodeEnd.Size = New System.Drawing.Size(35, 22)
        Me.TxtKjKmkCodeEnd.TabIndex = 130
        Me.TxtKjKmkCodeEnd.Tag = "130"
        '
        'TxtKjKmkCodeStart
        '
        Me.TxtKjKmkCodeStart.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKjKmkCodeStart.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.TxtKjKmkCodeStart.Location = New System.Drawing.Point(6, 20)
        Me.TxtKjKmkCodeStart.MaxLength = 3
        Me.TxtKjKmkCodeStart.Name = "TxtKjKmkCodeStart"
        Me.TxtKjKmkCodeStart.ShortcutsEnabled = False
        Me.TxtKjKmkCodeStart.Size = New System.Drawing.Size(35, 22)
        Me.TxtKjKmkCodeStart.TabIndex = 100
        Me.TxtKjKmkCodeStart.Tag = "100"
        '
        'CmbKjKmkFskKbn
        '
        Me.CmbKjKmkFskKbn.DropDownHeight = 400
        Me.CmbKjKmkFskKbn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKjKmkFskKbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbKjKmkFskKbn.FormattingEnabled = True
        Me.CmbKjKmkFskKbn.IntegralHeight = False
        Me.CmbKjKmkFskKbn.Location = New System.Drawing.Point(504, 20)
        Me.CmbKjKmkFskKbn.Name = "CmbKjKmkFskKbn"
        Me.CmbKjKmkFskKbn.Size = New System.Drawing.Size(78, 23)
        Me.CmbKjKmkFskKbn.TabIndex = 160
        Me.CmbKjKmkFskKbn.Tag = "160"
        '
        'BtnKjKmkEnd
        '
        Me.BtnKjKmkEnd.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnKjKmkEnd.Location = New System.Drawing.Point(445, 20)
        Me.BtnKjKmkEnd.Name = "BtnKjKmkEnd"
        Me.BtnKjKmkEnd.Size = New System.Drawing.Size(45, 23)
        Me.BtnKjKmkEnd.TabIndex = 150
        Me.BtnKjKmkEnd.Tag = "150"
        Me.BtnKjKmkEnd.Text = "参照"
        Me.BtnKjKmkEnd.UseVisualStyleBackColor = True
        '
        'BtnKjKmkStart
        '
        Me.BtnKjKmkStart.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnKjKmkStart.Location = New System.Drawing.Point(186, 20)
        Me.BtnKjKmkStart.Name = "BtnKjKmkStart"
        Me.BtnKjKmkStart.Size = New System.Drawing.Size(45, 23)
        Me.BtnKjKmkStart.TabIndex = 120
        Me.BtnKjKmkStart.Tag = "120"
        Me.BtnKjKmkStart.Text = "参照"
        Me.BtnKjKmkStart.UseVisualStyleBackColor = True
        '
        'TxtKjKmkHjCodeEnd
        '
        Me.TxtKjKmkHjCodeEnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKjKmkHjCodeEnd.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKjKmkHjCodeEnd.Location = New System.Drawing.Point(259, 52)
        Me.TxtKjKmkHjCodeEnd.MaxLength = 3
        Me.TxtKjKmkHjCodeEnd.Name = "TxtKjKmkHjCodeEnd"
        Me.TxtKjKmkHjCodeEnd.ShortcutsEnabled = False
        Me.TxtKjKmkHjCodeEnd.Size = New System.Drawing.Size(35, 22)
        Me.TxtKjKmkHjCodeEnd.TabIndex = 140
        Me.TxtKjKmkHjCodeEnd.Tag = "140"
        '
        'TxtKjKmkHjCodeStart
        '
        Me.TxtKjKmkHjCodeStart.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKjKmkHjCodeStart.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKjKmkHjCodeStart.Location = New System.Drawing.Point(6, 52)
        Me.TxtKjKmkHjCodeStart.MaxLength = 3
        Me.TxtKjKmkHjCodeStart.Name = "TxtKjKmkHjCodeStart"
        Me.TxtKjKmkHjCodeStart.ShortcutsEnabled = False
        Me.TxtKjKmkHjCodeStart.Size = New System.Drawing.Size(35, 22)
        Me.TxtKjKmkHjCodeStart.TabIndex = 110
        Me.TxtKjKmkHjCodeStart.Tag = "110"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(234, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 15)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "～"
        '
        'LblKjKmkHjNameEnd
        '
        Me.LblKjKmkHjNameEnd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblKjKmkHjNameEnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblKjKmkHjNameEnd.Location = New System.Drawing.Point(297, 52)
        Me.LblKjKmkHjNameEnd.Name = "LblKjKmkHjNameEnd"
        Me.LblKjKmkHjNameEnd.Size = New System.Drawing.Size(207, 22)
        Me.LblKjKmkHjNameEnd.TabIndex = 36
        '
        'LblKjKmkNameEnd
        '
        Me.LblKjKmkNameEnd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblKjKmkNameEnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblKjKmkNameEnd.Location = New System.Drawing.Point(297, 21)
        Me.LblKjKmkNameEnd.Name = "LblKjKmkNameEnd"
        Me.LblKjKmkNameEnd.Size = New System.Drawing.Size(136, 22)
        Me.LblKjKmkNameEnd.TabIndex = 34
        '
        'LblKjKmkHjNameStart
        '
        Me.LblKjKmkHjNameStart.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblKjKmkHjNameStart.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblKjKmkHjNameStart.Location = New System.Drawing.Point(44, 52)
        Me.LblKjKmkHjNameStart.Name = "LblKjKmkHjNameStart"
        Me.LblKjKmkHjNameStart.Size = New System.Drawing.Size(207, 22)
        Me.LblKjKmkHjNameStart.TabIndex = 35
        '
        'LblKjKmkNameStart
        '
        Me.LblKjKmkNameStart.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblKjKmkNameStart.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblKjKmkNameStart.Location = New System.Drawing.Point(44, 20)
        Me.LblKjKmkNameStart.Name = "LblKjKmkNameStart"
        Me.LblKjKmkNameStart.Size = New System.Drawing.Size(136, 22)
        Me.LblKjKmkNameStart.TabIndex = 33
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CmbKsSwkSelect)
        Me.GroupBox1.Controls.Add(Me.TxtKkEndDay)
        Me.GroupBox1.Controls.Add(Me.TxtKkStartDay)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TxtKkEndMonth)
        Me.GroupBox1.Controls.Add(Me.TxtKkStartMonth)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TxtKkEndYear)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TxtKkStartYear)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 8)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(592, 56)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "期　　間"
        '
        'CmbKsSwkSelect
        '
        Me.CmbKsSwkSelect.DropDownHeight = 400
        Me.CmbKsSwkSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKsSwkSelect.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbKsSwkSelect.FormattingEnabled = True
        Me.CmbKsSwkSelect.IntegralHeight = False
        Me.CmbKsSwkSelect.Location = New System.Drawing.Point(445, 21)
        Me.CmbKsSwkSelect.Name = "CmbKsSwkSelect"
        Me.CmbKsSwkSelect.Size = New System.Drawing.Size(121, 23)
        Me.CmbKsSwkSelect.TabIndex = 70
        Me.CmbKsSwkSelect.Tag = "70"
        '
        'TxtKkEndDay
        '
        Me.TxtKkEndDay.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKkEndDay.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkEndDay.Location = New System.Drawing.Point(274, 21)
        Me.TxtKkEndDay.MaxLength = 2
        Me.TxtKkEndDay.MaxValue = New Decimal(New Integer() {31, 0, 0, 0})
        Me.TxtKkEndDay.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TxtKkEndDay.Name = "TxtKkEndDay"
        Me.TxtKkEndDay.ShortcutsEnabled = False
        Me.TxtKkEndDay.Size = New System.Drawing.Size(23, 22)
        Me.TxtKkEndDay.TabIndex = 60
        Me.TxtKkEndDay.Tag = "60"
        Me.TxtKkEndDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtKkStartDay
        '
        Me.TxtKkStartDay.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKkStartDay.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkStartDay.Location = New System.Drawing.Point(104, 21)
        Me.TxtKkStartDay.MaxLength = 2
        Me.TxtKkStartDay.MaxValue = New Decimal(New Integer() {31, 0, 0, 0})
        Me.TxtKkStartDay.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TxtKkStartDay.Name = "TxtKkStartDay"
        Me.TxtKkStartDay.ShortcutsEnabled = False
        Me.TxtKkStartDay.Size = New System.Drawing.Size(23, 22)
        Me.TxtKkStartDay.TabIndex = 30
        Me.TxtKkStartDay.Tag = "30"
        Me.TxtKkStartDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(295, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(151, 15)
        Me.Label7.TabIndex = 65
        Me.Label7.Text = "日　　　決算仕訳："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(124, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 15)
        Me.Label4.TabIndex = 65
        Me.Label4.Text = "日 ～"
        '
        'TxtKkEndMonth
        '
        Me.TxtKkEndMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKkEndMonth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkEndMonth.Location = New System.Drawing.Point(234, 21)
        Me.TxtKkEndMonth.MaxLength = 2
        Me.TxtKkEndMonth.MaxValue = New Decimal(New Integer() {12, 0, 0, 0})
        Me.TxtKkEndMonth.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TxtKkEndMonth.Name = "TxtKkEndMonth"
        Me.TxtKkEndMonth.ShortcutsEnabled = False
        Me.TxtKkEndMonth.Size = New System.Drawing.Size(23, 22)
        Me.TxtKkEndMonth.TabIndex = 50
        Me.TxtKkEndMonth.Tag = "50"
        Me.TxtKkEndMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtKkStartMonth
        '
        Me.TxtKkStartMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKkStartMonth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkStartMonth.Location = New System.Drawing.Point(64, 21)
        Me.TxtKkStartMonth.MaxLength = 2
        Me.TxtKkStartMonth.MaxValue = New Decimal(New Integer() {12, 0, 0, 0})
        Me.TxtKkStartMonth.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TxtKkStartMonth.Name = "TxtKkStartMonth"
        Me.TxtKkStartMonth.ShortcutsEnabled = False
        Me.TxtKkStartMonth.Size = New System.Drawing.Size(23, 22)
        Me.TxtKkStartMonth.TabIndex = 20
        Me.TxtKkStartMonth.Tag = "20"
        Me.TxtKkStartMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(254, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 15)
        Me.Label6.TabIndex = 65
        Me.Label6.Text = "月"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(84, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 15)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "月"
        '
        'TxtKkEndYear
        '
        Me.TxtKkEndYear.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKkEndYear.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkEndYear.Location = New System.Drawing.Point(176, 21)
        Me.TxtKkEndYear.MaxLength = 4
        Me.TxtKkEndYear.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtKkEndYear.MinValue = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.TxtKkEndYear.Name = "TxtKkEndYear"
        Me.TxtKkEndYear.ReadOnly = True
        Me.TxtKkEndYear.ShortcutsEnabled = False
        Me.TxtKkEndYear.Size = New System.Drawing.Size(39, 22)
        Me.TxtKkEndYear.TabIndex = 40
        Me.TxtKkEndYear.TabStop = False
        Me.TxtKkEndYear.Tag = "40"
        Me.TxtKkEndYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(213, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 15)
        Me.Label5.TabIndex = 65
        Me.Label5.Text = "年"
        '
        'TxtKkStartYear
        '
        Me.TxtKkStartYear.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKkStartYear.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkStartYear.Location = New System.Drawing.Point(6, 21)
        Me.TxtKkStartYear.MaxLength = 4
        Me.TxtKkStartYear.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtKkStartYear.MinValue = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.TxtKkStartYear.Name = "TxtKkStartYear"
        Me.TxtKkStartYear.ReadOnly = True
        Me.TxtKkStartYear.ShortcutsEnabled = False
        Me.TxtKkStartYear.Size = New System.Drawing.Size(39, 22)
        Me.TxtKkStartYear.TabIndex = 10
        Me.TxtKkStartYear.TabStop = False
        Me.TxtKkStartYear.Tag = "10"
        Me.TxtKkStartYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(43, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 15)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "年"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.RdiTkyoSelectAll)
        Me.GroupBox5.Controls.Add(Me.RdiTkySelectElse)
        Me.GroupBox5.Controls.Add(Me.RdiKhkuSelect)
        Me.GroupBox5.Controls.Add(Me.BtnTkyoSsyo)
        Me.GroupBox5.Controls.Add(Me.CmbTkyoSelectJken)
        Me.GroupBox5.Controls.Add(Me.TxtTkyoSelect)
        Me.GroupBox5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(12, 376)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 10)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(592, 69)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "摘　　要"
        '
        'RdiTkyoSelectAll
        '
        Me.RdiTkyoSelectAll.AutoSize = True
        Me.RdiTkyoSelectAll.Checked = True
        Me.RdiTkyoSelectAll.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RdiTkyoSelectAll.Location = New System.Drawing.Point(6, 30)
        Me.RdiTkyoSelectAll.Name = "RdiTkyoSelectAll"
        Me.RdiTkyoSelectAll.Size = New System.Drawing.Size(73, 19)
        Me.RdiTkyoSelectAll.TabIndex = 220
        Me.RdiTkyoSelectAll.TabStop = True
        Me.RdiTkyoSelectAll.Tag = "220"
        Me.RdiTkyoSelectAll.Text = "すべて"
        Me.RdiTkyoSelectAll.UseVisualStyleBackColor = True
        '
        'RdiTkySelectElse
        '
        Me.RdiTkySelectElse.AutoSize = True
        Me.RdiTkySelectElse.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RdiTkySelectElse.Location = New System.Drawing.Point(81, 33)
        Me.RdiTkySelectElse.Name = "RdiTkySelectElse"
        Me.RdiTkySelectElse.Size = New System.Drawing.Size(14, 13)
        Me.RdiTkySelectElse.TabIndex = 220
        Me.RdiTkySelectElse.Tag = "220"
        Me.RdiTkySelectElse.UseVisualStyleBackColor = True
        '
        'RdiKhkuSelect
        '
        Me.RdiKhkuSelect.AutoSize = True
        Me.RdiKhkuSelect.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RdiKhkuSelect.Location = New System.Drawing.Point(496, 30)
        Me.RdiKhkuSelect.Name = "RdiKhkuSelect"
        Me.RdiKhkuSelect.Size = New System.Drawing.Size(89, 19)
        Me.RdiKhkuSelect.TabIndex = 220
        Me.RdiKhkuSelect.Tag = "220"
        Me.RdiKhkuSelect.Text = "空白検索"
        Me.RdiKhkuSelect.UseVisualStyleBackColor = True
        '
        'BtnTkyoSsyo
        '
        Me.BtnTkyoSsyo.Enabled = False
        Me.BtnTkyoSsyo.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnTkyoSsyo.Location = New System.Drawing.Point(344, 28)
        Me.BtnTkyoSsyo.Name = "BtnTkyoSsyo"
        Me.BtnTkyoSsyo.Size = New System.Drawing.Size(45, 23)
        Me.BtnTkyoSsyo.TabIndex = 240
        Me.BtnTkyoSsyo.Tag = "240"
        Me.BtnTkyoSsyo.Text = "参照"
        Me.BtnTkyoSsyo.UseVisualStyleBackColor = True
        '
        'CmbTkyoSelectJken
        '
        Me.CmbTkyoSelectJken.DropDownHeight = 400
        Me.CmbTkyoSelectJken.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTkyoSelectJken.Enabled = False
        Me.CmbTkyoSelectJken.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbTkyoSelectJken.FormattingEnabled = True
        Me.CmbTkyoSelectJken.IntegralHeight = False
        Me.CmbTkyoSelectJken.Location = New System.Drawing.Point(395, 28)
        Me.CmbTkyoSelectJken.Name = "CmbTkyoSelectJken"
        Me.CmbTkyoSelectJken.Size = New System.Drawing.Size(95, 23)
        Me.CmbTkyoSelectJken.TabIndex = 250
        Me.CmbTkyoSelectJken.Tag = "250"
        '
        'TxtTkyoSelect
        '
        Me.TxtTkyoSelect.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtTkyoSelect.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtTkyoSelect.Location = New System.Drawing.Point(106, 27)
        Me.TxtTkyoSelect.MaxLength = 28
        Me.TxtTkyoSelect.Name = "TxtTkyoSelect"
        Me.TxtTkyoSelect.Size = New System.Drawing.Size(232, 22)
        Me.TxtTkyoSelect.TabIndex = 230
        Me.TxtTkyoSelect.Tag = "230"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CmbSohiKbnFsk)
        Me.GroupBox4.Controls.Add(Me.CmbSyhziKbnEnd)
        Me.GroupBox4.Controls.Add(Me.CmbSyhziKbnStart)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(12, 310)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 10)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(592, 56)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "消費税区分"
        '
        'CmbSohiKbnFsk
        '
        Me.CmbSohiKbnFsk.DropDownHeight = 400
        Me.CmbSohiKbnFsk.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSohiKbnFsk.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbSohiKbnFsk.FormattingEnabled = True
        Me.CmbSohiKbnFsk.IntegralHeight = False
        Me.CmbSohiKbnFsk.Location = New System.Drawing.Point(298, 21)
        Me.CmbSohiKbnFsk.Name = "CmbSohiKbnFsk"
        Me.CmbSohiKbnFsk.Size = New System.Drawing.Size(78, 23)
        Me.CmbSohiKbnFsk.TabIndex = 210
        Me.CmbSohiKbnFsk.Tag = "210"
        '
        'CmbSyhziKbnEnd
        '
        Me.CmbSyhziKbnEnd.DropDownHeight = 400
        Me.CmbSyhziKbnEnd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSyhziKbnEnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbSyhziKbnEnd.FormattingEnabled = True
        Me.CmbSyhziKbnEnd.IntegralHeight = False
        Me.CmbSyhziKbnEnd.Location = New System.Drawing.Point(153, 21)
        Me.CmbSyhziKbnEnd.MaxDropDownItems = 10
        Me.CmbSyhziKbnEnd.Name = "CmbSyhziKbnEnd"
        Me.CmbSyhziKbnEnd.Size = New System.Drawing.Size(124, 23)
        Me.CmbSyhziKbnEnd.TabIndex = 200
        Me.CmbSyhziKbnEnd.Tag = "200"
        '
        'CmbSyhziKbnStart
        '
        Me.CmbSyhziKbnStart.DropDownHeight = 400
        Me.CmbSyhziKbnStart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSyhziKbnStart.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbSyhziKbnStart.FormattingEnabled = True
        Me.CmbSyhziKbnStart.IntegralHeight = False
        Me.CmbSyhziKbnStart.Location = New System.Drawing.Point(6, 21)
        Me.CmbSyhziKbnStart.MaxDropDownItems = 10
        Me.CmbSyhziKbnStart.Name = "CmbSyhziKbnStart"
        Me.CmbSyhziKbnStart.Size = New System.Drawing.Size(113, 23)
        Me.CmbSyhziKbnStart.TabIndex = 190
        Me.CmbSyhziKbnStart.Tag = "190"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(125, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 15)
        Me.Label11.TabIndex = 65
        Me.Label11.Text = "～"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TxtKngkEnd)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.TxtKngkStart)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 244)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(3, 10, 3, 10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(592, 56)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "金　　額"
        '
        'TxtKngkEnd
        '
        Me.TxtKngkEnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKngkEnd.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKngkEnd.Location = New System.Drawing.Point(192, 21)
        Me.TxtKngkEnd.MaxLength = 10
        Me.TxtKngkEnd.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.TxtKngkEnd.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.TxtKngkEnd.Name = "TxtKngkEnd"
        Me.TxtKngkEnd.ShortcutsEnabled = False
        Me.TxtKngkEnd.Size = New System.Drawing.Size(121, 22)
        Me.TxtKngkEnd.TabIndex = 180
        Me.TxtKngkEnd.Tag = "180"
        Me.TxtKngkEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(313, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 15)
        Me.Label9.TabIndex = 65
        Me.Label9.Text = "円"
        '
        'TxtKngkStart
        '
        Me.TxtKngkStart.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKngkStart.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKngkStart.Location = New System.Drawing.Point(6, 21)
        Me.TxtKngkStart.MaxLength = 10
        Me.TxtKngkStart.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.TxtKngkStart.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.TxtKngkStart.Name = "TxtKngkStart"
        Me.TxtKngkStart.ShortcutsEnabled = False
        Me.TxtKngkStart.Size = New System.Drawing.Size(121, 22)
        Me.TxtKngkStart.TabIndex = 170
        Me.TxtKngkStart.Tag = "170"
        Me.TxtKngkStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(127, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 15)
        Me.Label8.TabIndex = 65
        Me.Label8.Text = "円　～"
        '
        'groupBoxSlipCode
        '
        Me.groupBoxSlipCode.Controls.Add(Me.TxtDnpyNoEnd)
        Me.groupBoxSlipCode.Controls.Add(Me.TxtDnpyNoStart)
        Me.groupBoxSlipCode.Controls.Add(Me.lblTo1)
        Me.groupBoxSlipCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.groupBoxSlipCode.Location = New System.Drawing.Point(11, 77)
        Me.groupBoxSlipCode.Name = "groupBoxSlipCode"
        Me.groupBoxSlipCode.Size = New System.Drawing.Size(593, 56)
        Me.groupBoxSlipCode.TabIndex = 2
        Me.groupBoxSlipCode.TabStop = False
        Me.groupBoxSlipCode.Text = "伝票番号"
        '
        'TxtDnpyNoEnd
        '
        Me.TxtDnpyNoEnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtDnpyNoEnd.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtDnpyNoEnd.Location = New System.Drawing.Point(101, 21)
        Me.TxtDnpyNoEnd.MaxLength = 5
        Me.TxtDnpyNoEnd.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtDnpyNoEnd.MinValue = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.TxtDnpyNoEnd.Name = "TxtDnpyNoEnd"
        Me.TxtDnpyNoEnd.ShortcutsEnabled = False
        Me.TxtDnpyNoEnd.Size = New System.Drawing.Size(52, 22)
        Me.TxtDnpyNoEnd.TabIndex = 90
        Me.TxtDnpyNoEnd.Tag = "90"
        Me.TxtDnpyNoEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtDnpyNoStart
        '
        Me.TxtDnpyNoStart.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtDnpyNoStart.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtDnpyNoStart.Location = New System.Drawing.Point(7, 21)
        Me.TxtDnpyNoStart.MaxLength = 5
        Me.TxtDnpyNoStart.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtDnpyNoStart.MinValue = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.TxtDnpyNoStart.Name = "TxtDnpyNoStart"
        Me.TxtDnpyNoStart.ShortcutsEnabled = False
        Me.TxtDnpyNoStart.Size = New System.Drawing.Size(52, 22)
        Me.TxtDnpyNoStart.TabIndex = 80
        Me.TxtDnpyNoStart.Tag = "80"
        Me.TxtDnpyNoStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTo1
        '
        Me.lblTo1.AutoSize = True
        Me.lblTo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTo1.Location = New System.Drawing.Point(69, 24)
        Me.lblTo1.Name = "lblTo1"
        Me.lblTo1.Size = New System.Drawing.Size(23, 15)
        Me.lblTo1.TabIndex = 65
        Me.lblTo1.Text = "～"
        '
        'BtnEnter
        '
        Me.BtnEnter.Caption = "実行"
        Me.BtnEnter.Location = New System.Drawing.Point(472, 455)
        Me.BtnEnter.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Enter
        Me.BtnEnter.Size = New System.Drawing.Size(55, 32)
        Me.BtnEnter.TabIndex = 1
        Me.BtnEnter.TabStop = False
        Me.BtnEnter.Tag = "10"
        '
        'BtnEsc
        '
        Me.BtnEsc.Caption = "閉じる"
        Me.BtnEsc.Location = New System.Drawing.Point(542, 455)
        Me.BtnEsc.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEsc.Name = "BtnEsc"
        Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Esc
        Me.BtnEsc.Size = New System.Drawing.Size(55, 32)
        Me.BtnEsc.TabIndex = 1
        Me.BtnEsc.TabStop = False
        Me.BtnEsc.Tag = "10"
        '
        'BtnF2
        '
        Me.BtnF2.Caption = "半角/全角"
        Me.BtnF2.Location = New System.Drawing.Point(15, 455)
        Me.BtnF2.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnF2.Name = "BtnF2"
        Me.BtnF2.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F2
        Me.BtnF2.Size = New System.Drawing.Size(55, 32)
        Me.BtnF2.TabIndex = 1
        Me.BtnF2.TabStop = False
        Me.BtnF2.Tag = "27"
        '
        'BtnF4
        '
        Me.BtnF4.Caption = "初期化"
        Me.BtnF4.Location = New System.Drawing.Point(128, 455)
        Me.BtnF4.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnF4.Name = "BtnF4"
        Me.BtnF4.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F4
        Me.BtnF4.Size = New System.Drawing.Size(55, 32)
        Me.BtnF4.TabIndex = 7
        Me.BtnF4.TabStop = False
        Me.BtnF4.Tag = "27"
        '
        'FB01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(617, 496)
        Me.Controls.Add(Me.BtnF4)
        Me.Controls.Add(Me.BtnF2)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.BtnEnter)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.groupBoxSlipCode)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "FB01Form"
        Me.ShowIcon = False
        Me.Text = "検索"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.groupBoxSlipCode.ResumeLayout(False)
        Me.groupBoxSlipCode.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
