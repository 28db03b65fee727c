Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IB01CForm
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmbSskCdTo = New System.Windows.Forms.ComboBox()
        Me.cmbSskCdFrom = New System.Windows.Forms.ComboBox()
        Me.chkTaishoNenOnly = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.CmbPath = New System.Windows.Forms.ComboBox()
        Me.txtDnpyNoTo = New System.Windows.Forms.TextBox()
        Me.txtDnpyNoFrom = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtKaikeinen = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.RdiOr = New System.Windows.Forms.RadioButton()
        Me.RdiAnd = New System.Windows.Forms.RadioButton()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtNoTo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtSskCdTo = New System.Windows.Forms.TextBox()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.TxtSskCdFrom = New System.Windows.Forms.TextBox()
        Me.TxtNoFrom = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtDateStartYYYY = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtDateStartMM = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.TxtDateEndDD = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.TxtDateStartDD = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.TxtDateEndMM = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtDateEndYYYY = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF4 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmbSskCdTo)
        Me.Panel1.Controls.Add(Me.cmbSskCdFrom)
        Me.Panel1.Controls.Add(Me.chkTaishoNenOnly)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.CmbPath)
        Me.Panel1.Controls.Add(Me.txtDnpyNoTo)
        Me.Panel1.Controls.Add(Me.txtDnpyNoFrom)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.txtKaikeinen)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.RdiOr)
        Me.Panel1.Controls.Add(Me.RdiAnd)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.TxtNoTo)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.TxtSskCdTo)
        Me.Panel1.Controls.Add(Me.TxtName)
        Me.Panel1.Controls.Add(Me.TxtSskCdFrom)
        Me.Panel1.Controls.Add(Me.TxtNoFrom)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.TxtDateStartYYYY)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.TxtDateStartMM)
        Me.Panel1.Controls.Add(Me.TxtDateEndDD)
        Me.Panel1.Controls.Add(Me.TxtDateStartDD)
        Me.Panel1.Controls.Add(Me.TxtDateEndMM)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.TxtDateEndYYYY)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(527, 287)
        Me.Panel1.TabIndex = 117
        '
        'cmbSskCdTo
        '
        Me.cmbSskCdTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSskCdTo.FormattingEnabled = True
        Me.cmbSskCdTo.Location = New System.Drawing.Point(338, 130)
        Me.cmbSskCdTo.Name = "cmbSskCdTo"
        Me.cmbSskCdTo.Size = New System.Drawing.Size(166, 23)
        Me.cmbSskCdTo.TabIndex = 120
        '
        'cmbSskCdFrom
        '
        Me.cmbSskCdFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSskCdFrom.FormattingEnabled = True
        Me.cmbSskCdFrom.Location = New System.Drawing.Point(132, 130)
        Me.cmbSskCdFrom.Name = "cmbSskCdFrom"
        Me.cmbSskCdFrom.Size = New System.Drawing.Size(166, 23)
        Me.cmbSskCdFrom.TabIndex = 110
        '
        'chkTaishoNenOnly
        '
        Me.chkTaishoNenOnly.AutoSize = True
        Me.chkTaishoNenOnly.Location = New System.Drawing.Point(10, 251)
        Me.chkTaishoNenOnly.Name = "chkTaishoNenOnly"
        Me.chkTaishoNenOnly.Size = New System.Drawing.Size(266, 19)
        Me.chkTaishoNenOnly.TabIndex = 171
        Me.chkTaishoNenOnly.Text = "で利用できる会計年のみ表示する"
        Me.chkTaishoNenOnly.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(7, 161)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(119, 15)
        Me.Label18.TabIndex = 147
        Me.Label18.Text = "フ ォ ル ダ ："
        '
        'CmbPath
        '
        Me.CmbPath.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPath.FormattingEnabled = True
        Me.CmbPath.Items.AddRange(New Object() {"すべて"})
        Me.CmbPath.Location = New System.Drawing.Point(132, 158)
        Me.CmbPath.Name = "CmbPath"
        Me.CmbPath.Size = New System.Drawing.Size(166, 23)
        Me.CmbPath.TabIndex = 130
        '
        'txtDnpyNoTo
        '
        Me.txtDnpyNoTo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtDnpyNoTo.Location = New System.Drawing.Point(232, 188)
        Me.txtDnpyNoTo.MaxLength = 5
        Me.txtDnpyNoTo.Name = "txtDnpyNoTo"
        Me.txtDnpyNoTo.ShortcutsEnabled = False
        Me.txtDnpyNoTo.Size = New System.Drawing.Size(65, 22)
        Me.txtDnpyNoTo.TabIndex = 150
        Me.txtDnpyNoTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDnpyNoFrom
        '
        Me.txtDnpyNoFrom.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtDnpyNoFrom.Location = New System.Drawing.Point(132, 188)
        Me.txtDnpyNoFrom.MaxLength = 5
        Me.txtDnpyNoFrom.Name = "txtDnpyNoFrom"
        Me.txtDnpyNoFrom.ShortcutsEnabled = False
        Me.txtDnpyNoFrom.Size = New System.Drawing.Size(65, 22)
        Me.txtDnpyNoFrom.TabIndex = 140
        Me.txtDnpyNoFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(203, 191)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 15)
        Me.Label1.TabIndex = 143
        Me.Label1.Text = "～"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(7, 191)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(119, 15)
        Me.Label17.TabIndex = 142
        Me.Label17.Text = "最終伝票番号："
        '
        'txtKaikeinen
        '
        Me.txtKaikeinen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtKaikeinen.Location = New System.Drawing.Point(132, 15)
        Me.txtKaikeinen.MaxLength = 4
        Me.txtKaikeinen.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtKaikeinen.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtKaikeinen.Name = "txtKaikeinen"
        Me.txtKaikeinen.ShortcutsEnabled = False
        Me.txtKaikeinen.Size = New System.Drawing.Size(42, 22)
        Me.txtKaikeinen.TabIndex = 10
        Me.txtKaikeinen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(7, 18)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(119, 15)
        Me.Label16.TabIndex = 141
        Me.Label16.Text = "会  計  年  ："
        '
        'RdiOr
        '
        Me.RdiOr.AutoSize = True
        Me.RdiOr.Location = New System.Drawing.Point(196, 216)
        Me.RdiOr.Name = "RdiOr"
        Me.RdiOr.Size = New System.Drawing.Size(41, 19)
        Me.RdiOr.TabIndex = 170
        Me.RdiOr.Text = "OR"
        Me.RdiOr.UseVisualStyleBackColor = True
        '
        'RdiAnd
        '
        Me.RdiAnd.AutoSize = True
        Me.RdiAnd.Checked = True
        Me.RdiAnd.Location = New System.Drawing.Point(132, 216)
        Me.RdiAnd.Name = "RdiAnd"
        Me.RdiAnd.Size = New System.Drawing.Size(49, 19)
        Me.RdiAnd.TabIndex = 160
        Me.RdiAnd.TabStop = True
        Me.RdiAnd.Text = "AND"
        Me.RdiAnd.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(7, 218)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(119, 15)
        Me.Label15.TabIndex = 117
        Me.Label15.Text = "検索条件指定："
        '
        'TxtNoTo
        '
        Me.TxtNoTo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtNoTo.Location = New System.Drawing.Point(293, 72)
        Me.TxtNoTo.MaxLength = 8
        Me.TxtNoTo.Name = "TxtNoTo"
        Me.TxtNoTo.ShortcutsEnabled = False
        Me.TxtNoTo.Size = New System.Drawing.Size(134, 22)
        Me.TxtNoTo.TabIndex = 40
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 15)
        Me.Label2.TabIndex = 89
        Me.Label2.Text = "事 業 主 名 ："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 15)
        Me.Label3.TabIndex = 90
        Me.Label3.Text = "会 員 番 号 ："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(119, 15)
        Me.Label4.TabIndex = 91
        Me.Label4.Text = "最終更新日　："
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(309, 133)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(23, 15)
        Me.Label14.TabIndex = 112
        Me.Label14.Text = "～"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 133)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(119, 15)
        Me.Label5.TabIndex = 92
        Me.Label5.Text = "組織コード  ："
        '
        'TxtSskCdTo
        '
        Me.TxtSskCdTo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtSskCdTo.Location = New System.Drawing.Point(338, 130)
        Me.TxtSskCdTo.MaxLength = 8
        Me.TxtSskCdTo.Name = "TxtSskCdTo"
        Me.TxtSskCdTo.ShortcutsEnabled = False
        Me.TxtSskCdTo.Size = New System.Drawing.Size(134, 22)
        Me.TxtSskCdTo.TabIndex = 120
        Me.TxtSskCdTo.Visible = False
        '
        'TxtName
        '
        Me.TxtName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtName.Location = New System.Drawing.Point(132, 43)
        Me.TxtName.MaxLength = 12
        Me.TxtName.Name = "TxtName"
        Me.TxtName.ShortcutsEnabled = False
        Me.TxtName.Size = New System.Drawing.Size(134, 22)
        Me.TxtName.TabIndex = 20
        '
        'TxtSskCdFrom
        '
        Me.TxtSskCdFrom.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtSskCdFrom.Location = New System.Drawing.Point(132, 130)
        Me.TxtSskCdFrom.MaxLength = 8
        Me.TxtSskCdFrom.Name = "TxtSskCdFrom"
        Me.TxtSskCdFrom.ShortcutsEnabled = False
        Me.TxtSskCdFrom.Size = New System.Drawing.Size(134, 22)
        Me.TxtSskCdFrom.TabIndex = 110
        Me.TxtSskCdFrom.Visible = False
        '
        'TxtNoFrom
        '
        Me.TxtNoFrom.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtNoFrom.Location = New System.Drawing.Point(132, 72)
        Me.TxtNoFrom.MaxLength = 8
        Me.TxtNoFrom.Name = "TxtNoFrom"
        Me.TxtNoFrom.ShortcutsEnabled = False
        Me.TxtNoFrom.Size = New System.Drawing.Size(134, 22)
        Me.TxtNoFrom.TabIndex = 30
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(487, 103)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(23, 15)
        Me.Label13.TabIndex = 109
        Me.Label13.Text = "日"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(268, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 15)
        Me.Label6.TabIndex = 96
        Me.Label6.Text = "～"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(435, 104)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 15)
        Me.Label11.TabIndex = 108
        Me.Label11.Text = "月"
        '
        'TxtDateStartYYYY
        '
        Me.TxtDateStartYYYY.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtDateStartYYYY.Location = New System.Drawing.Point(132, 100)
        Me.TxtDateStartYYYY.MaxLength = 4
        Me.TxtDateStartYYYY.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtDateStartYYYY.MinValue = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.TxtDateStartYYYY.Name = "TxtDateStartYYYY"
        Me.TxtDateStartYYYY.ShortcutsEnabled = False
        Me.TxtDateStartYYYY.Size = New System.Drawing.Size(42, 22)
        Me.TxtDateStartYYYY.TabIndex = 50
        Me.TxtDateStartYYYY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(382, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(23, 15)
        Me.Label12.TabIndex = 107
        Me.Label12.Text = "年"
        '
        'TxtDateStartMM
        '
        Me.TxtDateStartMM.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtDateStartMM.Location = New System.Drawing.Point(199, 100)
        Me.TxtDateStartMM.MaxLength = 2
        Me.TxtDateStartMM.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtDateStartMM.MinValue = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.TxtDateStartMM.Name = "TxtDateStartMM"
        Me.TxtDateStartMM.ShortcutsEnabled = False
        Me.TxtDateStartMM.Size = New System.Drawing.Size(27, 22)
        Me.TxtDateStartMM.TabIndex = 60
        Me.TxtDateStartMM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtDateEndDD
        '
        Me.TxtDateEndDD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtDateEndDD.Location = New System.Drawing.Point(458, 100)
        Me.TxtDateEndDD.MaxLength = 2
        Me.TxtDateEndDD.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtDateEndDD.MinValue = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.TxtDateEndDD.Name = "TxtDateEndDD"
        Me.TxtDateEndDD.ShortcutsEnabled = False
        Me.TxtDateEndDD.Size = New System.Drawing.Size(27, 22)
        Me.TxtDateEndDD.TabIndex = 100
        Me.TxtDateEndDD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtDateStartDD
        '
        Me.TxtDateStartDD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtDateStartDD.Location = New System.Drawing.Point(251, 100)
        Me.TxtDateStartDD.MaxLength = 2
        Me.TxtDateStartDD.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtDateStartDD.MinValue = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.TxtDateStartDD.Name = "TxtDateStartDD"
        Me.TxtDateStartDD.ShortcutsEnabled = False
        Me.TxtDateStartDD.Size = New System.Drawing.Size(27, 22)
        Me.TxtDateStartDD.TabIndex = 70
        Me.TxtDateStartDD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtDateEndMM
        '
        Me.TxtDateEndMM.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtDateEndMM.Location = New System.Drawing.Point(406, 100)
        Me.TxtDateEndMM.MaxLength = 2
        Me.TxtDateEndMM.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtDateEndMM.MinValue = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.TxtDateEndMM.Name = "TxtDateEndMM"
        Me.TxtDateEndMM.ShortcutsEnabled = False
        Me.TxtDateEndMM.Size = New System.Drawing.Size(27, 22)
        Me.TxtDateEndMM.TabIndex = 90
        Me.TxtDateEndMM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(175, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 15)
        Me.Label7.TabIndex = 100
        Me.Label7.Text = "年"
        '
        'TxtDateEndYYYY
        '
        Me.TxtDateEndYYYY.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtDateEndYYYY.Location = New System.Drawing.Point(338, 100)
        Me.TxtDateEndYYYY.MaxLength = 4
        Me.TxtDateEndYYYY.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtDateEndYYYY.MinValue = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.TxtDateEndYYYY.Name = "TxtDateEndYYYY"
        Me.TxtDateEndYYYY.ShortcutsEnabled = False
        Me.TxtDateEndYYYY.Size = New System.Drawing.Size(42, 22)
        Me.TxtDateEndYYYY.TabIndex = 80
        Me.TxtDateEndYYYY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(228, 104)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 15)
        Me.Label8.TabIndex = 101
        Me.Label8.Text = "月"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(309, 104)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 15)
        Me.Label10.TabIndex = 103
        Me.Label10.Text = "～"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(280, 103)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 15)
        Me.Label9.TabIndex = 102
        Me.Label9.Text = "日"
        '
        'BtnEsc
        '
        Me.BtnEsc.Caption = "閉じる"
        Me.BtnEsc.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEsc.Location = New System.Drawing.Point(484, 305)
        Me.BtnEsc.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnEsc.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEsc.Name = "BtnEsc"
        Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.Esc
        Me.BtnEsc.Size = New System.Drawing.Size(55, 32)
        Me.BtnEsc.TabIndex = 290
        Me.BtnEsc.TabStop = False
        '
        'BtnEnter
        '
        Me.BtnEnter.Caption = "確定"
        Me.BtnEnter.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEnter.Location = New System.Drawing.Point(423, 305)
        Me.BtnEnter.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnEnter.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.Enter
        Me.BtnEnter.Size = New System.Drawing.Size(55, 32)
        Me.BtnEnter.TabIndex = 280
        Me.BtnEnter.TabStop = False
        '
        'BtnF4
        '
        Me.BtnF4.Caption = "初期化"
        Me.BtnF4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnF4.Location = New System.Drawing.Point(195, 305)
        Me.BtnF4.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnF4.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnF4.Name = "BtnF4"
        Me.BtnF4.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F4
        Me.BtnF4.Size = New System.Drawing.Size(55, 32)
        Me.BtnF4.TabIndex = 294
        Me.BtnF4.TabStop = False
        '
        'IB01CForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(551, 349)
        Me.Controls.Add(Me.BtnF4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.BtnEnter)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "IB01CForm"
        Me.ShowIcon = False
        Me.Text = "検索条件"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RdiOr As System.Windows.Forms.RadioButton
    Friend WithEvents RdiAnd As System.Windows.Forms.RadioButton
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TxtNoTo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtSskCdTo As System.Windows.Forms.TextBox
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents TxtSskCdFrom As System.Windows.Forms.TextBox
    Friend WithEvents TxtNoFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtDateStartYYYY As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtDateStartMM As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtDateEndDD As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtDateStartDD As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtDateEndMM As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtDateEndYYYY As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtKaikeinen As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtDnpyNoTo As System.Windows.Forms.TextBox
    Friend WithEvents txtDnpyNoFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents CmbPath As System.Windows.Forms.ComboBox
    Friend WithEvents chkTaishoNenOnly As System.Windows.Forms.CheckBox
    Friend WithEvents cmbSskCdFrom As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSskCdTo As System.Windows.Forms.ComboBox
    Friend WithEvents BtnF4 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
End Class
End Namespace
