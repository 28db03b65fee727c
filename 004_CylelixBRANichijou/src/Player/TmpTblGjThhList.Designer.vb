Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(True)> _
Partial Public Class TmpTblGjThhList
    Inherits GrapeCity.Win.MultiRow.Template

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ' メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    ' Windows フォーム デザイナーを使用して変更できます。  
    ' コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle26 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle28 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle29 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle32 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle33 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle127 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle129 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle128 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim KknNrykTnkbn As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim KihonHs As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border62 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim HeaderCellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border10 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle31 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border11 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle34 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border13 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle35 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border17 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle36 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border19 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.CornerHeaderCell1 = New GrapeCity.Win.MultiRow.CornerHeaderCell()
        Me.LbcHnZndkTitle = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.LbcZnZndkTitle = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.LbcZznZndkTitle = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.CornerHeaderCell2 = New GrapeCity.Win.MultiRow.CornerHeaderCell()
        Me.ColumnHeaderCell7 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.LbcKmkMei = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcHnZndk = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcHnPst = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcZnZndk = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcZnPst = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcZznZndk = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcZznPst = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcKnjkmkCd = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcKaiszndk = New GrapeCity.Win.MultiRow.TextBoxCell()
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKmkMei)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcHnZndk)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcHnPst)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcZnZndk)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcZnPst)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcZznZndk)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcZznPst)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKnjkmkCd)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKaiszndk)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).DefaultCellStyle = New GrapeCity.Win.MultiRow.ConditionalCellStyle(New GrapeCity.Win.MultiRow.ConditionalCellStyleItem() {})
        Me.Row.Height = 21
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Selectable = False
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.CornerHeaderCell1)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcHnZndkTitle)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell2)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcZnZndkTitle)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell4)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcZznZndkTitle)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell6)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.CornerHeaderCell2)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell7)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Height = 42
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        CType(Me.CornerHeaderCell1, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CornerHeaderCell1.Location = New System.Drawing.Point(57, 0)
        Me.CornerHeaderCell1.Name = "CornerHeaderCell1"
        Me.CornerHeaderCell1.ReadOnly = False
        Me.CornerHeaderCell1.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.[Disable]
        Me.CornerHeaderCell1.Size = New System.Drawing.Size(204, 42)
        Me.CornerHeaderCell1.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle19})
        Me.CornerHeaderCell1.TabIndex = 0
        CType(Me.CornerHeaderCell1, GrapeCity.Win.MultiRow.HeaderCell).Value = "科目"
        CType(Me.LbcHnZndkTitle, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LbcHnZndkTitle.Location = New System.Drawing.Point(389, 0)
        Me.LbcHnZndkTitle.Name = "LbcHnZndkTitle"
        Me.LbcHnZndkTitle.ReadOnly = False
        Me.LbcHnZndkTitle.Size = New System.Drawing.Size(139, 42)
        CellStyle6.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.MiddleCenter
        Me.LbcHnZndkTitle.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle6})
        Me.LbcHnZndkTitle.TabIndex = 1
        CType(Me.LbcHnZndkTitle, GrapeCity.Win.MultiRow.HeaderCell).Value = "本年(2010年1月)残高"
        CType(Me.ColumnHeaderCell2, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(528, 0)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.ReadOnly = False
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(38, 42)
        Me.ColumnHeaderCell2.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle26})
        Me.ColumnHeaderCell2.TabIndex = 2
        CType(Me.ColumnHeaderCell2, GrapeCity.Win.MultiRow.HeaderCell).Value = "％"
        CType(Me.LbcZnZndkTitle, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LbcZnZndkTitle.Location = New System.Drawing.Point(566, 0)
        Me.LbcZnZndkTitle.Name = "LbcZnZndkTitle"
        Me.LbcZnZndkTitle.ReadOnly = False
        Me.LbcZnZndkTitle.Size = New System.Drawing.Size(139, 42)
        CellStyle28.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.MiddleCenter
        Me.LbcZnZndkTitle.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle28})
        Me.LbcZnZndkTitle.TabIndex = 3
        CType(Me.LbcZnZndkTitle, GrapeCity.Win.MultiRow.HeaderCell).Value = "前年(2009年1月)残高"
        CType(Me.ColumnHeaderCell4, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(705, 0)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.ReadOnly = False
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(38, 42)
        Me.ColumnHeaderCell4.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle29})
        Me.ColumnHeaderCell4.TabIndex = 4
        CType(Me.ColumnHeaderCell4, GrapeCity.Win.MultiRow.HeaderCell).Value = "％"
        CType(Me.LbcZznZndkTitle, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LbcZznZndkTitle.Location = New System.Drawing.Point(743, 0)
        Me.LbcZznZndkTitle.Name = "LbcZznZndkTitle"
        Me.LbcZznZndkTitle.ReadOnly = False
        Me.LbcZznZndkTitle.Size = New System.Drawing.Size(157, 42)
        CellStyle32.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.MiddleCenter
        Me.LbcZznZndkTitle.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle32})
        Me.LbcZznZndkTitle.TabIndex = 5
        CType(Me.LbcZznZndkTitle, GrapeCity.Win.MultiRow.HeaderCell).Value = "前々年(2008年1月)残高"
        CType(Me.ColumnHeaderCell6, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(900, 0)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.ReadOnly = False
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(38, 42)
        Me.ColumnHeaderCell6.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle33})
        Me.ColumnHeaderCell6.TabIndex = 6
        CType(Me.ColumnHeaderCell6, GrapeCity.Win.MultiRow.HeaderCell).Value = "％"
        CType(Me.CornerHeaderCell2, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CornerHeaderCell2.Location = New System.Drawing.Point(0, 0)
        Me.CornerHeaderCell2.Name = "CornerHeaderCell2"
        Me.CornerHeaderCell2.ReadOnly = False
        Me.CornerHeaderCell2.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.[Disable]
        Me.CornerHeaderCell2.Size = New System.Drawing.Size(57, 42)
        Me.CornerHeaderCell2.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle127})
        Me.CornerHeaderCell2.TabIndex = 7
        CType(Me.CornerHeaderCell2, GrapeCity.Win.MultiRow.HeaderCell).Value = "コード"
        CType(Me.ColumnHeaderCell7, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell7.Location = New System.Drawing.Point(261, 0)
        Me.ColumnHeaderCell7.Name = "ColumnHeaderCell7"
        Me.ColumnHeaderCell7.ReadOnly = False
        Me.ColumnHeaderCell7.Size = New System.Drawing.Size(128, 42)
        Me.ColumnHeaderCell7.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle129})
        Me.ColumnHeaderCell7.TabIndex = 8
        CType(Me.ColumnHeaderCell7, GrapeCity.Win.MultiRow.HeaderCell).Value = "開始残高"
        Me.LbcKmkMei.Location = New System.Drawing.Point(57, 0)
        Me.LbcKmkMei.Name = "LbcKmkMei"
        Me.LbcKmkMei.Size = New System.Drawing.Size(204, 21)
        Me.LbcKmkMei.TabIndex = 50
        Me.LbcHnZndk.Location = New System.Drawing.Point(389, 0)
        Me.LbcHnZndk.Name = "LbcHnZndk"
        Me.LbcHnZndk.Size = New System.Drawing.Size(139, 21)
        CellStyle2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcHnZndk.Style = CellStyle2
        Me.LbcHnZndk.TabIndex = 70
        Me.LbcHnPst.Location = New System.Drawing.Point(528, 0)
        Me.LbcHnPst.Name = "LbcHnPst"
        Me.LbcHnPst.Size = New System.Drawing.Size(38, 21)
        CellStyle3.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcHnPst.Style = CellStyle3
        Me.LbcHnPst.TabIndex = 80
        Me.LbcZnZndk.Location = New System.Drawing.Point(566, 0)
        Me.LbcZnZndk.Name = "LbcZnZndk"
        Me.LbcZnZndk.Size = New System.Drawing.Size(139, 21)
        CellStyle7.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcZnZndk.Style = CellStyle7
        Me.LbcZnZndk.TabIndex = 90
        Me.LbcZnPst.Location = New System.Drawing.Point(705, 0)
        Me.LbcZnPst.Name = "LbcZnPst"
        Me.LbcZnPst.Size = New System.Drawing.Size(38, 21)
        CellStyle8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcZnPst.Style = CellStyle8
        Me.LbcZnPst.TabIndex = 100
        Me.LbcZznZndk.Location = New System.Drawing.Point(743, 0)
        Me.LbcZznZndk.Name = "LbcZznZndk"
        Me.LbcZznZndk.Size = New System.Drawing.Size(157, 21)
        CellStyle9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcZznZndk.Style = CellStyle9
        Me.LbcZznZndk.TabIndex = 110
        Me.LbcZznPst.Location = New System.Drawing.Point(900, 0)
        Me.LbcZznPst.Name = "LbcZznPst"
        Me.LbcZznPst.Size = New System.Drawing.Size(38, 21)
        CellStyle128.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcZznPst.Style = CellStyle128
        Me.LbcZznPst.TabIndex = 120
        Me.LbcKnjkmkCd.Location = New System.Drawing.Point(0, 0)
        Me.LbcKnjkmkCd.Name = "LbcKnjkmkCd"
        Me.LbcKnjkmkCd.Size = New System.Drawing.Size(57, 21)
        Me.LbcKnjkmkCd.TabIndex = 40
        Me.LbcKaiszndk.Location = New System.Drawing.Point(261, 0)
        Me.LbcKaiszndk.Name = "LbcKaiszndk"
        Me.LbcKaiszndk.Size = New System.Drawing.Size(128, 21)
        KknNrykTnkbn.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcKaiszndk.Style = KknNrykTnkbn
        Me.LbcKaiszndk.TabIndex = 60
        Me.AlternatingRowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        KihonHs.BackColor = System.Drawing.SystemColors.Control
        KihonHs.Border = Border62
        KihonHs.DisabledBackColor = System.Drawing.SystemColors.Control
        KihonHs.DisabledForeColor = System.Drawing.SystemColors.GrayText
        KihonHs.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        KihonHs.ForeColor = System.Drawing.SystemColors.WindowText
        KihonHs.Format = ""
        KihonHs.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Down
        KihonHs.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Auto
        KihonHs.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        KihonHs.ImeMode = System.Windows.Forms.ImeMode.NoControl
        KihonHs.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Inherit
        KihonHs.LineAdjustment = GrapeCity.Win.MultiRow.LineAdjustment.Near
        KihonHs.Margin = New System.Windows.Forms.Padding(0)
        KihonHs.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        KihonHs.Padding = New System.Windows.Forms.Padding(0)
        KihonHs.PatternColor = System.Drawing.SystemColors.WindowText
        KihonHs.PatternStyle = GrapeCity.Win.MultiRow.MultiRowHatchStyle.Inherit
        KihonHs.SelectionBackColor = System.Drawing.SystemColors.Highlight
        KihonHs.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        KihonHs.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.UpperLeft
        KihonHs.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        KihonHs.TextAngle = 0.0!
        KihonHs.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Normal
        KihonHs.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.Overlay
        KihonHs.TextIndent = 0
        KihonHs.TextVertical = GrapeCity.Win.MultiRow.MultiRowTriState.Inherit
        KihonHs.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.Inherit
        KihonHs.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeadersDefaultHeaderCellStyle = KihonHs
        HeaderCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(189, Byte), Integer))
        Border5.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.None, System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(189, Byte), Integer)))
        HeaderCellStyle1.Border = Border5
        HeaderCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        HeaderCellStyle1.ForeColor = System.Drawing.Color.White
        HeaderCellStyle1.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.BottomLeft
        HeaderCellStyle1.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle1.BackColor = System.Drawing.Color.White
        Border7.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.None, System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer)))
        CellStyle1.Border = Border7
        CellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle1.SelectionForeColor = System.Drawing.Color.Black
        CellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        Border8.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.None, System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer)))
        CellStyle4.Border = Border8
        CellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle4.SelectionForeColor = System.Drawing.Color.Black
        CellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Border10.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.None, System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer)))
        CellStyle5.Border = Border10
        CellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle5.ForeColor = System.Drawing.Color.White
        CellStyle31.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(252, Byte), Integer))
        Border11.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.None, System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer)))
        CellStyle31.Border = Border11
        CellStyle31.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle31.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle31.SelectionForeColor = System.Drawing.Color.Black
        CellStyle34.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border13.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.None, System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer)))
        CellStyle34.Border = Border13
        CellStyle34.Font = New System.Drawing.Font("MS UI Gothic", 11.25!)
        CellStyle34.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle34.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle34.SelectionForeColor = System.Drawing.Color.Black
        CellStyle35.BackColor = System.Drawing.Color.CornflowerBlue
        Border17.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.None, System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer)))
        CellStyle35.Border = Border17
        CellStyle35.Font = New System.Drawing.Font("MS UI Gothic", 11.25!)
        CellStyle35.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle35.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle35.SelectionForeColor = System.Drawing.Color.Black
        CellStyle36.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border19.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.None, System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer)))
        CellStyle36.Border = Border19
        CellStyle36.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle36.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle36.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle36.SelectionForeColor = System.Drawing.Color.Black
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", HeaderCellStyle1), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle1), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", CellStyle4), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", CellStyle5), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("ChildRowsCellStyle1", CellStyle31), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeader", CellStyle34), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2", CellStyle35), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyleMainKmk", CellStyle36)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.Width = 938
    End Sub
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Friend WithEvents CornerHeaderCell1 As GrapeCity.Win.MultiRow.CornerHeaderCell
    Friend WithEvents LbcHnZndkTitle As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents LbcZnZndkTitle As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell4 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents LbcZznZndkTitle As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell6 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents LbcKmkMei As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcHnZndk As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcHnPst As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcZnZndk As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcZnPst As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcZznZndk As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcZznPst As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcKnjkmkCd As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents CornerHeaderCell2 As GrapeCity.Win.MultiRow.CornerHeaderCell
    Friend WithEvents LbcKaiszndk As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents ColumnHeaderCell7 As GrapeCity.Win.MultiRow.ColumnHeaderCell

End Class
End Namespace
