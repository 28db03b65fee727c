Namespace Player
<System.ComponentModel.ToolboxItem(True)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class TmpTblKmkList
    Inherits GrapeCity.Win.MultiRow.Template

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CellStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border9 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border10 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle24 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border11 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle25 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle26 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border12 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle27 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border13 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle28 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border14 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle29 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle30 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle31 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.LbcKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.ImcAllitemsIcon = New GrapeCity.Win.MultiRow.ImageCell()
        Me.ImcKmkkbuIcon = New GrapeCity.Win.MultiRow.ImageCell()
        Me.LbcHjkmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKnjkmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.ImcKnjKmkIcon = New GrapeCity.Win.MultiRow.ImageCell()
        Me.ImcHjkmkIcon = New GrapeCity.Win.MultiRow.ImageCell()
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ImcAllitemsIcon)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ImcKmkkbuIcon)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKmkMei)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ImcHjkmkIcon)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcHjkmkCd)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKnjkmkCd)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ImcKnjKmkIcon)
        Me.Row.Height = 21
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell1)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell2)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).DefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Height = 21
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.ReadOnly = False
        Me.ColumnHeaderCell1.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(160, 21)
        CellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!)
        Me.ColumnHeaderCell1.Style = CellStyle4
        Me.ColumnHeaderCell1.TabIndex = 0
        Me.ColumnHeaderCell1.Value = "コード"
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(160, 0)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.ReadOnly = False
        Me.ColumnHeaderCell2.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(267, 21)
        Me.ColumnHeaderCell2.TabIndex = 10
        Me.ColumnHeaderCell2.Value = "科目・補助科目名"
        Me.LbcKmkMei.Location = New System.Drawing.Point(160, 0)
        Me.LbcKmkMei.Name = "LbcKmkMei"
        Me.LbcKmkMei.ReadOnly = False
        Me.LbcKmkMei.Size = New System.Drawing.Size(267, 21)
        CellStyle3.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKmkMei.Style = CellStyle3
        Me.LbcKmkMei.TabIndex = 5
        Me.ImcAllitemsIcon.Location = New System.Drawing.Point(0, 0)
        Me.ImcAllitemsIcon.Name = "ImcAllitemsIcon"
        Me.ImcAllitemsIcon.ReadOnly = False
        Me.ImcAllitemsIcon.Size = New System.Drawing.Size(21, 21)
        Border1.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border1.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border1.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle2.Border = Border1
        Me.ImcAllitemsIcon.Style = CellStyle2
        Me.ImcAllitemsIcon.TabIndex = 0
        Me.ImcAllitemsIcon.TabStop = False
        Me.ImcKmkkbuIcon.Location = New System.Drawing.Point(21, 0)
        Me.ImcKmkkbuIcon.Name = "ImcKmkkbuIcon"
        Me.ImcKmkkbuIcon.ReadOnly = False
        Me.ImcKmkkbuIcon.Size = New System.Drawing.Size(21, 21)
        Border8.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border8.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle20.Border = Border8
        Me.ImcKmkkbuIcon.Style = CellStyle20
        Me.ImcKmkkbuIcon.TabIndex = 1
        Me.ImcKmkkbuIcon.TabStop = False
        Me.LbcHjkmkCd.Location = New System.Drawing.Point(85, 0)
        Me.LbcHjkmkCd.Name = "LbcHjkmkCd"
        Me.LbcHjkmkCd.ReadOnly = False
        Me.LbcHjkmkCd.Size = New System.Drawing.Size(75, 21)
        Border9.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border9.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border9.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle22.Border = Border9
        CellStyle22.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcHjkmkCd.Style = CellStyle22
        Me.LbcHjkmkCd.TabIndex = 4
        Me.LbcHjkmkCd.TabStop = False
        Me.LbcKnjkmkCd.Location = New System.Drawing.Point(63, 0)
        Me.LbcKnjkmkCd.Name = "LbcKnjkmkCd"
        Me.LbcKnjkmkCd.ReadOnly = False
        Me.LbcKnjkmkCd.Size = New System.Drawing.Size(97, 21)
        Me.LbcKnjkmkCd.Style = CellStyle21
        Me.LbcKnjkmkCd.TabIndex = 2
        Me.LbcKnjkmkCd.TabStop = False
        Me.ImcKnjKmkIcon.Location = New System.Drawing.Point(42, 0)
        Me.ImcKnjKmkIcon.Name = "ImcKnjKmkIcon"
        Me.ImcKnjKmkIcon.ReadOnly = False
        Me.ImcKnjKmkIcon.Size = New System.Drawing.Size(21, 21)
        Border10.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border10.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle23.Border = Border10
        Me.ImcKnjKmkIcon.Style = CellStyle23
        Me.ImcKnjKmkIcon.TabIndex = 2
        Me.ImcKnjKmkIcon.TabStop = False
        Me.ImcHjkmkIcon.Location = New System.Drawing.Point(63, 0)
        Me.ImcHjkmkIcon.Name = "ImcHjkmkIcon"
        Me.ImcHjkmkIcon.ReadOnly = False
        Me.ImcHjkmkIcon.Selectable = False
        Me.ImcHjkmkIcon.Size = New System.Drawing.Size(22, 21)
        Border4.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border4.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle24.Border = Border4
        Me.ImcHjkmkIcon.Style = CellStyle24
        Me.ImcHjkmkIcon.TabIndex = 3
        Me.ImcHjkmkIcon.TabStop = False
        Me.ImcHjkmkIcon.Value = My.Resources.Resources.folder_icon
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.ColumnHeadersDefaultHeaderCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle2_Control")
        CellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(189, Byte), Integer))
        CellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle5.ForeColor = System.Drawing.Color.White
        CellStyle5.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle5.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle6.SelectionForeColor = System.Drawing.Color.Black
        CellStyle6.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        CellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle7.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle7.SelectionForeColor = System.Drawing.Color.Black
        CellStyle7.Tag = "218, 240, 250"
        CellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        CellStyle8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle8.ForeColor = System.Drawing.Color.White
        CellStyle8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle9.BackColor = System.Drawing.Color.CornflowerBlue
        CellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle9.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle9.SelectionForeColor = System.Drawing.Color.Black
        CellStyle9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle10.SelectionForeColor = System.Drawing.Color.Black
        CellStyle10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle11.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle11.SelectionForeColor = System.Drawing.Color.Black
        CellStyle11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border2.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border2.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border2.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle12.Border = Border2
        CellStyle12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle12.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle12.SelectionForeColor = System.Drawing.Color.Black
        CellStyle12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border3.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border3.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border3.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle13.Border = Border3
        CellStyle13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle13.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle13.SelectionForeColor = System.Drawing.Color.Black
        CellStyle13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle14.BackColor = System.Drawing.Color.CornflowerBlue
        Border5.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border5.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border5.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle14.Border = Border5
        CellStyle14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle14.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle14.SelectionForeColor = System.Drawing.Color.Black
        CellStyle14.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle15.BackColor = System.Drawing.Color.CornflowerBlue
        Border6.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border6.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border6.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle15.Border = Border6
        CellStyle15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle15.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle15.SelectionForeColor = System.Drawing.Color.Black
        CellStyle15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        CellStyle16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle16.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle16.SelectionForeColor = System.Drawing.Color.Black
        CellStyle16.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border7.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border7.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border7.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle17.Border = Border7
        CellStyle17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle17.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle17.SelectionForeColor = System.Drawing.Color.Black
        CellStyle17.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border11.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border11.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border11.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle18.Border = Border11
        CellStyle18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle18.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle18.SelectionForeColor = System.Drawing.Color.Black
        CellStyle18.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle19.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle19.SelectionForeColor = System.Drawing.Color.Black
        CellStyle19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle25.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle25.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Center
        CellStyle25.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
        Border12.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border12.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle26.Border = Border12
        CellStyle26.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle26.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Forward
        CellStyle26.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.BackwardDiagonal
        Border13.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border13.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border13.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle27.Border = Border13
        CellStyle27.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle27.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Backward
        CellStyle27.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
        Border14.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border14.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border14.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle28.Border = Border14
        CellStyle28.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle28.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Forward
        CellStyle28.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
        CellStyle29.BackColor = System.Drawing.SystemColors.Control
        CellStyle29.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle29.ForeColor = System.Drawing.SystemColors.ControlText
        CellStyle29.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.MiddleLeft
        CellStyle29.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle29.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle29.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        CellStyle30.BackColor = System.Drawing.Color.White
        CellStyle30.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle30.SelectionBackColor = System.Drawing.Color.PowderBlue
        CellStyle30.SelectionForeColor = System.Drawing.Color.Black
        CellStyle31.BackColor = System.Drawing.Color.White
        CellStyle31.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle31.SelectionBackColor = System.Drawing.Color.PowderBlue
        CellStyle31.SelectionForeColor = System.Drawing.Color.Black
        CellStyle31.TextIndent = 22
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", CellStyle5), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle6), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", CellStyle7), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", CellStyle8), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2", CellStyle9), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeader", CellStyle10), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCommonWithAssistantStyle", CellStyle11), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderLeft", CellStyle12), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderRight", CellStyle13), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Left", CellStyle14), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Right", CellStyle15), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1", CellStyle16), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Left", CellStyle17), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Right", CellStyle18), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellSelectedStyle1", CellStyle19), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyle1", CellStyle25), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleMid", CellStyle26), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleTop", CellStyle27), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleBottom", CellStyle28), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle2_Control", CellStyle29), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle2_White", CellStyle30), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsAssistantCellStyle2_White", CellStyle31)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle2_White")
        Me.Width = 427
    End Sub
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Friend WithEvents ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ImcAllitemsIcon As GrapeCity.Win.MultiRow.ImageCell
    Friend WithEvents LbcKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents ImcKmkkbuIcon As GrapeCity.Win.MultiRow.ImageCell
    Friend WithEvents ImcHjkmkIcon As GrapeCity.Win.MultiRow.ImageCell
    Friend WithEvents LbcHjkmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKnjkmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents ImcKnjKmkIcon As GrapeCity.Win.MultiRow.ImageCell

End Class

End Namespace
