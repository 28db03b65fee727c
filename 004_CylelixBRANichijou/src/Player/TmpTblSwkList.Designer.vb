Namespace Player
<System.ComponentModel.ToolboxItem(True)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class TmpTblSwkList
    Inherits GrapeCity.Win.MultiRow.Template

    'テンプレートがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Window フォームデザイナーで必要です。
    'Window フォームデザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle26 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim ColumnHeaderCellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border10 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle24 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle27 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle28 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle29 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle31 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle32 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle33 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell3 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell7 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell8 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell9 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell10 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell11 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell12 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell15 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell21 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.CornerHeaderCell1 = New GrapeCity.Win.MultiRow.CornerHeaderCell()
        Me.ColumnHeaderCell13 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell14 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.TbcDenpdateYear = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcDenpdateDay = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcKrktMoney = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcTkyMei = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcKsktMoney = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcDenpdateMonth = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.RowHeaderCell1 = New GrapeCity.Win.MultiRow.RowHeaderCell()
        Me.ColumnFooterSection1 = New GrapeCity.Win.MultiRow.ColumnFooterSection()
        Me.TextBoxCell23 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell24 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell28 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell30 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcTotalKrktMoney = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell9 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.TextBoxCell36 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell40 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell42 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcTotalKsktMoney = New GrapeCity.Win.MultiRow.LabelCell()
        Me.TextBoxCell44 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcDenpsu = New GrapeCity.Win.MultiRow.LabelCell()
        Me.CmcKrktKmkCd = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.CmcKrktZeiKbn = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.CmcKsktKmkCd = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.CmcKsktZeiKbn = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.LbcFkgKbn = New GrapeCity.Win.MultiRow.LabelCell()
        Me.TbcKrktHjKmkCd = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcKsktHjKmkCd = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcDenpNo = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktHjKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktHjKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.Row.Cells.Add(Me.TbcDenpdateYear)
        Me.Row.Cells.Add(Me.TbcDenpdateDay)
        Me.Row.Cells.Add(Me.TbcDenpNo)
        Me.Row.Cells.Add(Me.TbcKrktMoney)
        Me.Row.Cells.Add(Me.LbcKrktKmkMei)
        Me.Row.Cells.Add(Me.TbcTkyMei)
        Me.Row.Cells.Add(Me.LbcKsktKmkMei)
        Me.Row.Cells.Add(Me.TbcKsktMoney)
        Me.Row.Cells.Add(Me.TbcDenpdateMonth)
        Me.Row.Cells.Add(Me.RowHeaderCell1)
        Me.Row.Cells.Add(Me.CmcKrktKmkCd)
        Me.Row.Cells.Add(Me.CmcKrktZeiKbn)
        Me.Row.Cells.Add(Me.CmcKsktKmkCd)
        Me.Row.Cells.Add(Me.CmcKsktZeiKbn)
        Me.Row.Cells.Add(Me.TbcKrktHjKmkCd)
        Me.Row.Cells.Add(Me.TbcKsktHjKmkCd)
        Me.Row.Cells.Add(Me.LbcKrktHjKmkMei)
        Me.Row.Cells.Add(Me.LbcKsktHjKmkMei)
        Me.Row.Cells.Add(Me.LbcFkgKbn)
        Me.Row.Height = 72
        Me.ColumnHeaderSection1.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell2)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell3)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell4)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell5)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell6)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell7)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell8)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell9)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell10)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell11)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell12)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell15)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell21)
        Me.ColumnHeaderSection1.Cells.Add(Me.CornerHeaderCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell13)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell14)
        Me.ColumnHeaderSection1.Height = 42
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        Me.ColumnHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(17, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(42, 21)
        Me.ColumnHeaderCell1.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell1.TabIndex = 0
        Me.ColumnHeaderCell1.TabStop = False
        Me.ColumnHeaderCell1.Value = "年"
        Me.ColumnHeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(38, 21)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(21, 21)
        Me.ColumnHeaderCell2.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell2.TabIndex = 1
        Me.ColumnHeaderCell2.TabStop = False
        Me.ColumnHeaderCell2.Value = "日"
        Me.ColumnHeaderCell3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell3.Location = New System.Drawing.Point(59, 0)
        Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        Me.ColumnHeaderCell3.Size = New System.Drawing.Size(71, 42)
        Me.ColumnHeaderCell3.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell3.TabIndex = 2
        Me.ColumnHeaderCell3.TabStop = False
        Me.ColumnHeaderCell3.Value = "伝票番号"
        Me.ColumnHeaderCell4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(130, 0)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(100, 21)
        Me.ColumnHeaderCell4.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell4.TabIndex = 3
        Me.ColumnHeaderCell4.TabStop = False
        Me.ColumnHeaderCell4.Value = "金　額"
        Me.ColumnHeaderCell5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(230, 0)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(50, 42)
        Me.ColumnHeaderCell5.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell5.TabIndex = 4
        Me.ColumnHeaderCell5.TabStop = False
        Me.ColumnHeaderCell5.Value = "コード"
        Me.ColumnHeaderCell6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(280, 0)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(102, 21)
        Me.ColumnHeaderCell6.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell6.TabIndex = 5
        Me.ColumnHeaderCell6.TabStop = False
        Me.ColumnHeaderCell6.Value = "借方科目"
        Me.ColumnHeaderCell7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell7.Location = New System.Drawing.Point(382, 0)
        Me.ColumnHeaderCell7.Name = "ColumnHeaderCell7"
        Me.ColumnHeaderCell7.Size = New System.Drawing.Size(111, 42)
        Me.ColumnHeaderCell7.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell7.TabIndex = 6
        Me.ColumnHeaderCell7.TabStop = False
        Me.ColumnHeaderCell7.Value = "摘　要"
        Me.ColumnHeaderCell8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell8.Location = New System.Drawing.Point(493, 0)
        Me.ColumnHeaderCell8.Name = "ColumnHeaderCell8"
        Me.ColumnHeaderCell8.Size = New System.Drawing.Size(50, 42)
        Me.ColumnHeaderCell8.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell8.TabIndex = 7
        Me.ColumnHeaderCell8.TabStop = False
        Me.ColumnHeaderCell8.Value = "コード"
        Me.ColumnHeaderCell9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell9.Location = New System.Drawing.Point(543, 0)
        Me.ColumnHeaderCell9.Name = "ColumnHeaderCell9"
        Me.ColumnHeaderCell9.Size = New System.Drawing.Size(102, 21)
        Me.ColumnHeaderCell9.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell9.TabIndex = 8
        Me.ColumnHeaderCell9.TabStop = False
        Me.ColumnHeaderCell9.Value = "貸方科目"
        Me.ColumnHeaderCell10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell10.Location = New System.Drawing.Point(645, 0)
        Me.ColumnHeaderCell10.Name = "ColumnHeaderCell10"
        Me.ColumnHeaderCell10.Size = New System.Drawing.Size(100, 21)
        Me.ColumnHeaderCell10.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell10.TabIndex = 9
        Me.ColumnHeaderCell10.TabStop = False
        Me.ColumnHeaderCell10.Value = "金　額"
        Me.ColumnHeaderCell11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell11.Location = New System.Drawing.Point(745, 0)
        Me.ColumnHeaderCell11.Name = "ColumnHeaderCell11"
        Me.ColumnHeaderCell11.Size = New System.Drawing.Size(25, 42)
        Me.ColumnHeaderCell11.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell11.TabIndex = 10
        Me.ColumnHeaderCell11.TabStop = False
        Me.ColumnHeaderCell11.Value = "複合"
        Me.ColumnHeaderCell12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell12.Location = New System.Drawing.Point(17, 21)
        Me.ColumnHeaderCell12.Name = "ColumnHeaderCell12"
        Me.ColumnHeaderCell12.Size = New System.Drawing.Size(21, 21)
        Me.ColumnHeaderCell12.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell12.TabIndex = 11
        Me.ColumnHeaderCell12.TabStop = False
        Me.ColumnHeaderCell12.Value = "月"
        Me.ColumnHeaderCell15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell15.Location = New System.Drawing.Point(130, 21)
        Me.ColumnHeaderCell15.Name = "ColumnHeaderCell15"
        Me.ColumnHeaderCell15.Size = New System.Drawing.Size(100, 21)
        Me.ColumnHeaderCell15.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell15.TabIndex = 14
        Me.ColumnHeaderCell15.TabStop = False
        Me.ColumnHeaderCell15.Value = "税区分"
        Me.ColumnHeaderCell21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell21.Location = New System.Drawing.Point(645, 21)
        Me.ColumnHeaderCell21.Name = "ColumnHeaderCell21"
        Me.ColumnHeaderCell21.Size = New System.Drawing.Size(100, 21)
        Me.ColumnHeaderCell21.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell21.TabIndex = 20
        Me.ColumnHeaderCell21.TabStop = False
        Me.ColumnHeaderCell21.Value = "税区分"
        Me.CornerHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CornerHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.CornerHeaderCell1.Name = "CornerHeaderCell1"
        Me.CornerHeaderCell1.Size = New System.Drawing.Size(16, 42)
        Me.CornerHeaderCell1.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.CornerHeaderCell1.TabIndex = 22
        Me.CornerHeaderCell1.TabStop = False
        Me.ColumnHeaderCell13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell13.Location = New System.Drawing.Point(280, 21)
        Me.ColumnHeaderCell13.Name = "ColumnHeaderCell13"
        Me.ColumnHeaderCell13.Size = New System.Drawing.Size(102, 21)
        Me.ColumnHeaderCell13.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell13.TabIndex = 23
        Me.ColumnHeaderCell13.TabStop = False
        Me.ColumnHeaderCell13.Value = "補助科目"
        Me.ColumnHeaderCell14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell14.Location = New System.Drawing.Point(543, 21)
        Me.ColumnHeaderCell14.Name = "ColumnHeaderCell14"
        Me.ColumnHeaderCell14.Size = New System.Drawing.Size(102, 21)
        Me.ColumnHeaderCell14.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell14.TabIndex = 24
        Me.ColumnHeaderCell14.TabStop = False
        Me.ColumnHeaderCell14.Value = "補助科目"
        Me.TbcDenpdateYear.HighlightText = True
        Me.TbcDenpdateYear.Location = New System.Drawing.Point(17, 0)
        Me.TbcDenpdateYear.MaxLength = 2
        Me.TbcDenpdateYear.Name = "TbcDenpdateYear"
        Me.TbcDenpdateYear.Size = New System.Drawing.Size(42, 36)
        CellStyle1.Format = ""
        CellStyle1.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TbcDenpdateYear.Style = CellStyle1
        Me.TbcDenpdateYear.TabIndex = 40
        Me.TbcDenpdateDay.HighlightText = True
        Me.TbcDenpdateDay.Location = New System.Drawing.Point(38, 36)
        Me.TbcDenpdateDay.MaxLength = 2
        Me.TbcDenpdateDay.Name = "TbcDenpdateDay"
        Me.TbcDenpdateDay.Size = New System.Drawing.Size(21, 36)
        CellStyle4.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle4.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TbcDenpdateDay.Style = CellStyle4
        Me.TbcDenpdateDay.TabIndex = 60
        Me.TbcKrktMoney.HighlightText = True
        Me.TbcKrktMoney.Location = New System.Drawing.Point(130, 0)
        Me.TbcKrktMoney.MaxLength = 10
        Me.TbcKrktMoney.Name = "TbcKrktMoney"
        Me.TbcKrktMoney.Size = New System.Drawing.Size(100, 36)
        CellStyle6.Format = ""
        CellStyle6.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle6.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcKrktMoney.Style = CellStyle6
        Me.TbcKrktMoney.TabIndex = 70
        Me.TbcTkyMei.Location = New System.Drawing.Point(382, 0)
        Me.TbcTkyMei.MaxLength = 28
        Me.TbcTkyMei.Name = "TbcTkyMei"
        Me.TbcTkyMei.Size = New System.Drawing.Size(111, 72)
        CellStyle8.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        CellStyle8.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Normal
        CellStyle8.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.TopLeft
        Me.TbcTkyMei.Style = CellStyle8
        Me.TbcTkyMei.TabIndex = 100
        Me.TbcKsktMoney.HighlightText = True
        Me.TbcKsktMoney.Location = New System.Drawing.Point(645, 0)
        Me.TbcKsktMoney.MaxLength = 10
        Me.TbcKsktMoney.Name = "TbcKsktMoney"
        Me.TbcKsktMoney.Size = New System.Drawing.Size(100, 36)
        CellStyle27.Format = ""
        CellStyle27.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle27.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcKsktMoney.Style = CellStyle27
        Me.TbcKsktMoney.TabIndex = 130
        Me.TbcDenpdateMonth.HighlightText = True
        Me.TbcDenpdateMonth.Location = New System.Drawing.Point(17, 36)
        Me.TbcDenpdateMonth.MaxLength = 2
        Me.TbcDenpdateMonth.Name = "TbcDenpdateMonth"
        Me.TbcDenpdateMonth.Size = New System.Drawing.Size(21, 36)
        CellStyle9.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TbcDenpdateMonth.Style = CellStyle9
        Me.TbcDenpdateMonth.TabIndex = 50
        Me.RowHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RowHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.RowHeaderCell1.Name = "RowHeaderCell1"
        Me.RowHeaderCell1.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        Me.RowHeaderCell1.Size = New System.Drawing.Size(16, 72)
        Me.RowHeaderCell1.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.RowHeaderCell1.TabIndex = 22
        Me.RowHeaderCell1.TabStop = False
        Me.ColumnFooterSection1.Cells.Add(Me.TextBoxCell23)
        Me.ColumnFooterSection1.Cells.Add(Me.TextBoxCell24)
        Me.ColumnFooterSection1.Cells.Add(Me.TextBoxCell28)
        Me.ColumnFooterSection1.Cells.Add(Me.TextBoxCell30)
        Me.ColumnFooterSection1.Cells.Add(Me.LbcTotalKrktMoney)
        Me.ColumnFooterSection1.Cells.Add(Me.LabelCell9)
        Me.ColumnFooterSection1.Cells.Add(Me.TextBoxCell36)
        Me.ColumnFooterSection1.Cells.Add(Me.TextBoxCell40)
        Me.ColumnFooterSection1.Cells.Add(Me.TextBoxCell42)
        Me.ColumnFooterSection1.Cells.Add(Me.LbcTotalKsktMoney)
        Me.ColumnFooterSection1.Cells.Add(Me.TextBoxCell44)
        Me.ColumnFooterSection1.Cells.Add(Me.LbcDenpsu)
        Me.ColumnFooterSection1.Height = 42
        Me.ColumnFooterSection1.Name = "ColumnFooterSection1"
        Me.TextBoxCell23.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxCell23.Name = "TextBoxCell23"
        Me.TextBoxCell23.Size = New System.Drawing.Size(16, 42)
        Me.TextBoxCell23.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1")
        Me.TextBoxCell23.TabIndex = 0
        Me.TextBoxCell23.TabStop = False
        Me.TextBoxCell24.Location = New System.Drawing.Point(16, 0)
        Me.TextBoxCell24.Name = "TextBoxCell24"
        Me.TextBoxCell24.Size = New System.Drawing.Size(22, 42)
        Me.TextBoxCell24.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1")
        Me.TextBoxCell24.TabIndex = 1
        Me.TextBoxCell24.TabStop = False
        Me.TextBoxCell28.Location = New System.Drawing.Point(38, 0)
        Me.TextBoxCell28.Name = "TextBoxCell28"
        Me.TextBoxCell28.Size = New System.Drawing.Size(92, 21)
        CellStyle28.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell28.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1"), CellStyle28})
        Me.TextBoxCell28.TabIndex = 5
        Me.TextBoxCell28.TabStop = False
        Me.TextBoxCell28.Value = "伝票数"
        Me.TextBoxCell30.Location = New System.Drawing.Point(130, 0)
        Me.TextBoxCell30.Name = "TextBoxCell30"
        Me.TextBoxCell30.Size = New System.Drawing.Size(100, 21)
        CellStyle29.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell30.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1"), CellStyle29})
        Me.TextBoxCell30.TabIndex = 7
        Me.TextBoxCell30.TabStop = False
        Me.TextBoxCell30.Value = "借方合計金額"
        Me.LbcTotalKrktMoney.Location = New System.Drawing.Point(130, 21)
        Me.LbcTotalKrktMoney.Name = "LbcTotalKrktMoney"
        Me.LbcTotalKrktMoney.ReadOnly = False
        Me.LbcTotalKrktMoney.Size = New System.Drawing.Size(100, 21)
        CellStyle13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcTotalKrktMoney.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle2"), New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1"), CellStyle13})
        Me.LbcTotalKrktMoney.TabIndex = 8
        Me.LbcTotalKrktMoney.TabStop = False
        Me.LabelCell9.Location = New System.Drawing.Point(230, 0)
        Me.LabelCell9.Name = "LabelCell9"
        Me.LabelCell9.ReadOnly = False
        Me.LabelCell9.Size = New System.Drawing.Size(152, 42)
        Me.LabelCell9.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1")
        Me.LabelCell9.TabIndex = 11
        Me.LabelCell9.TabStop = False
        Me.TextBoxCell36.Location = New System.Drawing.Point(382, 0)
        Me.TextBoxCell36.Name = "TextBoxCell36"
        Me.TextBoxCell36.Size = New System.Drawing.Size(111, 42)
        CellStyle14.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell36.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1"), CellStyle14})
        Me.TextBoxCell36.TabIndex = 13
        Me.TextBoxCell36.TabStop = False
        Me.TextBoxCell36.Value = "期間合計"
        Me.TextBoxCell40.Location = New System.Drawing.Point(493, 0)
        Me.TextBoxCell40.Name = "TextBoxCell40"
        Me.TextBoxCell40.Size = New System.Drawing.Size(152, 42)
        Me.TextBoxCell40.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1")
        Me.TextBoxCell40.TabIndex = 17
        Me.TextBoxCell40.TabStop = False
        Me.TextBoxCell42.Location = New System.Drawing.Point(645, 0)
        Me.TextBoxCell42.Name = "TextBoxCell42"
        Me.TextBoxCell42.Size = New System.Drawing.Size(100, 21)
        CellStyle16.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell42.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1"), CellStyle16})
        Me.TextBoxCell42.TabIndex = 19
        Me.TextBoxCell42.TabStop = False
        Me.TextBoxCell42.Value = "貸方合計金額"
        Me.LbcTotalKsktMoney.Location = New System.Drawing.Point(645, 21)
        Me.LbcTotalKsktMoney.Name = "LbcTotalKsktMoney"
        Me.LbcTotalKsktMoney.ReadOnly = False
        Me.LbcTotalKsktMoney.Size = New System.Drawing.Size(100, 21)
        CellStyle19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcTotalKsktMoney.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle2"), New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1"), CellStyle19})
        Me.LbcTotalKsktMoney.TabIndex = 20
        Me.LbcTotalKsktMoney.TabStop = False
        Me.TextBoxCell44.Location = New System.Drawing.Point(745, 0)
        Me.TextBoxCell44.Name = "TextBoxCell44"
        Me.TextBoxCell44.Size = New System.Drawing.Size(25, 42)
        Me.TextBoxCell44.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1")
        Me.TextBoxCell44.TabIndex = 21
        Me.TextBoxCell44.TabStop = False
        Me.LbcDenpsu.Location = New System.Drawing.Point(38, 21)
        Me.LbcDenpsu.Name = "LbcDenpsu"
        Me.LbcDenpsu.ReadOnly = False
        Me.LbcDenpsu.Size = New System.Drawing.Size(92, 21)
        CellStyle20.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcDenpsu.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1"), CellStyle20})
        Me.LbcDenpsu.TabIndex = 22
        Me.LbcDenpsu.TabStop = False
        Me.CmcKrktKmkCd.DropDownStyle = GrapeCity.Win.MultiRow.MultiRowComboBoxStyle.DropDownList
        Me.CmcKrktKmkCd.DropDownWidth = 300
        Me.CmcKrktKmkCd.HighlightText = True
        Me.CmcKrktKmkCd.Location = New System.Drawing.Point(230, 0)
        Me.CmcKrktKmkCd.MaxDropDownItems = 20
        Me.CmcKrktKmkCd.MaxLength = 3
        Me.CmcKrktKmkCd.Name = "CmcKrktKmkCd"
        Me.CmcKrktKmkCd.ShowDropDownButton = GrapeCity.Win.MultiRow.CellButtonVisibility.ShowAlways
        Me.CmcKrktKmkCd.Size = New System.Drawing.Size(50, 36)
        CellStyle31.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        CellStyle31.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.None
        CellStyle31.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle31.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.CmcKrktKmkCd.Style = CellStyle31
        Me.CmcKrktKmkCd.TabIndex = 80
        Me.CmcKrktZeiKbn.Location = New System.Drawing.Point(130, 36)
        Me.CmcKrktZeiKbn.MaxDropDownItems = 10
        Me.CmcKrktZeiKbn.Name = "CmcKrktZeiKbn"
        Me.CmcKrktZeiKbn.ShowDropDownButton = GrapeCity.Win.MultiRow.CellButtonVisibility.ShowAlways
        Me.CmcKrktZeiKbn.Size = New System.Drawing.Size(100, 36)
        CellStyle15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.CmcKrktZeiKbn.Style = CellStyle15
        Me.CmcKrktZeiKbn.TabIndex = 91
        Me.CmcKsktKmkCd.DropDownStyle = GrapeCity.Win.MultiRow.MultiRowComboBoxStyle.DropDownList
        Me.CmcKsktKmkCd.DropDownWidth = 300
        Me.CmcKsktKmkCd.HighlightText = True
        Me.CmcKsktKmkCd.Location = New System.Drawing.Point(493, 0)
        Me.CmcKsktKmkCd.MaxDropDownItems = 20
        Me.CmcKsktKmkCd.MaxLength = 3
        Me.CmcKsktKmkCd.Name = "CmcKsktKmkCd"
        Me.CmcKsktKmkCd.ShowDropDownButton = GrapeCity.Win.MultiRow.CellButtonVisibility.ShowAlways
        Me.CmcKsktKmkCd.Size = New System.Drawing.Size(50, 36)
        CellStyle17.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        CellStyle17.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.None
        CellStyle17.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.CmcKsktKmkCd.Style = CellStyle17
        Me.CmcKsktKmkCd.TabIndex = 110
        Me.CmcKsktZeiKbn.Location = New System.Drawing.Point(645, 36)
        Me.CmcKsktZeiKbn.MaxDropDownItems = 10
        Me.CmcKsktZeiKbn.Name = "CmcKsktZeiKbn"
        Me.CmcKsktZeiKbn.ShowDropDownButton = GrapeCity.Win.MultiRow.CellButtonVisibility.ShowAlways
        Me.CmcKsktZeiKbn.Size = New System.Drawing.Size(100, 36)
        CellStyle18.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.CmcKsktZeiKbn.Style = CellStyle18
        Me.CmcKsktZeiKbn.TabIndex = 131
        Me.LbcFkgKbn.Location = New System.Drawing.Point(745, 0)
        Me.LbcFkgKbn.Name = "LbcFkgKbn"
        Me.LbcFkgKbn.ReadOnly = False
        Me.LbcFkgKbn.Size = New System.Drawing.Size(25, 72)
        CellStyle21.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle21.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LbcFkgKbn.Style = CellStyle21
        Me.LbcFkgKbn.TabIndex = 13
        Me.LbcFkgKbn.TabStop = False
        Me.TbcKrktHjKmkCd.HighlightText = True
        Me.TbcKrktHjKmkCd.Location = New System.Drawing.Point(230, 36)
        Me.TbcKrktHjKmkCd.MaxLength = 3
        Me.TbcKrktHjKmkCd.Name = "TbcKrktHjKmkCd"
        Me.TbcKrktHjKmkCd.Size = New System.Drawing.Size(50, 36)
        CellStyle32.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle32.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcKrktHjKmkCd.Style = CellStyle32
        Me.TbcKrktHjKmkCd.TabIndex = 90
        Me.TbcKsktHjKmkCd.HighlightText = True
        Me.TbcKsktHjKmkCd.Location = New System.Drawing.Point(493, 36)
        Me.TbcKsktHjKmkCd.MaxLength = 3
        Me.TbcKsktHjKmkCd.Name = "TbcKsktHjKmkCd"
        Me.TbcKsktHjKmkCd.Size = New System.Drawing.Size(50, 36)
        CellStyle3.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle3.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcKsktHjKmkCd.Style = CellStyle3
        Me.TbcKsktHjKmkCd.TabIndex = 120
        Me.TbcDenpNo.Location = New System.Drawing.Point(59, 0)
        Me.TbcDenpNo.Name = "TbcDenpNo"
        Me.TbcDenpNo.Size = New System.Drawing.Size(71, 72)
        CellStyle12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcDenpNo.Style = CellStyle12
        Me.TbcDenpNo.TabIndex = 3
        Me.TbcDenpNo.TabStop = False
        Me.LbcKrktKmkMei.Location = New System.Drawing.Point(280, 0)
        Me.LbcKrktKmkMei.Name = "LbcKrktKmkMei"
        Me.LbcKrktKmkMei.Size = New System.Drawing.Size(102, 36)
        CellStyle22.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle22.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKrktKmkMei.Style = CellStyle22
        Me.LbcKrktKmkMei.TabIndex = 7
        Me.LbcKrktKmkMei.TabStop = False
        Me.LbcKrktHjKmkMei.Location = New System.Drawing.Point(280, 36)
        Me.LbcKrktHjKmkMei.Name = "LbcKrktHjKmkMei"
        Me.LbcKrktHjKmkMei.Size = New System.Drawing.Size(102, 36)
        CellStyle23.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle23.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKrktHjKmkMei.Style = CellStyle23
        Me.LbcKrktHjKmkMei.TabIndex = 25
        Me.LbcKrktHjKmkMei.TabStop = False
        Me.LbcKsktKmkMei.Location = New System.Drawing.Point(543, 0)
        Me.LbcKsktKmkMei.Name = "LbcKsktKmkMei"
        Me.LbcKsktKmkMei.Size = New System.Drawing.Size(102, 36)
        CellStyle33.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle33.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKsktKmkMei.Style = CellStyle33
        Me.LbcKsktKmkMei.TabIndex = 10
        Me.LbcKsktKmkMei.TabStop = False
        Me.LbcKsktHjKmkMei.Location = New System.Drawing.Point(543, 36)
        Me.LbcKsktHjKmkMei.Name = "LbcKsktHjKmkMei"
        Me.LbcKsktHjKmkMei.Size = New System.Drawing.Size(102, 36)
        CellStyle24.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle24.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKsktHjKmkMei.Style = CellStyle24
        Me.LbcKsktHjKmkMei.TabIndex = 26
        Me.LbcKsktHjKmkMei.TabStop = False
        Me.AlternatingRowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("AlternatingRowsDefaultCellStyle1")
        Me.ColumnFooters.AddRange(New GrapeCity.Win.MultiRow.ColumnFooterSection() {Me.ColumnFooterSection1})
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        ColumnHeaderCellStyle19.BackColor = System.Drawing.SystemColors.Control
        ColumnHeaderCellStyle19.Border = Border1
        ColumnHeaderCellStyle19.DisabledBackColor = System.Drawing.SystemColors.Control
        ColumnHeaderCellStyle19.DisabledForeColor = System.Drawing.SystemColors.GrayText
        ColumnHeaderCellStyle19.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        ColumnHeaderCellStyle19.Format = ""
        ColumnHeaderCellStyle19.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.BackwardDiagonal
        ColumnHeaderCellStyle19.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Linear
        ColumnHeaderCellStyle19.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCellStyle19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        ColumnHeaderCellStyle19.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Disabled
        ColumnHeaderCellStyle19.LineAdjustment = GrapeCity.Win.MultiRow.LineAdjustment.Enabled
        ColumnHeaderCellStyle19.Margin = New System.Windows.Forms.Padding(0)
        ColumnHeaderCellStyle19.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        ColumnHeaderCellStyle19.Padding = New System.Windows.Forms.Padding(0)
        ColumnHeaderCellStyle19.PatternColor = System.Drawing.SystemColors.WindowText
        ColumnHeaderCellStyle19.PatternStyle = GrapeCity.Win.MultiRow.MultiRowHatchStyle.None
        ColumnHeaderCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        ColumnHeaderCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        ColumnHeaderCellStyle19.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.Enabled
        ColumnHeaderCellStyle19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCellStyle19.TextAngle = 0.0!
        ColumnHeaderCellStyle19.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Normal
        ColumnHeaderCellStyle19.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.Overlay
        ColumnHeaderCellStyle19.TextIndent = 0
        ColumnHeaderCellStyle19.TextVertical = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        ColumnHeaderCellStyle19.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        ColumnHeaderCellStyle19.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeadersDefaultHeaderCellStyle = ColumnHeaderCellStyle19
        CellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(189, Byte), Integer))
        Border10.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(189, Byte), Integer)))
        CellStyle2.Border = Border10
        CellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle2.ForeColor = System.Drawing.Color.White
        CellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle11.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle11.SelectionForeColor = System.Drawing.Color.Black
        CellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        CellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle10.SelectionForeColor = System.Drawing.Color.Black
        CellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Border7.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer)))
        CellStyle7.Border = Border7
        CellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle7.ForeColor = System.Drawing.Color.White
        CellStyle26.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        CellStyle26.Border = Border7
        CellStyle26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle26.ForeColor = System.Drawing.Color.White
        CellStyle26.Format = "N0"
        CellStyle5.BackColor = System.Drawing.Color.LightGray
        CellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle5.SelectionForeColor = System.Drawing.Color.Black
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", CellStyle2), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle11), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", CellStyle10), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", CellStyle7), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle2", CellStyle26), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle2", CellStyle5)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.Width = 770
    End Sub
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Private ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell3 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell4 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell5 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell6 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell7 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell8 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell9 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell10 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell11 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell12 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell15 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell21 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private CornerHeaderCell1 As GrapeCity.Win.MultiRow.CornerHeaderCell
    Private TbcDenpdateYear As GrapeCity.Win.MultiRow.TextBoxCell
    Private TbcDenpdateDay As GrapeCity.Win.MultiRow.TextBoxCell
    Private TbcKrktMoney As GrapeCity.Win.MultiRow.TextBoxCell
    Private TbcTkyMei As GrapeCity.Win.MultiRow.TextBoxCell
    Private TbcKsktMoney As GrapeCity.Win.MultiRow.TextBoxCell
    Private TbcDenpdateMonth As GrapeCity.Win.MultiRow.TextBoxCell
    Private RowHeaderCell1 As GrapeCity.Win.MultiRow.RowHeaderCell
    Friend WithEvents ColumnFooterSection1 As GrapeCity.Win.MultiRow.ColumnFooterSection
    Friend WithEvents TextBoxCell23 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell24 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell28 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell30 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell36 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell40 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell42 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell44 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents CmcKrktKmkCd As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents CmcKrktZeiKbn As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents CmcKsktKmkCd As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents CmcKsktZeiKbn As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents LbcFkgKbn As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TbcKrktHjKmkCd As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcKsktHjKmkCd As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents ColumnHeaderCell13 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell14 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents TbcDenpNo As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents LbcKrktKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents LbcKsktKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents LbcKrktHjKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents LbcKsktHjKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LabelCell9 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcDenpsu As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcTotalKrktMoney As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcTotalKsktMoney As GrapeCity.Win.MultiRow.LabelCell
End Class
End Namespace
