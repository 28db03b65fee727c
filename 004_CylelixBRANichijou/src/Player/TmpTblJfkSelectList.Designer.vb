Imports GrapeCity.Win.MultiRow
Namespace Player
<System.ComponentModel.ToolboxItem(True)> _
Partial Public Class TmpTblJfkSelectList
    Inherits GrapeCity.Win.MultiRow.Template

    'コンポーネント デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャはコンポーネント デザイナーで必要です。
    'コンポーネント デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    Public Sub New()

        ' この呼び出しは、コンポーネント デザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
    'Template overrides dispose to clean up the component list. 
    'Template オーバーライド Disposeを使用して、コンポーネントのリストをクリーンアップします。 
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Template の設計ツールで必要です。 
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border9 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border10 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border11 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border12 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border13 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border14 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border15 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border16 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border17 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border18 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle24 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle25 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle26 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle27 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle28 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle29 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle30 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle31 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle32 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle33 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle34 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle35 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle36 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle37 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border19 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle38 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border20 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle39 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border21 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle40 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border22 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle41 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border23 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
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
        Me.ColumnHeaderCell12 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell15 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell21 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.CornerHeaderCell1 = New GrapeCity.Win.MultiRow.CornerHeaderCell()
        Me.ColumnHeaderCell13 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell14 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell11 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.RowHeaderCell1 = New GrapeCity.Win.MultiRow.RowHeaderCell()
        Me.TbcDenpdateYear = New GrapeCity.Win.MultiRow.LabelCell()
        Me.TbcDenpdateMonth = New GrapeCity.Win.MultiRow.LabelCell()
        Me.TbcDenpdateDay = New GrapeCity.Win.MultiRow.LabelCell()
        Me.TbcDenpNo = New GrapeCity.Win.MultiRow.LabelCell()
        Me.TbcKrktMoney = New GrapeCity.Win.MultiRow.LabelCell()
        Me.CmcKrktZeiKbn = New GrapeCity.Win.MultiRow.LabelCell()
        Me.CmcKrktKmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.TbcKrktHjKmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktHjKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.TbcTkyMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.CmcKsktKmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktHjKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.TbcKsktMoney = New GrapeCity.Win.MultiRow.LabelCell()
        Me.CmcKsktZeiKbn = New GrapeCity.Win.MultiRow.LabelCell()
        Me.TbcKsktHjKmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell1 = New GrapeCity.Win.MultiRow.LabelCell()
        '
        'Row
        '
        Me.Row.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.Row.Cells.Add(Me.RowHeaderCell1)
        Me.Row.Cells.Add(Me.TbcDenpdateYear)
        Me.Row.Cells.Add(Me.TbcDenpdateMonth)
        Me.Row.Cells.Add(Me.TbcDenpdateDay)
        Me.Row.Cells.Add(Me.TbcDenpNo)
        Me.Row.Cells.Add(Me.TbcKrktMoney)
        Me.Row.Cells.Add(Me.CmcKrktZeiKbn)
        Me.Row.Cells.Add(Me.CmcKrktKmkCd)
        Me.Row.Cells.Add(Me.TbcKrktHjKmkCd)
        Me.Row.Cells.Add(Me.LbcKrktKmkMei)
        Me.Row.Cells.Add(Me.LbcKrktHjKmkMei)
        Me.Row.Cells.Add(Me.TbcTkyMei)
        Me.Row.Cells.Add(Me.CmcKsktKmkCd)
        Me.Row.Cells.Add(Me.TbcKsktHjKmkCd)
        Me.Row.Cells.Add(Me.LbcKsktKmkMei)
        Me.Row.Cells.Add(Me.LbcKsktHjKmkMei)
        Me.Row.Cells.Add(Me.TbcKsktMoney)
        Me.Row.Cells.Add(Me.CmcKsktZeiKbn)
        Me.Row.Cells.Add(Me.LabelCell1)
        Me.Row.Height = 80
        Me.Row.Width = 777
        '
        'ColumnHeaderSection1
        '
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
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell12)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell15)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell21)
        Me.ColumnHeaderSection1.Cells.Add(Me.CornerHeaderCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell13)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell14)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell11)
        Me.ColumnHeaderSection1.Height = 42
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        Me.ColumnHeaderSection1.Width = 777
        '
        'ColumnHeaderCell1
        '
        Me.ColumnHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(15, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(24, 21)
        Border1.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Blue)
        CellStyle1.Border = Border1
        Me.ColumnHeaderCell1.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle1})
        Me.ColumnHeaderCell1.TabIndex = 0
        Me.ColumnHeaderCell1.Value = "年"
        '
        'ColumnHeaderCell2
        '
        Me.ColumnHeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(39, 21)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(24, 21)
        Border2.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Blue)
        CellStyle2.Border = Border2
        Me.ColumnHeaderCell2.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle2})
        Me.ColumnHeaderCell2.TabIndex = 1
        Me.ColumnHeaderCell2.Value = "日"
        '
        'ColumnHeaderCell3
        '
        Me.ColumnHeaderCell3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell3.Location = New System.Drawing.Point(63, 0)
        Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        Me.ColumnHeaderCell3.Size = New System.Drawing.Size(72, 42)
        Border3.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Blue)
        CellStyle3.Border = Border3
        Me.ColumnHeaderCell3.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle3})
        Me.ColumnHeaderCell3.TabIndex = 2
        Me.ColumnHeaderCell3.Value = "伝票番号"
        '
        'ColumnHeaderCell4
        '
        Me.ColumnHeaderCell4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(135, 0)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(116, 21)
        Border4.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Blue)
        CellStyle4.Border = Border4
        Me.ColumnHeaderCell4.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle4})
        Me.ColumnHeaderCell4.TabIndex = 3
        Me.ColumnHeaderCell4.Value = "金　 額"
        '
        'ColumnHeaderCell5
        '
        Me.ColumnHeaderCell5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(250, 0)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(45, 42)
        Border5.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Blue)
        CellStyle5.Border = Border5
        Me.ColumnHeaderCell5.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle5})
        Me.ColumnHeaderCell5.TabIndex = 4
        Me.ColumnHeaderCell5.Value = "コード"
        '
        'ColumnHeaderCell6
        '
        Me.ColumnHeaderCell6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(295, 0)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(106, 21)
        Border6.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Blue)
        CellStyle6.Border = Border6
        Me.ColumnHeaderCell6.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle6})
        Me.ColumnHeaderCell6.TabIndex = 5
        Me.ColumnHeaderCell6.Value = "借方科目"
        '
        'ColumnHeaderCell7
        '
        Me.ColumnHeaderCell7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell7.Location = New System.Drawing.Point(401, 0)
        Me.ColumnHeaderCell7.Name = "ColumnHeaderCell7"
        Me.ColumnHeaderCell7.Size = New System.Drawing.Size(110, 42)
        Border7.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Blue)
        CellStyle7.Border = Border7
        Me.ColumnHeaderCell7.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle7})
        Me.ColumnHeaderCell7.TabIndex = 6
        Me.ColumnHeaderCell7.Value = "摘　　要"
        '
        'ColumnHeaderCell8
        '
        Me.ColumnHeaderCell8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell8.Location = New System.Drawing.Point(511, 0)
        Me.ColumnHeaderCell8.Name = "ColumnHeaderCell8"
        Me.ColumnHeaderCell8.Size = New System.Drawing.Size(45, 42)
        Border8.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Blue)
        CellStyle8.Border = Border8
        Me.ColumnHeaderCell8.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle8})
        Me.ColumnHeaderCell8.TabIndex = 7
        Me.ColumnHeaderCell8.Value = "コード"
        '
        'ColumnHeaderCell9
        '
        Me.ColumnHeaderCell9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell9.Location = New System.Drawing.Point(556, 0)
        Me.ColumnHeaderCell9.Name = "ColumnHeaderCell9"
        Me.ColumnHeaderCell9.Size = New System.Drawing.Size(106, 21)
        Border9.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Blue)
        CellStyle9.Border = Border9
        Me.ColumnHeaderCell9.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle9})
        Me.ColumnHeaderCell9.TabIndex = 8
        Me.ColumnHeaderCell9.Value = "貸方科目"
        '
        'ColumnHeaderCell10
        '
        Me.ColumnHeaderCell10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell10.Location = New System.Drawing.Point(662, 0)
        Me.ColumnHeaderCell10.Name = "ColumnHeaderCell10"
        Me.ColumnHeaderCell10.Size = New System.Drawing.Size(115, 21)
        Border10.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Blue)
        CellStyle10.Border = Border10
        Me.ColumnHeaderCell10.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle10})
        Me.ColumnHeaderCell10.TabIndex = 9
        Me.ColumnHeaderCell10.Value = "金 　額"
        '
        'ColumnHeaderCell12
        '
        Me.ColumnHeaderCell12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell12.Location = New System.Drawing.Point(15, 21)
        Me.ColumnHeaderCell12.Name = "ColumnHeaderCell12"
        Me.ColumnHeaderCell12.Size = New System.Drawing.Size(24, 21)
        Border11.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Blue)
        CellStyle11.Border = Border11
        Me.ColumnHeaderCell12.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle11})
        Me.ColumnHeaderCell12.TabIndex = 11
        Me.ColumnHeaderCell12.Value = "月"
        '
        'ColumnHeaderCell15
        '
        Me.ColumnHeaderCell15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell15.Location = New System.Drawing.Point(135, 21)
        Me.ColumnHeaderCell15.Name = "ColumnHeaderCell15"
        Me.ColumnHeaderCell15.Size = New System.Drawing.Size(115, 21)
        Border12.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Blue)
        CellStyle12.Border = Border12
        Me.ColumnHeaderCell15.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle12})
        Me.ColumnHeaderCell15.TabIndex = 14
        Me.ColumnHeaderCell15.Value = "税区分"
        '
        'ColumnHeaderCell21
        '
        Me.ColumnHeaderCell21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell21.Location = New System.Drawing.Point(662, 21)
        Me.ColumnHeaderCell21.Name = "ColumnHeaderCell21"
        Me.ColumnHeaderCell21.Size = New System.Drawing.Size(115, 21)
        Border13.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Blue)
        CellStyle13.Border = Border13
        Me.ColumnHeaderCell21.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle13})
        Me.ColumnHeaderCell21.TabIndex = 20
        Me.ColumnHeaderCell21.Value = "税区分"
        '
        'CornerHeaderCell1
        '
        Me.CornerHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CornerHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.CornerHeaderCell1.Name = "CornerHeaderCell1"
        Me.CornerHeaderCell1.Size = New System.Drawing.Size(15, 42)
        Border14.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Blue)
        CellStyle14.Border = Border14
        Me.CornerHeaderCell1.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle14})
        Me.CornerHeaderCell1.TabIndex = 22
        '
        'ColumnHeaderCell13
        '
        Me.ColumnHeaderCell13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell13.Location = New System.Drawing.Point(295, 21)
        Me.ColumnHeaderCell13.Name = "ColumnHeaderCell13"
        Me.ColumnHeaderCell13.Size = New System.Drawing.Size(106, 21)
        Border15.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Blue)
        CellStyle15.Border = Border15
        Me.ColumnHeaderCell13.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle15})
        Me.ColumnHeaderCell13.TabIndex = 23
        Me.ColumnHeaderCell13.Value = "補助科目"
        '
        'ColumnHeaderCell14
        '
        Me.ColumnHeaderCell14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell14.Location = New System.Drawing.Point(556, 21)
        Me.ColumnHeaderCell14.Name = "ColumnHeaderCell14"
        Me.ColumnHeaderCell14.Size = New System.Drawing.Size(106, 21)
        Border16.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Blue)
        CellStyle16.Border = Border16
        Me.ColumnHeaderCell14.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle16})
        Me.ColumnHeaderCell14.TabIndex = 24
        Me.ColumnHeaderCell14.Value = "補助科目"
        '
        'ColumnHeaderCell11
        '
        Me.ColumnHeaderCell11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell11.Location = New System.Drawing.Point(39, 0)
        Me.ColumnHeaderCell11.Name = "ColumnHeaderCell11"
        Me.ColumnHeaderCell11.Size = New System.Drawing.Size(24, 21)
        Border17.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Blue)
        CellStyle17.Border = Border17
        Me.ColumnHeaderCell11.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle17})
        Me.ColumnHeaderCell11.TabIndex = 25
        '
        'RowHeaderCell1
        '
        Me.RowHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RowHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.RowHeaderCell1.Name = "RowHeaderCell1"
        Me.RowHeaderCell1.Size = New System.Drawing.Size(15, 80)
        Border18.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle18.Border = Border18
        CellStyle18.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RowHeaderCell1.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle18})
        Me.RowHeaderCell1.TabIndex = 22
        '
        'TbcDenpdateYear
        '
        Me.TbcDenpdateYear.Location = New System.Drawing.Point(15, 0)
        Me.TbcDenpdateYear.Name = "TbcDenpdateYear"
        Me.TbcDenpdateYear.Size = New System.Drawing.Size(24, 40)
        CellStyle19.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcDenpdateYear.Style = CellStyle19
        Me.TbcDenpdateYear.TabIndex = 23
        Me.TbcDenpdateYear.TabStop = False
        '
        'TbcDenpdateMonth
        '
        Me.TbcDenpdateMonth.Location = New System.Drawing.Point(15, 40)
        Me.TbcDenpdateMonth.Name = "TbcDenpdateMonth"
        Me.TbcDenpdateMonth.Size = New System.Drawing.Size(24, 40)
        CellStyle20.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle20.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcDenpdateMonth.Style = CellStyle20
        Me.TbcDenpdateMonth.TabIndex = 24
        Me.TbcDenpdateMonth.TabStop = False
        '
        'TbcDenpdateDay
        '
        Me.TbcDenpdateDay.Location = New System.Drawing.Point(39, 40)
        Me.TbcDenpdateDay.Name = "TbcDenpdateDay"
        Me.TbcDenpdateDay.Size = New System.Drawing.Size(24, 40)
        CellStyle21.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle21.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcDenpdateDay.Style = CellStyle21
        Me.TbcDenpdateDay.TabIndex = 25
        Me.TbcDenpdateDay.TabStop = False
        '
        'TbcDenpNo
        '
        Me.TbcDenpNo.Location = New System.Drawing.Point(63, 0)
        Me.TbcDenpNo.Name = "TbcDenpNo"
        Me.TbcDenpNo.Size = New System.Drawing.Size(72, 80)
        CellStyle22.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle22.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcDenpNo.Style = CellStyle22
        Me.TbcDenpNo.TabIndex = 26
        Me.TbcDenpNo.TabStop = False
        '
        'TbcKrktMoney
        '
        Me.TbcKrktMoney.Location = New System.Drawing.Point(135, 0)
        Me.TbcKrktMoney.Name = "TbcKrktMoney"
        Me.TbcKrktMoney.Size = New System.Drawing.Size(115, 40)
        CellStyle23.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle23.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcKrktMoney.Style = CellStyle23
        Me.TbcKrktMoney.TabIndex = 27
        Me.TbcKrktMoney.TabStop = False
        '
        'CmcKrktZeiKbn
        '
        Me.CmcKrktZeiKbn.Location = New System.Drawing.Point(135, 40)
        Me.CmcKrktZeiKbn.Name = "CmcKrktZeiKbn"
        Me.CmcKrktZeiKbn.Size = New System.Drawing.Size(115, 40)
        CellStyle24.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle24.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.CmcKrktZeiKbn.Style = CellStyle24
        Me.CmcKrktZeiKbn.TabIndex = 28
        Me.CmcKrktZeiKbn.TabStop = False
        '
        'CmcKrktKmkCd
        '
        Me.CmcKrktKmkCd.Location = New System.Drawing.Point(250, 0)
        Me.CmcKrktKmkCd.Name = "CmcKrktKmkCd"
        Me.CmcKrktKmkCd.Size = New System.Drawing.Size(45, 40)
        CellStyle25.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle25.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.CmcKrktKmkCd.Style = CellStyle25
        Me.CmcKrktKmkCd.TabIndex = 29
        Me.CmcKrktKmkCd.TabStop = False
        '
        'TbcKrktHjKmkCd
        '
        Me.TbcKrktHjKmkCd.Location = New System.Drawing.Point(250, 40)
        Me.TbcKrktHjKmkCd.Name = "TbcKrktHjKmkCd"
        Me.TbcKrktHjKmkCd.Size = New System.Drawing.Size(45, 40)
        CellStyle26.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle26.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcKrktHjKmkCd.Style = CellStyle26
        Me.TbcKrktHjKmkCd.TabIndex = 30
        Me.TbcKrktHjKmkCd.TabStop = False
        '
        'LbcKrktKmkMei
        '
        Me.LbcKrktKmkMei.Location = New System.Drawing.Point(295, 0)
        Me.LbcKrktKmkMei.Name = "LbcKrktKmkMei"
        Me.LbcKrktKmkMei.Size = New System.Drawing.Size(106, 40)
        CellStyle27.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle27.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle27.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKrktKmkMei.Style = CellStyle27
        Me.LbcKrktKmkMei.TabIndex = 31
        Me.LbcKrktKmkMei.TabStop = False
        '
        'LbcKrktHjKmkMei
        '
        Me.LbcKrktHjKmkMei.Location = New System.Drawing.Point(295, 40)
        Me.LbcKrktHjKmkMei.Name = "LbcKrktHjKmkMei"
        Me.LbcKrktHjKmkMei.Size = New System.Drawing.Size(106, 40)
        CellStyle28.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle28.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle28.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKrktHjKmkMei.Style = CellStyle28
        Me.LbcKrktHjKmkMei.TabIndex = 32
        Me.LbcKrktHjKmkMei.TabStop = False
        '
        'TbcTkyMei
        '
        Me.TbcTkyMei.Location = New System.Drawing.Point(401, 0)
        Me.TbcTkyMei.Name = "TbcTkyMei"
        Me.TbcTkyMei.Size = New System.Drawing.Size(110, 80)
        CellStyle29.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle29.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.TopLeft
        Me.TbcTkyMei.Style = CellStyle29
        Me.TbcTkyMei.TabIndex = 33
        Me.TbcTkyMei.TabStop = False
        '
        'CmcKsktKmkCd
        '
        Me.CmcKsktKmkCd.Location = New System.Drawing.Point(511, 0)
        Me.CmcKsktKmkCd.Name = "CmcKsktKmkCd"
        Me.CmcKsktKmkCd.Size = New System.Drawing.Size(45, 40)
        CellStyle30.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle30.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.CmcKsktKmkCd.Style = CellStyle30
        Me.CmcKsktKmkCd.TabIndex = 34
        Me.CmcKsktKmkCd.TabStop = False
        '
        'LbcKsktKmkMei
        '
        Me.LbcKsktKmkMei.Location = New System.Drawing.Point(556, 0)
        Me.LbcKsktKmkMei.Name = "LbcKsktKmkMei"
        Me.LbcKsktKmkMei.Size = New System.Drawing.Size(106, 40)
        CellStyle31.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle31.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle31.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKsktKmkMei.Style = CellStyle31
        Me.LbcKsktKmkMei.TabIndex = 35
        Me.LbcKsktKmkMei.TabStop = False
        '
        'LbcKsktHjKmkMei
        '
        Me.LbcKsktHjKmkMei.Location = New System.Drawing.Point(556, 40)
        Me.LbcKsktHjKmkMei.Name = "LbcKsktHjKmkMei"
        Me.LbcKsktHjKmkMei.Size = New System.Drawing.Size(106, 40)
        CellStyle32.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle32.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle32.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKsktHjKmkMei.Style = CellStyle32
        Me.LbcKsktHjKmkMei.TabIndex = 36
        Me.LbcKsktHjKmkMei.TabStop = False
        '
        'TbcKsktMoney
        '
        Me.TbcKsktMoney.Location = New System.Drawing.Point(662, 0)
        Me.TbcKsktMoney.Name = "TbcKsktMoney"
        Me.TbcKsktMoney.Size = New System.Drawing.Size(115, 40)
        CellStyle33.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle33.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcKsktMoney.Style = CellStyle33
        Me.TbcKsktMoney.TabIndex = 37
        Me.TbcKsktMoney.TabStop = False
        '
        'CmcKsktZeiKbn
        '
        Me.CmcKsktZeiKbn.Location = New System.Drawing.Point(662, 40)
        Me.CmcKsktZeiKbn.Name = "CmcKsktZeiKbn"
        Me.CmcKsktZeiKbn.Size = New System.Drawing.Size(115, 40)
        CellStyle34.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle34.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.CmcKsktZeiKbn.Style = CellStyle34
        Me.CmcKsktZeiKbn.TabIndex = 38
        Me.CmcKsktZeiKbn.TabStop = False
        '
        'TbcKsktHjKmkCd
        '
        Me.TbcKsktHjKmkCd.Location = New System.Drawing.Point(511, 40)
        Me.TbcKsktHjKmkCd.Name = "TbcKsktHjKmkCd"
        Me.TbcKsktHjKmkCd.Size = New System.Drawing.Size(45, 40)
        CellStyle35.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle35.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcKsktHjKmkCd.Style = CellStyle35
        Me.TbcKsktHjKmkCd.TabIndex = 39
        Me.TbcKsktHjKmkCd.TabStop = False
        '
        'LabelCell1
        '
        Me.LabelCell1.Location = New System.Drawing.Point(39, 0)
        Me.LabelCell1.Name = "LabelCell1"
        Me.LabelCell1.Size = New System.Drawing.Size(24, 40)
        CellStyle36.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle36.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LabelCell1.Style = CellStyle36
        Me.LabelCell1.TabIndex = 40
        Me.LabelCell1.TabStop = False
        '
        'TmpTblJfkSelectList
        '
        Me.AlternatingRowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("AlternatingRowsDefaultCellStyle1")
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        CellStyle37.BackColor = System.Drawing.SystemColors.Control
        CellStyle37.BackgroundGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(Nothing, GrapeCity.Win.MultiRow.GradientStyle.None, GrapeCity.Win.MultiRow.GradientDirection.Forward)
        CellStyle37.Border = Border19
        CellStyle37.DisabledBackColor = System.Drawing.SystemColors.Control
        CellStyle37.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle37.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle37.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle37.Format = ""
        CellStyle37.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Forward
        CellStyle37.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.None
        CellStyle37.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle37.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle37.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Normal
        CellStyle37.LineAdjustment = GrapeCity.Win.MultiRow.LineAdjustment.None
        CellStyle37.Margin = New System.Windows.Forms.Padding(0)
        CellStyle37.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle37.Padding = New System.Windows.Forms.Padding(0)
        CellStyle37.PatternColor = System.Drawing.SystemColors.WindowText
        CellStyle37.PatternStyle = GrapeCity.Win.MultiRow.MultiRowHatchStyle.None
        CellStyle37.SelectionBackColor = System.Drawing.SystemColors.Highlight
        CellStyle37.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        CellStyle37.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.None
        CellStyle37.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle37.TextAngle = 0.0!
        CellStyle37.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle37.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.Overlay
        CellStyle37.TextIndent = 0
        CellStyle37.TextVertical = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        CellStyle37.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        CellStyle37.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeadersDefaultHeaderCellStyle = CellStyle37
        Me.Height = 122
        CellStyle38.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(189, Byte), Integer))
        Border20.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(189, Byte), Integer)))
        CellStyle38.Border = Border20
        CellStyle38.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle38.ForeColor = System.Drawing.Color.White
        CellStyle39.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(252, Byte), Integer))
        Border21.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer)))
        CellStyle39.Border = Border21
        CellStyle39.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle39.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle39.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        CellStyle39.SelectionForeColor = System.Drawing.Color.Black
        CellStyle40.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        Border22.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer)))
        CellStyle40.Border = Border22
        CellStyle40.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle40.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle40.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        CellStyle40.SelectionForeColor = System.Drawing.Color.Black
        CellStyle41.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Border23.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer)))
        CellStyle41.Border = Border23
        CellStyle41.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle41.ForeColor = System.Drawing.Color.White
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", CellStyle38), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle39), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", CellStyle40), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", CellStyle41)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.Width = 777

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
    Private ColumnHeaderCell12 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell15 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell21 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private CornerHeaderCell1 As GrapeCity.Win.MultiRow.CornerHeaderCell
    Private RowHeaderCell1 As GrapeCity.Win.MultiRow.RowHeaderCell
    Private WithEvents ColumnHeaderCell13 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell14 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents TbcDenpdateYear As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TbcDenpdateMonth As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TbcDenpdateDay As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TbcDenpNo As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TbcKrktMoney As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents CmcKrktZeiKbn As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents CmcKrktKmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TbcKrktHjKmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktHjKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TbcTkyMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents CmcKsktKmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktHjKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TbcKsktMoney As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents CmcKsktZeiKbn As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TbcKsktHjKmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LabelCell1 As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents ColumnHeaderCell11 As GrapeCity.Win.MultiRow.ColumnHeaderCell

End Class
End Namespace
