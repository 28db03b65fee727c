Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(True)> _
Partial Public Class TmpTblGtbtZndkList
    Inherits GrapeCity.Win.MultiRow.Template

    'Template をオーバーライドして、コンポーネント一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャはデザイナーで必要です。
    'デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim border13 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim cellstyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim border14 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim cellstyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim border10 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim cellstyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim cellstyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim cellstyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim cellstyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim cellstyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim cellstyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim cellstyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim cellstyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim cellstyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim cellstyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim border12 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim cellstyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim border11 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim cellstyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim cellstyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim cellstyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim cellstyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim cellstyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim cellstyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell3 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.LbcKnjkmkCd = New GrapeCity.Win.MultiRow.LabelCell
        Me.ColumnFooterSection1 = New GrapeCity.Win.MultiRow.ColumnFooterSection
        Me.TextBoxCell4 = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.TbcTotalZngtznGk = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.TbcTotalKrktTgtGk = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.TbcTotalKsktTgtGk = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.TbcTotalZndk = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.LbcKmkMei = New GrapeCity.Win.MultiRow.LabelCell
        Me.LbcZngtznGk = New GrapeCity.Win.MultiRow.LabelCell
        Me.LbcKrktTgtGk = New GrapeCity.Win.MultiRow.LabelCell
        Me.LbcKsktTgtGk = New GrapeCity.Win.MultiRow.LabelCell
        Me.LbcZndk = New GrapeCity.Win.MultiRow.LabelCell
        Me.TextBoxCell = New GrapeCity.Win.MultiRow.TextBoxCell
        '
        'Row
        '
        Me.Row.Cells.Add(Me.LbcKnjkmkCd)
        Me.Row.Cells.Add(Me.LbcKmkMei)
        Me.Row.Cells.Add(Me.LbcZngtznGk)
        Me.Row.Cells.Add(Me.LbcKrktTgtGk)
        Me.Row.Cells.Add(Me.LbcKsktTgtGk)
        Me.Row.Cells.Add(Me.LbcZndk)
        Me.Row.Cells.Add(Me.TextBoxCell)
        Me.Row.Height = 22
        Me.Row.Selectable = False
        '
        'ColumnHeaderSection1
        '
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell2)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell3)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell4)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell5)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell6)
        Me.ColumnHeaderSection1.DefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderSection1.Height = 21
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        '
        'ColumnHeaderCell1
        '
        Me.ColumnHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.ReadOnly = False
        Me.ColumnHeaderCell1.SelectionMode = CType(0, GrapeCity.Win.MultiRow.MultiRowSelectionMode)
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(44, 21)
        border13.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        border13.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        border13.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        cellstyle13.Border = border13
        Me.ColumnHeaderCell1.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), cellstyle13})
        Me.ColumnHeaderCell1.TabIndex = 11
        Me.ColumnHeaderCell1.TabStop = False
        Me.ColumnHeaderCell1.Value = "コード"
        '
        'ColumnHeaderCell2
        '
        Me.ColumnHeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(44, 0)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.ReadOnly = False
        Me.ColumnHeaderCell2.SelectionMode = CType(0, GrapeCity.Win.MultiRow.MultiRowSelectionMode)
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(125, 21)
        border14.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        border14.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        border14.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        cellstyle14.Border = border14
        Me.ColumnHeaderCell2.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), cellstyle14})
        Me.ColumnHeaderCell2.TabIndex = 12
        Me.ColumnHeaderCell2.TabStop = False
        Me.ColumnHeaderCell2.Value = "勘定科目"
        '
        'ColumnHeaderCell3
        '
        Me.ColumnHeaderCell3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell3.Location = New System.Drawing.Point(169, 0)
        Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        Me.ColumnHeaderCell3.ReadOnly = False
        Me.ColumnHeaderCell3.SelectionMode = CType(0, GrapeCity.Win.MultiRow.MultiRowSelectionMode)
        Me.ColumnHeaderCell3.Size = New System.Drawing.Size(132, 21)
        Me.ColumnHeaderCell3.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell3.TabIndex = 13
        Me.ColumnHeaderCell3.TabStop = False
        Me.ColumnHeaderCell3.Value = "前月残"
        '
        'ColumnHeaderCell4
        '
        Me.ColumnHeaderCell4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(301, 0)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.ReadOnly = False
        Me.ColumnHeaderCell4.SelectionMode = CType(0, GrapeCity.Win.MultiRow.MultiRowSelectionMode)
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(132, 21)
        Me.ColumnHeaderCell4.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell4.TabIndex = 20
        Me.ColumnHeaderCell4.TabStop = False
        Me.ColumnHeaderCell4.Value = "借方当月合計"
        '
        'ColumnHeaderCell5
        '
        Me.ColumnHeaderCell5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(433, 0)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.ReadOnly = False
        Me.ColumnHeaderCell5.SelectionMode = CType(0, GrapeCity.Win.MultiRow.MultiRowSelectionMode)
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(128, 21)
        Me.ColumnHeaderCell5.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell5.TabIndex = 21
        Me.ColumnHeaderCell5.TabStop = False
        Me.ColumnHeaderCell5.Value = "貸方当月合計"
        '
        'ColumnHeaderCell6
        '
        Me.ColumnHeaderCell6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(561, 0)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.ReadOnly = False
        Me.ColumnHeaderCell6.SelectionMode = CType(0, GrapeCity.Win.MultiRow.MultiRowSelectionMode)
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(182, 21)
        Me.ColumnHeaderCell6.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell6.TabIndex = 22
        Me.ColumnHeaderCell6.TabStop = False
        Me.ColumnHeaderCell6.Value = "残　　高"
        '
        'LbcKnjkmkCd
        '
        Me.LbcKnjkmkCd.Location = New System.Drawing.Point(0, 0)
        Me.LbcKnjkmkCd.Name = "LbcKnjkmkCd"
        Me.LbcKnjkmkCd.ReadOnly = False
        Me.LbcKnjkmkCd.Size = New System.Drawing.Size(44, 22)
        border12.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        border12.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        border12.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        cellstyle12.Border = border12
        cellstyle12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKnjkmkCd.Style = cellstyle12
        Me.LbcKnjkmkCd.TabIndex = 0
        '
        'ColumnFooterSection1
        '
        Me.ColumnFooterSection1.Cells.Add(Me.TextBoxCell4)
        Me.ColumnFooterSection1.Cells.Add(Me.TbcTotalZngtznGk)
        Me.ColumnFooterSection1.Cells.Add(Me.TbcTotalKrktTgtGk)
        Me.ColumnFooterSection1.Cells.Add(Me.TbcTotalKsktTgtGk)
        Me.ColumnFooterSection1.Cells.Add(Me.TbcTotalZndk)
        Me.ColumnFooterSection1.DefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1")
        Me.ColumnFooterSection1.Height = 28
        Me.ColumnFooterSection1.Name = "ColumnFooterSection1"
        '
        'TextBoxCell4
        '
        Me.TextBoxCell4.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxCell4.Name = "TextBoxCell4"
        Me.TextBoxCell4.Size = New System.Drawing.Size(169, 28)
        cellstyle10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell4.Style = cellstyle10
        Me.TextBoxCell4.TabIndex = 0
        Me.TextBoxCell4.Value = "合　　計"
        '
        'TbcTotalZngtznGk
        '
        Me.TbcTotalZngtznGk.Location = New System.Drawing.Point(169, 0)
        Me.TbcTotalZngtznGk.Name = "TbcTotalZngtznGk"
        Me.TbcTotalZngtznGk.Size = New System.Drawing.Size(132, 28)
        Me.TbcTotalZngtznGk.TabIndex = 1
        '
        'TbcTotalKrktTgtGk
        '
        Me.TbcTotalKrktTgtGk.Location = New System.Drawing.Point(301, 0)
        Me.TbcTotalKrktTgtGk.Name = "TbcTotalKrktTgtGk"
        Me.TbcTotalKrktTgtGk.Size = New System.Drawing.Size(132, 28)
        Me.TbcTotalKrktTgtGk.TabIndex = 2
        '
        'TbcTotalKsktTgtGk
        '
        Me.TbcTotalKsktTgtGk.Location = New System.Drawing.Point(433, 0)
        Me.TbcTotalKsktTgtGk.Name = "TbcTotalKsktTgtGk"
        Me.TbcTotalKsktTgtGk.Size = New System.Drawing.Size(128, 28)
        Me.TbcTotalKsktTgtGk.TabIndex = 9
        '
        'TbcTotalZndk
        '
        Me.TbcTotalZndk.Location = New System.Drawing.Point(561, 0)
        Me.TbcTotalZndk.Name = "TbcTotalZndk"
        Me.TbcTotalZndk.Size = New System.Drawing.Size(182, 28)
        Me.TbcTotalZndk.TabIndex = 10
        '
        'LbcKmkMei
        '
        Me.LbcKmkMei.Location = New System.Drawing.Point(44, 0)
        Me.LbcKmkMei.Name = "LbcKmkMei"
        Me.LbcKmkMei.ReadOnly = False
        Me.LbcKmkMei.Size = New System.Drawing.Size(125, 22)
        border10.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        border10.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        border10.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        cellstyle2.Border = border10
        cellstyle2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKmkMei.Style = cellstyle2
        Me.LbcKmkMei.TabIndex = 12
        '
        'LbcZngtznGk
        '
        Me.LbcZngtznGk.Location = New System.Drawing.Point(169, 0)
        Me.LbcZngtznGk.Name = "LbcZngtznGk"
        Me.LbcZngtznGk.ReadOnly = False
        Me.LbcZngtznGk.Size = New System.Drawing.Size(132, 22)
        cellstyle5.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcZngtznGk.Style = cellstyle5
        Me.LbcZngtznGk.TabIndex = 13
        '
        'LbcKrktTgtGk
        '
        Me.LbcKrktTgtGk.Location = New System.Drawing.Point(301, 0)
        Me.LbcKrktTgtGk.Name = "LbcKrktTgtGk"
        Me.LbcKrktTgtGk.ReadOnly = False
        Me.LbcKrktTgtGk.Size = New System.Drawing.Size(132, 22)
        cellstyle15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcKrktTgtGk.Style = cellstyle15
        Me.LbcKrktTgtGk.TabIndex = 14
        '
        'LbcKsktTgtGk
        '
        Me.LbcKsktTgtGk.Location = New System.Drawing.Point(433, 0)
        Me.LbcKsktTgtGk.Name = "LbcKsktTgtGk"
        Me.LbcKsktTgtGk.ReadOnly = False
        Me.LbcKsktTgtGk.Size = New System.Drawing.Size(128, 22)
        cellstyle18.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcKsktTgtGk.Style = cellstyle18
        Me.LbcKsktTgtGk.TabIndex = 15
        '
        'LbcZndk
        '
        Me.LbcZndk.Location = New System.Drawing.Point(561, 0)
        Me.LbcZndk.Name = "LbcZndk"
        Me.LbcZndk.ReadOnly = False
        Me.LbcZndk.Size = New System.Drawing.Size(182, 22)
        cellstyle19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcZndk.Style = cellstyle19
        Me.LbcZndk.TabIndex = 16
        '
        'TextBoxCell
        '
        Me.TextBoxCell.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxCell.Name = "TextBoxCell"
        Me.TextBoxCell.Size = New System.Drawing.Size(44, 22)
        border11.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        border11.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        border11.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        cellstyle11.Border = border11
        Me.TextBoxCell.Style = cellstyle11
        Me.TextBoxCell.TabIndex = 17
        Me.TextBoxCell.Visible = False
        '
        'TmpTblGtbtZndkList
        '
        Me.AlternatingRowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.ColumnFooters.AddRange(New GrapeCity.Win.MultiRow.ColumnFooterSection() {Me.ColumnFooterSection1})
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        cellstyle16.BackColor = System.Drawing.SystemColors.Control
        cellstyle16.DisabledBackColor = System.Drawing.SystemColors.Control
        cellstyle16.DisabledForeColor = System.Drawing.SystemColors.GrayText
        cellstyle16.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle16.ForeColor = System.Drawing.SystemColors.WindowText
        cellstyle16.Format = ""
        cellstyle16.GradientDirection = CType(3, GrapeCity.Win.MultiRow.GradientDirection)
        cellstyle16.GradientStyle = CType(1, GrapeCity.Win.MultiRow.GradientStyle)
        cellstyle16.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cellstyle16.ImeSentenceMode = CType(1, GrapeCity.Win.MultiRow.ImeSentenceMode)
        cellstyle16.LineAdjustment = CType(1, GrapeCity.Win.MultiRow.LineAdjustment)
        cellstyle16.Margin = New System.Windows.Forms.Padding(0)
        cellstyle16.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.True
        cellstyle16.Padding = New System.Windows.Forms.Padding(0)
        cellstyle16.PatternColor = System.Drawing.SystemColors.WindowText
        cellstyle16.PatternStyle = CType(-1, GrapeCity.Win.MultiRow.MultiRowHatchStyle)
        cellstyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        cellstyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        cellstyle16.TextAdjustment = CType(1, GrapeCity.Win.MultiRow.TextAdjustment)
        cellstyle16.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle16.TextAngle = 0.0!
        cellstyle16.TextEffect = CType(1, GrapeCity.Win.MultiRow.TextEffect)
        cellstyle16.TextImageRelation = CType(0, GrapeCity.Win.MultiRow.MultiRowTextImageRelation)
        cellstyle16.TextIndent = 0
        cellstyle16.TextVertical = GrapeCity.Win.MultiRow.MultiRowTriState.False
        cellstyle16.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.False
        cellstyle16.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.True
        Me.ColumnHeadersDefaultHeaderCellStyle = cellstyle16
        cellstyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(189, Byte), Integer))
        border1.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        cellstyle17.Border = border1
        cellstyle17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle17.ForeColor = System.Drawing.Color.White
        cellstyle17.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle3.BackColor = System.Drawing.Color.White
        cellstyle3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle3.ForeColor = System.Drawing.SystemColors.WindowText
        cellstyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        cellstyle3.SelectionForeColor = System.Drawing.Color.Black
        cellstyle3.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        cellstyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        cellstyle9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle9.ForeColor = System.Drawing.SystemColors.WindowText
        cellstyle9.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        cellstyle9.SelectionForeColor = System.Drawing.Color.Black
        cellstyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        cellstyle8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle8.ForeColor = System.Drawing.Color.White
        cellstyle8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        cellstyle7.BackColor = System.Drawing.Color.CornflowerBlue
        cellstyle7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle7.ForeColor = System.Drawing.SystemColors.WindowText
        cellstyle7.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        cellstyle7.SelectionForeColor = System.Drawing.Color.Black
        cellstyle7.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        cellstyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        cellstyle6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle6.ForeColor = System.Drawing.SystemColors.WindowText
        cellstyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        cellstyle6.SelectionForeColor = System.Drawing.Color.Black
        cellstyle6.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        cellstyle4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle4.ForeColor = System.Drawing.SystemColors.WindowText
        cellstyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        cellstyle4.SelectionForeColor = System.Drawing.Color.Black
        cellstyle4.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        cellstyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        cellstyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle1.ForeColor = System.Drawing.SystemColors.WindowText
        cellstyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        cellstyle1.SelectionForeColor = System.Drawing.Color.Black
        cellstyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", cellstyle17), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", cellstyle3), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", cellstyle9), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", cellstyle8), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2", cellstyle7), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeader", cellstyle6), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCommonWithAssistantStyle", cellstyle4), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyleMainKmk", cellstyle1)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.Width = 743

    End Sub
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Friend WithEvents LbcKnjkmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents ColumnFooterSection1 As GrapeCity.Win.MultiRow.ColumnFooterSection
    Friend WithEvents TextBoxCell4 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcTotalKrktTgtGk As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcTotalKsktTgtGk As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcTotalZndk As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcZngtznGk As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktTgtGk As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktTgtGk As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcZndk As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell3 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell4 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell5 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell6 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents TextBoxCell As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcTotalZngtznGk As GrapeCity.Win.MultiRow.TextBoxCell

End Class
End Namespace
