Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TmpTblTrkmTyofkKakun
    Inherits GrapeCity.Win.MultiRow.Template

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Template は、Template デザイナでの編集に必要です。

    Private components As System.ComponentModel.IContainer

    Friend WithEvents LbcNo As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKainNo As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcJgynusiMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcSskCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcGyosyu As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKengyo As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKaikNend As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcSishksnDate As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcSaisyuDenpyoBno As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents ColumnHeaderCell11 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell12 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents LbcTrkmMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcFileMei As GrapeCity.Win.MultiRow.LabelCell
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection

    'メモ: 以下のプロシージャは Template デザイナで必要です。
    'Template デザイナを使用して変更できます。	
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border9 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border10 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border11 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border12 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border13 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border14 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle24 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle25 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle26 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border15 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle27 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border16 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle28 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border17 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle29 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border18 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle30 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle31 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border19 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle32 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border20 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle33 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle34 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle35 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border21 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle36 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border22 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle37 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border23 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell3 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell7 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell8 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell9 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell10 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell11 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell12 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.TxtBk = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcNo = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKainNo = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcJgynusiMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcSskCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcGyosyu = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKengyo = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKaikNend = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcSishksnDate = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcSaisyuDenpyoBno = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcTrkmMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcFileMei = New GrapeCity.Win.MultiRow.LabelCell()
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcNo)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKainNo)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcJgynusiMei)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcSskCd)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcGyosyu)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKengyo)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.TxtBk)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKaikNend)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcSishksnDate)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcSaisyuDenpyoBno)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcTrkmMei)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcFileMei)
        CellStyle1.BackColor = System.Drawing.Color.White
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).DefaultCellStyle = CellStyle1
        Me.Row.Height = 21
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell1)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell2)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell3)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell4)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell5)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell6)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell7)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell8)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell9)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell10)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell11)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell12)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Height = 23
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(39, 23)
        CellStyle2.Border = Border1
        CellStyle2.ForeColor = System.Drawing.Color.Black
        CellStyle2.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell1.Style = CellStyle2
        Me.ColumnHeaderCell1.TabIndex = 0
        Me.ColumnHeaderCell1.TabStop = False
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(249, 0)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.SelectionMode = CType(0, GrapeCity.Win.MultiRow.MultiRowSelectionMode)
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(81, 23)
        Me.ColumnHeaderCell2.SortCellName = "LbcKainNo"
        Me.ColumnHeaderCell2.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        CellStyle3.Border = Border2
        CellStyle3.ForeColor = System.Drawing.Color.Black
        CellStyle3.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell2.Style = CellStyle3
        Me.ColumnHeaderCell2.TabIndex = 1
        Me.ColumnHeaderCell2.TabStop = False
        Me.ColumnHeaderCell2.Value = "会員番号"
        Me.ColumnHeaderCell3.Location = New System.Drawing.Point(330, 0)
        Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        Me.ColumnHeaderCell3.SelectionMode = CType(0, GrapeCity.Win.MultiRow.MultiRowSelectionMode)
        Me.ColumnHeaderCell3.Size = New System.Drawing.Size(199, 23)
        Me.ColumnHeaderCell3.SortCellName = "LbcJgynusiMei"
        Me.ColumnHeaderCell3.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        CellStyle4.Border = Border3
        CellStyle4.ForeColor = System.Drawing.Color.Black
        CellStyle4.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell3.Style = CellStyle4
        Me.ColumnHeaderCell3.TabIndex = 2
        Me.ColumnHeaderCell3.TabStop = False
        Me.ColumnHeaderCell3.Value = "事業主名"
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(635, 0)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.SelectionMode = CType(0, GrapeCity.Win.MultiRow.MultiRowSelectionMode)
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(140, 23)
        Me.ColumnHeaderCell4.SortCellName = "LbcGyosyu"
        Me.ColumnHeaderCell4.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        CellStyle5.Border = Border4
        CellStyle5.ForeColor = System.Drawing.Color.Black
        CellStyle5.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell4.Style = CellStyle5
        Me.ColumnHeaderCell4.TabIndex = 3
        Me.ColumnHeaderCell4.TabStop = False
        Me.ColumnHeaderCell4.Value = "業種"
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(915, 0)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.SelectionMode = CType(0, GrapeCity.Win.MultiRow.MultiRowSelectionMode)
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(139, 23)
        Me.ColumnHeaderCell5.SortCellName = "TxtBk"
        Me.ColumnHeaderCell5.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        CellStyle6.Border = Border5
        CellStyle6.ForeColor = System.Drawing.Color.Black
        CellStyle6.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell5.Style = CellStyle6
        Me.ColumnHeaderCell5.TabIndex = 4
        Me.ColumnHeaderCell5.TabStop = False
        Me.ColumnHeaderCell5.Value = "備考"
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(1054, 0)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.SelectionMode = CType(0, GrapeCity.Win.MultiRow.MultiRowSelectionMode)
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(55, 23)
        Me.ColumnHeaderCell6.SortCellName = "LbcKaikNend"
        Me.ColumnHeaderCell6.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        CellStyle7.Border = Border6
        CellStyle7.ForeColor = System.Drawing.Color.Black
        CellStyle7.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell6.Style = CellStyle7
        Me.ColumnHeaderCell6.TabIndex = 5
        Me.ColumnHeaderCell6.TabStop = False
        Me.ColumnHeaderCell6.Value = "会計年"
        Me.ColumnHeaderCell7.Location = New System.Drawing.Point(1109, 0)
        Me.ColumnHeaderCell7.Name = "ColumnHeaderCell7"
        Me.ColumnHeaderCell7.SelectionMode = CType(0, GrapeCity.Win.MultiRow.MultiRowSelectionMode)
        Me.ColumnHeaderCell7.Size = New System.Drawing.Size(165, 23)
        Me.ColumnHeaderCell7.SortCellName = "LbcSishksnDate"
        Me.ColumnHeaderCell7.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        CellStyle8.Border = Border7
        CellStyle8.ForeColor = System.Drawing.Color.Black
        CellStyle8.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell7.Style = CellStyle8
        Me.ColumnHeaderCell7.TabIndex = 6
        Me.ColumnHeaderCell7.TabStop = False
        Me.ColumnHeaderCell7.Value = "最終更新日"
        Me.ColumnHeaderCell8.Location = New System.Drawing.Point(1274, 0)
        Me.ColumnHeaderCell8.Name = "ColumnHeaderCell8"
        Me.ColumnHeaderCell8.SelectionMode = CType(0, GrapeCity.Win.MultiRow.MultiRowSelectionMode)
        Me.ColumnHeaderCell8.Size = New System.Drawing.Size(104, 23)
        Me.ColumnHeaderCell8.SortCellName = "LbcSaisyuDenpyoBno"
        Me.ColumnHeaderCell8.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        CellStyle9.Border = Border8
        CellStyle9.ForeColor = System.Drawing.Color.Black
        CellStyle9.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell8.Style = CellStyle9
        Me.ColumnHeaderCell8.TabIndex = 7
        Me.ColumnHeaderCell8.TabStop = False
        Me.ColumnHeaderCell8.Value = "最終伝票"
        Me.ColumnHeaderCell9.Location = New System.Drawing.Point(529, 0)
        Me.ColumnHeaderCell9.Name = "ColumnHeaderCell9"
        Me.ColumnHeaderCell9.SelectionMode = CType(0, GrapeCity.Win.MultiRow.MultiRowSelectionMode)
        Me.ColumnHeaderCell9.Size = New System.Drawing.Size(106, 23)
        Me.ColumnHeaderCell9.SortCellName = "LbcSskCd"
        Me.ColumnHeaderCell9.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        CellStyle10.Border = Border9
        CellStyle10.ForeColor = System.Drawing.Color.Black
        CellStyle10.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell9.Style = CellStyle10
        Me.ColumnHeaderCell9.TabIndex = 8
        Me.ColumnHeaderCell9.TabStop = False
        Me.ColumnHeaderCell9.Value = "組織コード"
        Me.ColumnHeaderCell10.Location = New System.Drawing.Point(775, 0)
        Me.ColumnHeaderCell10.Name = "ColumnHeaderCell10"
        Me.ColumnHeaderCell10.SelectionMode = CType(0, GrapeCity.Win.MultiRow.MultiRowSelectionMode)
        Me.ColumnHeaderCell10.Size = New System.Drawing.Size(140, 23)
        Me.ColumnHeaderCell10.SortCellName = "LbcKengyo"
        Me.ColumnHeaderCell10.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        CellStyle11.Border = Border10
        CellStyle11.ForeColor = System.Drawing.Color.Black
        CellStyle11.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell10.Style = CellStyle11
        Me.ColumnHeaderCell10.TabIndex = 9
        Me.ColumnHeaderCell10.TabStop = False
        Me.ColumnHeaderCell10.Value = "兼業"
        Me.ColumnHeaderCell11.Location = New System.Drawing.Point(39, 0)
        Me.ColumnHeaderCell11.Name = "ColumnHeaderCell11"
        Me.ColumnHeaderCell11.SelectionMode = CType(0, GrapeCity.Win.MultiRow.MultiRowSelectionMode)
        Me.ColumnHeaderCell11.Size = New System.Drawing.Size(104, 23)
        Me.ColumnHeaderCell11.SortCellName = "LbcSaisyuDenpyoBno"
        Me.ColumnHeaderCell11.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        CellStyle12.Border = Border11
        CellStyle12.ForeColor = System.Drawing.Color.Black
        CellStyle12.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell11.Style = CellStyle12
        Me.ColumnHeaderCell11.TabIndex = 10
        Me.ColumnHeaderCell11.TabStop = False
        Me.ColumnHeaderCell11.Value = "データフォルダ"
        Me.ColumnHeaderCell12.Location = New System.Drawing.Point(143, 0)
        Me.ColumnHeaderCell12.Name = "ColumnHeaderCell12"
        Me.ColumnHeaderCell12.SelectionMode = CType(0, GrapeCity.Win.MultiRow.MultiRowSelectionMode)
        Me.ColumnHeaderCell12.Size = New System.Drawing.Size(106, 23)
        Me.ColumnHeaderCell12.SortCellName = "LbcSaisyuDenpyoBno"
        Me.ColumnHeaderCell12.SortMode = CType(0, GrapeCity.Win.MultiRow.SortMode)
        CellStyle13.Border = Border12
        CellStyle13.ForeColor = System.Drawing.Color.Black
        CellStyle13.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
        Me.ColumnHeaderCell12.Style = CellStyle13
        Me.ColumnHeaderCell12.TabIndex = 11
        Me.ColumnHeaderCell12.TabStop = False
        Me.ColumnHeaderCell12.Value = "ファイル名"
        Me.TxtBk.Location = New System.Drawing.Point(915, 0)
        Me.TxtBk.MaxLength = 8
        Me.TxtBk.Name = "TxtBk"
        Me.TxtBk.Size = New System.Drawing.Size(139, 21)
        CellStyle14.BackColor = System.Drawing.Color.White
        Border13.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border13.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border13.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border13.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle14.Border = Border13
        CellStyle14.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtBk.Style = CellStyle14
        Me.TxtBk.TabIndex = 60
        Me.LbcNo.Location = New System.Drawing.Point(0, 0)
        Me.LbcNo.Name = "LbcNo"
        Me.LbcNo.Size = New System.Drawing.Size(39, 21)
        CellStyle15.BackColor = System.Drawing.Color.Gainsboro
        CellStyle15.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcNo.Style = CellStyle15
        Me.LbcNo.TabIndex = 10
        Me.LbcNo.TabStop = False
        Me.LbcKainNo.Location = New System.Drawing.Point(249, 0)
        Me.LbcKainNo.Name = "LbcKainNo"
        Me.LbcKainNo.Size = New System.Drawing.Size(81, 21)
        Me.LbcKainNo.TabIndex = 10
        Me.LbcJgynusiMei.Location = New System.Drawing.Point(330, 0)
        Me.LbcJgynusiMei.Name = "LbcJgynusiMei"
        Me.LbcJgynusiMei.Size = New System.Drawing.Size(199, 21)
        Me.LbcJgynusiMei.TabIndex = 20
        Me.LbcSskCd.Location = New System.Drawing.Point(529, 0)
        Me.LbcSskCd.Name = "LbcSskCd"
        Me.LbcSskCd.Size = New System.Drawing.Size(106, 21)
        Me.LbcSskCd.TabIndex = 30
        Me.LbcGyosyu.Location = New System.Drawing.Point(635, 0)
        Me.LbcGyosyu.Name = "LbcGyosyu"
        Me.LbcGyosyu.Size = New System.Drawing.Size(140, 21)
        Me.LbcGyosyu.TabIndex = 40
        Me.LbcKengyo.Location = New System.Drawing.Point(775, 0)
        Me.LbcKengyo.Name = "LbcKengyo"
        Me.LbcKengyo.Size = New System.Drawing.Size(140, 21)
        Me.LbcKengyo.TabIndex = 50
        Me.LbcKaikNend.Location = New System.Drawing.Point(1054, 0)
        Me.LbcKaikNend.Name = "LbcKaikNend"
        Me.LbcKaikNend.Size = New System.Drawing.Size(55, 21)
        CellStyle16.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle16.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcKaikNend.Style = CellStyle16
        Me.LbcKaikNend.TabIndex = 70
        Me.LbcSishksnDate.Location = New System.Drawing.Point(1109, 0)
        Me.LbcSishksnDate.Name = "LbcSishksnDate"
        Me.LbcSishksnDate.Size = New System.Drawing.Size(165, 21)
        CellStyle17.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle17.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcSishksnDate.Style = CellStyle17
        Me.LbcSishksnDate.TabIndex = 80
        Me.LbcSaisyuDenpyoBno.Location = New System.Drawing.Point(1274, 0)
        Me.LbcSaisyuDenpyoBno.Name = "LbcSaisyuDenpyoBno"
        Me.LbcSaisyuDenpyoBno.Size = New System.Drawing.Size(104, 21)
        CellStyle18.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle18.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcSaisyuDenpyoBno.Style = CellStyle18
        Me.LbcSaisyuDenpyoBno.TabIndex = 90
        Me.LbcTrkmMei.Location = New System.Drawing.Point(39, 0)
        Me.LbcTrkmMei.Name = "LbcTrkmMei"
        Me.LbcTrkmMei.Size = New System.Drawing.Size(104, 21)
        Me.LbcTrkmMei.TabIndex = 91
        Me.LbcFileMei.Location = New System.Drawing.Point(143, 0)
        Me.LbcFileMei.Name = "LbcFileMei"
        Me.LbcFileMei.Size = New System.Drawing.Size(106, 21)
        Me.LbcFileMei.TabIndex = 92
        Me.AlternatingRowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("AlternatingRowsDefaultCellStyle1")
        Me.ColumnFootersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1")
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.ColumnHeadersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeadersDefaultHeaderCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        CellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(189, Byte), Integer))
        Border14.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        CellStyle19.Border = Border14
        CellStyle19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle19.ForeColor = System.Drawing.Color.White
        CellStyle19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle19.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle20.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle20.SelectionForeColor = System.Drawing.Color.Black
        CellStyle20.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        CellStyle21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle21.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle21.SelectionForeColor = System.Drawing.Color.Black
        CellStyle21.Tag = "218, 240, 250"
        CellStyle22.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        CellStyle22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle22.ForeColor = System.Drawing.Color.White
        CellStyle22.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle23.BackColor = System.Drawing.Color.CornflowerBlue
        CellStyle23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle23.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle23.SelectionForeColor = System.Drawing.Color.Black
        CellStyle23.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle24.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle24.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle24.SelectionForeColor = System.Drawing.Color.Black
        CellStyle24.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle25.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle25.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle25.SelectionForeColor = System.Drawing.Color.Black
        CellStyle25.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle26.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border15.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border15.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border15.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle26.Border = Border15
        CellStyle26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle26.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle26.SelectionForeColor = System.Drawing.Color.Black
        CellStyle26.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle27.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border16.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border16.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border16.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle27.Border = Border16
        CellStyle27.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle27.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle27.SelectionForeColor = System.Drawing.Color.Black
        CellStyle27.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle28.BackColor = System.Drawing.Color.CornflowerBlue
        Border17.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border17.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border17.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle28.Border = Border17
        CellStyle28.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle28.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle28.SelectionForeColor = System.Drawing.Color.Black
        CellStyle28.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle29.BackColor = System.Drawing.Color.CornflowerBlue
        Border18.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border18.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border18.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle29.Border = Border18
        CellStyle29.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle29.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle29.SelectionForeColor = System.Drawing.Color.Black
        CellStyle29.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle30.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        CellStyle30.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle30.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle30.SelectionForeColor = System.Drawing.Color.Black
        CellStyle30.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle31.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border19.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border19.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border19.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle31.Border = Border19
        CellStyle31.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle31.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle31.SelectionForeColor = System.Drawing.Color.Black
        CellStyle31.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle32.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border20.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border20.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border20.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle32.Border = Border20
        CellStyle32.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle32.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle32.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle32.SelectionForeColor = System.Drawing.Color.Black
        CellStyle32.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle33.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle33.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle33.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle33.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle33.SelectionForeColor = System.Drawing.Color.Black
        CellStyle33.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle34.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle34.GradientDirection = CType(3, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle34.GradientStyle = CType(2, GrapeCity.Win.MultiRow.GradientStyle)
        Border21.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border21.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle35.Border = Border21
        CellStyle35.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle35.GradientDirection = CType(1, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle35.GradientStyle = CType(8, GrapeCity.Win.MultiRow.GradientStyle)
        Border22.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border22.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border22.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle36.Border = Border22
        CellStyle36.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle36.GradientDirection = CType(2, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle36.GradientStyle = CType(2, GrapeCity.Win.MultiRow.GradientStyle)
        Border23.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border23.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        Border23.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
        CellStyle37.Border = Border23
        CellStyle37.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle37.GradientDirection = CType(1, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle37.GradientStyle = CType(2, GrapeCity.Win.MultiRow.GradientStyle)
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", CellStyle19), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle20), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", CellStyle21), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", CellStyle22), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2", CellStyle23), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeader", CellStyle24), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCommonWithAssistantStyle", CellStyle25), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderLeft", CellStyle26), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderRight", CellStyle27), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Left", CellStyle28), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Right", CellStyle29), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1", CellStyle30), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Left", CellStyle31), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Right", CellStyle32), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellSelectedStyle1", CellStyle33), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyle1", CellStyle34), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleMid", CellStyle35), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleTop", CellStyle36), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleBottom", CellStyle37)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.Width = 1378
    End Sub

    Friend WithEvents ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell3 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell4 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell5 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell6 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell7 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents TxtBk As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents ColumnHeaderCell8 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell9 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell10 As GrapeCity.Win.MultiRow.ColumnHeaderCell

End Class
End Namespace
