#Region " Windows フォーム デザイナで生成されたコード "
Namespace Player
<System.ComponentModel.ToolboxItem(True)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class TmpTblKnjkmkList
    Inherits GrapeCity.Win.MultiRow.Template

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化を InitializeComponent() 呼び出しの後で追加します。

    End Sub

    'Template はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim BorderColor26 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle46 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim BorderColor16 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle45 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim BorderColor15 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim BorderColor17 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle84 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim BorderColor1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim BorderColor6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim BorderColor7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle25 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim BorderColor8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle37 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim BorderColor9 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle38 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim BorderColor13 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle42 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle43 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim BorderColor3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim BorderColor4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim BorderColor10 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim BorderColor11 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim BorderColor12 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle26 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle27 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle28 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell3 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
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
        Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.LbcZeikubun = New GrapeCity.Win.MultiRow.LabelCell()
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ImcIcon1)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ImcIcon2)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ImcIcon3)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ImcIcon4)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcLeft)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcRight)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcHjKbn)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKwdKanaMei)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcZeikubun)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKmkMei)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKwdRomanMei)
        Me.Row.Height = 21
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Width = 848
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell1)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell5)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell4)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell6)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell2)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell3)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).DefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Height = 20
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Width = 848
        '
        'ColumnHeaderCell1
        '
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(206, 20)
        Me.ColumnHeaderCell1.TabIndex = 5
        CType(Me.ColumnHeaderCell1, GrapeCity.Win.MultiRow.HeaderCell).Value = "コード"
        '
        'ColumnHeaderCell2
        '
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(206, 0)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(246, 20)
        Me.ColumnHeaderCell2.TabIndex = 6
        CType(Me.ColumnHeaderCell2, GrapeCity.Win.MultiRow.HeaderCell).Value = "科目・補助科目名"
        '
        'ColumnHeaderCell3
        '
        Me.ColumnHeaderCell3.Location = New System.Drawing.Point(452, 0)
        Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        Me.ColumnHeaderCell3.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        Me.ColumnHeaderCell3.Size = New System.Drawing.Size(250, 20)
        Me.ColumnHeaderCell3.TabIndex = 7
        CType(Me.ColumnHeaderCell3, GrapeCity.Win.MultiRow.HeaderCell).Value = "キーワード（ローマ字）"
        '
        'ColumnHeaderCell5
        '
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(806, 0)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(42, 20)
        Me.ColumnHeaderCell5.TabIndex = 9
        CType(Me.ColumnHeaderCell5, GrapeCity.Win.MultiRow.HeaderCell).Value = "表示"
        '
        'ColumnHeaderCell4
        '
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(702, 0)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(104, 20)
        Me.ColumnHeaderCell4.TabIndex = 8
        CType(Me.ColumnHeaderCell4, GrapeCity.Win.MultiRow.HeaderCell).Value = "キーワード（カナ）"
        '
        'LbcLeft
        '
        Me.LbcLeft.Location = New System.Drawing.Point(75, 0)
        Me.LbcLeft.Name = "LbcLeft"
        Me.LbcLeft.Size = New System.Drawing.Size(131, 21)
        BorderColor26.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor26.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor26.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle1.Border = BorderColor26
        Me.LbcLeft.Style = CellStyle1
        Me.LbcLeft.TabIndex = 2
        Me.LbcLeft.TabStop = False
        '
        'LbcKmkMei
        '
        Me.LbcKmkMei.Location = New System.Drawing.Point(206, 0)
        Me.LbcKmkMei.Name = "LbcKmkMei"
        Me.LbcKmkMei.Size = New System.Drawing.Size(246, 21)
        Me.LbcKmkMei.Style = CellStyle2
        Me.LbcKmkMei.TabIndex = 5
        '
        'LbcKwdRomanMei
        '
        Me.LbcKwdRomanMei.Location = New System.Drawing.Point(452, 0)
        Me.LbcKwdRomanMei.Name = "LbcKwdRomanMei"
        Me.LbcKwdRomanMei.Size = New System.Drawing.Size(250, 21)
        Me.LbcKwdRomanMei.Style = CellStyle6
        Me.LbcKwdRomanMei.TabIndex = 6
        Me.LbcKwdRomanMei.TabStop = False
        '
        'LbcKwdKanaMei
        '
        Me.LbcKwdKanaMei.Location = New System.Drawing.Point(702, 0)
        Me.LbcKwdKanaMei.Name = "LbcKwdKanaMei"
        Me.LbcKwdKanaMei.Size = New System.Drawing.Size(104, 21)
        Me.LbcKwdKanaMei.Style = CellStyle7
        Me.LbcKwdKanaMei.TabIndex = 7
        Me.LbcKwdKanaMei.TabStop = False
        '
        'LbcHjKbn
        '
        Me.LbcHjKbn.Location = New System.Drawing.Point(806, 0)
        Me.LbcHjKbn.Name = "LbcHjKbn"
        Me.LbcHjKbn.Size = New System.Drawing.Size(42, 21)
        CellStyle5.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LbcHjKbn.Style = CellStyle5
        Me.LbcHjKbn.TabIndex = 8
        Me.LbcHjKbn.TabStop = False
        Me.LbcHjKbn.Value = "レ"
        '
        'ImcIcon2
        '
        Me.ImcIcon2.Location = New System.Drawing.Point(21, 0)
        Me.ImcIcon2.Name = "ImcIcon2"
        Me.ImcIcon2.Size = New System.Drawing.Size(21, 21)
        BorderColor16.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor16.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle46.Border = BorderColor16
        Me.ImcIcon2.Style = CellStyle46
        Me.ImcIcon2.TabIndex = 1
        Me.ImcIcon2.TabStop = False
        '
        'ImcIcon3
        '
        Me.ImcIcon3.ImageLayout = GrapeCity.Win.MultiRow.ImageCellLayout.Stretch
        Me.ImcIcon3.Location = New System.Drawing.Point(42, 0)
        Me.ImcIcon3.Name = "ImcIcon3"
        Me.ImcIcon3.Size = New System.Drawing.Size(33, 21)
        BorderColor15.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor15.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle45.Border = BorderColor15
        Me.ImcIcon3.Style = CellStyle45
        Me.ImcIcon3.TabIndex = 2
        Me.ImcIcon3.TabStop = False
        '
        'ImcIcon4
        '
        Me.ImcIcon4.ImageLayout = GrapeCity.Win.MultiRow.ImageCellLayout.Stretch
        Me.ImcIcon4.Location = New System.Drawing.Point(75, 0)
        Me.ImcIcon4.Name = "ImcIcon4"
        Me.ImcIcon4.Selectable = False
        Me.ImcIcon4.Size = New System.Drawing.Size(25, 21)
        BorderColor17.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor17.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle3.Border = BorderColor17
        Me.ImcIcon4.Style = CellStyle3
        Me.ImcIcon4.TabIndex = 3
        Me.ImcIcon4.TabStop = False
        Me.ImcIcon4.Visible = False
        '
        'LbcRight
        '
        Me.LbcRight.Location = New System.Drawing.Point(100, 0)
        Me.LbcRight.Name = "LbcRight"
        Me.LbcRight.Size = New System.Drawing.Size(106, 21)
        BorderColor1.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor1.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor1.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle84.Border = BorderColor1
        Me.LbcRight.Style = CellStyle84
        Me.LbcRight.TabIndex = 4
        Me.LbcRight.TabStop = False
        Me.LbcRight.Visible = False
        '
        'ImcIcon1
        '
        Me.ImcIcon1.Location = New System.Drawing.Point(0, 0)
        Me.ImcIcon1.Name = "ImcIcon1"
        Me.ImcIcon1.Size = New System.Drawing.Size(21, 21)
        BorderColor6.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor6.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor6.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle15.Border = BorderColor6
        Me.ImcIcon1.Style = CellStyle15
        Me.ImcIcon1.TabIndex = 0
        Me.ImcIcon1.TabStop = False
        '
        'ColumnHeaderCell6
        '
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(396, 0)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(110, 20)
        Me.ColumnHeaderCell6.TabIndex = 10
        CType(Me.ColumnHeaderCell6, GrapeCity.Win.MultiRow.HeaderCell).Value = "消費税区分"
        '
        'LbcZeikubun
        '
        Me.LbcZeikubun.Location = New System.Drawing.Point(396, 0)
        Me.LbcZeikubun.Name = "LbcZeikubun"
        Me.LbcZeikubun.Size = New System.Drawing.Size(110, 21)
        Me.LbcZeikubun.Style = CellStyle8
        Me.LbcZeikubun.TabIndex = 9
        '
        'TmpTblKnjkmkList
        '
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.ColumnHeadersDefaultHeaderCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle2_Control")
        Me.Height = 41
        CellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(189, Byte), Integer))
        CellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle9.ForeColor = System.Drawing.Color.White
        CellStyle9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle9.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.True
        CellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle10.SelectionForeColor = System.Drawing.Color.Black
        CellStyle10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        CellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle11.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle11.SelectionForeColor = System.Drawing.Color.Black
        CellStyle11.Tag = "218, 240, 250"
        CellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        CellStyle18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle18.ForeColor = System.Drawing.Color.White
        CellStyle18.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle19.BackColor = System.Drawing.Color.CornflowerBlue
        CellStyle19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle19.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle19.SelectionForeColor = System.Drawing.Color.Black
        CellStyle19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle20.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle20.SelectionForeColor = System.Drawing.Color.Black
        CellStyle20.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle21.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle21.SelectionForeColor = System.Drawing.Color.Black
        CellStyle21.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle22.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        BorderColor7.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor7.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor7.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle22.Border = BorderColor7
        CellStyle22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle22.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle22.SelectionForeColor = System.Drawing.Color.Black
        CellStyle22.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle25.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        BorderColor8.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor8.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor8.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle25.Border = BorderColor8
        CellStyle25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle25.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle25.SelectionForeColor = System.Drawing.Color.Black
        CellStyle25.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle37.BackColor = System.Drawing.Color.CornflowerBlue
        BorderColor9.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor9.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor9.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle37.Border = BorderColor9
        CellStyle37.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle37.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle37.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle37.SelectionForeColor = System.Drawing.Color.Black
        CellStyle37.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle38.BackColor = System.Drawing.Color.CornflowerBlue
        BorderColor13.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor13.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor13.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle38.Border = BorderColor13
        CellStyle38.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle38.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle38.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle38.SelectionForeColor = System.Drawing.Color.Black
        CellStyle38.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle42.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        CellStyle42.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle42.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle42.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle42.SelectionForeColor = System.Drawing.Color.Black
        CellStyle42.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle43.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        BorderColor3.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor3.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor3.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle43.Border = BorderColor3
        CellStyle43.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle43.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle43.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle43.SelectionForeColor = System.Drawing.Color.Black
        CellStyle43.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        BorderColor4.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor4.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor4.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle4.Border = BorderColor4
        CellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle4.SelectionForeColor = System.Drawing.Color.Black
        CellStyle4.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle12.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle12.SelectionForeColor = System.Drawing.Color.Black
        CellStyle12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle13.BackgroundGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}, GrapeCity.Win.MultiRow.GradientStyle.Vertical, GrapeCity.Win.MultiRow.GradientDirection.BackwardDiagonal)
        CellStyle13.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.BackwardDiagonal
        CellStyle13.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
        CellStyle16.BackgroundGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}, GrapeCity.Win.MultiRow.GradientStyle.LinearReverse, GrapeCity.Win.MultiRow.GradientDirection.Horizontal)
        BorderColor10.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor10.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle16.Border = BorderColor10
        CellStyle16.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Horizontal
        CellStyle16.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.LinearReverse
        CellStyle14.BackgroundGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}, GrapeCity.Win.MultiRow.GradientStyle.Vertical, GrapeCity.Win.MultiRow.GradientDirection.Vertical)
        BorderColor11.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor11.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor11.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle14.Border = BorderColor11
        CellStyle14.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Vertical
        CellStyle14.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
        CellStyle17.BackgroundGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}, GrapeCity.Win.MultiRow.GradientStyle.Vertical, GrapeCity.Win.MultiRow.GradientDirection.Horizontal)
        BorderColor12.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor12.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        BorderColor12.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle17.Border = BorderColor12
        CellStyle17.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Horizontal
        CellStyle17.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
        CellStyle26.BackColor = System.Drawing.SystemColors.Control
        CellStyle26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle26.ForeColor = System.Drawing.SystemColors.ControlText
        CellStyle26.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.DistributeForces
        CellStyle26.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle26.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.True
        CellStyle26.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.False
        CellStyle27.BackColor = System.Drawing.Color.White
        CellStyle27.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle27.SelectionBackColor = System.Drawing.Color.PowderBlue
        CellStyle27.SelectionForeColor = System.Drawing.Color.Black
        CellStyle28.BackColor = System.Drawing.Color.White
        CellStyle28.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle28.SelectionBackColor = System.Drawing.Color.PowderBlue
        CellStyle28.SelectionForeColor = System.Drawing.Color.Black
        CellStyle28.TextIndent = 22
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", CellStyle9), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle10), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", CellStyle11), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", CellStyle18), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2", CellStyle19), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeader", CellStyle20), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCommonWithAssistantStyle", CellStyle21), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderLeft", CellStyle22), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderRight", CellStyle25), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Left", CellStyle37), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Right", CellStyle38), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1", CellStyle42), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Left", CellStyle43), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Right", CellStyle4), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellSelectedStyle1", CellStyle12), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyle1", CellStyle13), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleMid", CellStyle16), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleTop", CellStyle14), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleBottom", CellStyle17), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle2_Control", CellStyle26), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle2_White", CellStyle27), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsAssistantCellStyle2_White", CellStyle28)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle2_White")
        Me.Width = 848

    End Sub
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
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
#End Region
