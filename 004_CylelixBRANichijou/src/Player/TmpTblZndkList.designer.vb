Namespace Player
<System.ComponentModel.ToolboxItem(True), _
 Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class TmpTblZndkList
    Inherits GrapeCity.Win.MultiRow.Template

    'コンポーネント デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナーで使用するために必要です。
        InitializeComponent()
    End Sub

    'UserControl がコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' 注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    ' 変更するには、Windows フォーム デザイナーを使用してください。  
    ' コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CellStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle24 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle25 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle26 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell7 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell8 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell9 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell13 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell14 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnFooterSection1 = New GrapeCity.Win.MultiRow.ColumnFooterSection()
        Me.LbcTotalKrktZndkKngk = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcTotalKrktSumRk = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcTotalKsktSumRk = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcTotalKsktZndkKngk = New GrapeCity.Win.MultiRow.LabelCell()
        Me.TextBoxCell5 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcKrktZndkKngk = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktSumRk = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKnjkmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktSumRk = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktZndkKngk = New GrapeCity.Win.MultiRow.LabelCell()
        Me.Row.Cells.Add(Me.LbcKrktZndkKngk)
        Me.Row.Cells.Add(Me.LbcKrktSumRk)
        Me.Row.Cells.Add(Me.LbcKnjkmkCd)
        Me.Row.Cells.Add(Me.LbcKmkMei)
        Me.Row.Cells.Add(Me.LbcKsktSumRk)
        Me.Row.Cells.Add(Me.LbcKsktZndkKngk)
        Me.Row.Height = 21
        Me.Row.Selectable = False
        '
        'ColumnHeaderSection1
        '
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell2)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell5)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell6)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell7)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell8)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell9)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell13)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell14)
        Me.ColumnHeaderSection1.DefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderSection1.Height = 42
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        '
        'ColumnHeaderCell2
        '
        Me.ColumnHeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(0, 0)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.ReadOnly = False
        Me.ColumnHeaderCell2.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(274, 21)
        Border1.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        Border1.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        Border1.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        CellStyle4.Border = Border1
        Me.ColumnHeaderCell2.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle4})
        Me.ColumnHeaderCell2.TabIndex = 1
        Me.ColumnHeaderCell2.TabStop = False
        Me.ColumnHeaderCell2.Value = "借　　　　　方"
        '
        'ColumnHeaderCell5
        '
        Me.ColumnHeaderCell5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(0, 21)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.ReadOnly = False
        Me.ColumnHeaderCell5.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(137, 21)
        Border2.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        Border2.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        Border2.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        CellStyle5.Border = Border2
        Me.ColumnHeaderCell5.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle5})
        Me.ColumnHeaderCell5.TabIndex = 4
        Me.ColumnHeaderCell5.TabStop = False
        Me.ColumnHeaderCell5.Value = "残高"
        '
        'ColumnHeaderCell6
        '
        Me.ColumnHeaderCell6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(137, 21)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.ReadOnly = False
        Me.ColumnHeaderCell6.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(137, 21)
        Border3.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        Border3.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        Border3.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        CellStyle6.Border = Border3
        Me.ColumnHeaderCell6.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle6})
        Me.ColumnHeaderCell6.TabIndex = 5
        Me.ColumnHeaderCell6.TabStop = False
        Me.ColumnHeaderCell6.Value = "合計（累計）"
        '
        'ColumnHeaderCell7
        '
        Me.ColumnHeaderCell7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell7.Location = New System.Drawing.Point(274, 0)
        Me.ColumnHeaderCell7.Name = "ColumnHeaderCell7"
        Me.ColumnHeaderCell7.ReadOnly = False
        Me.ColumnHeaderCell7.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell7.Size = New System.Drawing.Size(48, 42)
        Border4.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        Border4.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        Border4.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        CellStyle7.Border = Border4
        Me.ColumnHeaderCell7.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle7})
        Me.ColumnHeaderCell7.TabIndex = 9
        Me.ColumnHeaderCell7.TabStop = False
        Me.ColumnHeaderCell7.Value = "コード"
        '
        'ColumnHeaderCell8
        '
        Me.ColumnHeaderCell8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell8.Location = New System.Drawing.Point(322, 0)
        Me.ColumnHeaderCell8.Name = "ColumnHeaderCell8"
        Me.ColumnHeaderCell8.ReadOnly = False
        Me.ColumnHeaderCell8.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell8.Size = New System.Drawing.Size(126, 42)
        Border5.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        Border5.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        Border5.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        CellStyle8.Border = Border5
        Me.ColumnHeaderCell8.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle8})
        Me.ColumnHeaderCell8.TabIndex = 10
        Me.ColumnHeaderCell8.TabStop = False
        Me.ColumnHeaderCell8.Value = "勘　定　科　目"
        '
        'ColumnHeaderCell9
        '
        Me.ColumnHeaderCell9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell9.Location = New System.Drawing.Point(448, 0)
        Me.ColumnHeaderCell9.Name = "ColumnHeaderCell9"
        Me.ColumnHeaderCell9.ReadOnly = False
        Me.ColumnHeaderCell9.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell9.Size = New System.Drawing.Size(286, 21)
        Border6.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        Border6.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        Border6.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        CellStyle9.Border = Border6
        Me.ColumnHeaderCell9.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle9})
        Me.ColumnHeaderCell9.TabIndex = 11
        Me.ColumnHeaderCell9.TabStop = False
        Me.ColumnHeaderCell9.Value = "貸　　　　　方"
        '
        'ColumnHeaderCell13
        '
        Me.ColumnHeaderCell13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell13.Location = New System.Drawing.Point(448, 21)
        Me.ColumnHeaderCell13.Name = "ColumnHeaderCell13"
        Me.ColumnHeaderCell13.ReadOnly = False
        Me.ColumnHeaderCell13.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell13.Size = New System.Drawing.Size(142, 21)
        Border7.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        Border7.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        Border7.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        CellStyle1.Border = Border7
        Me.ColumnHeaderCell13.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle1})
        Me.ColumnHeaderCell13.TabIndex = 15
        Me.ColumnHeaderCell13.TabStop = False
        Me.ColumnHeaderCell13.Value = "合計（累計）"
        '
        'ColumnHeaderCell14
        '
        Me.ColumnHeaderCell14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell14.Location = New System.Drawing.Point(590, 21)
        Me.ColumnHeaderCell14.Name = "ColumnHeaderCell14"
        Me.ColumnHeaderCell14.ReadOnly = False
        Me.ColumnHeaderCell14.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell14.Size = New System.Drawing.Size(144, 21)
        Border8.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        Border8.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        CellStyle2.Border = Border8
        Me.ColumnHeaderCell14.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle2})
        Me.ColumnHeaderCell14.TabIndex = 16
        Me.ColumnHeaderCell14.TabStop = False
        Me.ColumnHeaderCell14.Value = "残高"
        '
        'ColumnFooterSection1
        '
        Me.ColumnFooterSection1.Cells.Add(Me.LbcTotalKrktZndkKngk)
        Me.ColumnFooterSection1.Cells.Add(Me.LbcTotalKrktSumRk)
        Me.ColumnFooterSection1.Cells.Add(Me.LbcTotalKsktSumRk)
        Me.ColumnFooterSection1.Cells.Add(Me.LbcTotalKsktZndkKngk)
        Me.ColumnFooterSection1.Cells.Add(Me.TextBoxCell5)
        Me.ColumnFooterSection1.DefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1")
        Me.ColumnFooterSection1.Height = 21
        Me.ColumnFooterSection1.Name = "ColumnFooterSection1"
        '
        'LbcTotalKrktZndkKngk
        '
        Me.LbcTotalKrktZndkKngk.Location = New System.Drawing.Point(0, 0)
        Me.LbcTotalKrktZndkKngk.Name = "LbcTotalKrktZndkKngk"
        Me.LbcTotalKrktZndkKngk.ReadOnly = False
        Me.LbcTotalKrktZndkKngk.Size = New System.Drawing.Size(137, 21)
        CellStyle10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcTotalKrktZndkKngk.Style = CellStyle10
        Me.LbcTotalKrktZndkKngk.TabIndex = 14
        '
        'LbcTotalKrktSumRk
        '
        Me.LbcTotalKrktSumRk.Location = New System.Drawing.Point(137, 0)
        Me.LbcTotalKrktSumRk.Name = "LbcTotalKrktSumRk"
        Me.LbcTotalKrktSumRk.ReadOnly = False
        Me.LbcTotalKrktSumRk.Size = New System.Drawing.Size(137, 21)
        CellStyle11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcTotalKrktSumRk.Style = CellStyle11
        Me.LbcTotalKrktSumRk.TabIndex = 15
        '
        'LbcTotalKsktSumRk
        '
        Me.LbcTotalKsktSumRk.Location = New System.Drawing.Point(448, 0)
        Me.LbcTotalKsktSumRk.Name = "LbcTotalKsktSumRk"
        Me.LbcTotalKsktSumRk.ReadOnly = False
        Me.LbcTotalKsktSumRk.Size = New System.Drawing.Size(142, 21)
        CellStyle12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcTotalKsktSumRk.Style = CellStyle12
        Me.LbcTotalKsktSumRk.TabIndex = 18
        '
        'LbcTotalKsktZndkKngk
        '
        Me.LbcTotalKsktZndkKngk.Location = New System.Drawing.Point(590, 0)
        Me.LbcTotalKsktZndkKngk.Name = "LbcTotalKsktZndkKngk"
        Me.LbcTotalKsktZndkKngk.ReadOnly = False
        Me.LbcTotalKsktZndkKngk.Size = New System.Drawing.Size(144, 21)
        CellStyle3.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcTotalKsktZndkKngk.Style = CellStyle3
        Me.LbcTotalKsktZndkKngk.TabIndex = 19
        '
        'TextBoxCell5
        '
        Me.TextBoxCell5.Location = New System.Drawing.Point(274, 0)
        Me.TextBoxCell5.Name = "TextBoxCell5"
        Me.TextBoxCell5.Size = New System.Drawing.Size(174, 21)
        CellStyle13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell5.Style = CellStyle13
        Me.TextBoxCell5.TabIndex = 21
        Me.TextBoxCell5.Value = "合　　　　　　　　計"
        '
        'LbcKrktZndkKngk
        '
        Me.LbcKrktZndkKngk.Location = New System.Drawing.Point(0, 0)
        Me.LbcKrktZndkKngk.Name = "LbcKrktZndkKngk"
        Me.LbcKrktZndkKngk.ReadOnly = False
        Me.LbcKrktZndkKngk.Size = New System.Drawing.Size(137, 21)
        CellStyle14.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcKrktZndkKngk.Style = CellStyle14
        Me.LbcKrktZndkKngk.TabIndex = 20
        '
        'LbcKrktSumRk
        '
        Me.LbcKrktSumRk.Location = New System.Drawing.Point(137, 0)
        Me.LbcKrktSumRk.Name = "LbcKrktSumRk"
        Me.LbcKrktSumRk.ReadOnly = False
        Me.LbcKrktSumRk.Size = New System.Drawing.Size(137, 21)
        CellStyle15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcKrktSumRk.Style = CellStyle15
        Me.LbcKrktSumRk.TabIndex = 30
        '
        'LbcKnjkmkCd
        '
        Me.LbcKnjkmkCd.Location = New System.Drawing.Point(274, 0)
        Me.LbcKnjkmkCd.Name = "LbcKnjkmkCd"
        Me.LbcKnjkmkCd.ReadOnly = False
        Me.LbcKnjkmkCd.Size = New System.Drawing.Size(48, 21)
        Me.LbcKnjkmkCd.Style = CellStyle16
        Me.LbcKnjkmkCd.TabIndex = 40
        '
        'LbcKmkMei
        '
        Me.LbcKmkMei.Location = New System.Drawing.Point(322, 0)
        Me.LbcKmkMei.Name = "LbcKmkMei"
        Me.LbcKmkMei.ReadOnly = False
        Me.LbcKmkMei.Size = New System.Drawing.Size(126, 21)
        Me.LbcKmkMei.Style = CellStyle17
        Me.LbcKmkMei.TabIndex = 50
        '
        'LbcKsktSumRk
        '
        Me.LbcKsktSumRk.Location = New System.Drawing.Point(448, 0)
        Me.LbcKsktSumRk.Name = "LbcKsktSumRk"
        Me.LbcKsktSumRk.ReadOnly = False
        Me.LbcKsktSumRk.Size = New System.Drawing.Size(142, 21)
        CellStyle18.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcKsktSumRk.Style = CellStyle18
        Me.LbcKsktSumRk.TabIndex = 60
        '
        'LbcKsktZndkKngk
        '
        Me.LbcKsktZndkKngk.Location = New System.Drawing.Point(590, 0)
        Me.LbcKsktZndkKngk.Name = "LbcKsktZndkKngk"
        Me.LbcKsktZndkKngk.ReadOnly = False
        Me.LbcKsktZndkKngk.Size = New System.Drawing.Size(144, 21)
        CellStyle19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcKsktZndkKngk.Style = CellStyle19
        Me.LbcKsktZndkKngk.TabIndex = 70
        '
        'TmpTblZndkList
        '
        Me.AlternatingRowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.ColumnFooters.AddRange(New GrapeCity.Win.MultiRow.ColumnFooterSection() {Me.ColumnFooterSection1})
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        CellStyle20.BackColor = System.Drawing.SystemColors.Control
        CellStyle20.DisabledBackColor = System.Drawing.SystemColors.Control
        CellStyle20.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle20.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle20.Format = ""
        CellStyle20.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Center
        CellStyle20.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.None
        CellStyle20.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle20.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Normal
        CellStyle20.LineAdjustment = GrapeCity.Win.MultiRow.LineAdjustment.None
        CellStyle20.Margin = New System.Windows.Forms.Padding(0)
        CellStyle20.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.True
        CellStyle20.Padding = New System.Windows.Forms.Padding(0)
        CellStyle20.PatternColor = System.Drawing.SystemColors.WindowText
        CellStyle20.PatternStyle = GrapeCity.Win.MultiRow.MultiRowHatchStyle.None
        CellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        CellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        CellStyle20.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.None
        CellStyle20.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle20.TextAngle = 0.0!
        CellStyle20.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle20.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.Overlay
        CellStyle20.TextIndent = 0
        CellStyle20.TextVertical = GrapeCity.Win.MultiRow.MultiRowTriState.False
        CellStyle20.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.False
        CellStyle20.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.True
        Me.ColumnHeadersDefaultHeaderCellStyle = CellStyle20
        CellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(189, Byte), Integer))
        CellStyle21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle21.ForeColor = System.Drawing.Color.White
        CellStyle22.BackColor = System.Drawing.Color.White
        CellStyle22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle22.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle22.SelectionForeColor = System.Drawing.Color.Black
        CellStyle23.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        CellStyle23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle23.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle23.SelectionForeColor = System.Drawing.Color.Black
        CellStyle23.Tag = "200, 240, 250"
        CellStyle24.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        CellStyle24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle24.ForeColor = System.Drawing.Color.White
        CellStyle25.BackColor = System.Drawing.Color.CornflowerBlue
        CellStyle25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle25.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle25.SelectionForeColor = System.Drawing.Color.Black
        CellStyle26.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        CellStyle26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle26.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle26.SelectionForeColor = System.Drawing.Color.Black
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", CellStyle21), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle22), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", CellStyle23), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", CellStyle24), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2", CellStyle25), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyleMainKmk", CellStyle26)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.Width = 734

    End Sub
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Friend WithEvents ColumnFooterSection1 As GrapeCity.Win.MultiRow.ColumnFooterSection
    Friend WithEvents ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell5 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell6 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell7 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell8 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell9 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell13 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell14 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents LbcKrktZndkKngk As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktSumRk As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKnjkmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktSumRk As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktZndkKngk As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcTotalKrktZndkKngk As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcTotalKrktSumRk As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcTotalKsktSumRk As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcTotalKsktZndkKngk As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TextBoxCell5 As GrapeCity.Win.MultiRow.TextBoxCell
End Class
End Namespace
