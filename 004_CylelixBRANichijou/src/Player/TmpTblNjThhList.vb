Namespace Player
''' <summary>
''' Defines a MultiRow grid template with one non-selectable 21-pixel row and a 42-pixel column
''' header: a code column, a subject column, then three pairs of balance and percent columns. The
''' constructor builds every cell and style through InitializeComponent, and Dispose releases owned
''' components before the base template.
''' </summary>
<System.ComponentModel.ToolboxItem(True)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class TmpTblNjThhList
    Inherits GrapeCity.Win.MultiRow.Template

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Holds all eight header cells and is registered through ColumnHeaders.AddRange; its height of
    ''' 42 is twice the row height.
    ''' </summary>
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection

#Region "Windows フォーム デザイナーで必要です。"
    Public Sub New()

        ' Builds every cell and style; nothing in the template exists until this runs.
        Me.InitializeComponent()

    End Sub

    ''' <summary>
    ''' 使用されているリソースをすべてクリーンアップします。
    ''' </summary>
    ''' <param name="disposing"></param>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit Dispose, not from the finalizer.
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths, so the template's own resources are released even when disposing is
        ' False.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' デザイナーのサポートに必要なメソッドです。
    ''' コード エディターを使用して変更しないでください。
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border9 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection
        Me.CornerHeaderCell1 = New GrapeCity.Win.MultiRow.CornerHeaderCell
        Me.LbcHnZndkTitle = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.LbcZnZndkTitle = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.LbcZznZndkTitle = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.LbcKnjkmkCdTitle = New GrapeCity.Win.MultiRow.CornerHeaderCell
        Me.LbcKmkMei = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.LbcHnZndk = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.LbcHnPst = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.LbcZnZndk = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.LbcZnPst = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.LbcZznZndk = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.LbcZznPst = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.LbcKnjkmkCd = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.Row.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.Row.Cells.Add(Me.LbcKmkMei)
        Me.Row.Cells.Add(Me.LbcHnZndk)
        Me.Row.Cells.Add(Me.LbcHnPst)
        Me.Row.Cells.Add(Me.LbcZnZndk)
        Me.Row.Cells.Add(Me.LbcZnPst)
        Me.Row.Cells.Add(Me.LbcZznZndk)
        Me.Row.Cells.Add(Me.LbcZznPst)
        Me.Row.Cells.Add(Me.LbcKnjkmkCd)
        Me.Row.DefaultCellStyle = New GrapeCity.Win.MultiRow.ConditionalCellStyle(New GrapeCity.Win.MultiRow.ConditionalCellStyleItem() {})
        Me.Row.Height = 21
        Me.Row.Selectable = False
        Me.ColumnHeaderSection1.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.ColumnHeaderSection1.Cells.Add(Me.CornerHeaderCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.LbcHnZndkTitle)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell2)
        Me.ColumnHeaderSection1.Cells.Add(Me.LbcZnZndkTitle)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell4)
        Me.ColumnHeaderSection1.Cells.Add(Me.LbcZznZndkTitle)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell6)
        Me.ColumnHeaderSection1.Cells.Add(Me.LbcKnjkmkCdTitle)
        Me.ColumnHeaderSection1.Height = 42
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        Me.CornerHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CornerHeaderCell1.Location = New System.Drawing.Point(48, 0)
        Me.CornerHeaderCell1.Name = "CornerHeaderCell1"
        Me.CornerHeaderCell1.ReadOnly = False
        Me.CornerHeaderCell1.ResizeMode = CType(1, GrapeCity.Win.MultiRow.ResizeMode)
        Me.CornerHeaderCell1.Size = New System.Drawing.Size(219, 42)
        Me.CornerHeaderCell1.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle1})
        Me.CornerHeaderCell1.TabIndex = 0
        Me.CornerHeaderCell1.Value = "科目"
        Me.LbcHnZndkTitle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LbcHnZndkTitle.Location = New System.Drawing.Point(267, 0)
        Me.LbcHnZndkTitle.Name = "LbcHnZndkTitle"
        Me.LbcHnZndkTitle.ReadOnly = False
        Me.LbcHnZndkTitle.Size = New System.Drawing.Size(139, 42)
        CellStyle2.TextAdjustment = CType(2, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.LbcHnZndkTitle.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle2})
        Me.LbcHnZndkTitle.TabIndex = 1
        Me.LbcHnZndkTitle.Value = "本年(2010年)残高"
        Me.ColumnHeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(406, 0)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.ReadOnly = False
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(36, 42)
        Me.ColumnHeaderCell2.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle3})
        Me.ColumnHeaderCell2.TabIndex = 2
        Me.ColumnHeaderCell2.Value = "％"
        Me.LbcZnZndkTitle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LbcZnZndkTitle.Location = New System.Drawing.Point(442, 0)
        Me.LbcZnZndkTitle.Name = "LbcZnZndkTitle"
        Me.LbcZnZndkTitle.ReadOnly = False
        Me.LbcZnZndkTitle.Size = New System.Drawing.Size(139, 42)
        CellStyle4.TextAdjustment = CType(2, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.LbcZnZndkTitle.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle4})
        Me.LbcZnZndkTitle.TabIndex = 3
        Me.LbcZnZndkTitle.Value = "前年(2009年)残高"
        Me.ColumnHeaderCell4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(581, 0)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.ReadOnly = False
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(36, 42)
        Me.ColumnHeaderCell4.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle5})
        Me.ColumnHeaderCell4.TabIndex = 4
        Me.ColumnHeaderCell4.Value = "％"
        Me.LbcZznZndkTitle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LbcZznZndkTitle.Location = New System.Drawing.Point(617, 0)
        Me.LbcZznZndkTitle.Name = "LbcZznZndkTitle"
        Me.LbcZznZndkTitle.ReadOnly = False
        Me.LbcZznZndkTitle.Size = New System.Drawing.Size(139, 42)
        CellStyle6.TextAdjustment = CType(2, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.LbcZznZndkTitle.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle6})
        Me.LbcZznZndkTitle.TabIndex = 5
        Me.LbcZznZndkTitle.Value = "前々年(2008年)残高"
        Me.ColumnHeaderCell6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(756, 0)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.ReadOnly = False
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(36, 42)
        Me.ColumnHeaderCell6.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle7})
        Me.ColumnHeaderCell6.TabIndex = 6
        Me.ColumnHeaderCell6.Value = "％"
        Me.LbcKnjkmkCdTitle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LbcKnjkmkCdTitle.Location = New System.Drawing.Point(0, 0)
        Me.LbcKnjkmkCdTitle.Name = "LbcKnjkmkCdTitle"
        Me.LbcKnjkmkCdTitle.ReadOnly = False
        Me.LbcKnjkmkCdTitle.ResizeMode = CType(1, GrapeCity.Win.MultiRow.ResizeMode)
        Me.LbcKnjkmkCdTitle.Size = New System.Drawing.Size(48, 42)
        Me.LbcKnjkmkCdTitle.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), CellStyle8})
        Me.LbcKnjkmkCdTitle.TabIndex = 7
        Me.LbcKnjkmkCdTitle.Value = "コード"
        Me.LbcKmkMei.Location = New System.Drawing.Point(48, 0)
        Me.LbcKmkMei.Name = "LbcKmkMei"
        Me.LbcKmkMei.Size = New System.Drawing.Size(219, 21)
        Me.LbcKmkMei.TabIndex = 50
        Me.LbcHnZndk.Location = New System.Drawing.Point(267, 0)
        Me.LbcHnZndk.Name = "LbcHnZndk"
        Me.LbcHnZndk.Size = New System.Drawing.Size(139, 21)
        CellStyle9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcHnZndk.Style = CellStyle9
        Me.LbcHnZndk.TabIndex = 60
        Me.LbcHnPst.Location = New System.Drawing.Point(406, 0)
        Me.LbcHnPst.Name = "LbcHnPst"
        Me.LbcHnPst.Size = New System.Drawing.Size(36, 21)
        CellStyle10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcHnPst.Style = CellStyle10
        Me.LbcHnPst.TabIndex = 70
        Me.LbcZnZndk.Location = New System.Drawing.Point(442, 0)
        Me.LbcZnZndk.Name = "LbcZnZndk"
        Me.LbcZnZndk.Size = New System.Drawing.Size(139, 21)
        CellStyle11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcZnZndk.Style = CellStyle11
        Me.LbcZnZndk.TabIndex = 80
        Me.LbcZnPst.Location = New System.Drawing.Point(581, 0)
        Me.LbcZnPst.Name = "LbcZnPst"
        Me.LbcZnPst.Size = New System.Drawing.Size(36, 21)
        CellStyle12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcZnPst.Style = CellStyle12
        Me.LbcZnPst.TabIndex = 90
        Me.LbcZznZndk.Location = New System.Drawing.Point(617, 0)
        Me.LbcZznZndk.Name = "LbcZznZndk"
        Me.LbcZznZndk.Size = New System.Drawing.Size(139, 21)
        CellStyle13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcZznZndk.Style = CellStyle13
        Me.LbcZznZndk.TabIndex = 100
        Me.LbcZznPst.Location = New System.Drawing.Point(756, 0)
        Me.LbcZznPst.Name = "LbcZznPst"
        Me.LbcZznPst.Size = New System.Drawing.Size(36, 21)
        CellStyle14.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcZznPst.Style = CellStyle14
        Me.LbcZznPst.TabIndex = 110
        Me.LbcKnjkmkCd.Location = New System.Drawing.Point(0, 0)
        Me.LbcKnjkmkCd.Name = "LbcKnjkmkCd"
        Me.LbcKnjkmkCd.Size = New System.Drawing.Size(48, 21)
        Me.LbcKnjkmkCd.TabIndex = 40
        Me.AlternatingRowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        CellStyle15.BackColor = System.Drawing.SystemColors.Control
        CellStyle15.Border = Border1
        CellStyle15.DisabledBackColor = System.Drawing.SystemColors.Control
        CellStyle15.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle15.Format = ""
        CellStyle15.GradientDirection = CType(3, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle15.GradientStyle = CType(1, GrapeCity.Win.MultiRow.GradientStyle)
        CellStyle15.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle15.ImeSentenceMode = CType(1, GrapeCity.Win.MultiRow.ImeSentenceMode)
        CellStyle15.LineAdjustment = CType(1, GrapeCity.Win.MultiRow.LineAdjustment)
        CellStyle15.Margin = New System.Windows.Forms.Padding(0)
        CellStyle15.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.True
        CellStyle15.Padding = New System.Windows.Forms.Padding(0)
        CellStyle15.PatternColor = System.Drawing.SystemColors.WindowText
        CellStyle15.PatternStyle = GrapeCity.Win.MultiRow.MultiRowHatchStyle.None
        CellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        CellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        CellStyle15.TextAdjustment = CType(1, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle15.TextAngle = 0.0!
        CellStyle15.TextEffect = CType(1, GrapeCity.Win.MultiRow.TextEffect)
        CellStyle15.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.Overlay
        CellStyle15.TextIndent = 0
        CellStyle15.TextVertical = GrapeCity.Win.MultiRow.MultiRowTriState.False
        CellStyle15.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.False
        CellStyle15.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.True
        Me.ColumnHeadersDefaultHeaderCellStyle = CellStyle15
        CellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(189, Byte), Integer))
        Border2.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(189, Byte), Integer)))
        CellStyle16.Border = Border2
        CellStyle16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle16.ForeColor = System.Drawing.Color.White
        CellStyle16.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle16.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.True
        CellStyle17.BackColor = System.Drawing.Color.White
        Border3.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer)))
        CellStyle17.Border = Border3
        CellStyle17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle17.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle17.SelectionForeColor = System.Drawing.Color.Black
        CellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        Border4.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer)))
        CellStyle18.Border = Border4
        CellStyle18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle18.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle18.SelectionForeColor = System.Drawing.Color.Black
        CellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Border5.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer)))
        CellStyle19.Border = Border5
        CellStyle19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle19.ForeColor = System.Drawing.Color.White
        CellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(252, Byte), Integer))
        Border6.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer)))
        CellStyle20.Border = Border6
        CellStyle20.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle20.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle20.SelectionForeColor = System.Drawing.Color.Black
        CellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border7.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer)))
        CellStyle21.Border = Border7
        CellStyle21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle21.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle21.SelectionForeColor = System.Drawing.Color.Black
        CellStyle22.BackColor = System.Drawing.Color.CornflowerBlue
        Border8.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer)))
        CellStyle22.Border = Border8
        CellStyle22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle22.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle22.SelectionForeColor = System.Drawing.Color.Black
        CellStyle23.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border9.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer)))
        CellStyle23.Border = Border9
        CellStyle23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle23.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle23.SelectionForeColor = System.Drawing.Color.Black
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", CellStyle16), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle17), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", CellStyle18), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", CellStyle19), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("ChildRowsCellStyle1", CellStyle20), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeader", CellStyle21), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2", CellStyle22), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyleMainKmk", CellStyle23)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.Width = 792
    End Sub
    ''' <summary>
    ''' Each header cell shares its x position and width with the row cell below it, so the columns
    ''' line up; the last column ends at 756 + 36 = 792, the template width.
    ''' </summary>
    Friend WithEvents CornerHeaderCell1 As GrapeCity.Win.MultiRow.CornerHeaderCell
    ''' <summary>
    ''' Title styles combine the named HeaderCellStyle1 with a local style, and that name must match
    ''' an entry in NamedCellStyles.
    ''' </summary>
    Friend WithEvents LbcHnZndkTitle As GrapeCity.Win.MultiRow.ColumnHeaderCell
    ''' <summary>
    ''' Each percent column is 36 wide and starts where its 139-wide balance column ends, for
    ''' example 267 + 139 = 406.
    ''' </summary>
    Friend WithEvents ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents LbcZnZndkTitle As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell4 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents LbcZznZndkTitle As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell6 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    ''' <summary>
    ''' TabIndex runs from 40 (code) up to 110, so focus moves left to right even though the name
    ''' cell is added to the row first.
    ''' </summary>
    Friend WithEvents LbcKmkMei As GrapeCity.Win.MultiRow.TextBoxCell
    ''' <summary>
    ''' Balance and percent cells set MiddleRight in their own styles.
    ''' </summary>
    Friend WithEvents LbcHnZndk As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcHnPst As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcZnZndk As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcZnPst As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcZznZndk As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcZznPst As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcKnjkmkCd As GrapeCity.Win.MultiRow.TextBoxCell
    ''' <summary>
    ''' Sits at x 0 with width 48, above LbcKnjkmkCd.
    ''' </summary>
    Friend WithEvents LbcKnjkmkCdTitle As GrapeCity.Win.MultiRow.CornerHeaderCell
#End Region
End Class
End Namespace
