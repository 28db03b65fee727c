Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class II01Form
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
    ' コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TxtKkn3EndDay = New Cylelix.BRA.Nichijou.Common.NumberText
        Me.TxtKkn3EndMonth = New Cylelix.BRA.Nichijou.Common.NumberText
        Me.TxtKkn3EndYear = New Cylelix.BRA.Nichijou.Common.NumberText
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.TxtKkn3StrDay = New Cylelix.BRA.Nichijou.Common.NumberText
        Me.TxtKkn3StrMonth = New Cylelix.BRA.Nichijou.Common.NumberText
        Me.TxtKkn3StrYear = New Cylelix.BRA.Nichijou.Common.NumberText
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.TxtKkn2EndDay = New Cylelix.BRA.Nichijou.Common.NumberText
        Me.TxtKkn2EndMonth = New Cylelix.BRA.Nichijou.Common.NumberText
        Me.TxtKkn2EndYear = New Cylelix.BRA.Nichijou.Common.NumberText
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TxtKkn2StrDay = New Cylelix.BRA.Nichijou.Common.NumberText
        Me.TxtKkn2StrMonth = New Cylelix.BRA.Nichijou.Common.NumberText
        Me.TxtKkn2StrYear = New Cylelix.BRA.Nichijou.Common.NumberText
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.TxtKkn1EndDay = New Cylelix.BRA.Nichijou.Common.NumberText
        Me.TxtKkn1EndMonth = New Cylelix.BRA.Nichijou.Common.NumberText
        Me.TxtKkn1EndYear = New Cylelix.BRA.Nichijou.Common.NumberText
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TxtKkn1StrDay = New Cylelix.BRA.Nichijou.Common.NumberText
        Me.TxtKkn1StrMonth = New Cylelix.BRA.Nichijou.Common.NumberText
        Me.TxtKkn1StrYear = New Cylelix.BRA.Nichijou.Common.NumberText
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ChkInputLock = New System.Windows.Forms.CheckBox
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxtKkn3EndDay)
        Me.GroupBox1.Controls.Add(Me.TxtKkn3EndMonth)
        Me.GroupBox1.Controls.Add(Me.TxtKkn3EndYear)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.TxtKkn3StrDay)
        Me.GroupBox1.Controls.Add(Me.TxtKkn3StrMonth)
        Me.GroupBox1.Controls.Add(Me.TxtKkn3StrYear)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.TxtKkn2EndDay)
        Me.GroupBox1.Controls.Add(Me.TxtKkn2EndMonth)
        Me.GroupBox1.Controls.Add(Me.TxtKkn2EndYear)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.TxtKkn2StrDay)
        Me.GroupBox1.Controls.Add(Me.TxtKkn2StrMonth)
        Me.GroupBox1.Controls.Add(Me.TxtKkn2StrYear)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.TxtKkn1EndDay)
        Me.GroupBox1.Controls.Add(Me.TxtKkn1EndMonth)
        Me.GroupBox1.Controls.Add(Me.TxtKkn1EndYear)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.TxtKkn1StrDay)
        Me.GroupBox1.Controls.Add(Me.TxtKkn1StrMonth)
        Me.GroupBox1.Controls.Add(Me.TxtKkn1StrYear)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(22, 60)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(509, 172)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "入力ロック期間"
        '
        'TxtKkn3EndDay
        '
        Me.TxtKkn3EndDay.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkn3EndDay.Location = New System.Drawing.Point(434, 125)
        Me.TxtKkn3EndDay.MaxLength = 2
        Me.TxtKkn3EndDay.MaxValue = New Decimal(New Integer() {31, 0, 0, 0})
        Me.TxtKkn3EndDay.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtKkn3EndDay.Name = "TxtKkn3EndDay"
        Me.TxtKkn3EndDay.ShortcutsEnabled = False
        Me.TxtKkn3EndDay.Size = New System.Drawing.Size(27, 22)
        Me.TxtKkn3EndDay.TabIndex = 190
        Me.TxtKkn3EndDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtKkn3EndMonth
        '
        Me.TxtKkn3EndMonth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkn3EndMonth.Location = New System.Drawing.Point(373, 125)
        Me.TxtKkn3EndMonth.MaxLength = 2
        Me.TxtKkn3EndMonth.MaxValue = New Decimal(New Integer() {12, 0, 0, 0})
        Me.TxtKkn3EndMonth.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtKkn3EndMonth.Name = "TxtKkn3EndMonth"
        Me.TxtKkn3EndMonth.ShortcutsEnabled = False
        Me.TxtKkn3EndMonth.Size = New System.Drawing.Size(27, 22)
        Me.TxtKkn3EndMonth.TabIndex = 180
        Me.TxtKkn3EndMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtKkn3EndYear
        '
        Me.TxtKkn3EndYear.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkn3EndYear.Location = New System.Drawing.Point(296, 125)
        Me.TxtKkn3EndYear.MaxLength = 4
        Me.TxtKkn3EndYear.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtKkn3EndYear.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtKkn3EndYear.Name = "TxtKkn3EndYear"
        Me.TxtKkn3EndYear.ShortcutsEnabled = False
        Me.TxtKkn3EndYear.Size = New System.Drawing.Size(43, 22)
        Me.TxtKkn3EndYear.TabIndex = 170
        Me.TxtKkn3EndYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(467, 132)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(22, 15)
        Me.Label17.TabIndex = 38
        Me.Label17.Text = "日"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(406, 132)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(22, 15)
        Me.Label18.TabIndex = 37
        Me.Label18.Text = "月"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(345, 132)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(22, 15)
        Me.Label19.TabIndex = 36
        Me.Label19.Text = "年"
        '
        'TxtKkn3StrDay
        '
        Me.TxtKkn3StrDay.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkn3StrDay.Location = New System.Drawing.Point(207, 125)
        Me.TxtKkn3StrDay.MaxLength = 2
        Me.TxtKkn3StrDay.MaxValue = New Decimal(New Integer() {31, 0, 0, 0})
        Me.TxtKkn3StrDay.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtKkn3StrDay.Name = "TxtKkn3StrDay"
        Me.TxtKkn3StrDay.ShortcutsEnabled = False
        Me.TxtKkn3StrDay.Size = New System.Drawing.Size(27, 22)
        Me.TxtKkn3StrDay.TabIndex = 160
        Me.TxtKkn3StrDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtKkn3StrMonth
        '
        Me.TxtKkn3StrMonth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkn3StrMonth.Location = New System.Drawing.Point(146, 125)
        Me.TxtKkn3StrMonth.MaxLength = 2
        Me.TxtKkn3StrMonth.MaxValue = New Decimal(New Integer() {12, 0, 0, 0})
        Me.TxtKkn3StrMonth.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtKkn3StrMonth.Name = "TxtKkn3StrMonth"
        Me.TxtKkn3StrMonth.ShortcutsEnabled = False
        Me.TxtKkn3StrMonth.Size = New System.Drawing.Size(27, 22)
        Me.TxtKkn3StrMonth.TabIndex = 150
        Me.TxtKkn3StrMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtKkn3StrYear
        '
        Me.TxtKkn3StrYear.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkn3StrYear.Location = New System.Drawing.Point(69, 125)
        Me.TxtKkn3StrYear.MaxLength = 4
        Me.TxtKkn3StrYear.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtKkn3StrYear.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtKkn3StrYear.Name = "TxtKkn3StrYear"
        Me.TxtKkn3StrYear.ShortcutsEnabled = False
        Me.TxtKkn3StrYear.Size = New System.Drawing.Size(43, 22)
        Me.TxtKkn3StrYear.TabIndex = 140
        Me.TxtKkn3StrYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(268, 132)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(22, 15)
        Me.Label20.TabIndex = 32
        Me.Label20.Text = "～"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(240, 132)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(22, 15)
        Me.Label21.TabIndex = 31
        Me.Label21.Text = "日"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(179, 132)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(22, 15)
        Me.Label22.TabIndex = 30
        Me.Label22.Text = "月"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(118, 132)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(22, 15)
        Me.Label23.TabIndex = 29
        Me.Label23.Text = "年"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(16, 128)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(47, 15)
        Me.Label24.TabIndex = 28
        Me.Label24.Text = "期間３"
        '
        'TxtKkn2EndDay
        '
        Me.TxtKkn2EndDay.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkn2EndDay.Location = New System.Drawing.Point(434, 76)
        Me.TxtKkn2EndDay.MaxLength = 2
        Me.TxtKkn2EndDay.MaxValue = New Decimal(New Integer() {31, 0, 0, 0})
        Me.TxtKkn2EndDay.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtKkn2EndDay.Name = "TxtKkn2EndDay"
        Me.TxtKkn2EndDay.ShortcutsEnabled = False
        Me.TxtKkn2EndDay.Size = New System.Drawing.Size(27, 22)
        Me.TxtKkn2EndDay.TabIndex = 130
        Me.TxtKkn2EndDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtKkn2EndMonth
        '
        Me.TxtKkn2EndMonth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkn2EndMonth.Location = New System.Drawing.Point(373, 76)
        Me.TxtKkn2EndMonth.MaxLength = 2
        Me.TxtKkn2EndMonth.MaxValue = New Decimal(New Integer() {12, 0, 0, 0})
        Me.TxtKkn2EndMonth.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtKkn2EndMonth.Name = "TxtKkn2EndMonth"
        Me.TxtKkn2EndMonth.ShortcutsEnabled = False
        Me.TxtKkn2EndMonth.Size = New System.Drawing.Size(27, 22)
        Me.TxtKkn2EndMonth.TabIndex = 120
        Me.TxtKkn2EndMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtKkn2EndYear
        '
        Me.TxtKkn2EndYear.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkn2EndYear.Location = New System.Drawing.Point(296, 76)
        Me.TxtKkn2EndYear.MaxLength = 4
        Me.TxtKkn2EndYear.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtKkn2EndYear.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtKkn2EndYear.Name = "TxtKkn2EndYear"
        Me.TxtKkn2EndYear.ShortcutsEnabled = False
        Me.TxtKkn2EndYear.Size = New System.Drawing.Size(43, 22)
        Me.TxtKkn2EndYear.TabIndex = 110
        Me.TxtKkn2EndYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(467, 83)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(22, 15)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "日"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(406, 83)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(22, 15)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "月"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(345, 83)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(22, 15)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "年"
        '
        'TxtKkn2StrDay
        '
        Me.TxtKkn2StrDay.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkn2StrDay.Location = New System.Drawing.Point(207, 76)
        Me.TxtKkn2StrDay.MaxLength = 2
        Me.TxtKkn2StrDay.MaxValue = New Decimal(New Integer() {31, 0, 0, 0})
        Me.TxtKkn2StrDay.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtKkn2StrDay.Name = "TxtKkn2StrDay"
        Me.TxtKkn2StrDay.ShortcutsEnabled = False
        Me.TxtKkn2StrDay.Size = New System.Drawing.Size(27, 22)
        Me.TxtKkn2StrDay.TabIndex = 100
        Me.TxtKkn2StrDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtKkn2StrMonth
        '
        Me.TxtKkn2StrMonth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkn2StrMonth.Location = New System.Drawing.Point(146, 76)
        Me.TxtKkn2StrMonth.MaxLength = 2
        Me.TxtKkn2StrMonth.MaxValue = New Decimal(New Integer() {12, 0, 0, 0})
        Me.TxtKkn2StrMonth.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtKkn2StrMonth.Name = "TxtKkn2StrMonth"
        Me.TxtKkn2StrMonth.ShortcutsEnabled = False
        Me.TxtKkn2StrMonth.Size = New System.Drawing.Size(27, 22)
        Me.TxtKkn2StrMonth.TabIndex = 90
        Me.TxtKkn2StrMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtKkn2StrYear
        '
        Me.TxtKkn2StrYear.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkn2StrYear.Location = New System.Drawing.Point(69, 76)
        Me.TxtKkn2StrYear.MaxLength = 4
        Me.TxtKkn2StrYear.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtKkn2StrYear.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtKkn2StrYear.Name = "TxtKkn2StrYear"
        Me.TxtKkn2StrYear.ShortcutsEnabled = False
        Me.TxtKkn2StrYear.Size = New System.Drawing.Size(43, 22)
        Me.TxtKkn2StrYear.TabIndex = 80
        Me.TxtKkn2StrYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(268, 83)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(22, 15)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "～"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(240, 83)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(22, 15)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "日"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(179, 83)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(22, 15)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "月"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(118, 83)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(22, 15)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "年"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(16, 79)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(47, 15)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "期間２"
        '
        'TxtKkn1EndDay
        '
        Me.TxtKkn1EndDay.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkn1EndDay.Location = New System.Drawing.Point(434, 28)
        Me.TxtKkn1EndDay.MaxLength = 2
        Me.TxtKkn1EndDay.MaxValue = New Decimal(New Integer() {31, 0, 0, 0})
        Me.TxtKkn1EndDay.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtKkn1EndDay.Name = "TxtKkn1EndDay"
        Me.TxtKkn1EndDay.ShortcutsEnabled = False
        Me.TxtKkn1EndDay.Size = New System.Drawing.Size(27, 22)
        Me.TxtKkn1EndDay.TabIndex = 70
        Me.TxtKkn1EndDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtKkn1EndMonth
        '
        Me.TxtKkn1EndMonth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkn1EndMonth.Location = New System.Drawing.Point(373, 28)
        Me.TxtKkn1EndMonth.MaxLength = 2
        Me.TxtKkn1EndMonth.MaxValue = New Decimal(New Integer() {12, 0, 0, 0})
        Me.TxtKkn1EndMonth.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtKkn1EndMonth.Name = "TxtKkn1EndMonth"
        Me.TxtKkn1EndMonth.ShortcutsEnabled = False
        Me.TxtKkn1EndMonth.Size = New System.Drawing.Size(27, 22)
        Me.TxtKkn1EndMonth.TabIndex = 60
        Me.TxtKkn1EndMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtKkn1EndYear
        '
        Me.TxtKkn1EndYear.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkn1EndYear.Location = New System.Drawing.Point(296, 28)
        Me.TxtKkn1EndYear.MaxLength = 4
        Me.TxtKkn1EndYear.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtKkn1EndYear.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtKkn1EndYear.Name = "TxtKkn1EndYear"
        Me.TxtKkn1EndYear.ShortcutsEnabled = False
        Me.TxtKkn1EndYear.Size = New System.Drawing.Size(43, 22)
        Me.TxtKkn1EndYear.TabIndex = 50
        Me.TxtKkn1EndYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(467, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 15)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "日"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(406, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(22, 15)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "月"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(345, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(22, 15)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "年"
        '
        'TxtKkn1StrDay
        '
        Me.TxtKkn1StrDay.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkn1StrDay.Location = New System.Drawing.Point(207, 28)
        Me.TxtKkn1StrDay.MaxLength = 2
        Me.TxtKkn1StrDay.MaxValue = New Decimal(New Integer() {31, 0, 0, 0})
        Me.TxtKkn1StrDay.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtKkn1StrDay.Name = "TxtKkn1StrDay"
        Me.TxtKkn1StrDay.ShortcutsEnabled = False
        Me.TxtKkn1StrDay.Size = New System.Drawing.Size(27, 22)
        Me.TxtKkn1StrDay.TabIndex = 40
        Me.TxtKkn1StrDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtKkn1StrMonth
        '
        Me.TxtKkn1StrMonth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkn1StrMonth.Location = New System.Drawing.Point(146, 28)
        Me.TxtKkn1StrMonth.MaxLength = 2
        Me.TxtKkn1StrMonth.MaxValue = New Decimal(New Integer() {12, 0, 0, 0})
        Me.TxtKkn1StrMonth.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtKkn1StrMonth.Name = "TxtKkn1StrMonth"
        Me.TxtKkn1StrMonth.ShortcutsEnabled = False
        Me.TxtKkn1StrMonth.Size = New System.Drawing.Size(27, 22)
        Me.TxtKkn1StrMonth.TabIndex = 30
        Me.TxtKkn1StrMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtKkn1StrYear
        '
        Me.TxtKkn1StrYear.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKkn1StrYear.Location = New System.Drawing.Point(69, 28)
        Me.TxtKkn1StrYear.MaxLength = 4
        Me.TxtKkn1StrYear.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtKkn1StrYear.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtKkn1StrYear.Name = "TxtKkn1StrYear"
        Me.TxtKkn1StrYear.ShortcutsEnabled = False
        Me.TxtKkn1StrYear.Size = New System.Drawing.Size(43, 22)
        Me.TxtKkn1StrYear.TabIndex = 20
        Me.TxtKkn1StrYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(268, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 15)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "～"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(240, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 15)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "日"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(179, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "月"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(118, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "年"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "期間１"
        '
        'ChkInputLock
        '
        Me.ChkInputLock.AutoSize = True
        Me.ChkInputLock.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChkInputLock.Location = New System.Drawing.Point(22, 26)
        Me.ChkInputLock.Name = "ChkInputLock"
        Me.ChkInputLock.Size = New System.Drawing.Size(315, 19)
        Me.ChkInputLock.TabIndex = 1
        Me.ChkInputLock.Text = "入力ロック（仕訳の追加・修正・削除を禁止する）"
        Me.ChkInputLock.UseVisualStyleBackColor = True
        '
        'BtnEnter
        '
        Me.BtnEnter.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnEnter.Caption = "確定"
        Me.BtnEnter.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEnter.Location = New System.Drawing.Point(411, 242)
        Me.BtnEnter.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.BtnEnter.MaximumSize = New System.Drawing.Size(55, 32)
        Me.BtnEnter.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Enter
        Me.BtnEnter.Size = New System.Drawing.Size(55, 32)
        Me.BtnEnter.TabIndex = 191
        Me.BtnEnter.TabStop = False
        '
        'BtnEsc
        '
        Me.BtnEsc.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnEsc.Caption = "メニューへ"
        Me.BtnEsc.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEsc.Location = New System.Drawing.Point(476, 242)
        Me.BtnEsc.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.BtnEsc.MaximumSize = New System.Drawing.Size(55, 32)
        Me.BtnEsc.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEsc.Name = "BtnEsc"
        Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Esc
        Me.BtnEsc.Size = New System.Drawing.Size(55, 32)
        Me.BtnEsc.TabIndex = 192
        Me.BtnEsc.TabStop = False
        '
        'II01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(554, 279)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.BtnEnter)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ChkInputLock)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "II01Form"
        Me.ShowIcon = False
        Me.Text = "入力ロック"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ChkInputLock As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtKkn1StrDay As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtKkn1StrMonth As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtKkn1EndDay As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtKkn1EndMonth As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtKkn1EndYear As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtKkn3EndDay As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtKkn3EndMonth As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtKkn3EndYear As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtKkn3StrDay As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtKkn3StrMonth As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtKkn3StrYear As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TxtKkn2EndDay As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtKkn2EndMonth As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtKkn2EndYear As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtKkn2StrDay As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtKkn2StrMonth As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtKkn2StrYear As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Public WithEvents TxtKkn1StrYear As Cylelix.BRA.Nichijou.Common.NumberText
End Class
End Namespace
