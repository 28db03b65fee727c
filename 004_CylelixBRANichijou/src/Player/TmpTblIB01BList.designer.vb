Namespace Player
<System.ComponentModel.ToolboxItem(True)> _
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class TmpTblIB01BList
    Inherits GrapeCity.Win.MultiRow.Template

    'コンポーネント デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Public Sub New()

        InitializeComponent()

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'コンポーネント デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CellStyle34 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border29 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border23 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border24 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle30 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border38 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border16 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle31 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border9 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border21 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border15 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle27 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border11 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border42 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border13 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle37 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle25 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle24 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle38 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle50 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle43 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle44 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border18 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle46 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle45 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle47 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle49 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border20 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle26 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border27 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border14 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle33 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle28 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle42 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle41 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle40 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border36 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle39 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border31 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border22 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle36 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border12 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle32 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle29 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border28 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border19 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle35 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border30 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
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
        Me.ColumnHeaderCell13 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell14 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell15 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.LbcLineNo = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcStatus = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKainNo = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcJgynusiMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcGyshKbn = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbckngFlg = New GrapeCity.Win.MultiRow.LabelCell()
        Me.TbcBkMei = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcKaikNend = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcSishksnDate = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcSsyswkdnpyNo = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcSskCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.ImcStatus = New GrapeCity.Win.MultiRow.ImageCell()
        Me.LbcVerCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcFileMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcTrkmMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcPswdFlg = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcHtFlg = New GrapeCity.Win.MultiRow.LabelCell()
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcLineNo)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcStatus)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ImcStatus)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKaikNend)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKainNo)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcJgynusiMei)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcSsyswkdnpyNo)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcSishksnDate)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcSskCd)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcVerCd)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcFileMei)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcTrkmMei)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.TbcBkMei)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcGyshKbn)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcPswdFlg)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcHtFlg)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbckngFlg)
        Me.Row.Height = 21
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell1)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell3)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell4)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell5)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell6)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell7)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell8)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell9)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell10)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell11)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell12)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell13)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell14)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell15)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Height = 20
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(43, 20)
        Border29.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border29.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border29.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border29.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle34.Border = Border29
        Me.ColumnHeaderCell1.Style = CellStyle34
        Me.ColumnHeaderCell1.TabIndex = 0
        Me.ColumnHeaderCell3.Location = New System.Drawing.Point(43, 0)
        Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        Me.ColumnHeaderCell3.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell3.Size = New System.Drawing.Size(46, 20)
        Me.ColumnHeaderCell3.SortCellName = "LbcStatus"
        Me.ColumnHeaderCell3.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        Border23.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border23.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border23.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border23.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle5.Border = Border23
        CellStyle5.ForeColor = System.Drawing.Color.Black
        CellStyle5.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell3.Style = CellStyle5
        Me.ColumnHeaderCell3.TabIndex = 2
        Me.ColumnHeaderCell3.Value = "状態"
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(164, 0)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(82, 20)
        Me.ColumnHeaderCell4.SortCellName = "LbcKainNo"
        Me.ColumnHeaderCell4.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        Border6.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border6.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border6.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border6.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle12.Border = Border6
        CellStyle12.ForeColor = System.Drawing.Color.Black
        CellStyle12.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell4.Style = CellStyle12
        Me.ColumnHeaderCell4.TabIndex = 3
        Me.ColumnHeaderCell4.Value = "会員番号"
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(246, 0)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(201, 20)
        Me.ColumnHeaderCell5.SortCellName = "LbcJgynusiMei"
        Me.ColumnHeaderCell5.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        Border24.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border24.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border24.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border24.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle19.Border = Border24
        CellStyle19.ForeColor = System.Drawing.Color.Black
        CellStyle19.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell5.Style = CellStyle19
        Me.ColumnHeaderCell5.TabIndex = 4
        Me.ColumnHeaderCell5.Value = "事業主名"
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(448, 0)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(103, 20)
        Me.ColumnHeaderCell6.SortCellName = "LbcGyshKbn"
        Me.ColumnHeaderCell6.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        Border2.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border2.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border2.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border2.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle23.Border = Border2
        CellStyle23.ForeColor = System.Drawing.Color.Black
        CellStyle23.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell6.Style = CellStyle23
        Me.ColumnHeaderCell6.TabIndex = 5
        Me.ColumnHeaderCell6.Value = "業種"
        Me.ColumnHeaderCell7.Location = New System.Drawing.Point(552, 0)
        Me.ColumnHeaderCell7.Name = "ColumnHeaderCell7"
        Me.ColumnHeaderCell7.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell7.Size = New System.Drawing.Size(98, 20)
        Me.ColumnHeaderCell7.SortCellName = "LbckngFlg"
        Me.ColumnHeaderCell7.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        Border38.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border38.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border38.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border38.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle30.Border = Border38
        CellStyle30.ForeColor = System.Drawing.Color.Black
        CellStyle30.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell7.Style = CellStyle30
        Me.ColumnHeaderCell7.TabIndex = 6
        Me.ColumnHeaderCell7.Value = "兼業"
        Me.ColumnHeaderCell8.Location = New System.Drawing.Point(1648, 0)
        Me.ColumnHeaderCell8.Name = "ColumnHeaderCell8"
        Me.ColumnHeaderCell8.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell8.Size = New System.Drawing.Size(155, 20)
        Me.ColumnHeaderCell8.SortCellName = "TbcBkMei"
        Me.ColumnHeaderCell8.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        Border16.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border16.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border16.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border16.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle13.Border = Border16
        CellStyle13.ForeColor = System.Drawing.Color.Black
        CellStyle13.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell8.Style = CellStyle13
        Me.ColumnHeaderCell8.TabIndex = 7
        Me.ColumnHeaderCell8.Value = "備考"
        Me.ColumnHeaderCell9.Location = New System.Drawing.Point(89, 0)
        Me.ColumnHeaderCell9.Name = "ColumnHeaderCell9"
        Me.ColumnHeaderCell9.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell9.Size = New System.Drawing.Size(75, 20)
        Me.ColumnHeaderCell9.SortCellName = "LbcKaikNend"
        Me.ColumnHeaderCell9.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        Border9.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border9.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border9.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border9.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle31.Border = Border9
        CellStyle31.ForeColor = System.Drawing.Color.Black
        CellStyle31.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell9.Style = CellStyle31
        Me.ColumnHeaderCell9.TabIndex = 8
        Me.ColumnHeaderCell9.Value = "会計年"
        Me.ColumnHeaderCell10.Location = New System.Drawing.Point(755, 0)
        Me.ColumnHeaderCell10.Name = "ColumnHeaderCell10"
        Me.ColumnHeaderCell10.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell10.Size = New System.Drawing.Size(156, 20)
        Me.ColumnHeaderCell10.SortCellName = "LbcSishksnDate"
        Me.ColumnHeaderCell10.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        Border21.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border21.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border21.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border21.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle1.Border = Border21
        CellStyle1.ForeColor = System.Drawing.Color.Black
        CellStyle1.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell10.Style = CellStyle1
        Me.ColumnHeaderCell10.TabIndex = 9
        Me.ColumnHeaderCell10.Value = "最終更新日"
        Me.ColumnHeaderCell11.Location = New System.Drawing.Point(650, 0)
        Me.ColumnHeaderCell11.Name = "ColumnHeaderCell11"
        Me.ColumnHeaderCell11.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell11.Size = New System.Drawing.Size(105, 20)
        Me.ColumnHeaderCell11.SortCellName = "LbcSsyswkdnpyNo"
        Me.ColumnHeaderCell11.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        Border15.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border15.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border15.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border15.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle17.Border = Border15
        CellStyle17.ForeColor = System.Drawing.Color.Black
        CellStyle17.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell11.Style = CellStyle17
        Me.ColumnHeaderCell11.TabIndex = 10
        Me.ColumnHeaderCell11.Value = "最終伝票"
        Me.ColumnHeaderCell12.Location = New System.Drawing.Point(911, 0)
        Me.ColumnHeaderCell12.Name = "ColumnHeaderCell12"
        Me.ColumnHeaderCell12.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell12.Size = New System.Drawing.Size(92, 20)
        Me.ColumnHeaderCell12.SortCellName = "LbcSskCd"
        Me.ColumnHeaderCell12.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        Border11.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border11.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border11.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border11.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle27.Border = Border11
        CellStyle27.ForeColor = System.Drawing.Color.Black
        CellStyle27.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell12.Style = CellStyle27
        Me.ColumnHeaderCell12.TabIndex = 11
        Me.ColumnHeaderCell12.Value = "組織コード"
        Me.ColumnHeaderCell13.Location = New System.Drawing.Point(1003, 0)
        Me.ColumnHeaderCell13.Name = "ColumnHeaderCell13"
        Me.ColumnHeaderCell13.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell13.Size = New System.Drawing.Size(75, 20)
        Me.ColumnHeaderCell13.SortCellName = "LbcVerCd"
        Me.ColumnHeaderCell13.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        Border42.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle16.Border = Border42
        CellStyle16.ForeColor = System.Drawing.Color.Black
        CellStyle16.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell13.Style = CellStyle16
        Me.ColumnHeaderCell13.TabIndex = 12
        Me.ColumnHeaderCell13.Value = "バージョン"
        Me.ColumnHeaderCell14.Location = New System.Drawing.Point(1078, 0)
        Me.ColumnHeaderCell14.Name = "ColumnHeaderCell14"
        Me.ColumnHeaderCell14.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell14.Size = New System.Drawing.Size(299, 20)
        Me.ColumnHeaderCell14.SortCellName = "LbcFileMei"
        Me.ColumnHeaderCell14.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        Border13.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle21.Border = Border13
        CellStyle21.ForeColor = System.Drawing.Color.Black
        CellStyle21.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell14.Style = CellStyle21
        Me.ColumnHeaderCell14.TabIndex = 13
        Me.ColumnHeaderCell14.Value = "ファイル名"
        Me.ColumnHeaderCell15.Location = New System.Drawing.Point(1377, 0)
        Me.ColumnHeaderCell15.Name = "ColumnHeaderCell15"
        Me.ColumnHeaderCell15.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell15.Size = New System.Drawing.Size(271, 20)
        Me.ColumnHeaderCell15.SortCellName = "LbcTrkmMei"
        Me.ColumnHeaderCell15.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        Border3.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle37.Border = Border3
        CellStyle37.ForeColor = System.Drawing.Color.Black
        CellStyle37.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell15.Style = CellStyle37
        Me.ColumnHeaderCell15.TabIndex = 14
        Me.ColumnHeaderCell15.Value = "フォルダ"
        Me.LbcLineNo.Location = New System.Drawing.Point(0, 0)
        Me.LbcLineNo.Name = "LbcLineNo"
        Me.LbcLineNo.Size = New System.Drawing.Size(43, 21)
        CellStyle15.BackColor = System.Drawing.SystemColors.Control
        CellStyle15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcLineNo.Style = CellStyle15
        Me.LbcLineNo.TabIndex = 50
        Me.LbcStatus.Location = New System.Drawing.Point(43, 0)
        Me.LbcStatus.Name = "LbcStatus"
        Me.LbcStatus.Size = New System.Drawing.Size(46, 21)
        CellStyle25.BackColor = System.Drawing.Color.White
        CellStyle25.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LbcStatus.Style = CellStyle25
        Me.LbcStatus.TabIndex = 70
        Me.LbcKainNo.Location = New System.Drawing.Point(164, 0)
        Me.LbcKainNo.Name = "LbcKainNo"
        Me.LbcKainNo.Size = New System.Drawing.Size(82, 21)
        CellStyle24.BackColor = System.Drawing.Color.White
        CellStyle24.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKainNo.Style = CellStyle24
        Me.LbcKainNo.TabIndex = 90
        Me.LbcJgynusiMei.Location = New System.Drawing.Point(246, 0)
        Me.LbcJgynusiMei.Name = "LbcJgynusiMei"
        Me.LbcJgynusiMei.Size = New System.Drawing.Size(201, 21)
        CellStyle7.BackColor = System.Drawing.Color.White
        CellStyle7.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcJgynusiMei.Style = CellStyle7
        Me.LbcJgynusiMei.TabIndex = 100
        Me.LbcGyshKbn.Location = New System.Drawing.Point(447, 0)
        Me.LbcGyshKbn.Name = "LbcGyshKbn"
        Me.LbcGyshKbn.Size = New System.Drawing.Size(104, 21)
        CellStyle38.BackColor = System.Drawing.Color.White
        CellStyle38.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcGyshKbn.Style = CellStyle38
        Me.LbcGyshKbn.TabIndex = 180
        Me.LbckngFlg.Location = New System.Drawing.Point(551, 0)
        Me.LbckngFlg.Name = "LbckngFlg"
        Me.LbckngFlg.Size = New System.Drawing.Size(99, 21)
        CellStyle50.BackColor = System.Drawing.Color.White
        CellStyle50.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbckngFlg.Style = CellStyle50
        Me.LbckngFlg.TabIndex = 190
        Me.TbcBkMei.Location = New System.Drawing.Point(1648, 0)
        Me.TbcBkMei.MaxLength = 8
        Me.TbcBkMei.Name = "TbcBkMei"
        Me.TbcBkMei.ReadOnly = True
        Me.TbcBkMei.Size = New System.Drawing.Size(155, 21)
        CellStyle43.BackColor = System.Drawing.Color.White
        CellStyle43.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.TbcBkMei.Style = CellStyle43
        Me.TbcBkMei.TabIndex = 170
        Me.LbcKaikNend.Location = New System.Drawing.Point(117, 0)
        Me.LbcKaikNend.Name = "LbcKaikNend"
        Me.LbcKaikNend.Size = New System.Drawing.Size(47, 21)
        CellStyle44.BackColor = System.Drawing.Color.White
        Border18.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border18.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border18.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle44.Border = Border18
        CellStyle44.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcKaikNend.Style = CellStyle44
        Me.LbcKaikNend.TabIndex = 80
        Me.LbcSishksnDate.Location = New System.Drawing.Point(755, 0)
        Me.LbcSishksnDate.Name = "LbcSishksnDate"
        Me.LbcSishksnDate.Size = New System.Drawing.Size(156, 21)
        CellStyle46.BackColor = System.Drawing.Color.White
        CellStyle46.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcSishksnDate.Style = CellStyle46
        Me.LbcSishksnDate.TabIndex = 120
        Me.LbcSsyswkdnpyNo.Location = New System.Drawing.Point(650, 0)
        Me.LbcSsyswkdnpyNo.Name = "LbcSsyswkdnpyNo"
        Me.LbcSsyswkdnpyNo.Size = New System.Drawing.Size(105, 21)
        CellStyle45.BackColor = System.Drawing.Color.White
        CellStyle45.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcSsyswkdnpyNo.Style = CellStyle45
        Me.LbcSsyswkdnpyNo.TabIndex = 110
        Me.LbcSskCd.Location = New System.Drawing.Point(911, 0)
        Me.LbcSskCd.Name = "LbcSskCd"
        Me.LbcSskCd.Size = New System.Drawing.Size(92, 21)
        CellStyle47.BackColor = System.Drawing.Color.White
        CellStyle47.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcSskCd.Style = CellStyle47
        Me.LbcSskCd.TabIndex = 130
        Me.ImcStatus.Location = New System.Drawing.Point(89, 0)
        Me.ImcStatus.Name = "ImcStatus"
        Me.ImcStatus.Size = New System.Drawing.Size(28, 21)
        CellStyle49.BackColor = System.Drawing.Color.White
        Border20.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border20.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border20.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle49.Border = Border20
        CellStyle49.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ImcStatus.Style = CellStyle49
        Me.ImcStatus.TabIndex = 80
        Me.LbcVerCd.Location = New System.Drawing.Point(1003, 0)
        Me.LbcVerCd.Name = "LbcVerCd"
        Me.LbcVerCd.Size = New System.Drawing.Size(75, 21)
        CellStyle26.BackColor = System.Drawing.Color.White
        Border27.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border27.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border27.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border27.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle26.Border = Border27
        CellStyle26.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcVerCd.Style = CellStyle26
        Me.LbcVerCd.TabIndex = 140
        Me.LbcFileMei.Location = New System.Drawing.Point(1078, 0)
        Me.LbcFileMei.Name = "LbcFileMei"
        Me.LbcFileMei.Size = New System.Drawing.Size(299, 21)
        CellStyle9.BackColor = System.Drawing.Color.White
        Border14.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border14.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border14.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border14.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle9.Border = Border14
        CellStyle9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcFileMei.Style = CellStyle9
        Me.LbcFileMei.TabIndex = 150
        Me.LbcTrkmMei.Location = New System.Drawing.Point(1377, 0)
        Me.LbcTrkmMei.Name = "LbcTrkmMei"
        Me.LbcTrkmMei.Size = New System.Drawing.Size(271, 21)
        CellStyle8.BackColor = System.Drawing.Color.White
        Border7.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border7.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border7.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border7.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle8.Border = Border7
        CellStyle8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcTrkmMei.Style = CellStyle8
        Me.LbcTrkmMei.TabIndex = 160
        Me.LbcPswdFlg.Location = New System.Drawing.Point(0, 0)
        Me.LbcPswdFlg.Name = "LbcPswdFlg"
        Me.LbcPswdFlg.Size = New System.Drawing.Size(0, 21)
        Me.LbcPswdFlg.TabIndex = 0
        Me.LbcHtFlg.Location = New System.Drawing.Point(0, 0)
        Me.LbcHtFlg.Name = "LbcHtFlg"
        Me.LbcHtFlg.Size = New System.Drawing.Size(0, 21)
        Me.LbcHtFlg.TabIndex = 0
        Me.AlternatingRowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("AlternatingRowsDefaultCellStyle1")
        Me.ColumnFootersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1")
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.ColumnHeadersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeadersDefaultHeaderCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        CellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(189, Byte), Integer))
        Border1.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        CellStyle11.Border = Border1
        CellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle11.ForeColor = System.Drawing.Color.White
        CellStyle11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle11.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.True
        CellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle10.SelectionForeColor = System.Drawing.Color.Black
        CellStyle10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle33.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        CellStyle33.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle33.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle33.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle33.SelectionForeColor = System.Drawing.Color.Black
        CellStyle33.Tag = "218, 240, 250"
        CellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        CellStyle14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle14.ForeColor = System.Drawing.Color.White
        CellStyle14.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle28.BackColor = System.Drawing.Color.CornflowerBlue
        CellStyle28.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle28.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle28.SelectionForeColor = System.Drawing.Color.Black
        CellStyle28.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle42.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle42.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle42.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle42.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle42.SelectionForeColor = System.Drawing.Color.Black
        CellStyle42.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle41.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle41.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle41.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle41.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle41.SelectionForeColor = System.Drawing.Color.Black
        CellStyle41.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle40.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border36.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border36.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border36.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle40.Border = Border36
        CellStyle40.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle40.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle40.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle40.SelectionForeColor = System.Drawing.Color.Black
        CellStyle40.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle39.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border31.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border31.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border31.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle39.Border = Border31
        CellStyle39.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle39.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle39.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle39.SelectionForeColor = System.Drawing.Color.Black
        CellStyle39.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle22.BackColor = System.Drawing.Color.CornflowerBlue
        Border22.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border22.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border22.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle22.Border = Border22
        CellStyle22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle22.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle22.SelectionForeColor = System.Drawing.Color.Black
        CellStyle22.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle20.BackColor = System.Drawing.Color.CornflowerBlue
        Border4.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border4.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border4.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle20.Border = Border4
        CellStyle20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle20.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle20.SelectionForeColor = System.Drawing.Color.Black
        CellStyle20.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        CellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle3.SelectionForeColor = System.Drawing.Color.Black
        CellStyle3.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle36.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border12.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border12.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border12.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle36.Border = Border12
        CellStyle36.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle36.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle36.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle36.SelectionForeColor = System.Drawing.Color.Black
        CellStyle36.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle32.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border5.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border5.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border5.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle32.Border = Border5
        CellStyle32.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle32.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle32.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle32.SelectionForeColor = System.Drawing.Color.Black
        CellStyle32.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle4.SelectionForeColor = System.Drawing.Color.Black
        CellStyle4.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle6.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle6.GradientDirection = CType(3, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle6.GradientStyle = CType(2, GrapeCity.Win.MultiRow.GradientStyle)
        Border28.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border28.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle29.Border = Border28
        CellStyle29.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle29.GradientDirection = CType(1, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle29.GradientStyle = CType(8, GrapeCity.Win.MultiRow.GradientStyle)
        Border19.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border19.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border19.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle18.Border = Border19
        CellStyle18.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle18.GradientDirection = CType(2, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle18.GradientStyle = CType(2, GrapeCity.Win.MultiRow.GradientStyle)
        Border30.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border30.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border30.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        CellStyle35.Border = Border30
        CellStyle35.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle35.GradientDirection = CType(1, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle35.GradientStyle = CType(2, GrapeCity.Win.MultiRow.GradientStyle)
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", CellStyle11), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle10), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", CellStyle33), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", CellStyle14), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2", CellStyle28), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeader", CellStyle42), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCommonWithAssistantStyle", CellStyle41), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderLeft", CellStyle40), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderRight", CellStyle39), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Left", CellStyle22), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Right", CellStyle20), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1", CellStyle3), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Left", CellStyle36), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Right", CellStyle32), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellSelectedStyle1", CellStyle4), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyle1", CellStyle6), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleMid", CellStyle29), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleTop", CellStyle18), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleBottom", CellStyle35)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.Width = 1803

    End Sub
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Friend WithEvents ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell3 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell4 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell5 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell6 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell7 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell8 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell9 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell10 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents LbcLineNo As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcStatus As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKainNo As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcJgynusiMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcGyshKbn As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbckngFlg As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TbcBkMei As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcKaikNend As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcSishksnDate As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcSsyswkdnpyNo As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents ColumnHeaderCell11 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents LbcSskCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents ColumnHeaderCell12 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ImcStatus As GrapeCity.Win.MultiRow.ImageCell
    Friend WithEvents ColumnHeaderCell13 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell14 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell15 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents LbcVerCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcFileMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcPswdFlg As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcHtFlg As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcTrkmMei As GrapeCity.Win.MultiRow.LabelCell

End Class
End Namespace
