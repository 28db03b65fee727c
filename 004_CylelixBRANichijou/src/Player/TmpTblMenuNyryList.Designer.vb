Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(True)> _
Partial Public Class TmpTblMenuNyryList
    Inherits GrapeCity.Win.MultiRow.Template

    'NOTE: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使用して変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle24 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle25 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle26 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle27 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle28 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle29 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle30 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border9 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle31 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border10 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle32 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border11 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle33 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border12 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle34 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border13 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle35 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border14 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border15 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border16 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border17 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border18 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border19 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border20 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border21 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border22 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border23 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border24 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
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
        Me.LbcSummary = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktHjKmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktHjKmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.RowHeaderCell1 = New GrapeCity.Win.MultiRow.RowHeaderCell()
        Me.CmcKrktKmkCd = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.CmcKsktKmkCd = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.LbcKrktMoney = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktHjKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktHjKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktMoney = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktZKbn = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKkrktZKbn = New GrapeCity.Win.MultiRow.LabelCell()
        Me.Row.Cells.Add(Me.RowHeaderCell1)
        Me.Row.Cells.Add(Me.LbcKrktMoney)
        Me.Row.Cells.Add(Me.LbcKkrktZKbn)
        Me.Row.Cells.Add(Me.CmcKrktKmkCd)
        Me.Row.Cells.Add(Me.LbcKrktHjKmkCd)
        Me.Row.Cells.Add(Me.LbcKrktKmkMei)
        Me.Row.Cells.Add(Me.LbcKrktHjKmkMei)
        Me.Row.Cells.Add(Me.LbcSummary)
        Me.Row.Cells.Add(Me.CmcKsktKmkCd)
        Me.Row.Cells.Add(Me.LbcKsktHjKmkCd)
        Me.Row.Cells.Add(Me.LbcKsktKmkMei)
        Me.Row.Cells.Add(Me.LbcKsktHjKmkMei)
        Me.Row.Cells.Add(Me.LbcKsktMoney)
        Me.Row.Cells.Add(Me.LbcKsktZKbn)
        Me.Row.Height = 64
        Me.Row.Width = 748
        Me.ColumnHeaderSection1.BackColor = System.Drawing.Color.LightGray
        Me.ColumnHeaderSection1.Cells.Add(Me.CornerHeaderCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell2)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell3)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell4)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell5)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell6)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell7)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell8)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell9)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell15)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell10)
        CellStyle20.BackColor = System.Drawing.Color.RoyalBlue
        CellStyle20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle20.ForeColor = System.Drawing.Color.White
        Me.ColumnHeaderSection1.DefaultCellStyle = CellStyle20
        Me.ColumnHeaderSection1.Height = 42
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        Me.ColumnHeaderSection1.Width = 748
        Me.CornerHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CornerHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.CornerHeaderCell1.Name = "CornerHeaderCell1"
        Me.CornerHeaderCell1.ResizeMode = CType(1, GrapeCity.Win.MultiRow.ResizeMode)
        Me.CornerHeaderCell1.Size = New System.Drawing.Size(10, 42)
        CellStyle22.BackColor = System.Drawing.Color.RoyalBlue
        Border1.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border1.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border1.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border1.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle22.Border = Border1
        CellStyle22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle22.ForeColor = System.Drawing.Color.White
        CellStyle22.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle22.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle22.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.CornerHeaderCell1.Style = CellStyle22
        Me.CornerHeaderCell1.TabIndex = 0
        Me.ColumnHeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(10, 0)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(128, 21)
        CellStyle23.BackColor = System.Drawing.Color.RoyalBlue
        Border2.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border2.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border2.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border2.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle23.Border = Border2
        CellStyle23.ForeColor = System.Drawing.Color.White
        CellStyle23.TextAdjustment = CType(2, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle23.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle23.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell2.Style = CellStyle23
        Me.ColumnHeaderCell2.TabIndex = 1
        Me.ColumnHeaderCell2.Value = "金 　額"
        Me.ColumnHeaderCell3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell3.Location = New System.Drawing.Point(138, 0)
        Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        Me.ColumnHeaderCell3.Size = New System.Drawing.Size(54, 42)
        CellStyle24.BackColor = System.Drawing.Color.RoyalBlue
        Border3.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border3.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border3.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border3.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle24.Border = Border3
        CellStyle24.ForeColor = System.Drawing.Color.White
        CellStyle24.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle24.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle24.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell3.Style = CellStyle24
        Me.ColumnHeaderCell3.TabIndex = 2
        Me.ColumnHeaderCell3.Value = "コード"
        Me.ColumnHeaderCell4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(192, 0)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(110, 21)
        CellStyle25.BackColor = System.Drawing.Color.RoyalBlue
        Border4.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border4.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border4.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border4.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle25.Border = Border4
        CellStyle25.ForeColor = System.Drawing.Color.White
        CellStyle25.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle25.TextAdjustment = CType(2, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle25.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle25.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle25.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell4.Style = CellStyle25
        Me.ColumnHeaderCell4.TabIndex = 3
        Me.ColumnHeaderCell4.Value = "借方科目"
        Me.ColumnHeaderCell5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(302, 0)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(154, 42)
        CellStyle26.BackColor = System.Drawing.Color.RoyalBlue
        Border5.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border5.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border5.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border5.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle26.Border = Border5
        CellStyle26.ForeColor = System.Drawing.Color.White
        CellStyle26.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle26.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle26.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell5.Style = CellStyle26
        Me.ColumnHeaderCell5.TabIndex = 4
        Me.ColumnHeaderCell5.Value = "摘要"
        Me.ColumnHeaderCell6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(456, 0)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(54, 42)
        CellStyle27.BackColor = System.Drawing.Color.RoyalBlue
        Border6.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border6.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border6.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border6.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle27.Border = Border6
        CellStyle27.ForeColor = System.Drawing.Color.White
        CellStyle27.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle27.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle27.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell6.Style = CellStyle27
        Me.ColumnHeaderCell6.TabIndex = 5
        Me.ColumnHeaderCell6.Value = "コード"
        Me.ColumnHeaderCell7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell7.Location = New System.Drawing.Point(510, 0)
        Me.ColumnHeaderCell7.Name = "ColumnHeaderCell7"
        Me.ColumnHeaderCell7.Size = New System.Drawing.Size(110, 21)
        CellStyle28.BackColor = System.Drawing.Color.RoyalBlue
        Border7.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border7.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border7.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border7.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle28.Border = Border7
        CellStyle28.ForeColor = System.Drawing.Color.White
        CellStyle28.TextAdjustment = CType(2, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle28.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle28.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell7.Style = CellStyle28
        Me.ColumnHeaderCell7.TabIndex = 6
        Me.ColumnHeaderCell7.Value = "貸方科目"
        Me.ColumnHeaderCell8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell8.Location = New System.Drawing.Point(620, 0)
        Me.ColumnHeaderCell8.Name = "ColumnHeaderCell8"
        Me.ColumnHeaderCell8.Size = New System.Drawing.Size(128, 21)
        CellStyle29.BackColor = System.Drawing.Color.RoyalBlue
        Border8.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border8.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border8.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border8.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle29.Border = Border8
        CellStyle29.ForeColor = System.Drawing.Color.White
        CellStyle29.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle29.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell8.Style = CellStyle29
        Me.ColumnHeaderCell8.TabIndex = 7
        Me.ColumnHeaderCell8.Value = "金 　額"
        Me.ColumnHeaderCell9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell9.Location = New System.Drawing.Point(10, 21)
        Me.ColumnHeaderCell9.Name = "ColumnHeaderCell9"
        Me.ColumnHeaderCell9.Size = New System.Drawing.Size(128, 21)
        CellStyle30.BackColor = System.Drawing.Color.RoyalBlue
        Border9.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border9.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border9.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border9.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle30.Border = Border9
        CellStyle30.ForeColor = System.Drawing.Color.White
        CellStyle30.TextAdjustment = CType(2, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle30.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle30.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell9.Style = CellStyle30
        Me.ColumnHeaderCell9.TabIndex = 9
        Me.ColumnHeaderCell9.Value = "税区分"
        Me.ColumnHeaderCell15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell15.Location = New System.Drawing.Point(620, 21)
        Me.ColumnHeaderCell15.Name = "ColumnHeaderCell15"
        Me.ColumnHeaderCell15.Size = New System.Drawing.Size(128, 21)
        CellStyle31.BackColor = System.Drawing.Color.RoyalBlue
        Border10.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border10.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border10.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border10.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle31.Border = Border10
        CellStyle31.ForeColor = System.Drawing.Color.White
        CellStyle31.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle31.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell15.Style = CellStyle31
        Me.ColumnHeaderCell15.TabIndex = 15
        Me.ColumnHeaderCell15.Value = "税区分"
        Me.ColumnHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(192, 21)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(110, 21)
        CellStyle32.BackColor = System.Drawing.Color.RoyalBlue
        Border11.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border11.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border11.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border11.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle32.Border = Border11
        CellStyle32.ForeColor = System.Drawing.Color.White
        CellStyle32.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle32.TextAdjustment = CType(2, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle32.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle32.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle32.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell1.Style = CellStyle32
        Me.ColumnHeaderCell1.TabIndex = 16
        Me.ColumnHeaderCell1.Value = "補助科目"
        Me.ColumnHeaderCell10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell10.Location = New System.Drawing.Point(510, 21)
        Me.ColumnHeaderCell10.Name = "ColumnHeaderCell10"
        Me.ColumnHeaderCell10.Size = New System.Drawing.Size(110, 21)
        CellStyle33.BackColor = System.Drawing.Color.RoyalBlue
        Border12.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border12.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border12.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        Border12.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Blue)
        CellStyle33.Border = Border12
        CellStyle33.ForeColor = System.Drawing.Color.White
        CellStyle33.TextAdjustment = CType(2, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle33.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle33.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell10.Style = CellStyle33
        Me.ColumnHeaderCell10.TabIndex = 17
        Me.ColumnHeaderCell10.Value = "補助科目"
        Me.LbcSummary.Location = New System.Drawing.Point(302, 0)
        Me.LbcSummary.Name = "LbcSummary"
        Me.LbcSummary.Size = New System.Drawing.Size(154, 64)
        CellStyle34.BackColor = System.Drawing.Color.White
        Border13.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle34.Border = Border13
        CellStyle34.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle34.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.TopLeft
        Me.LbcSummary.Style = CellStyle34
        Me.LbcSummary.TabIndex = 4
        Me.LbcKrktHjKmkCd.Location = New System.Drawing.Point(138, 32)
        Me.LbcKrktHjKmkCd.Name = "LbcKrktHjKmkCd"
        Me.LbcKrktHjKmkCd.Size = New System.Drawing.Size(54, 32)
        CellStyle35.BackColor = System.Drawing.Color.White
        Border14.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle35.Border = Border14
        CellStyle35.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcKrktHjKmkCd.Style = CellStyle35
        Me.LbcKrktHjKmkCd.TabIndex = 11
        Me.LbcKsktHjKmkCd.Location = New System.Drawing.Point(456, 32)
        Me.LbcKsktHjKmkCd.Name = "LbcKsktHjKmkCd"
        Me.LbcKsktHjKmkCd.Size = New System.Drawing.Size(54, 32)
        CellStyle1.BackColor = System.Drawing.Color.White
        Border15.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle1.Border = Border15
        CellStyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcKsktHjKmkCd.Style = CellStyle1
        Me.LbcKsktHjKmkCd.TabIndex = 14
        Me.RowHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RowHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.RowHeaderCell1.Name = "RowHeaderCell1"
        Me.RowHeaderCell1.ReadOnly = False
        Me.RowHeaderCell1.ResizeMode = CType(0, GrapeCity.Win.MultiRow.ResizeMode)
        Me.RowHeaderCell1.Size = New System.Drawing.Size(10, 64)
        CellStyle2.BackColor = System.Drawing.Color.RoyalBlue
        CellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle2.LineAdjustment = CType(3, GrapeCity.Win.MultiRow.LineAdjustment)
        CellStyle2.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle2.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle2.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Border16.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle8.Border = Border16
        CellStyle8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RowHeaderCell1.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.ConditionalCellStyle(New GrapeCity.Win.MultiRow.ConditionalCellStyleItem() {New GrapeCity.Win.MultiRow.ConditionalCellStyleItem(CellStyle2, CType(2, GrapeCity.Win.MultiRow.ConditionalCellStyleOperator), Nothing, False)}), CellStyle8})
        Me.RowHeaderCell1.TabIndex = 0
        Me.CmcKrktKmkCd.DropDownStyle = CType(0, GrapeCity.Win.MultiRow.MultiRowComboBoxStyle)
        Me.CmcKrktKmkCd.Items.AddRange(New Object() {"100", "101", "102", "103", "104", "105", "106", "107", "108", "109", "110", "999"})
        Me.CmcKrktKmkCd.Location = New System.Drawing.Point(138, 0)
        Me.CmcKrktKmkCd.MaxLength = 3
        Me.CmcKrktKmkCd.Name = "CmcKrktKmkCd"
        Me.CmcKrktKmkCd.ShowDropDownButton = CType(2, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.CmcKrktKmkCd.Size = New System.Drawing.Size(54, 32)
        CellStyle9.BackColor = System.Drawing.Color.White
        Border17.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle9.Border = Border17
        CellStyle9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.CmcKrktKmkCd.Style = CellStyle9
        Me.CmcKrktKmkCd.TabIndex = 2
        Me.CmcKsktKmkCd.DropDownStyle = CType(0, GrapeCity.Win.MultiRow.MultiRowComboBoxStyle)
        Me.CmcKsktKmkCd.Items.AddRange(New Object() {"100", "101", "102", "103", "104", "105", "106", "107", "108", "109", "110", "111", "112", "999"})
        Me.CmcKsktKmkCd.Location = New System.Drawing.Point(456, 0)
        Me.CmcKsktKmkCd.MaxLength = 3
        Me.CmcKsktKmkCd.Name = "CmcKsktKmkCd"
        Me.CmcKsktKmkCd.ShowDropDownButton = CType(2, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.CmcKsktKmkCd.Size = New System.Drawing.Size(54, 32)
        CellStyle10.BackColor = System.Drawing.Color.White
        Border18.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle10.Border = Border18
        CellStyle10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.CmcKsktKmkCd.Style = CellStyle10
        Me.CmcKsktKmkCd.TabIndex = 5
        Me.LbcKrktMoney.Location = New System.Drawing.Point(10, 0)
        Me.LbcKrktMoney.Name = "LbcKrktMoney"
        Me.LbcKrktMoney.Size = New System.Drawing.Size(128, 32)
        CellStyle11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcKrktMoney.Style = CellStyle11
        Me.LbcKrktMoney.TabIndex = 17
        Me.LbcKrktKmkMei.Location = New System.Drawing.Point(192, 0)
        Me.LbcKrktKmkMei.Name = "LbcKrktKmkMei"
        Me.LbcKrktKmkMei.Size = New System.Drawing.Size(110, 32)
        CellStyle12.BackColor = System.Drawing.Color.White
        Border19.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle12.Border = Border19
        CellStyle12.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.LbcKrktKmkMei.Style = CellStyle12
        Me.LbcKrktKmkMei.TabIndex = 18
        Me.LbcKrktHjKmkMei.Location = New System.Drawing.Point(192, 32)
        Me.LbcKrktHjKmkMei.Name = "LbcKrktHjKmkMei"
        Me.LbcKrktHjKmkMei.Size = New System.Drawing.Size(110, 32)
        CellStyle13.BackColor = System.Drawing.Color.White
        Border20.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle13.Border = Border20
        CellStyle13.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.LbcKrktHjKmkMei.Style = CellStyle13
        Me.LbcKrktHjKmkMei.TabIndex = 19
        Me.LbcKsktKmkMei.Location = New System.Drawing.Point(510, 0)
        Me.LbcKsktKmkMei.Name = "LbcKsktKmkMei"
        Me.LbcKsktKmkMei.Size = New System.Drawing.Size(110, 32)
        CellStyle14.BackColor = System.Drawing.Color.White
        Border21.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle14.Border = Border21
        CellStyle14.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.LbcKsktKmkMei.Style = CellStyle14
        Me.LbcKsktKmkMei.TabIndex = 20
        Me.LbcKsktHjKmkMei.Location = New System.Drawing.Point(510, 32)
        Me.LbcKsktHjKmkMei.Name = "LbcKsktHjKmkMei"
        Me.LbcKsktHjKmkMei.Size = New System.Drawing.Size(110, 32)
        CellStyle15.BackColor = System.Drawing.Color.White
        Border22.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle15.Border = Border22
        CellStyle15.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.LbcKsktHjKmkMei.Style = CellStyle15
        Me.LbcKsktHjKmkMei.TabIndex = 21
        Me.LbcKsktMoney.Location = New System.Drawing.Point(620, 0)
        Me.LbcKsktMoney.Name = "LbcKsktMoney"
        Me.LbcKsktMoney.Size = New System.Drawing.Size(128, 32)
        CellStyle16.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcKsktMoney.Style = CellStyle16
        Me.LbcKsktMoney.TabIndex = 22
        Me.LbcKsktZKbn.Location = New System.Drawing.Point(620, 32)
        Me.LbcKsktZKbn.Name = "LbcKsktZKbn"
        Me.LbcKsktZKbn.ReadOnly = False
        Me.LbcKsktZKbn.Size = New System.Drawing.Size(128, 32)
        CellStyle17.BackColor = System.Drawing.Color.White
        Border23.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle17.Border = Border23
        Me.LbcKsktZKbn.Style = CellStyle17
        Me.LbcKsktZKbn.TabIndex = 16
        Me.LbcKkrktZKbn.Location = New System.Drawing.Point(10, 32)
        Me.LbcKkrktZKbn.Name = "LbcKkrktZKbn"
        Me.LbcKkrktZKbn.ReadOnly = False
        Me.LbcKkrktZKbn.Size = New System.Drawing.Size(128, 32)
        CellStyle18.BackColor = System.Drawing.Color.White
        Border24.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle18.Border = Border24
        Me.LbcKkrktZKbn.Style = CellStyle18
        Me.LbcKkrktZKbn.TabIndex = 10
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.Height = 106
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
    Friend WithEvents LbcSummary As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktHjKmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktHjKmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents RowHeaderCell1 As GrapeCity.Win.MultiRow.RowHeaderCell
    Friend WithEvents CornerHeaderCell1 As GrapeCity.Win.MultiRow.CornerHeaderCell
    Friend WithEvents ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell10 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents CmcKrktKmkCd As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents CmcKsktKmkCd As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents LbcKrktMoney As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktHjKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktHjKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktMoney As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKkrktZKbn As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktZKbn As GrapeCity.Win.MultiRow.LabelCell
End Class
End Namespace
