Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(True)> _
Partial Class TmpTblKnjkmkList2
    Inherits GrapeCity.Win.MultiRow.Template

    'Control は Dispose をオーバーライドしてコンポーネントの一覧を消去します。
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellHeaderStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border13 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border14 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border15 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle26 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border16 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border17 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle24 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border18 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle25 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle28 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle29 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border30 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle30 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border32 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle31 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border34 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle32 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle33 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle45 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell3 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.LbcLeft = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKwdRomanMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKwdKanaMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcHjKbn = New GrapeCity.Win.MultiRow.LabelCell()
        Me.ImcIcon2 = New GrapeCity.Win.MultiRow.ImageCell()
        Me.ImcIcon3 = New GrapeCity.Win.MultiRow.ImageCell()
        Me.ImcIcon4 = New GrapeCity.Win.MultiRow.ImageCell()
        Me.LbcRight = New GrapeCity.Win.MultiRow.LabelCell()
        Me.ImcIcon1 = New GrapeCity.Win.MultiRow.ImageCell()
        Me.LbcZeikubun = New GrapeCity.Win.MultiRow.LabelCell()
        '
        'Row
        '
        Me.Row.Cells.Add(Me.ImcIcon1)
        Me.Row.Cells.Add(Me.ImcIcon2)
        Me.Row.Cells.Add(Me.ImcIcon3)
        Me.Row.Cells.Add(Me.ImcIcon4)
        Me.Row.Cells.Add(Me.LbcLeft)
        Me.Row.Cells.Add(Me.LbcRight)
        Me.Row.Cells.Add(Me.LbcHjKbn)
        Me.Row.Cells.Add(Me.LbcKwdKanaMei)
        Me.Row.Cells.Add(Me.LbcZeikubun)
        Me.Row.Cells.Add(Me.LbcKmkMei)
        Me.Row.Cells.Add(Me.LbcKwdRomanMei)
        Me.Row.Height = 21
        Me.Row.Width = 848
        '
        'ColumnHeaderSection1
        '
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell5)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell4)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell6)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell2)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell3)
        Me.ColumnHeaderSection1.DefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderSection1.Height = 20
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        Me.ColumnHeaderSection1.Width = 848
        '
        'ColumnHeaderCell1
        '
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(206, 20)
        Me.ColumnHeaderCell1.TabIndex = 5
        Me.ColumnHeaderCell1.Value = "コード"
        '
        'ColumnHeaderCell5
        '
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(806, 0)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(42, 20)
        Me.ColumnHeaderCell5.TabIndex = 9
        Me.ColumnHeaderCell5.Value = "表示"
        '
        'ColumnHeaderCell4
        '
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(702, 0)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(104, 20)
        Me.ColumnHeaderCell4.TabIndex = 8
        Me.ColumnHeaderCell4.Value = "キーワード（カナ）"
        '
        'ColumnHeaderCell6
        '
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(396, 0)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(110, 20)
        Me.ColumnHeaderCell6.TabIndex = 10
        Me.ColumnHeaderCell6.Value = "消費税区分"
        '
        'ColumnHeaderCell2
        '
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(206, 0)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(190, 20)
        Me.ColumnHeaderCell2.TabIndex = 6
        Me.ColumnHeaderCell2.Value = "科目・補助科目名"
        '
        'ColumnHeaderCell3
        '
        Me.ColumnHeaderCell3.Location = New System.Drawing.Point(506, 0)
        Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        Me.ColumnHeaderCell3.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        Me.ColumnHeaderCell3.Size = New System.Drawing.Size(196, 20)
        Me.ColumnHeaderCell3.TabIndex = 7
        Me.ColumnHeaderCell3.Value = "キーワード（ローマ字）"
        '
        'LbcLeft
        '
        Me.LbcLeft.Location = New System.Drawing.Point(75, 0)
        Me.LbcLeft.Name = "LbcLeft"
        Me.LbcLeft.Size = New System.Drawing.Size(131, 21)
        Border1.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border1.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border1.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle1.Border = Border1
        Me.LbcLeft.Style = CellStyle1
        Me.LbcLeft.TabIndex = 2
        Me.LbcLeft.TabStop = False
        '
        'LbcKmkMei
        '
        Me.LbcKmkMei.Location = New System.Drawing.Point(206, 0)
        Me.LbcKmkMei.Name = "LbcKmkMei"
        Me.LbcKmkMei.Size = New System.Drawing.Size(190, 21)
        Me.LbcKmkMei.Style = CellStyle2
        Me.LbcKmkMei.TabIndex = 5
        '
        'LbcKwdRomanMei
        '
        Me.LbcKwdRomanMei.Location = New System.Drawing.Point(506, 0)
        Me.LbcKwdRomanMei.Name = "LbcKwdRomanMei"
        Me.LbcKwdRomanMei.Size = New System.Drawing.Size(196, 21)
        Me.LbcKwdRomanMei.Style = CellStyle3
        Me.LbcKwdRomanMei.TabIndex = 6
        Me.LbcKwdRomanMei.TabStop = False
        '
        'LbcKwdKanaMei
        '
        Me.LbcKwdKanaMei.Location = New System.Drawing.Point(702, 0)
        Me.LbcKwdKanaMei.Name = "LbcKwdKanaMei"
        Me.LbcKwdKanaMei.Size = New System.Drawing.Size(104, 21)
        Me.LbcKwdKanaMei.Style = CellStyle4
        Me.LbcKwdKanaMei.TabIndex = 7
        Me.LbcKwdKanaMei.TabStop = False
        '
        'LbcHjKbn
        '
        Me.LbcHjKbn.Location = New System.Drawing.Point(806, 0)
        Me.LbcHjKbn.Name = "LbcHjKbn"
        Me.LbcHjKbn.Size = New System.Drawing.Size(42, 21)
        CellStyle6.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LbcHjKbn.Style = CellStyle6
        Me.LbcHjKbn.TabIndex = 8
        Me.LbcHjKbn.TabStop = False
        Me.LbcHjKbn.Value = "レ"
        '
        'ImcIcon2
        '
        Me.ImcIcon2.Location = New System.Drawing.Point(21, 0)
        Me.ImcIcon2.Name = "ImcIcon2"
        Me.ImcIcon2.Size = New System.Drawing.Size(21, 21)
        Border2.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border2.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle7.Border = Border2
        Me.ImcIcon2.Style = CellStyle7
        Me.ImcIcon2.TabIndex = 1
        Me.ImcIcon2.TabStop = False
        '
        'ImcIcon3
        '
        Me.ImcIcon3.ImageLayout = CType(2, GrapeCity.Win.MultiRow.ImageCellLayout)
        Me.ImcIcon3.Location = New System.Drawing.Point(42, 0)
        Me.ImcIcon3.Name = "ImcIcon3"
        Me.ImcIcon3.Size = New System.Drawing.Size(33, 21)
        Border3.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border3.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle9.Border = Border3
        Me.ImcIcon3.Style = CellStyle9
        Me.ImcIcon3.TabIndex = 2
        Me.ImcIcon3.TabStop = False
        '
        'ImcIcon4
        '
        Me.ImcIcon4.ImageLayout = CType(2, GrapeCity.Win.MultiRow.ImageCellLayout)
        Me.ImcIcon4.Location = New System.Drawing.Point(75, 0)
        Me.ImcIcon4.Name = "ImcIcon4"
        Me.ImcIcon4.Selectable = False
        Me.ImcIcon4.Size = New System.Drawing.Size(25, 21)
        Border4.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border4.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle10.Border = Border4
        Me.ImcIcon4.Style = CellStyle10
        Me.ImcIcon4.TabIndex = 3
        Me.ImcIcon4.TabStop = False
        Me.ImcIcon4.Visible = False
        '
        'LbcRight
        '
        Me.LbcRight.Location = New System.Drawing.Point(100, 0)
        Me.LbcRight.Name = "LbcRight"
        Me.LbcRight.Size = New System.Drawing.Size(106, 21)
        Border5.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border5.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border5.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle11.Border = Border5
        Me.LbcRight.Style = CellStyle11
        Me.LbcRight.TabIndex = 4
        Me.LbcRight.TabStop = False
        Me.LbcRight.Visible = False
        '
        'ImcIcon1
        '
        Me.ImcIcon1.Location = New System.Drawing.Point(0, 0)
        Me.ImcIcon1.Name = "ImcIcon1"
        Me.ImcIcon1.Size = New System.Drawing.Size(21, 21)
        Border6.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border6.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border6.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle8.Border = Border6
        Me.ImcIcon1.Style = CellStyle8
        Me.ImcIcon1.TabIndex = 0
        Me.ImcIcon1.TabStop = False
        '
        'LbcZeikubun
        '
        Me.LbcZeikubun.Location = New System.Drawing.Point(396, 0)
        Me.LbcZeikubun.Name = "LbcZeikubun"
        Me.LbcZeikubun.Size = New System.Drawing.Size(110, 21)
        Me.LbcZeikubun.Style = CellStyle12
        Me.LbcZeikubun.TabIndex = 9
        '
        'TmpTblKnjkmkList2
        '
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.ColumnHeadersDefaultHeaderCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle2_Control")
        Me.Height = 41
        '
        'CellHeaderStyle1
        '
        CellHeaderStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(189, Byte), Integer))
        CellHeaderStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellHeaderStyle1.ForeColor = System.Drawing.Color.White
        CellHeaderStyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellHeaderStyle1.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        '
        'CellStyle13
        '
        CellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle13.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle13.SelectionForeColor = System.Drawing.Color.Black
        CellStyle13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        '
        'CellStyle14
        '
        CellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        CellStyle14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle14.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle14.SelectionForeColor = System.Drawing.Color.Black
        CellStyle14.Tag = "218, 240, 250"
        '
        'CellStyle15
        '
        CellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        CellStyle15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle15.ForeColor = System.Drawing.Color.White
        CellStyle15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        '
        'CellStyle16
        '
        CellStyle16.BackColor = System.Drawing.Color.CornflowerBlue
        CellStyle16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle16.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle16.SelectionForeColor = System.Drawing.Color.Black
        CellStyle16.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        '
        'CellStyle17
        '
        CellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle17.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle17.SelectionForeColor = System.Drawing.Color.Black
        CellStyle17.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        '
        'CellStyle18
        '
        CellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle18.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle18.SelectionForeColor = System.Drawing.Color.Black
        CellStyle18.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        '
        'CellStyle19
        '
        CellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border13.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border13.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border13.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle19.Border = Border13
        CellStyle19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle19.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle19.SelectionForeColor = System.Drawing.Color.Black
        CellStyle19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        '
        'CellStyle21
        '
        CellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border14.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border14.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border14.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle21.Border = Border14
        CellStyle21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle21.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle21.SelectionForeColor = System.Drawing.Color.Black
        CellStyle21.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        '
        'CellStyle20
        '
        CellStyle20.BackColor = System.Drawing.Color.CornflowerBlue
        Border15.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border15.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border15.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle20.Border = Border15
        CellStyle20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle20.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle20.SelectionForeColor = System.Drawing.Color.Black
        CellStyle20.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        '
        'CellStyle26
        '
        CellStyle26.BackColor = System.Drawing.Color.CornflowerBlue
        Border16.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border16.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border16.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle26.Border = Border16
        CellStyle26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle26.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle26.SelectionForeColor = System.Drawing.Color.Black
        CellStyle26.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        '
        'CellStyle22
        '
        CellStyle22.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        CellStyle22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle22.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle22.SelectionForeColor = System.Drawing.Color.Black
        CellStyle22.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        '
        'CellStyle23
        '
        CellStyle23.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border17.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border17.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border17.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle23.Border = Border17
        CellStyle23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle23.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle23.SelectionForeColor = System.Drawing.Color.Black
        CellStyle23.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        '
        'CellStyle24
        '
        CellStyle24.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border18.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border18.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border18.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle24.Border = Border18
        CellStyle24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle24.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle24.SelectionForeColor = System.Drawing.Color.Black
        CellStyle24.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        '
        'CellStyle25
        '
        CellStyle25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle25.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle25.SelectionForeColor = System.Drawing.Color.Black
        CellStyle25.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        '
        'CellStyle28
        '
        CellStyle28.BackgroundGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}, CType(2, GrapeCity.Win.MultiRow.GradientStyle), CType(3, GrapeCity.Win.MultiRow.GradientDirection))
        CellStyle28.GradientDirection = CType(3, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle28.GradientStyle = CType(2, GrapeCity.Win.MultiRow.GradientStyle)
        '
        'CellStyle29
        '
        CellStyle29.BackgroundGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}, CType(8, GrapeCity.Win.MultiRow.GradientStyle), CType(1, GrapeCity.Win.MultiRow.GradientDirection))
        Border30.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border30.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle29.Border = Border30
        CellStyle29.GradientDirection = CType(1, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle29.GradientStyle = CType(8, GrapeCity.Win.MultiRow.GradientStyle)
        '
        'CellStyle30
        '
        CellStyle30.BackgroundGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}, CType(2, GrapeCity.Win.MultiRow.GradientStyle), CType(2, GrapeCity.Win.MultiRow.GradientDirection))
        Border32.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border32.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border32.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle30.Border = Border32
        CellStyle30.GradientDirection = CType(2, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle30.GradientStyle = CType(2, GrapeCity.Win.MultiRow.GradientStyle)
        '
        'CellStyle31
        '
        CellStyle31.BackgroundGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}, CType(2, GrapeCity.Win.MultiRow.GradientStyle), CType(1, GrapeCity.Win.MultiRow.GradientDirection))
        Border34.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border34.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border34.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle31.Border = Border34
        CellStyle31.GradientDirection = CType(1, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle31.GradientStyle = CType(2, GrapeCity.Win.MultiRow.GradientStyle)
        '
        'CellStyle32
        '
        CellStyle32.BackColor = System.Drawing.SystemColors.Control
        CellStyle32.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle32.ForeColor = System.Drawing.SystemColors.ControlText
        CellStyle32.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle32.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle32.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle32.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        '
        'CellStyle33
        '
        CellStyle33.BackColor = System.Drawing.Color.White
        CellStyle33.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle33.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle33.SelectionBackColor = System.Drawing.Color.PowderBlue
        CellStyle33.SelectionForeColor = System.Drawing.Color.Black
        '
        'CellStyle45
        '
        CellStyle45.BackColor = System.Drawing.Color.White
        CellStyle45.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle45.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle45.SelectionBackColor = System.Drawing.Color.PowderBlue
        CellStyle45.SelectionForeColor = System.Drawing.Color.Black
        CellStyle45.TextIndent = 22
        '
        'TmpTblKnjkmkList2
        '
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", CellHeaderStyle1), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle13), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", CellStyle14), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", CellStyle15), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2", CellStyle16), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeader", CellStyle17), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCommonWithAssistantStyle", CellStyle18), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderLeft", CellStyle19), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderRight", CellStyle21), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Left", CellStyle20), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Right", CellStyle26), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1", CellStyle22), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Left", CellStyle23), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Right", CellStyle24), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellSelectedStyle1", CellStyle25), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyle1", CellStyle28), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleMid", CellStyle29), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleTop", CellStyle30), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleBottom", CellStyle31), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle2_Control", CellStyle32), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle2_White", CellStyle33), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsAssistantCellStyle2_White", CellStyle45)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle2_White")
        Me.Width = 848

    End Sub

    Friend WithEvents ImcIcon2 As GrapeCity.Win.MultiRow.ImageCell
    Friend WithEvents LbcLeft As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKwdRomanMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKwdKanaMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcHjKbn As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents ImcIcon3 As GrapeCity.Win.MultiRow.ImageCell
    Friend WithEvents ImcIcon4 As GrapeCity.Win.MultiRow.ImageCell
    Friend WithEvents LbcRight As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents ImcIcon1 As GrapeCity.Win.MultiRow.ImageCell
    Friend WithEvents ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell3 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell4 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell5 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents LbcZeikubun As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents ColumnHeaderCell6 As GrapeCity.Win.MultiRow.ColumnHeaderCell

End Class
End Namespace
