Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(True)> _
Public Class TmpTblFrkeDnpyNyryList
    Inherits GrapeCity.Win.MultiRow.Template

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border9 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border10 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border11 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border12 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border13 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border14 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border15 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border16 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border17 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border18 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border19 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border30 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle48 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle49 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border31 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle24 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle25 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle26 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle28 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim MathStatistics17 As GrapeCity.Win.MultiRow.MathStatistics = New GrapeCity.Win.MultiRow.MathStatistics()
        Dim CellStyle30 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim MathStatistics18 As GrapeCity.Win.MultiRow.MathStatistics = New GrapeCity.Win.MultiRow.MathStatistics()
        Dim CellStyle31 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle32 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle34 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle35 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle27 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle29 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle33 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle50 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle38 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle39 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.CornerHeaderCell1 = New GrapeCity.Win.MultiRow.CornerHeaderCell()
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell3 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell7 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell8 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell9 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell15 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell10 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.RowHeaderCell1 = New GrapeCity.Win.MultiRow.RowHeaderCell()
        Me.CmcKarikatazeikubun = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.CmcKarikataCode = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.CmcKashikataCode = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.ColumnFooterSection1 = New GrapeCity.Win.MultiRow.ColumnFooterSection()
        Me.LabelCell5 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell6 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell7 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell9 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell10 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcTotalKrktMoney = New GrapeCity.Win.MultiRow.SummaryCell()
        Me.LbcTotalKsktMoney = New GrapeCity.Win.MultiRow.SummaryCell()
        Me.LabelCell12 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.CmcKashikatazeikubun = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.LbcKarikatakamokuName = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKarikatahojokamokuName = New GrapeCity.Win.MultiRow.LabelCell()
        Me.TbcKarikataKingaku = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcKarikatahojokamokuCode = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcTekiyo = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcKashikatahojokamokuCode = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcKashikataName = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKashikatahojokamokuName = New GrapeCity.Win.MultiRow.LabelCell()
        Me.TbcKashikataKingaku = New GrapeCity.Win.MultiRow.TextBoxCell()
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.CmcKarikataCode)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.CmcKashikataCode)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.RowHeaderCell1)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.TbcKarikataKingaku)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.CmcKarikatazeikubun)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.TbcKarikatahojokamokuCode)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKarikatakamokuName)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKarikatahojokamokuName)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.TbcKashikatahojokamokuCode)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKashikataName)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKashikatahojokamokuName)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.TbcKashikataKingaku)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.CmcKashikatazeikubun)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.TbcTekiyo)
        Me.Row.Height = 64
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).BackColor = System.Drawing.Color.LightGray
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.CornerHeaderCell1)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell2)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell3)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell4)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell5)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell6)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell7)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell8)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell9)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell15)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell1)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell10)
        CellStyle48.BackColor = System.Drawing.Color.RoyalBlue
        CellStyle48.ForeColor = System.Drawing.Color.White
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).DefaultCellStyle = CellStyle48
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Height = 42
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        CType(Me.CornerHeaderCell1, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CornerHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.CornerHeaderCell1.Name = "CornerHeaderCell1"
        Me.CornerHeaderCell1.ResizeMode = CType(1, GrapeCity.Win.MultiRow.ResizeMode)
        Me.CornerHeaderCell1.Size = New System.Drawing.Size(16, 42)
        CellStyle1.BackColor = System.Drawing.Color.RoyalBlue
        Border1.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border1.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border1.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border1.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle1.Border = Border1
        CellStyle1.ForeColor = System.Drawing.Color.White
        CellStyle1.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle1.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.CornerHeaderCell1.Style = CellStyle1
        Me.CornerHeaderCell1.TabIndex = 0
        CType(Me.ColumnHeaderCell2, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(16, 0)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(128, 21)
        CellStyle2.BackColor = System.Drawing.Color.RoyalBlue
        Border2.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border2.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border2.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border2.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle2.Border = Border2
        CellStyle2.ForeColor = System.Drawing.Color.White
        CellStyle2.TextAdjustment = CType(2, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle2.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell2.Style = CellStyle2
        Me.ColumnHeaderCell2.TabIndex = 1
        Me.ColumnHeaderCell2.Value = "金 　額"
        CType(Me.ColumnHeaderCell3, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell3.Location = New System.Drawing.Point(144, 0)
        Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        Me.ColumnHeaderCell3.Size = New System.Drawing.Size(51, 42)
        CellStyle49.BackColor = System.Drawing.Color.RoyalBlue
        Border3.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border3.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border3.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border3.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle49.Border = Border3
        CellStyle49.ForeColor = System.Drawing.Color.White
        CellStyle49.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle49.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle49.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell3.Style = CellStyle49
        Me.ColumnHeaderCell3.TabIndex = 2
        Me.ColumnHeaderCell3.Value = "コード"
        CType(Me.ColumnHeaderCell4, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(195, 0)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(110, 21)
        CellStyle4.BackColor = System.Drawing.Color.RoyalBlue
        Border4.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border4.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border4.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border4.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle4.Border = Border4
        CellStyle4.ForeColor = System.Drawing.Color.White
        CellStyle4.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle4.TextAdjustment = CType(2, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle4.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle4.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle4.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell4.Style = CellStyle4
        Me.ColumnHeaderCell4.TabIndex = 3
        Me.ColumnHeaderCell4.Value = "借方科目"
        CType(Me.ColumnHeaderCell5, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(305, 0)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(154, 42)
        CellStyle5.BackColor = System.Drawing.Color.RoyalBlue
        Border5.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border5.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border5.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border5.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle5.Border = Border5
        CellStyle5.ForeColor = System.Drawing.Color.White
        CellStyle5.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle5.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle5.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell5.Style = CellStyle5
        Me.ColumnHeaderCell5.TabIndex = 4
        Me.ColumnHeaderCell5.Value = "摘要"
        CType(Me.ColumnHeaderCell6, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(459, 0)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(51, 42)
        CellStyle6.BackColor = System.Drawing.Color.RoyalBlue
        Border6.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border6.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border6.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border6.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle6.Border = Border6
        CellStyle6.ForeColor = System.Drawing.Color.White
        CellStyle6.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle6.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle6.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell6.Style = CellStyle6
        Me.ColumnHeaderCell6.TabIndex = 5
        Me.ColumnHeaderCell6.Value = "コード"
        CType(Me.ColumnHeaderCell7, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell7.Location = New System.Drawing.Point(510, 0)
        Me.ColumnHeaderCell7.Name = "ColumnHeaderCell7"
        Me.ColumnHeaderCell7.Size = New System.Drawing.Size(110, 21)
        CellStyle7.BackColor = System.Drawing.Color.RoyalBlue
        Border7.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border7.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border7.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border7.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle7.Border = Border7
        CellStyle7.ForeColor = System.Drawing.Color.White
        CellStyle7.TextAdjustment = CType(2, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle7.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle7.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell7.Style = CellStyle7
        Me.ColumnHeaderCell7.TabIndex = 6
        Me.ColumnHeaderCell7.Value = "貸方科目"
        CType(Me.ColumnHeaderCell8, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell8.Location = New System.Drawing.Point(620, 0)
        Me.ColumnHeaderCell8.Name = "ColumnHeaderCell8"
        Me.ColumnHeaderCell8.Size = New System.Drawing.Size(128, 21)
        CellStyle8.BackColor = System.Drawing.Color.RoyalBlue
        Border8.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border8.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border8.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border8.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle8.Border = Border8
        CellStyle8.ForeColor = System.Drawing.Color.White
        CellStyle8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle8.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell8.Style = CellStyle8
        Me.ColumnHeaderCell8.TabIndex = 7
        Me.ColumnHeaderCell8.Value = "金 　額"
        CType(Me.ColumnHeaderCell9, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell9.Location = New System.Drawing.Point(16, 21)
        Me.ColumnHeaderCell9.Name = "ColumnHeaderCell9"
        Me.ColumnHeaderCell9.Size = New System.Drawing.Size(128, 21)
        CellStyle9.BackColor = System.Drawing.Color.RoyalBlue
        Border9.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border9.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border9.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border9.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle9.Border = Border9
        CellStyle9.ForeColor = System.Drawing.Color.White
        CellStyle9.TextAdjustment = CType(2, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle9.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell9.Style = CellStyle9
        Me.ColumnHeaderCell9.TabIndex = 9
        Me.ColumnHeaderCell9.Value = "税区分"
        CType(Me.ColumnHeaderCell15, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell15.Location = New System.Drawing.Point(620, 21)
        Me.ColumnHeaderCell15.Name = "ColumnHeaderCell15"
        Me.ColumnHeaderCell15.Size = New System.Drawing.Size(128, 21)
        CellStyle10.BackColor = System.Drawing.Color.RoyalBlue
        Border10.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border10.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border10.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border10.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle10.Border = Border10
        CellStyle10.ForeColor = System.Drawing.Color.White
        CellStyle10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle10.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell15.Style = CellStyle10
        Me.ColumnHeaderCell15.TabIndex = 15
        Me.ColumnHeaderCell15.Value = "税区分"
        CType(Me.ColumnHeaderCell1, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(195, 21)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(110, 21)
        CellStyle11.BackColor = System.Drawing.Color.RoyalBlue
        Border11.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border11.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border11.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border11.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle11.Border = Border11
        CellStyle11.ForeColor = System.Drawing.Color.White
        CellStyle11.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle11.TextAdjustment = CType(2, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle11.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle11.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell1.Style = CellStyle11
        Me.ColumnHeaderCell1.TabIndex = 16
        Me.ColumnHeaderCell1.Value = "補助科目"
        CType(Me.ColumnHeaderCell10, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell10.Location = New System.Drawing.Point(510, 21)
        Me.ColumnHeaderCell10.Name = "ColumnHeaderCell10"
        Me.ColumnHeaderCell10.Size = New System.Drawing.Size(110, 21)
        CellStyle13.BackColor = System.Drawing.Color.RoyalBlue
        Border31.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border31.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border31.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border31.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle13.Border = Border31
        CellStyle13.ForeColor = System.Drawing.Color.White
        CellStyle13.TextAdjustment = CType(2, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle13.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell10.Style = CellStyle13
        Me.ColumnHeaderCell10.TabIndex = 17
        Me.ColumnHeaderCell10.Value = "補助科目"
        CType(Me.RowHeaderCell1, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RowHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.RowHeaderCell1.Name = "RowHeaderCell1"
        Me.RowHeaderCell1.ReadOnly = False
        Me.RowHeaderCell1.ResizeMode = CType(0, GrapeCity.Win.MultiRow.ResizeMode)
        Me.RowHeaderCell1.Size = New System.Drawing.Size(16, 64)
        CellStyle15.BackColor = System.Drawing.Color.RoyalBlue
        CellStyle15.LineAdjustment = CType(3, GrapeCity.Win.MultiRow.LineAdjustment)
        CellStyle15.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle15.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle15.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Border30.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle50.Border = Border30
        Dim CellStyle51() As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.ConditionalCellStyle(New GrapeCity.Win.MultiRow.ConditionalCellStyleItem() {New GrapeCity.Win.MultiRow.ConditionalCellStyleItem(CellStyle15, CType(2, GrapeCity.Win.MultiRow.ConditionalCellStyleOperator), Nothing, False)}), CellStyle50}
        Me.RowHeaderCell1.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(CellStyle51)
        Me.RowHeaderCell1.TabIndex = 0
        Me.CmcKarikatazeikubun.Location = New System.Drawing.Point(16, 32)
        Me.CmcKarikatazeikubun.MaxDropDownItems = 10
        Me.CmcKarikatazeikubun.Name = "CmcKarikatazeikubun"
        Me.CmcKarikatazeikubun.ShowDropDownButton = CType(2, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.CmcKarikatazeikubun.Size = New System.Drawing.Size(128, 32)
        Me.CmcKarikatazeikubun.TabIndex = 110
        Me.CmcKarikataCode.DropDownStyle = CType(0, GrapeCity.Win.MultiRow.MultiRowComboBoxStyle)
        Me.CmcKarikataCode.DropDownWidth = 300
        Me.CmcKarikataCode.HighlightText = True
        Me.CmcKarikataCode.Location = New System.Drawing.Point(144, 0)
        Me.CmcKarikataCode.MaxDropDownItems = 20
        Me.CmcKarikataCode.MaxLength = 3
        Me.CmcKarikataCode.Name = "CmcKarikataCode"
        Me.CmcKarikataCode.ShowDropDownButton = CType(2, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.CmcKarikataCode.Size = New System.Drawing.Size(51, 32)
        CellStyle16.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        CellStyle16.ImeSentenceMode = CType(5, GrapeCity.Win.MultiRow.ImeSentenceMode)
        Me.CmcKarikataCode.Style = CellStyle16
        Me.CmcKarikataCode.TabIndex = 60
        Me.CmcKashikataCode.DropDownStyle = CType(0, GrapeCity.Win.MultiRow.MultiRowComboBoxStyle)
        Me.CmcKashikataCode.DropDownWidth = 300
        Me.CmcKashikataCode.HighlightText = True
        Me.CmcKashikataCode.Location = New System.Drawing.Point(459, 0)
        Me.CmcKashikataCode.MaxDropDownItems = 20
        Me.CmcKashikataCode.MaxLength = 3
        Me.CmcKashikataCode.Name = "CmcKashikataCode"
        Me.CmcKashikataCode.ShowDropDownButton = CType(2, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.CmcKashikataCode.Size = New System.Drawing.Size(51, 32)
        CellStyle27.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        CellStyle27.ImeSentenceMode = CType(5, GrapeCity.Win.MultiRow.ImeSentenceMode)
        Me.CmcKashikataCode.Style = CellStyle27
        Me.CmcKashikataCode.TabIndex = 80
        CType(Me.ColumnFooterSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell5)
        CType(Me.ColumnFooterSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell6)
        CType(Me.ColumnFooterSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell7)
        CType(Me.ColumnFooterSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell9)
        CType(Me.ColumnFooterSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell10)
        CType(Me.ColumnFooterSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcTotalKrktMoney)
        CType(Me.ColumnFooterSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcTotalKsktMoney)
        CType(Me.ColumnFooterSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell12)
        CType(Me.ColumnFooterSection1, GrapeCity.Win.MultiRow.Section).Height = 42
        Me.ColumnFooterSection1.Name = "ColumnFooterSection1"
        Me.LabelCell5.Location = New System.Drawing.Point(0, 0)
        Me.LabelCell5.Name = "LabelCell5"
        Me.LabelCell5.ReadOnly = False
        Me.LabelCell5.Selectable = False
        Me.LabelCell5.Size = New System.Drawing.Size(16, 42)
        CellStyle18.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Border12.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border12.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border12.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border12.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        CellStyle18.Border = Border12
        CellStyle18.ForeColor = System.Drawing.Color.White
        Me.LabelCell5.Style = CellStyle18
        Me.LabelCell5.TabIndex = 0
        Me.LabelCell6.Location = New System.Drawing.Point(16, 0)
        Me.LabelCell6.Name = "LabelCell6"
        Me.LabelCell6.ReadOnly = False
        Me.LabelCell6.Selectable = False
        Me.LabelCell6.Size = New System.Drawing.Size(128, 21)
        CellStyle19.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Border13.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border13.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border13.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border13.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        CellStyle19.Border = Border13
        CellStyle19.ForeColor = System.Drawing.Color.White
        CellStyle19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LabelCell6.Style = CellStyle19
        Me.LabelCell6.TabIndex = 1
        Me.LabelCell6.Value = "借方合計金額"
        Me.LabelCell7.Location = New System.Drawing.Point(144, 0)
        Me.LabelCell7.Name = "LabelCell7"
        Me.LabelCell7.ReadOnly = False
        Me.LabelCell7.Selectable = False
        Me.LabelCell7.Size = New System.Drawing.Size(161, 42)
        CellStyle20.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Border14.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border14.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border14.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border14.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        CellStyle20.Border = Border14
        CellStyle20.ForeColor = System.Drawing.Color.White
        Me.LabelCell7.Style = CellStyle20
        Me.LabelCell7.TabIndex = 2
        Me.LabelCell9.Location = New System.Drawing.Point(305, 0)
        Me.LabelCell9.Name = "LabelCell9"
        Me.LabelCell9.ReadOnly = False
        Me.LabelCell9.Selectable = False
        Me.LabelCell9.Size = New System.Drawing.Size(154, 42)
        CellStyle21.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Border15.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border15.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border15.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border15.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        CellStyle21.Border = Border15
        CellStyle21.ForeColor = System.Drawing.Color.White
        Me.LabelCell9.Style = CellStyle21
        Me.LabelCell9.TabIndex = 4
        Me.LabelCell10.Location = New System.Drawing.Point(459, 0)
        Me.LabelCell10.Name = "LabelCell10"
        Me.LabelCell10.ReadOnly = False
        Me.LabelCell10.Selectable = False
        Me.LabelCell10.Size = New System.Drawing.Size(161, 42)
        CellStyle22.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Border16.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border16.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border16.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border16.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        CellStyle22.Border = Border16
        CellStyle22.ForeColor = System.Drawing.Color.White
        Me.LabelCell10.Style = CellStyle22
        Me.LabelCell10.TabIndex = 5
        MathStatistics17.CellName = "TbcKarikataKingaku"
        Me.LbcTotalKrktMoney.Calculation = MathStatistics17
        Me.LbcTotalKrktMoney.Location = New System.Drawing.Point(16, 21)
        Me.LbcTotalKrktMoney.Name = "LbcTotalKrktMoney"
        Me.LbcTotalKrktMoney.ReadOnly = False
        Me.LbcTotalKrktMoney.Selectable = False
        Me.LbcTotalKrktMoney.Size = New System.Drawing.Size(128, 21)
        CellStyle23.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Border17.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border17.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border17.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border17.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        CellStyle23.Border = Border17
        CellStyle23.ForeColor = System.Drawing.Color.White
        CellStyle23.Format = "N0"
        CellStyle23.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcTotalKrktMoney.Style = CellStyle23
        Me.LbcTotalKrktMoney.TabIndex = 16
        MathStatistics18.CellName = "TbcKashikataKingaku"
        Me.LbcTotalKsktMoney.Calculation = MathStatistics18
        Me.LbcTotalKsktMoney.Location = New System.Drawing.Point(620, 21)
        Me.LbcTotalKsktMoney.Name = "LbcTotalKsktMoney"
        Me.LbcTotalKsktMoney.ReadOnly = False
        Me.LbcTotalKsktMoney.Selectable = False
        Me.LbcTotalKsktMoney.Size = New System.Drawing.Size(128, 21)
        CellStyle24.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Border18.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border18.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border18.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border18.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        CellStyle24.Border = Border18
        CellStyle24.ForeColor = System.Drawing.Color.White
        CellStyle24.Format = "N0"
        CellStyle24.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcTotalKsktMoney.Style = CellStyle24
        Me.LbcTotalKsktMoney.TabIndex = 17
        Me.LabelCell12.Location = New System.Drawing.Point(620, 0)
        Me.LabelCell12.Name = "LabelCell12"
        Me.LabelCell12.ReadOnly = False
        Me.LabelCell12.Selectable = False
        Me.LabelCell12.Size = New System.Drawing.Size(128, 21)
        CellStyle25.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Border19.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border19.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border19.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        Border19.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Black)
        CellStyle25.Border = Border19
        CellStyle25.ForeColor = System.Drawing.Color.White
        CellStyle25.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LabelCell12.Style = CellStyle25
        Me.LabelCell12.TabIndex = 18
        Me.LabelCell12.Value = "貸方合計金額"
        Me.CmcKashikatazeikubun.Location = New System.Drawing.Point(620, 32)
        Me.CmcKashikatazeikubun.MaxDropDownItems = 10
        Me.CmcKashikatazeikubun.Name = "CmcKashikatazeikubun"
        Me.CmcKashikatazeikubun.ShowDropDownButton = CType(2, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.CmcKashikatazeikubun.Size = New System.Drawing.Size(128, 32)
        Me.CmcKashikatazeikubun.TabIndex = 130
        Me.LbcKarikatakamokuName.Location = New System.Drawing.Point(195, 0)
        Me.LbcKarikatakamokuName.Name = "LbcKarikatakamokuName"
        Me.LbcKarikatakamokuName.Size = New System.Drawing.Size(110, 32)
        CellStyle28.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.LbcKarikatakamokuName.Style = CellStyle28
        Me.LbcKarikatakamokuName.TabIndex = 18
        Me.LbcKarikatakamokuName.TabStop = False
        Me.LbcKarikatahojokamokuName.Location = New System.Drawing.Point(195, 32)
        Me.LbcKarikatahojokamokuName.Name = "LbcKarikatahojokamokuName"
        Me.LbcKarikatahojokamokuName.Size = New System.Drawing.Size(110, 32)
        CellStyle26.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.LbcKarikatahojokamokuName.Style = CellStyle26
        Me.LbcKarikatahojokamokuName.TabIndex = 19
        Me.LbcKarikatahojokamokuName.TabStop = False
        Me.TbcKarikataKingaku.HighlightText = True
        Me.TbcKarikataKingaku.Location = New System.Drawing.Point(16, 0)
        Me.TbcKarikataKingaku.MaxLength = 10
        Me.TbcKarikataKingaku.Name = "TbcKarikataKingaku"
        Me.TbcKarikataKingaku.Size = New System.Drawing.Size(128, 32)
        CellStyle29.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle29.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcKarikataKingaku.Style = CellStyle29
        Me.TbcKarikataKingaku.TabIndex = 100
        Me.TbcKarikatahojokamokuCode.HighlightText = True
        Me.TbcKarikatahojokamokuCode.Location = New System.Drawing.Point(144, 32)
        Me.TbcKarikatahojokamokuCode.MaxLength = 3
        Me.TbcKarikatahojokamokuCode.Name = "TbcKarikatahojokamokuCode"
        Me.TbcKarikatahojokamokuCode.Size = New System.Drawing.Size(51, 32)
        CellStyle30.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TbcKarikatahojokamokuCode.Style = CellStyle30
        Me.TbcKarikatahojokamokuCode.TabIndex = 70
        Me.TbcTekiyo.Location = New System.Drawing.Point(305, 0)
        Me.TbcTekiyo.MaxLength = 28
        Me.TbcTekiyo.Name = "TbcTekiyo"
        Me.TbcTekiyo.Size = New System.Drawing.Size(154, 64)
        CellStyle34.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        CellStyle34.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        CellStyle34.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle34.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.TopLeft
        Me.TbcTekiyo.Style = CellStyle34
        Me.TbcTekiyo.TabIndex = 140
        Me.TbcKashikatahojokamokuCode.HighlightText = True
        Me.TbcKashikatahojokamokuCode.Location = New System.Drawing.Point(459, 32)
        Me.TbcKashikatahojokamokuCode.MaxLength = 3
        Me.TbcKashikatahojokamokuCode.Name = "TbcKashikatahojokamokuCode"
        Me.TbcKashikatahojokamokuCode.Size = New System.Drawing.Size(51, 32)
        CellStyle35.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TbcKashikatahojokamokuCode.Style = CellStyle35
        Me.TbcKashikatahojokamokuCode.TabIndex = 90
        Me.LbcKashikataName.Location = New System.Drawing.Point(510, 0)
        Me.LbcKashikataName.Name = "LbcKashikataName"
        Me.LbcKashikataName.Size = New System.Drawing.Size(110, 32)
        CellStyle31.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.LbcKashikataName.Style = CellStyle31
        Me.LbcKashikataName.TabIndex = 20
        Me.LbcKashikataName.TabStop = False
        Me.LbcKashikatahojokamokuName.Location = New System.Drawing.Point(510, 32)
        Me.LbcKashikatahojokamokuName.Name = "LbcKashikatahojokamokuName"
        Me.LbcKashikatahojokamokuName.Size = New System.Drawing.Size(110, 32)
        CellStyle32.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.LbcKashikatahojokamokuName.Style = CellStyle32
        Me.LbcKashikatahojokamokuName.TabIndex = 21
        Me.LbcKashikatahojokamokuName.TabStop = False
        Me.TbcKashikataKingaku.HighlightText = True
        Me.TbcKashikataKingaku.Location = New System.Drawing.Point(620, 0)
        Me.TbcKashikataKingaku.MaxLength = 10
        Me.TbcKashikataKingaku.Name = "TbcKashikataKingaku"
        Me.TbcKashikataKingaku.Size = New System.Drawing.Size(128, 32)
        CellStyle33.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle33.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcKashikataKingaku.Style = CellStyle33
        Me.TbcKashikataKingaku.TabIndex = 120
        Me.AlternatingRowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("AlternatingRowsDefaultCellStyle1")
        Me.ColumnFooters.AddRange(New GrapeCity.Win.MultiRow.ColumnFooterSection() {Me.ColumnFooterSection1})
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        CellStyle38.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        CellStyle38.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        CellStyle38.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle38.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle38.SelectionForeColor = System.Drawing.Color.Black
        CellStyle39.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle39.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        CellStyle39.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle39.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle39.SelectionForeColor = System.Drawing.Color.Black
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", CellStyle38), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle39)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.Width = 748
    End Sub

    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Friend WithEvents ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell3 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell4 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell5 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell6 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell7 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell8 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell9 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell15 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents RowHeaderCell1 As GrapeCity.Win.MultiRow.RowHeaderCell
    Friend WithEvents CornerHeaderCell1 As GrapeCity.Win.MultiRow.CornerHeaderCell
    Friend WithEvents ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell10 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents CmcKarikatazeikubun As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents CmcKarikataCode As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents CmcKashikataCode As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents ColumnFooterSection1 As GrapeCity.Win.MultiRow.ColumnFooterSection
    Friend WithEvents CmcKashikatazeikubun As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents LabelCell5 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LabelCell6 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LabelCell7 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LabelCell9 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LabelCell10 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LabelCell12 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKarikatakamokuName As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKarikatahojokamokuName As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TbcKarikataKingaku As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcKarikatahojokamokuCode As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcTekiyo As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcKashikatahojokamokuCode As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcKashikataName As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKashikatahojokamokuName As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TbcKashikataKingaku As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcTotalKrktMoney As GrapeCity.Win.MultiRow.SummaryCell
    Friend WithEvents LbcTotalKsktMoney As GrapeCity.Win.MultiRow.SummaryCell

End Class
End Namespace
