Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(True)> _
Partial Public Class TmpTblKrksDataList
    Inherits GrapeCity.Win.MultiRow.Template

    'テンプレートがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border11 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border12 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border9 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border10 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.TextBoxCell1 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell2 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcKrksSkKaikKkn = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrksSkSdfNm = New GrapeCity.Win.MultiRow.LabelCell()
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKrksSkKaikKkn)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKrksSkSdfNm)
        Me.Row.Height = 20
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.TextBoxCell1)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.TextBoxCell2)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Height = 20
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        Me.TextBoxCell1.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxCell1.Name = "TextBoxCell1"
        Me.TextBoxCell1.ResizeMode = CType(1, GrapeCity.Win.MultiRow.ResizeMode)
        Me.TextBoxCell1.Size = New System.Drawing.Size(230, 20)
        CellStyle20.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.TextBoxCell1.Style = CellStyle20
        Me.TextBoxCell1.TabIndex = 0
        Me.TextBoxCell1.Value = "会計期間"
        Me.TextBoxCell2.Location = New System.Drawing.Point(230, 0)
        Me.TextBoxCell2.Name = "TextBoxCell2"
        Me.TextBoxCell2.ResizeMode = CType(1, GrapeCity.Win.MultiRow.ResizeMode)
        Me.TextBoxCell2.Size = New System.Drawing.Size(336, 20)
        CellStyle21.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.TextBoxCell2.Style = CellStyle21
        Me.TextBoxCell2.TabIndex = 1
        Me.TextBoxCell2.Value = "ファイル名"
        Me.LbcKrksSkKaikKkn.Location = New System.Drawing.Point(0, 0)
        Me.LbcKrksSkKaikKkn.Name = "LbcKrksSkKaikKkn"
        Me.LbcKrksSkKaikKkn.ResizeMode = CType(1, GrapeCity.Win.MultiRow.ResizeMode)
        Me.LbcKrksSkKaikKkn.Size = New System.Drawing.Size(230, 20)
        CellStyle22.BackColor = System.Drawing.Color.White
        CellStyle22.Border = Border11
        CellStyle22.Font = New System.Drawing.Font("MS UI Gothic", 12.75!, System.Drawing.FontStyle.Bold)
        CellStyle22.ForeColor = System.Drawing.Color.Red
        CellStyle22.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKrksSkKaikKkn.Style = CellStyle22
        Me.LbcKrksSkKaikKkn.TabIndex = 0
        Me.LbcKrksSkSdfNm.Location = New System.Drawing.Point(230, 0)
        Me.LbcKrksSkSdfNm.Name = "LbcKrksSkSdfNm"
        Me.LbcKrksSkSdfNm.ResizeMode = CType(1, GrapeCity.Win.MultiRow.ResizeMode)
        Me.LbcKrksSkSdfNm.Size = New System.Drawing.Size(336, 20)
        CellStyle23.BackColor = System.Drawing.Color.White
        CellStyle23.Border = Border12
        CellStyle23.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKrksSkSdfNm.Style = CellStyle23
        Me.LbcKrksSkSdfNm.TabIndex = 1
        Me.AlternatingRowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("AlternatingRowsDefaultCellStyle1")
        Me.ColumnFootersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1")
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.ColumnHeadersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeadersDefaultHeaderCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        CellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(189, Byte), Integer))
        Border1.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        CellStyle1.Border = Border1
        CellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle1.ForeColor = System.Drawing.Color.White
        CellStyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle1.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle2.SelectionForeColor = System.Drawing.Color.Black
        CellStyle2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        CellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle3.SelectionForeColor = System.Drawing.Color.Black
        CellStyle3.Tag = "218, 240, 250"
        CellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        CellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle4.ForeColor = System.Drawing.Color.White
        CellStyle4.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle5.BackColor = System.Drawing.Color.CornflowerBlue
        CellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle5.SelectionForeColor = System.Drawing.Color.Black
        CellStyle5.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle6.SelectionForeColor = System.Drawing.Color.Black
        CellStyle6.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle7.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle7.SelectionForeColor = System.Drawing.Color.Black
        CellStyle7.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border2.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border2.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border2.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle8.Border = Border2
        CellStyle8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle8.SelectionForeColor = System.Drawing.Color.Black
        CellStyle8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border3.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border3.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border3.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle9.Border = Border3
        CellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle9.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle9.SelectionForeColor = System.Drawing.Color.Black
        CellStyle9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle10.BackColor = System.Drawing.Color.CornflowerBlue
        Border4.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border4.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border4.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle10.Border = Border4
        CellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle10.SelectionForeColor = System.Drawing.Color.Black
        CellStyle10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle11.BackColor = System.Drawing.Color.CornflowerBlue
        Border5.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border5.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border5.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle11.Border = Border5
        CellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle11.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle11.SelectionForeColor = System.Drawing.Color.Black
        CellStyle11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        CellStyle12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle12.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle12.SelectionForeColor = System.Drawing.Color.Black
        CellStyle12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border6.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border6.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border6.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle13.Border = Border6
        CellStyle13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle13.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle13.SelectionForeColor = System.Drawing.Color.Black
        CellStyle13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border7.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border7.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border7.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle14.Border = Border7
        CellStyle14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle14.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle14.SelectionForeColor = System.Drawing.Color.Black
        CellStyle14.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle15.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle15.SelectionForeColor = System.Drawing.Color.Black
        CellStyle15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle16.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle16.GradientDirection = CType(3, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle16.GradientStyle = CType(2, GrapeCity.Win.MultiRow.GradientStyle)
        Border8.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border8.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle17.Border = Border8
        CellStyle17.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle17.GradientDirection = CType(1, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle17.GradientStyle = CType(8, GrapeCity.Win.MultiRow.GradientStyle)
        Border9.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border9.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border9.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle18.Border = Border9
        CellStyle18.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle18.GradientDirection = CType(2, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle18.GradientStyle = CType(2, GrapeCity.Win.MultiRow.GradientStyle)
        Border10.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border10.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border10.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle19.Border = Border10
        CellStyle19.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle19.GradientDirection = CType(1, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle19.GradientStyle = CType(2, GrapeCity.Win.MultiRow.GradientStyle)
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", CellStyle1), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle2), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", CellStyle3), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", CellStyle4), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2", CellStyle5), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeader", CellStyle6), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCommonWithAssistantStyle", CellStyle7), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderLeft", CellStyle8), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderRight", CellStyle9), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Left", CellStyle10), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Right", CellStyle11), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1", CellStyle12), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Left", CellStyle13), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Right", CellStyle14), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellSelectedStyle1", CellStyle15), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyle1", CellStyle16), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleMid", CellStyle17), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleTop", CellStyle18), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleBottom", CellStyle19)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.Width = 566
    End Sub

    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Friend WithEvents TextBoxCell1 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell2 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcKrksSkKaikKkn As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrksSkSdfNm As GrapeCity.Win.MultiRow.LabelCell

End Class
End Namespace
