Namespace Player
<System.ComponentModel.ToolboxItem(True)>
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Class TmpTblGnzyDataList
    Inherits GrapeCity.Win.MultiRow.Template

    'Template は、コンポーネント デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Public Sub New()

        ' この呼び出しは、コンポーネント デザイナーで必要です。
        InitializeComponent()

    End Sub

    'Template は、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'コンポーネント デザイナーで必要です。
    'メモ: 以下のプロシージャはコンポーネント デザイナーで必要です。
    'コンポーネント デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim ColumnHeaderSection1_TextBoxCell1_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim ColumnHeaderSection1_TextBoxCell2_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim RowCellStyle As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim ColumnCellHeaderStyle As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim HeaderCellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim RowsDefaultCellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim AlternatingRowsDefaultCellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim FooterCellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim RowCellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim RowsClassHeader As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim RowCommonWithAssistantStyle As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim RowsClassHeaderLeft As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim RowsClassHeaderRight As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim RowCellStyle2Left As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim RowCellStyle2Right As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim RowsWithAssistantCellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim RowsWithAssistantCellStyle1Left As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim RowsWithAssistantCellStyle1Right As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border9 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim RowsDefaultCellSelectedStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim RowHeaderStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim RowHeaderStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border10 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim RowHeaderStyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border11 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim RowHeaderStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border12 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.TextBoxCell1 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell2 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcNowKaikKkn = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcNowSdfNm = New GrapeCity.Win.MultiRow.LabelCell()
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcNowKaikKkn)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcNowSdfNm)
        Me.Row.Height = 20
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.TextBoxCell1)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.TextBoxCell2)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Height = 20
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        Me.TextBoxCell1.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxCell1.Name = "TextBoxCell1"
        Me.TextBoxCell1.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell1.Size = New System.Drawing.Size(200, 20)
        ColumnHeaderSection1_TextBoxCell1_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.TextBoxCell1.Style = ColumnHeaderSection1_TextBoxCell1_Style
        Me.TextBoxCell1.TabIndex = 0
        Me.TextBoxCell1.Value = "会計期間"
        Me.TextBoxCell2.Location = New System.Drawing.Point(200, 0)
        Me.TextBoxCell2.Name = "TextBoxCell2"
        Me.TextBoxCell2.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell2.Size = New System.Drawing.Size(366, 20)
        ColumnHeaderSection1_TextBoxCell2_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.TextBoxCell2.Style = ColumnHeaderSection1_TextBoxCell2_Style
        Me.TextBoxCell2.TabIndex = 1
        Me.TextBoxCell2.Value = "ファイル名"
        Me.LbcNowKaikKkn.Location = New System.Drawing.Point(0, 0)
        Me.LbcNowKaikKkn.Name = "LbcNowKaikKkn"
        Me.LbcNowKaikKkn.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.LbcNowKaikKkn.Size = New System.Drawing.Size(200, 20)
        RowCellStyle.BackColor = System.Drawing.Color.White
        RowCellStyle.Border = Border1
        RowCellStyle.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcNowKaikKkn.Style = RowCellStyle
        Me.LbcNowKaikKkn.TabIndex = 0
        Me.LbcNowSdfNm.Location = New System.Drawing.Point(200, 0)
        Me.LbcNowSdfNm.Name = "LbcNowSdfNm"
        Me.LbcNowSdfNm.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.LbcNowSdfNm.Size = New System.Drawing.Size(366, 20)
        ColumnCellHeaderStyle.BackColor = System.Drawing.Color.White
        ColumnCellHeaderStyle.Border = Border2
        ColumnCellHeaderStyle.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcNowSdfNm.Style = ColumnCellHeaderStyle
        Me.LbcNowSdfNm.TabIndex = 1
        Me.AlternatingRowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("AlternatingRowsDefaultCellStyle1")
        Me.ColumnFootersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1")
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.ColumnHeadersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeadersDefaultHeaderCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        HeaderCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(189, Byte), Integer))
        Border3.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        HeaderCellStyle1.Border = Border3
        HeaderCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        HeaderCellStyle1.ForeColor = System.Drawing.Color.White
        HeaderCellStyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        HeaderCellStyle1.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.True
        RowsDefaultCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(252, Byte), Integer))
        RowsDefaultCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowsDefaultCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        RowsDefaultCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        RowsDefaultCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        RowsDefaultCellStyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        AlternatingRowsDefaultCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        AlternatingRowsDefaultCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        AlternatingRowsDefaultCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        AlternatingRowsDefaultCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        AlternatingRowsDefaultCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        AlternatingRowsDefaultCellStyle1.Tag = "218, 240, 250"
        FooterCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        FooterCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        FooterCellStyle1.ForeColor = System.Drawing.Color.White
        FooterCellStyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        RowCellStyle2.BackColor = System.Drawing.Color.CornflowerBlue
        RowCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        RowCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        RowCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        RowCellStyle2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        RowsClassHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        RowsClassHeader.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowsClassHeader.ForeColor = System.Drawing.SystemColors.WindowText
        RowsClassHeader.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        RowsClassHeader.SelectionForeColor = System.Drawing.Color.Black
        RowsClassHeader.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        RowCommonWithAssistantStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        RowCommonWithAssistantStyle.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowCommonWithAssistantStyle.ForeColor = System.Drawing.SystemColors.WindowText
        RowCommonWithAssistantStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        RowCommonWithAssistantStyle.SelectionForeColor = System.Drawing.Color.Black
        RowCommonWithAssistantStyle.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        RowsClassHeaderLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border4.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border4.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border4.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        RowsClassHeaderLeft.Border = Border4
        RowsClassHeaderLeft.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowsClassHeaderLeft.ForeColor = System.Drawing.SystemColors.WindowText
        RowsClassHeaderLeft.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        RowsClassHeaderLeft.SelectionForeColor = System.Drawing.Color.Black
        RowsClassHeaderLeft.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        RowsClassHeaderRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border5.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border5.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border5.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        RowsClassHeaderRight.Border = Border5
        RowsClassHeaderRight.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowsClassHeaderRight.ForeColor = System.Drawing.SystemColors.WindowText
        RowsClassHeaderRight.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        RowsClassHeaderRight.SelectionForeColor = System.Drawing.Color.Black
        RowsClassHeaderRight.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        RowCellStyle2Left.BackColor = System.Drawing.Color.CornflowerBlue
        Border6.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border6.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border6.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        RowCellStyle2Left.Border = Border6
        RowCellStyle2Left.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowCellStyle2Left.ForeColor = System.Drawing.SystemColors.WindowText
        RowCellStyle2Left.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        RowCellStyle2Left.SelectionForeColor = System.Drawing.Color.Black
        RowCellStyle2Left.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        RowCellStyle2Right.BackColor = System.Drawing.Color.CornflowerBlue
        Border7.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border7.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border7.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        RowCellStyle2Right.Border = Border7
        RowCellStyle2Right.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowCellStyle2Right.ForeColor = System.Drawing.SystemColors.WindowText
        RowCellStyle2Right.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        RowCellStyle2Right.SelectionForeColor = System.Drawing.Color.Black
        RowCellStyle2Right.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        RowsWithAssistantCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        RowsWithAssistantCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowsWithAssistantCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        RowsWithAssistantCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        RowsWithAssistantCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        RowsWithAssistantCellStyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        RowsWithAssistantCellStyle1Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border8.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border8.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border8.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        RowsWithAssistantCellStyle1Left.Border = Border8
        RowsWithAssistantCellStyle1Left.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowsWithAssistantCellStyle1Left.ForeColor = System.Drawing.SystemColors.WindowText
        RowsWithAssistantCellStyle1Left.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        RowsWithAssistantCellStyle1Left.SelectionForeColor = System.Drawing.Color.Black
        RowsWithAssistantCellStyle1Left.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        RowsWithAssistantCellStyle1Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border9.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border9.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border9.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        RowsWithAssistantCellStyle1Right.Border = Border9
        RowsWithAssistantCellStyle1Right.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowsWithAssistantCellStyle1Right.ForeColor = System.Drawing.SystemColors.WindowText
        RowsWithAssistantCellStyle1Right.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        RowsWithAssistantCellStyle1Right.SelectionForeColor = System.Drawing.Color.Black
        RowsWithAssistantCellStyle1Right.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        RowsDefaultCellSelectedStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        RowsDefaultCellSelectedStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowsDefaultCellSelectedStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        RowsDefaultCellSelectedStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        RowsDefaultCellSelectedStyle1.SelectionForeColor = System.Drawing.Color.Black
        RowsDefaultCellSelectedStyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        RowHeaderStyle1.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        RowHeaderStyle1.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Center
        RowHeaderStyle1.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
        Border10.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border10.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        RowHeaderStyle2.Border = Border10
        RowHeaderStyle2.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        RowHeaderStyle2.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Forward
        RowHeaderStyle2.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.BackwardDiagonal
        Border11.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border11.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border11.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        RowHeaderStyle3.Border = Border11
        RowHeaderStyle3.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        RowHeaderStyle3.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Backward
        RowHeaderStyle3.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
        Border12.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border12.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        Border12.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dotted, System.Drawing.Color.Silver)
        RowHeaderStyle4.Border = Border12
        RowHeaderStyle4.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        RowHeaderStyle4.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Forward
        RowHeaderStyle4.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", HeaderCellStyle1), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", RowsDefaultCellStyle1), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", AlternatingRowsDefaultCellStyle1), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", FooterCellStyle1), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2", RowCellStyle2), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeader", RowsClassHeader), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCommonWithAssistantStyle", RowCommonWithAssistantStyle), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderLeft", RowsClassHeaderLeft), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderRight", RowsClassHeaderRight), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Left", RowCellStyle2Left), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Right", RowCellStyle2Right), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1", RowsWithAssistantCellStyle1), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Left", RowsWithAssistantCellStyle1Left), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Right", RowsWithAssistantCellStyle1Right), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellSelectedStyle1", RowsDefaultCellSelectedStyle1), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyle1", RowHeaderStyle1), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleMid", RowHeaderStyle2), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleTop", RowHeaderStyle3), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleBottom", RowHeaderStyle4)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.Width = 566

    End Sub
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Friend WithEvents TextBoxCell1 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell2 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcNowKaikKkn As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcNowSdfNm As GrapeCity.Win.MultiRow.LabelCell

End Class
End Namespace
