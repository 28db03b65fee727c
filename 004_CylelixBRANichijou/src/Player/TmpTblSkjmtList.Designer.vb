Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> <Global.System.ComponentModel.ToolboxItem(True)> _
Partial Public Class TmpTblSkjmtList
    Inherits GrapeCity.Win.MultiRow.Template

    'Template overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Template Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Template Designer
    'It can be modified using the Template Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CellStyle64 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle65 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle66 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle67 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle68 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle69 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle70 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border29 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle71 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle72 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border30 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle73 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle74 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle75 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle76 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle77 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle78 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle79 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle80 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle81 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle82 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle83 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle84 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle85 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle86 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle87 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle88 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle89 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border31 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle90 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle91 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle92 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle93 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle94 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle95 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle96 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border32 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle97 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border33 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle98 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border34 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle99 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border35 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle100 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle101 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border36 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle102 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border37 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle103 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle104 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle105 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border38 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle106 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border39 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle107 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border40 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle108 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle109 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle110 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.ColumnHeaderCell11 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell9 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell10 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell3 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell12 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell15 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell16 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell13 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell14 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell8 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell17 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.TbcTkyMei = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcKrktMoney = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcKsktMoney = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.CmcKrktZeiKbn = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.CmcKsktZeiKbn = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.TbcDenpNo = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcSshkZndk = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcHjKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.CmcZeiKbn = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.ColumnFooterSection1 = New GrapeCity.Win.MultiRow.ColumnFooterSection()
        Me.TextBoxCell7 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell9 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcDenpsu = New GrapeCity.Win.MultiRow.LabelCell()
        Me.TextBoxCell26 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcSumName = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcTotalKrktMoneyName = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcTotalKsktMoneyName = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcTotalKrktMoney = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcTotalKsktMoney = New GrapeCity.Win.MultiRow.LabelCell()
        Me.TextBoxCell25 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell37 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcDenpdateYear = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcDenpdateMonth = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcDenpdateDay = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.CmcKmkCd = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.TbcHjKmkCd = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcFkgKbn = New GrapeCity.Win.MultiRow.LabelCell()
        Me.TbcTkyKbMei = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.RowHeaderCell1 = New GrapeCity.Win.MultiRow.RowHeaderCell()
        '
        'Row
        '
        Me.Row.Cells.Add(Me.RowHeaderCell1)
        Me.Row.Cells.Add(Me.TbcDenpdateYear)
        Me.Row.Cells.Add(Me.TbcDenpdateMonth)
        Me.Row.Cells.Add(Me.TbcDenpdateDay)
        Me.Row.Cells.Add(Me.TbcDenpNo)
        Me.Row.Cells.Add(Me.CmcKmkCd)
        Me.Row.Cells.Add(Me.TbcHjKmkCd)
        Me.Row.Cells.Add(Me.LbcKmkMei)
        Me.Row.Cells.Add(Me.LbcHjKmkMei)
        Me.Row.Cells.Add(Me.CmcZeiKbn)
        Me.Row.Cells.Add(Me.TbcTkyMei)
        Me.Row.Cells.Add(Me.TbcKrktMoney)
        Me.Row.Cells.Add(Me.CmcKrktZeiKbn)
        Me.Row.Cells.Add(Me.TbcKsktMoney)
        Me.Row.Cells.Add(Me.CmcKsktZeiKbn)
        Me.Row.Cells.Add(Me.LbcSshkZndk)
        Me.Row.Cells.Add(Me.LbcFkgKbn)
        Me.Row.Cells.Add(Me.TbcTkyKbMei)
        Me.Row.Height = 72
        Me.Row.Width = 787
        '
        'ColumnHeaderSection1
        '
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell11)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell9)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell6)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell10)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell5)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell3)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell2)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell12)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell15)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell16)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell4)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell13)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell14)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell8)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell17)
        Me.ColumnHeaderSection1.Height = 42
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        Me.ColumnHeaderSection1.Width = 787
        '
        'ColumnHeaderCell11
        '
        Me.ColumnHeaderCell11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell11.Location = New System.Drawing.Point(0, 0)
        Me.ColumnHeaderCell11.Name = "ColumnHeaderCell11"
        Me.ColumnHeaderCell11.Size = New System.Drawing.Size(15, 42)
        Me.ColumnHeaderCell11.TabIndex = 0
        Me.ColumnHeaderCell11.TabStop = False
        '
        'ColumnHeaderCell9
        '
        Me.ColumnHeaderCell9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell9.Location = New System.Drawing.Point(15, 0)
        Me.ColumnHeaderCell9.Name = "ColumnHeaderCell9"
        Me.ColumnHeaderCell9.Size = New System.Drawing.Size(41, 21)
        Me.ColumnHeaderCell9.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell9.TabIndex = 1
        Me.ColumnHeaderCell9.TabStop = False
        Me.ColumnHeaderCell9.Value = "年"
        '
        'ColumnHeaderCell6
        '
        Me.ColumnHeaderCell6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(56, 0)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(41, 42)
        Me.ColumnHeaderCell6.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell6.TabIndex = 3
        Me.ColumnHeaderCell6.TabStop = False
        Me.ColumnHeaderCell6.Value = "伝票番号"
        '
        'ColumnHeaderCell10
        '
        Me.ColumnHeaderCell10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell10.Location = New System.Drawing.Point(15, 21)
        Me.ColumnHeaderCell10.Name = "ColumnHeaderCell10"
        Me.ColumnHeaderCell10.Size = New System.Drawing.Size(21, 21)
        Me.ColumnHeaderCell10.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell10.TabIndex = 2
        Me.ColumnHeaderCell10.TabStop = False
        Me.ColumnHeaderCell10.Value = "月"
        '
        'ColumnHeaderCell5
        '
        Me.ColumnHeaderCell5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(97, 0)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(41, 42)
        Me.ColumnHeaderCell5.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell5.TabIndex = 5
        Me.ColumnHeaderCell5.TabStop = False
        Me.ColumnHeaderCell5.Value = "ｺｰﾄﾞ"
        '
        'ColumnHeaderCell3
        '
        Me.ColumnHeaderCell3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell3.Location = New System.Drawing.Point(138, 0)
        Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        Me.ColumnHeaderCell3.Size = New System.Drawing.Size(120, 21)
        Me.ColumnHeaderCell3.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell3.TabIndex = 6
        Me.ColumnHeaderCell3.TabStop = False
        Me.ColumnHeaderCell3.Value = "科　　目"
        '
        'ColumnHeaderCell1
        '
        Me.ColumnHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(258, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(76, 42)
        Me.ColumnHeaderCell1.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell1.TabIndex = 8
        Me.ColumnHeaderCell1.TabStop = False
        Me.ColumnHeaderCell1.Value = "税区分"
        '
        'ColumnHeaderCell2
        '
        Me.ColumnHeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(334, 0)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(122, 42)
        Me.ColumnHeaderCell2.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell2.TabIndex = 9
        Me.ColumnHeaderCell2.TabStop = False
        Me.ColumnHeaderCell2.Value = "摘　　要"
        '
        'ColumnHeaderCell12
        '
        Me.ColumnHeaderCell12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell12.Location = New System.Drawing.Point(456, 0)
        Me.ColumnHeaderCell12.Name = "ColumnHeaderCell12"
        Me.ColumnHeaderCell12.Size = New System.Drawing.Size(104, 21)
        Me.ColumnHeaderCell12.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell12.TabIndex = 10
        Me.ColumnHeaderCell12.TabStop = False
        Me.ColumnHeaderCell12.Value = "借　方"
        '
        'ColumnHeaderCell15
        '
        Me.ColumnHeaderCell15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell15.Location = New System.Drawing.Point(560, 0)
        Me.ColumnHeaderCell15.Name = "ColumnHeaderCell15"
        Me.ColumnHeaderCell15.Size = New System.Drawing.Size(104, 21)
        Me.ColumnHeaderCell15.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell15.TabIndex = 12
        Me.ColumnHeaderCell15.TabStop = False
        Me.ColumnHeaderCell15.Value = "貸　方"
        '
        'ColumnHeaderCell16
        '
        Me.ColumnHeaderCell16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell16.Location = New System.Drawing.Point(664, 0)
        Me.ColumnHeaderCell16.Name = "ColumnHeaderCell16"
        Me.ColumnHeaderCell16.Size = New System.Drawing.Size(104, 42)
        Me.ColumnHeaderCell16.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell16.TabIndex = 14
        Me.ColumnHeaderCell16.TabStop = False
        Me.ColumnHeaderCell16.Value = "差引残高"
        '
        'ColumnHeaderCell4
        '
        Me.ColumnHeaderCell4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(138, 21)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(120, 21)
        Me.ColumnHeaderCell4.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell4.TabIndex = 7
        Me.ColumnHeaderCell4.TabStop = False
        Me.ColumnHeaderCell4.Value = "補助科目"
        '
        'ColumnHeaderCell13
        '
        Me.ColumnHeaderCell13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell13.Location = New System.Drawing.Point(456, 21)
        Me.ColumnHeaderCell13.Name = "ColumnHeaderCell13"
        Me.ColumnHeaderCell13.Size = New System.Drawing.Size(104, 21)
        Me.ColumnHeaderCell13.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell13.TabIndex = 11
        Me.ColumnHeaderCell13.TabStop = False
        Me.ColumnHeaderCell13.Value = "税区分"
        '
        'ColumnHeaderCell14
        '
        Me.ColumnHeaderCell14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell14.Location = New System.Drawing.Point(560, 21)
        Me.ColumnHeaderCell14.Name = "ColumnHeaderCell14"
        Me.ColumnHeaderCell14.Size = New System.Drawing.Size(104, 21)
        Me.ColumnHeaderCell14.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell14.TabIndex = 13
        Me.ColumnHeaderCell14.TabStop = False
        Me.ColumnHeaderCell14.Value = "税区分"
        '
        'ColumnHeaderCell8
        '
        Me.ColumnHeaderCell8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell8.Location = New System.Drawing.Point(36, 21)
        Me.ColumnHeaderCell8.Name = "ColumnHeaderCell8"
        Me.ColumnHeaderCell8.Size = New System.Drawing.Size(20, 21)
        Me.ColumnHeaderCell8.TabIndex = 15
        Me.ColumnHeaderCell8.TabStop = False
        Me.ColumnHeaderCell8.Value = "日"
        '
        'ColumnHeaderCell17
        '
        Me.ColumnHeaderCell17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell17.Location = New System.Drawing.Point(768, 0)
        Me.ColumnHeaderCell17.Name = "ColumnHeaderCell17"
        Me.ColumnHeaderCell17.Size = New System.Drawing.Size(19, 42)
        Me.ColumnHeaderCell17.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell17.TabIndex = 17
        Me.ColumnHeaderCell17.TabStop = False
        Me.ColumnHeaderCell17.Value = "複合"
        '
        'TbcTkyMei
        '
        Me.TbcTkyMei.Location = New System.Drawing.Point(334, 0)
        Me.TbcTkyMei.MaxLength = 28
        Me.TbcTkyMei.Name = "TbcTkyMei"
        Me.TbcTkyMei.Size = New System.Drawing.Size(122, 72)
        CellStyle64.ImeMode = System.Windows.Forms.ImeMode.[On]
        CellStyle64.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        CellStyle64.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle64.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle64.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.TbcTkyMei.Style = CellStyle64
        Me.TbcTkyMei.TabIndex = 96
        '
        'TbcKrktMoney
        '
        Me.TbcKrktMoney.HighlightText = True
        Me.TbcKrktMoney.Location = New System.Drawing.Point(456, 0)
        Me.TbcKrktMoney.MaxLength = 10
        Me.TbcKrktMoney.Name = "TbcKrktMoney"
        Me.TbcKrktMoney.Size = New System.Drawing.Size(104, 36)
        CellStyle65.Format = "N0"
        CellStyle65.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle65.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle65.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcKrktMoney.Style = CellStyle65
        Me.TbcKrktMoney.TabIndex = 97
        '
        'TbcKsktMoney
        '
        Me.TbcKsktMoney.HighlightText = True
        Me.TbcKsktMoney.Location = New System.Drawing.Point(560, 0)
        Me.TbcKsktMoney.MaxLength = 10
        Me.TbcKsktMoney.Name = "TbcKsktMoney"
        Me.TbcKsktMoney.Size = New System.Drawing.Size(104, 36)
        CellStyle66.Format = "N0"
        CellStyle66.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle66.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcKsktMoney.Style = CellStyle66
        Me.TbcKsktMoney.TabIndex = 99
        '
        'CmcKrktZeiKbn
        '
        Me.CmcKrktZeiKbn.Location = New System.Drawing.Point(456, 36)
        Me.CmcKrktZeiKbn.MaxDropDownItems = 10
        Me.CmcKrktZeiKbn.Name = "CmcKrktZeiKbn"
        Me.CmcKrktZeiKbn.ShowDropDownButton = GrapeCity.Win.MultiRow.CellButtonVisibility.ShowForCurrentRow
        Me.CmcKrktZeiKbn.Size = New System.Drawing.Size(104, 36)
        CellStyle67.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.CmcKrktZeiKbn.Style = CellStyle67
        Me.CmcKrktZeiKbn.TabIndex = 98
        '
        'CmcKsktZeiKbn
        '
        Me.CmcKsktZeiKbn.Location = New System.Drawing.Point(560, 36)
        Me.CmcKsktZeiKbn.MaxDropDownItems = 10
        Me.CmcKsktZeiKbn.Name = "CmcKsktZeiKbn"
        Me.CmcKsktZeiKbn.ShowDropDownButton = GrapeCity.Win.MultiRow.CellButtonVisibility.ShowForCurrentRow
        Me.CmcKsktZeiKbn.Size = New System.Drawing.Size(104, 36)
        CellStyle68.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.CmcKsktZeiKbn.Style = CellStyle68
        Me.CmcKsktZeiKbn.TabIndex = 100
        '
        'TbcDenpNo
        '
        Me.TbcDenpNo.Location = New System.Drawing.Point(56, 0)
        Me.TbcDenpNo.Name = "TbcDenpNo"
        Me.TbcDenpNo.ReadOnly = False
        Me.TbcDenpNo.Size = New System.Drawing.Size(41, 72)
        CellStyle69.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle69.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.TbcDenpNo.Style = CellStyle69
        Me.TbcDenpNo.TabIndex = 2
        Me.TbcDenpNo.TabStop = False
        '
        'LbcKmkMei
        '
        Me.LbcKmkMei.Location = New System.Drawing.Point(138, 0)
        Me.LbcKmkMei.Name = "LbcKmkMei"
        Me.LbcKmkMei.Size = New System.Drawing.Size(120, 36)
        Border29.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border29.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border29.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border29.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle70.Border = Border29
        CellStyle70.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle70.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle70.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.LbcKmkMei.Style = CellStyle70
        Me.LbcKmkMei.TabIndex = 10
        Me.LbcKmkMei.TabStop = False
        '
        'LbcSshkZndk
        '
        Me.LbcSshkZndk.Location = New System.Drawing.Point(664, 0)
        Me.LbcSshkZndk.Name = "LbcSshkZndk"
        Me.LbcSshkZndk.Size = New System.Drawing.Size(104, 72)
        CellStyle71.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle71.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.LbcSshkZndk.Style = CellStyle71
        Me.LbcSshkZndk.TabIndex = 15
        Me.LbcSshkZndk.TabStop = False
        '
        'LbcHjKmkMei
        '
        Me.LbcHjKmkMei.Location = New System.Drawing.Point(138, 36)
        Me.LbcHjKmkMei.Name = "LbcHjKmkMei"
        Me.LbcHjKmkMei.Size = New System.Drawing.Size(120, 36)
        Border30.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border30.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border30.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle72.Border = Border30
        CellStyle72.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle72.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle72.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.LbcHjKmkMei.Style = CellStyle72
        Me.LbcHjKmkMei.TabIndex = 17
        Me.LbcHjKmkMei.TabStop = False
        '
        'CmcZeiKbn
        '
        Me.CmcZeiKbn.DropDownWidth = 120
        Me.CmcZeiKbn.Location = New System.Drawing.Point(258, 0)
        Me.CmcZeiKbn.MaxDropDownItems = 10
        Me.CmcZeiKbn.Name = "CmcZeiKbn"
        Me.CmcZeiKbn.ShowDropDownButton = GrapeCity.Win.MultiRow.CellButtonVisibility.ShowForCurrentRow
        Me.CmcZeiKbn.Size = New System.Drawing.Size(76, 72)
        CellStyle73.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle73.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.CmcZeiKbn.Style = CellStyle73
        Me.CmcZeiKbn.TabIndex = 95
        '
        'ColumnFooterSection1
        '
        Me.ColumnFooterSection1.Cells.Add(Me.TextBoxCell7)
        Me.ColumnFooterSection1.Cells.Add(Me.TextBoxCell9)
        Me.ColumnFooterSection1.Cells.Add(Me.LbcDenpsu)
        Me.ColumnFooterSection1.Cells.Add(Me.TextBoxCell26)
        Me.ColumnFooterSection1.Cells.Add(Me.LbcSumName)
        Me.ColumnFooterSection1.Cells.Add(Me.LbcTotalKrktMoneyName)
        Me.ColumnFooterSection1.Cells.Add(Me.LbcTotalKsktMoneyName)
        Me.ColumnFooterSection1.Cells.Add(Me.LbcTotalKrktMoney)
        Me.ColumnFooterSection1.Cells.Add(Me.LbcTotalKsktMoney)
        Me.ColumnFooterSection1.Cells.Add(Me.TextBoxCell25)
        Me.ColumnFooterSection1.Cells.Add(Me.TextBoxCell37)
        Me.ColumnFooterSection1.Height = 42
        Me.ColumnFooterSection1.Name = "ColumnFooterSection1"
        Me.ColumnFooterSection1.Width = 787
        '
        'TextBoxCell7
        '
        Me.TextBoxCell7.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxCell7.Name = "TextBoxCell7"
        Me.TextBoxCell7.Size = New System.Drawing.Size(16, 42)
        Me.TextBoxCell7.TabIndex = 0
        '
        'TextBoxCell9
        '
        Me.TextBoxCell9.Location = New System.Drawing.Point(16, 0)
        Me.TextBoxCell9.Name = "TextBoxCell9"
        Me.TextBoxCell9.Size = New System.Drawing.Size(82, 21)
        CellStyle74.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell9.Style = CellStyle74
        Me.TextBoxCell9.TabIndex = 2
        Me.TextBoxCell9.Value = "伝票数"
        '
        'LbcDenpsu
        '
        Me.LbcDenpsu.Location = New System.Drawing.Point(16, 21)
        Me.LbcDenpsu.Name = "LbcDenpsu"
        Me.LbcDenpsu.Size = New System.Drawing.Size(82, 21)
        CellStyle75.Format = "N0"
        Me.LbcDenpsu.Style = CellStyle75
        Me.LbcDenpsu.TabIndex = 5
        Me.LbcDenpsu.Value = "0"
        '
        'TextBoxCell26
        '
        Me.TextBoxCell26.Location = New System.Drawing.Point(98, 0)
        Me.TextBoxCell26.Name = "TextBoxCell26"
        Me.TextBoxCell26.Size = New System.Drawing.Size(236, 42)
        CellStyle76.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell26.Style = CellStyle76
        Me.TextBoxCell26.TabIndex = 9
        '
        'LbcSumName
        '
        Me.LbcSumName.Location = New System.Drawing.Point(334, 0)
        Me.LbcSumName.Name = "LbcSumName"
        Me.LbcSumName.ReadOnly = False
        Me.LbcSumName.Size = New System.Drawing.Size(122, 42)
        CellStyle77.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LbcSumName.Style = CellStyle77
        Me.LbcSumName.TabIndex = 10
        Me.LbcSumName.Value = "期間合計"
        '
        'LbcTotalKrktMoneyName
        '
        Me.LbcTotalKrktMoneyName.Location = New System.Drawing.Point(456, 0)
        Me.LbcTotalKrktMoneyName.Name = "LbcTotalKrktMoneyName"
        Me.LbcTotalKrktMoneyName.ReadOnly = False
        Me.LbcTotalKrktMoneyName.Size = New System.Drawing.Size(104, 21)
        CellStyle78.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LbcTotalKrktMoneyName.Style = CellStyle78
        Me.LbcTotalKrktMoneyName.TabIndex = 13
        Me.LbcTotalKrktMoneyName.Value = "借方合計"
        '
        'LbcTotalKsktMoneyName
        '
        Me.LbcTotalKsktMoneyName.Location = New System.Drawing.Point(560, 0)
        Me.LbcTotalKsktMoneyName.Name = "LbcTotalKsktMoneyName"
        Me.LbcTotalKsktMoneyName.ReadOnly = False
        Me.LbcTotalKsktMoneyName.Size = New System.Drawing.Size(104, 21)
        CellStyle79.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LbcTotalKsktMoneyName.Style = CellStyle79
        Me.LbcTotalKsktMoneyName.TabIndex = 14
        Me.LbcTotalKsktMoneyName.Value = "貸方合計"
        '
        'LbcTotalKrktMoney
        '
        Me.LbcTotalKrktMoney.Location = New System.Drawing.Point(456, 21)
        Me.LbcTotalKrktMoney.Name = "LbcTotalKrktMoney"
        Me.LbcTotalKrktMoney.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Both
        Me.LbcTotalKrktMoney.Size = New System.Drawing.Size(104, 21)
        CellStyle80.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.LbcTotalKrktMoney.Style = CellStyle80
        Me.LbcTotalKrktMoney.TabIndex = 15
        '
        'LbcTotalKsktMoney
        '
        Me.LbcTotalKsktMoney.Location = New System.Drawing.Point(560, 21)
        Me.LbcTotalKsktMoney.Name = "LbcTotalKsktMoney"
        Me.LbcTotalKsktMoney.Size = New System.Drawing.Size(104, 21)
        CellStyle81.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.LbcTotalKsktMoney.Style = CellStyle81
        Me.LbcTotalKsktMoney.TabIndex = 16
        '
        'TextBoxCell25
        '
        Me.TextBoxCell25.Location = New System.Drawing.Point(664, 0)
        Me.TextBoxCell25.Name = "TextBoxCell25"
        Me.TextBoxCell25.Size = New System.Drawing.Size(104, 42)
        Me.TextBoxCell25.TabIndex = 17
        '
        'TextBoxCell37
        '
        Me.TextBoxCell37.Location = New System.Drawing.Point(768, 0)
        Me.TextBoxCell37.Name = "TextBoxCell37"
        Me.TextBoxCell37.Size = New System.Drawing.Size(19, 42)
        Me.TextBoxCell37.TabIndex = 18
        '
        'TbcDenpdateYear
        '
        Me.TbcDenpdateYear.HighlightText = True
        Me.TbcDenpdateYear.Location = New System.Drawing.Point(15, 0)
        Me.TbcDenpdateYear.MaxLength = 2
        Me.TbcDenpdateYear.Name = "TbcDenpdateYear"
        Me.TbcDenpdateYear.Size = New System.Drawing.Size(41, 36)
        CellStyle82.Format = ""
        CellStyle82.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle82.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TbcDenpdateYear.Style = CellStyle82
        Me.TbcDenpdateYear.TabIndex = 1
        '
        'TbcDenpdateMonth
        '
        Me.TbcDenpdateMonth.HighlightText = True
        Me.TbcDenpdateMonth.Location = New System.Drawing.Point(15, 36)
        Me.TbcDenpdateMonth.MaxLength = 2
        Me.TbcDenpdateMonth.Name = "TbcDenpdateMonth"
        Me.TbcDenpdateMonth.Size = New System.Drawing.Size(21, 36)
        CellStyle83.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle83.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TbcDenpdateMonth.Style = CellStyle83
        Me.TbcDenpdateMonth.TabIndex = 91
        '
        'TbcDenpdateDay
        '
        Me.TbcDenpdateDay.HighlightText = True
        Me.TbcDenpdateDay.Location = New System.Drawing.Point(36, 36)
        Me.TbcDenpdateDay.MaxLength = 2
        Me.TbcDenpdateDay.Name = "TbcDenpdateDay"
        Me.TbcDenpdateDay.Size = New System.Drawing.Size(20, 36)
        CellStyle84.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle84.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TbcDenpdateDay.Style = CellStyle84
        Me.TbcDenpdateDay.TabIndex = 92
        '
        'CmcKmkCd
        '
        Me.CmcKmkCd.DropDownStyle = GrapeCity.Win.MultiRow.MultiRowComboBoxStyle.DropDown
        Me.CmcKmkCd.DropDownWidth = 300
        Me.CmcKmkCd.HighlightText = True
        Me.CmcKmkCd.Location = New System.Drawing.Point(97, 0)
        Me.CmcKmkCd.MaxLength = 3
        Me.CmcKmkCd.Name = "CmcKmkCd"
        Me.CmcKmkCd.ShowDropDownButton = GrapeCity.Win.MultiRow.CellButtonVisibility.ShowForCurrentRow
        Me.CmcKmkCd.Size = New System.Drawing.Size(41, 36)
        CellStyle85.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        CellStyle85.ImeSentenceMode = CType(5, GrapeCity.Win.MultiRow.ImeSentenceMode)
        CellStyle85.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.CmcKmkCd.Style = CellStyle85
        Me.CmcKmkCd.TabIndex = 93
        '
        'TbcHjKmkCd
        '
        Me.TbcHjKmkCd.HighlightText = True
        Me.TbcHjKmkCd.Location = New System.Drawing.Point(97, 36)
        Me.TbcHjKmkCd.MaxLength = 3
        Me.TbcHjKmkCd.Name = "TbcHjKmkCd"
        Me.TbcHjKmkCd.Size = New System.Drawing.Size(41, 36)
        CellStyle86.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle86.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcHjKmkCd.Style = CellStyle86
        Me.TbcHjKmkCd.TabIndex = 94
        '
        'LbcFkgKbn
        '
        Me.LbcFkgKbn.Location = New System.Drawing.Point(768, 0)
        Me.LbcFkgKbn.Name = "LbcFkgKbn"
        Me.LbcFkgKbn.Size = New System.Drawing.Size(19, 72)
        CellStyle87.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LbcFkgKbn.Style = CellStyle87
        Me.LbcFkgKbn.TabIndex = 24
        Me.LbcFkgKbn.TabStop = False
        '
        'TbcTkyKbMei
        '
        Me.TbcTkyKbMei.Location = New System.Drawing.Point(334, 36)
        Me.TbcTkyKbMei.MaxLength = 28
        Me.TbcTkyKbMei.Name = "TbcTkyKbMei"
        Me.TbcTkyKbMei.ReadOnly = True
        Me.TbcTkyKbMei.Size = New System.Drawing.Size(122, 36)
        CellStyle88.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle88.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.TbcTkyKbMei.Style = CellStyle88
        Me.TbcTkyKbMei.TabIndex = 27
        Me.TbcTkyKbMei.TabStop = False
        Me.TbcTkyKbMei.Visible = False
        '
        'RowHeaderCell1
        '
        Me.RowHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RowHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.RowHeaderCell1.Name = "RowHeaderCell1"
        Me.RowHeaderCell1.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        Me.RowHeaderCell1.Size = New System.Drawing.Size(15, 72)
        Me.RowHeaderCell1.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("RowHeaderStyle1")
        Me.RowHeaderCell1.TabIndex = 1
        Me.RowHeaderCell1.TabStop = False
        '
        'TmpTblSkjmtList
        '
        Me.AlternatingRowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("AlternatingRowsDefaultCellStyle1")
        Me.ColumnFooters.AddRange(New GrapeCity.Win.MultiRow.ColumnFooterSection() {Me.ColumnFooterSection1})
        Me.ColumnFootersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1")
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.ColumnHeadersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeadersDefaultHeaderCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.Height = 156
        CellStyle89.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(189, Byte), Integer))
        Border31.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        CellStyle89.Border = Border31
        CellStyle89.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle89.ForeColor = System.Drawing.Color.White
        CellStyle89.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle89.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle90.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle90.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle90.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle90.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle90.SelectionForeColor = System.Drawing.Color.Black
        CellStyle90.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle91.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        CellStyle91.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle91.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle91.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle91.SelectionForeColor = System.Drawing.Color.Black
        CellStyle91.Tag = "218, 240, 250"
        CellStyle92.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        CellStyle92.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle92.ForeColor = System.Drawing.Color.White
        CellStyle92.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle93.BackColor = System.Drawing.Color.CornflowerBlue
        CellStyle93.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle93.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle93.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle93.SelectionForeColor = System.Drawing.Color.Black
        CellStyle93.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle94.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle94.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle94.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle94.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle94.SelectionForeColor = System.Drawing.Color.Black
        CellStyle94.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle95.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle95.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle95.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle95.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle95.SelectionForeColor = System.Drawing.Color.Black
        CellStyle95.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle96.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border32.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border32.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border32.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle96.Border = Border32
        CellStyle96.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle96.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle96.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle96.SelectionForeColor = System.Drawing.Color.Black
        CellStyle96.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle97.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border33.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border33.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border33.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle97.Border = Border33
        CellStyle97.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle97.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle97.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle97.SelectionForeColor = System.Drawing.Color.Black
        CellStyle97.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle98.BackColor = System.Drawing.Color.CornflowerBlue
        Border34.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border34.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border34.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle98.Border = Border34
        CellStyle98.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle98.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle98.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle98.SelectionForeColor = System.Drawing.Color.Black
        CellStyle98.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle99.BackColor = System.Drawing.Color.CornflowerBlue
        Border35.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border35.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border35.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle99.Border = Border35
        CellStyle99.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle99.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle99.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle99.SelectionForeColor = System.Drawing.Color.Black
        CellStyle99.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle100.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        CellStyle100.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle100.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle100.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle100.SelectionForeColor = System.Drawing.Color.Black
        CellStyle100.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle101.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border36.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border36.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border36.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle101.Border = Border36
        CellStyle101.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle101.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle101.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle101.SelectionForeColor = System.Drawing.Color.Black
        CellStyle101.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle102.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border37.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border37.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border37.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle102.Border = Border37
        CellStyle102.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle102.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle102.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle102.SelectionForeColor = System.Drawing.Color.Black
        CellStyle102.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle103.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle103.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle103.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle103.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle103.SelectionForeColor = System.Drawing.Color.Black
        CellStyle103.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle104.BackgroundGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}, CType(2, GrapeCity.Win.MultiRow.GradientStyle), CType(3, GrapeCity.Win.MultiRow.GradientDirection))
        CellStyle104.GradientDirection = CType(3, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle104.GradientStyle = CType(2, GrapeCity.Win.MultiRow.GradientStyle)
        CellStyle105.BackgroundGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}, CType(8, GrapeCity.Win.MultiRow.GradientStyle), CType(1, GrapeCity.Win.MultiRow.GradientDirection))
        Border38.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border38.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle105.Border = Border38
        CellStyle105.GradientDirection = CType(1, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle105.GradientStyle = CType(8, GrapeCity.Win.MultiRow.GradientStyle)
        CellStyle106.BackgroundGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}, CType(2, GrapeCity.Win.MultiRow.GradientStyle), CType(2, GrapeCity.Win.MultiRow.GradientDirection))
        Border39.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border39.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border39.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle106.Border = Border39
        CellStyle106.GradientDirection = CType(2, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle106.GradientStyle = CType(2, GrapeCity.Win.MultiRow.GradientStyle)
        CellStyle107.BackgroundGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}, CType(2, GrapeCity.Win.MultiRow.GradientStyle), CType(1, GrapeCity.Win.MultiRow.GradientDirection))
        Border40.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border40.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border40.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle107.Border = Border40
        CellStyle107.GradientDirection = CType(1, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle107.GradientStyle = CType(2, GrapeCity.Win.MultiRow.GradientStyle)
        CellStyle108.BackColor = System.Drawing.Color.CornflowerBlue
        CellStyle108.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle108.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle108.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle108.SelectionForeColor = System.Drawing.Color.Black
        CellStyle109.BackColor = System.Drawing.Color.Pink
        CellStyle109.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle109.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle109.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle109.SelectionForeColor = System.Drawing.Color.Black
        CellStyle109.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle110.BackColor = System.Drawing.Color.LightGray
        CellStyle110.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle110.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle110.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle110.SelectionForeColor = System.Drawing.Color.Black
        CellStyle110.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", CellStyle89), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle90), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", CellStyle91), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", CellStyle92), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2", CellStyle93), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeader", CellStyle94), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCommonWithAssistantStyle", CellStyle95), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderLeft", CellStyle96), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderRight", CellStyle97), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Left", CellStyle98), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Right", CellStyle99), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1", CellStyle100), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Left", CellStyle101), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Right", CellStyle102), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellSelectedStyle1", CellStyle103), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyle1", CellStyle104), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleMid", CellStyle105), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleTop", CellStyle106), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleBottom", CellStyle107), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsGekkeiCellStyle", CellStyle108), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsFirstMinusLineCellStyle", CellStyle109), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle2", CellStyle110)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.Width = 787

    End Sub
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Friend WithEvents TbcTkyMei As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcKrktMoney As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcKsktMoney As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents CmcKrktZeiKbn As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents CmcKsktZeiKbn As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents TbcDenpNo As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcSshkZndk As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcHjKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents CmcZeiKbn As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents ColumnFooterSection1 As GrapeCity.Win.MultiRow.ColumnFooterSection
    Friend WithEvents TextBoxCell7 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell9 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell26 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcDenpsu As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TextBoxCell25 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcDenpdateYear As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcDenpdateMonth As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcDenpdateDay As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell37 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents CmcKmkCd As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents TbcHjKmkCd As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcFkgKbn As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcTotalKrktMoney As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcTotalKsktMoney As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcSumName As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TbcTkyKbMei As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents ColumnHeaderCell9 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell6 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell10 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell5 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell3 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell4 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell8 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell11 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell12 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell15 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell16 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell13 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell14 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell17 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents RowHeaderCell1 As GrapeCity.Win.MultiRow.RowHeaderCell
    Friend WithEvents LbcTotalKrktMoneyName As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcTotalKsktMoneyName As GrapeCity.Win.MultiRow.LabelCell

End Class
End Namespace
