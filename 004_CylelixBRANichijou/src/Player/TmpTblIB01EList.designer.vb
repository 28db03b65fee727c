Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(True)> _
Partial Public Class TmpTblIB01EList
    Inherits GrapeCity.Win.MultiRow.Template

    'テンプレートを破棄するために、Disposeをオーバーライドします。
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
        Dim CellStyle190 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border63 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle191 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border64 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle192 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border65 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle193 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border66 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle194 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border67 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle195 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border68 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle196 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border69 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle197 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border70 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle198 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border71 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle199 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border72 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle200 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border73 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle201 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border74 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle202 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border75 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle203 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border76 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle204 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border77 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle60 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle61 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle63 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle64 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle189 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle188 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle186 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle70 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle68 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle69 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle62 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle73 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle71 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle66 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle67 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle59 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border9 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border10 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border11 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border12 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border13 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border14 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border15 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border16 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border17 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border18 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border19 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell3 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell7 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell8 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell9 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell10 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell11 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell12 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell13 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell14 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell15 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.LbcLineNo = New GrapeCity.Win.MultiRow.LabelCell
        Me.LbcStatus = New GrapeCity.Win.MultiRow.LabelCell
        Me.LbcKainNo = New GrapeCity.Win.MultiRow.LabelCell
        Me.LbcJgynusiMei = New GrapeCity.Win.MultiRow.LabelCell
        Me.LbcGyshKbn = New GrapeCity.Win.MultiRow.LabelCell
        Me.LbckngFlg = New GrapeCity.Win.MultiRow.LabelCell
        Me.TbcBkMei = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.LbcKaikNend = New GrapeCity.Win.MultiRow.LabelCell
        Me.LbcSishksnDate = New GrapeCity.Win.MultiRow.LabelCell
        Me.LbcSsyswkdnpyNo = New GrapeCity.Win.MultiRow.LabelCell
        Me.CkcSelect = New GrapeCity.Win.MultiRow.CheckBoxCell
        Me.LbcSskCd = New GrapeCity.Win.MultiRow.LabelCell
        Me.ImcStatus = New GrapeCity.Win.MultiRow.ImageCell
        Me.LbcVerCd = New GrapeCity.Win.MultiRow.LabelCell
        Me.LbcFileMei = New GrapeCity.Win.MultiRow.LabelCell
        Me.LbcTrkmMei = New GrapeCity.Win.MultiRow.LabelCell
        Me.LbcPswdFlg = New GrapeCity.Win.MultiRow.LabelCell
        Me.LbcHtFlg = New GrapeCity.Win.MultiRow.LabelCell
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcLineNo)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.CkcSelect)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcStatus)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ImcStatus)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKaikNend)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKainNo)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcJgynusiMei)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcSsyswkdnpyNo)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcSishksnDate)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcSskCd)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcVerCd)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcFileMei)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcTrkmMei)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.TbcBkMei)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcGyshKbn)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcPswdFlg)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcHtFlg)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbckngFlg)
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
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell13)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell14)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell15)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Height = 20
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        '
        'ColumnHeaderCell1
        '
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.CellMode
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(43, 20)
        Border63.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border63.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border63.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border63.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle190.Border = Border63
        Me.ColumnHeaderCell1.Style = CellStyle190
        Me.ColumnHeaderCell1.TabIndex = 0
        '
        'ColumnHeaderCell2
        '
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(43, 0)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.CellMode
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(46, 20)
        Border64.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border64.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border64.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border64.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle191.Border = Border64
        CellStyle191.ForeColor = System.Drawing.Color.Black
        CellStyle191.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
        Me.ColumnHeaderCell2.Style = CellStyle191
        Me.ColumnHeaderCell2.TabIndex = 1
        Me.ColumnHeaderCell2.Value = "選択"
        '
        'ColumnHeaderCell3
        '
        Me.ColumnHeaderCell3.Location = New System.Drawing.Point(89, 0)
        Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        Me.ColumnHeaderCell3.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.CellMode
        Me.ColumnHeaderCell3.Size = New System.Drawing.Size(46, 20)
        Border65.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border65.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border65.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border65.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle192.Border = Border65
        CellStyle192.ForeColor = System.Drawing.Color.Black
        CellStyle192.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
        Me.ColumnHeaderCell3.Style = CellStyle192
        Me.ColumnHeaderCell3.TabIndex = 2
        Me.ColumnHeaderCell3.Value = "状態"
        '
        'ColumnHeaderCell4
        '
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(210, 0)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.CellMode
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(82, 20)
        Me.ColumnHeaderCell4.SortCellName = "LbcKainNo"
        Me.ColumnHeaderCell4.SortMode = GrapeCity.Win.MultiRow.SortMode.Automatic
        Border66.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border66.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border66.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border66.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle193.Border = Border66
        CellStyle193.ForeColor = System.Drawing.Color.Black
        CellStyle193.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
        Me.ColumnHeaderCell4.Style = CellStyle193
        Me.ColumnHeaderCell4.TabIndex = 3
        Me.ColumnHeaderCell4.Value = "会員番号"
        '
        'ColumnHeaderCell5
        '
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(292, 0)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.CellMode
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(201, 20)
        Me.ColumnHeaderCell5.SortCellName = "LbcJgynusiMei"
        Me.ColumnHeaderCell5.SortMode = GrapeCity.Win.MultiRow.SortMode.Automatic
        Border67.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border67.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border67.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border67.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle194.Border = Border67
        CellStyle194.ForeColor = System.Drawing.Color.Black
        CellStyle194.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
        Me.ColumnHeaderCell5.Style = CellStyle194
        Me.ColumnHeaderCell5.TabIndex = 4
        Me.ColumnHeaderCell5.Value = "事業主名"
        '
        'ColumnHeaderCell6
        '
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(494, 0)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.CellMode
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(104, 20)
        Me.ColumnHeaderCell6.SortCellName = "LbcGyshKbn"
        Me.ColumnHeaderCell6.SortMode = GrapeCity.Win.MultiRow.SortMode.Automatic
        Border68.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border68.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border68.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border68.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle195.Border = Border68
        CellStyle195.ForeColor = System.Drawing.Color.Black
        CellStyle195.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
        Me.ColumnHeaderCell6.Style = CellStyle195
        Me.ColumnHeaderCell6.TabIndex = 5
        Me.ColumnHeaderCell6.Value = "業種"
        '
        'ColumnHeaderCell7
        '
        Me.ColumnHeaderCell7.Location = New System.Drawing.Point(598, 0)
        Me.ColumnHeaderCell7.Name = "ColumnHeaderCell7"
        Me.ColumnHeaderCell7.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.CellMode
        Me.ColumnHeaderCell7.Size = New System.Drawing.Size(99, 20)
        Me.ColumnHeaderCell7.SortCellName = "LbckngFlg"
        Me.ColumnHeaderCell7.SortMode = GrapeCity.Win.MultiRow.SortMode.Automatic
        Border69.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border69.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border69.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border69.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle196.Border = Border69
        CellStyle196.ForeColor = System.Drawing.Color.Black
        CellStyle196.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
        Me.ColumnHeaderCell7.Style = CellStyle196
        Me.ColumnHeaderCell7.TabIndex = 6
        Me.ColumnHeaderCell7.Value = "兼業"
        '
        'ColumnHeaderCell8
        '
        Me.ColumnHeaderCell8.Location = New System.Drawing.Point(1694, 0)
        Me.ColumnHeaderCell8.Name = "ColumnHeaderCell8"
        Me.ColumnHeaderCell8.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.CellMode
        Me.ColumnHeaderCell8.Size = New System.Drawing.Size(155, 20)
        Me.ColumnHeaderCell8.SortCellName = "TbcBkMei"
        Me.ColumnHeaderCell8.SortMode = GrapeCity.Win.MultiRow.SortMode.Automatic
        Border70.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border70.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border70.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border70.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle197.Border = Border70
        CellStyle197.ForeColor = System.Drawing.Color.Black
        CellStyle197.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
        Me.ColumnHeaderCell8.Style = CellStyle197
        Me.ColumnHeaderCell8.TabIndex = 7
        Me.ColumnHeaderCell8.Value = "備考"
        '
        'ColumnHeaderCell9
        '
        Me.ColumnHeaderCell9.Location = New System.Drawing.Point(135, 0)
        Me.ColumnHeaderCell9.Name = "ColumnHeaderCell9"
        Me.ColumnHeaderCell9.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.CellMode
        Me.ColumnHeaderCell9.Size = New System.Drawing.Size(75, 20)
        Me.ColumnHeaderCell9.SortCellName = "LbcKaikNend"
        Me.ColumnHeaderCell9.SortMode = GrapeCity.Win.MultiRow.SortMode.Automatic
        Border71.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border71.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border71.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border71.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle198.Border = Border71
        CellStyle198.ForeColor = System.Drawing.Color.Black
        CellStyle198.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
        Me.ColumnHeaderCell9.Style = CellStyle198
        Me.ColumnHeaderCell9.TabIndex = 8
        Me.ColumnHeaderCell9.Value = "会計年"
        '
        'ColumnHeaderCell10
        '
        Me.ColumnHeaderCell10.Location = New System.Drawing.Point(801, 0)
        Me.ColumnHeaderCell10.Name = "ColumnHeaderCell10"
        Me.ColumnHeaderCell10.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.CellMode
        Me.ColumnHeaderCell10.Size = New System.Drawing.Size(156, 20)
        Me.ColumnHeaderCell10.SortCellName = "LbcSishksnDate"
        Me.ColumnHeaderCell10.SortMode = GrapeCity.Win.MultiRow.SortMode.Automatic
        Border72.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border72.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border72.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border72.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle199.Border = Border72
        CellStyle199.ForeColor = System.Drawing.Color.Black
        CellStyle199.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
        Me.ColumnHeaderCell10.Style = CellStyle199
        Me.ColumnHeaderCell10.TabIndex = 9
        Me.ColumnHeaderCell10.Value = "最終更新日"
        '
        'ColumnHeaderCell11
        '
        Me.ColumnHeaderCell11.Location = New System.Drawing.Point(696, 0)
        Me.ColumnHeaderCell11.Name = "ColumnHeaderCell11"
        Me.ColumnHeaderCell11.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.CellMode
        Me.ColumnHeaderCell11.Size = New System.Drawing.Size(105, 20)
        Me.ColumnHeaderCell11.SortCellName = "LbcSsyswkdnpyNo"
        Me.ColumnHeaderCell11.SortMode = GrapeCity.Win.MultiRow.SortMode.Automatic
        Border73.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border73.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border73.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border73.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle200.Border = Border73
        CellStyle200.ForeColor = System.Drawing.Color.Black
        CellStyle200.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
        Me.ColumnHeaderCell11.Style = CellStyle200
        Me.ColumnHeaderCell11.TabIndex = 10
        Me.ColumnHeaderCell11.Value = "最終伝票"
        '
        'ColumnHeaderCell12
        '
        Me.ColumnHeaderCell12.Location = New System.Drawing.Point(957, 0)
        Me.ColumnHeaderCell12.Name = "ColumnHeaderCell12"
        Me.ColumnHeaderCell12.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.CellMode
        Me.ColumnHeaderCell12.Size = New System.Drawing.Size(92, 20)
        Me.ColumnHeaderCell12.SortCellName = "LbcSskCd"
        Me.ColumnHeaderCell12.SortMode = GrapeCity.Win.MultiRow.SortMode.Automatic
        Border74.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border74.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border74.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border74.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle201.Border = Border74
        CellStyle201.ForeColor = System.Drawing.Color.Black
        CellStyle201.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
        Me.ColumnHeaderCell12.Style = CellStyle201
        Me.ColumnHeaderCell12.TabIndex = 11
        Me.ColumnHeaderCell12.Value = "組織コード"
        '
        'ColumnHeaderCell13
        '
        Me.ColumnHeaderCell13.Location = New System.Drawing.Point(1049, 0)
        Me.ColumnHeaderCell13.Name = "ColumnHeaderCell13"
        Me.ColumnHeaderCell13.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.CellMode
        Me.ColumnHeaderCell13.Size = New System.Drawing.Size(75, 20)
        Me.ColumnHeaderCell13.SortCellName = "LbcVerCd"
        Me.ColumnHeaderCell13.SortMode = GrapeCity.Win.MultiRow.SortMode.Automatic
        Border75.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle202.Border = Border75
        CellStyle202.ForeColor = System.Drawing.Color.Black
        CellStyle202.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
        Me.ColumnHeaderCell13.Style = CellStyle202
        Me.ColumnHeaderCell13.TabIndex = 12
        Me.ColumnHeaderCell13.Value = "バージョン"
        '
        'ColumnHeaderCell14
        '
        Me.ColumnHeaderCell14.Location = New System.Drawing.Point(1124, 0)
        Me.ColumnHeaderCell14.Name = "ColumnHeaderCell14"
        Me.ColumnHeaderCell14.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.CellMode
        Me.ColumnHeaderCell14.Size = New System.Drawing.Size(299, 20)
        Me.ColumnHeaderCell14.SortCellName = "LbcFileMei"
        Me.ColumnHeaderCell14.SortMode = GrapeCity.Win.MultiRow.SortMode.Automatic
        Border76.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle203.Border = Border76
        CellStyle203.ForeColor = System.Drawing.Color.Black
        CellStyle203.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
        Me.ColumnHeaderCell14.Style = CellStyle203
        Me.ColumnHeaderCell14.TabIndex = 13
        Me.ColumnHeaderCell14.Value = "ファイル名"
        '
        'ColumnHeaderCell15
        '
        Me.ColumnHeaderCell15.Location = New System.Drawing.Point(1423, 0)
        Me.ColumnHeaderCell15.Name = "ColumnHeaderCell15"
        Me.ColumnHeaderCell15.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.CellMode
        Me.ColumnHeaderCell15.Size = New System.Drawing.Size(271, 20)
        Me.ColumnHeaderCell15.SortCellName = "LbcTrkmMei"
        Me.ColumnHeaderCell15.SortMode = GrapeCity.Win.MultiRow.SortMode.Automatic
        Border77.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle204.Border = Border77
        CellStyle204.ForeColor = System.Drawing.Color.Black
        CellStyle204.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
        Me.ColumnHeaderCell15.Style = CellStyle204
        Me.ColumnHeaderCell15.TabIndex = 14
        Me.ColumnHeaderCell15.Value = "フォルダ"
        '
        'LbcLineNo
        '
        Me.LbcLineNo.Location = New System.Drawing.Point(0, 0)
        Me.LbcLineNo.Name = "LbcLineNo"
        Me.LbcLineNo.Size = New System.Drawing.Size(43, 21)
        CellStyle60.BackColor = System.Drawing.SystemColors.Control
        CellStyle60.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcLineNo.Style = CellStyle60
        Me.LbcLineNo.TabIndex = 50
        '
        'LbcStatus
        '
        Me.LbcStatus.Location = New System.Drawing.Point(89, 0)
        Me.LbcStatus.Name = "LbcStatus"
        Me.LbcStatus.Size = New System.Drawing.Size(46, 21)
        CellStyle61.BackColor = System.Drawing.Color.White
        CellStyle61.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LbcStatus.Style = CellStyle61
        Me.LbcStatus.TabIndex = 70
        '
        'LbcKainNo
        '
        Me.LbcKainNo.Location = New System.Drawing.Point(210, 0)
        Me.LbcKainNo.Name = "LbcKainNo"
        Me.LbcKainNo.Size = New System.Drawing.Size(82, 21)
        CellStyle63.BackColor = System.Drawing.Color.White
        CellStyle63.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKainNo.Style = CellStyle63
        Me.LbcKainNo.TabIndex = 90
        '
        'LbcJgynusiMei
        '
        Me.LbcJgynusiMei.Location = New System.Drawing.Point(292, 0)
        Me.LbcJgynusiMei.Name = "LbcJgynusiMei"
        Me.LbcJgynusiMei.Size = New System.Drawing.Size(201, 21)
        CellStyle64.BackColor = System.Drawing.Color.White
        CellStyle64.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcJgynusiMei.Style = CellStyle64
        Me.LbcJgynusiMei.TabIndex = 100
        '
        'LbcGyshKbn
        '
        Me.LbcGyshKbn.Location = New System.Drawing.Point(493, 0)
        Me.LbcGyshKbn.Name = "LbcGyshKbn"
        Me.LbcGyshKbn.Size = New System.Drawing.Size(104, 21)
        CellStyle189.BackColor = System.Drawing.Color.White
        CellStyle189.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcGyshKbn.Style = CellStyle189
        Me.LbcGyshKbn.TabIndex = 180
        '
        'LbckngFlg
        '
        Me.LbckngFlg.Location = New System.Drawing.Point(597, 0)
        Me.LbckngFlg.Name = "LbckngFlg"
        Me.LbckngFlg.Size = New System.Drawing.Size(99, 21)
        CellStyle188.BackColor = System.Drawing.Color.White
        CellStyle188.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbckngFlg.Style = CellStyle188
        Me.LbckngFlg.TabIndex = 190
        '
        'TbcBkMei
        '
        Me.TbcBkMei.Location = New System.Drawing.Point(1694, 0)
        Me.TbcBkMei.MaxLength = 8
        Me.TbcBkMei.Name = "TbcBkMei"
        Me.TbcBkMei.ReadOnly = True
        Me.TbcBkMei.Size = New System.Drawing.Size(155, 21)
        CellStyle186.BackColor = System.Drawing.Color.White
        CellStyle186.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.TbcBkMei.Style = CellStyle186
        Me.TbcBkMei.TabIndex = 170
        '
        'LbcKaikNend
        '
        Me.LbcKaikNend.Location = New System.Drawing.Point(163, 0)
        Me.LbcKaikNend.Name = "LbcKaikNend"
        Me.LbcKaikNend.Size = New System.Drawing.Size(47, 21)
        CellStyle70.BackColor = System.Drawing.Color.White
        Border5.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border5.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border5.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle70.Border = Border5
        CellStyle70.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcKaikNend.Style = CellStyle70
        Me.LbcKaikNend.TabIndex = 80
        '
        'LbcSishksnDate
        '
        Me.LbcSishksnDate.Location = New System.Drawing.Point(801, 0)
        Me.LbcSishksnDate.Name = "LbcSishksnDate"
        Me.LbcSishksnDate.Size = New System.Drawing.Size(156, 21)
        CellStyle68.BackColor = System.Drawing.Color.White
        CellStyle68.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcSishksnDate.Style = CellStyle68
        Me.LbcSishksnDate.TabIndex = 120
        '
        'LbcSsyswkdnpyNo
        '
        Me.LbcSsyswkdnpyNo.Location = New System.Drawing.Point(696, 0)
        Me.LbcSsyswkdnpyNo.Name = "LbcSsyswkdnpyNo"
        Me.LbcSsyswkdnpyNo.Size = New System.Drawing.Size(105, 21)
        CellStyle69.BackColor = System.Drawing.Color.White
        CellStyle69.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcSsyswkdnpyNo.Style = CellStyle69
        Me.LbcSsyswkdnpyNo.TabIndex = 110
        '
        'CkcSelect
        '
        Me.CkcSelect.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CkcSelect.Location = New System.Drawing.Point(43, 0)
        Me.CkcSelect.Name = "CkcSelect"
        Me.CkcSelect.Size = New System.Drawing.Size(46, 21)
        CellStyle62.BackColor = System.Drawing.Color.White
        CellStyle62.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.CkcSelect.Style = CellStyle62
        Me.CkcSelect.TabIndex = 60
        Me.CkcSelect.Value = False
        '
        'LbcSskCd
        '
        Me.LbcSskCd.Location = New System.Drawing.Point(957, 0)
        Me.LbcSskCd.Name = "LbcSskCd"
        Me.LbcSskCd.Size = New System.Drawing.Size(92, 21)
        CellStyle73.BackColor = System.Drawing.Color.White
        CellStyle73.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcSskCd.Style = CellStyle73
        Me.LbcSskCd.TabIndex = 130
        '
        'ImcStatus
        '
        Me.ImcStatus.Location = New System.Drawing.Point(135, 0)
        Me.ImcStatus.Name = "ImcStatus"
        Me.ImcStatus.Size = New System.Drawing.Size(28, 21)
        CellStyle71.BackColor = System.Drawing.Color.White
        Border6.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border6.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border6.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle71.Border = Border6
        CellStyle71.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ImcStatus.Style = CellStyle71
        Me.ImcStatus.TabIndex = 80
        '
        'LbcVerCd
        '
        Me.LbcVerCd.Location = New System.Drawing.Point(1049, 0)
        Me.LbcVerCd.Name = "LbcVerCd"
        Me.LbcVerCd.Size = New System.Drawing.Size(75, 21)
        CellStyle66.BackColor = System.Drawing.Color.White
        Border7.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border7.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border7.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border7.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle66.Border = Border7
        CellStyle66.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcVerCd.Style = CellStyle66
        Me.LbcVerCd.TabIndex = 140
        '
        'LbcFileMei
        '
        Me.LbcFileMei.Location = New System.Drawing.Point(1124, 0)
        Me.LbcFileMei.Name = "LbcFileMei"
        Me.LbcFileMei.Size = New System.Drawing.Size(299, 21)
        CellStyle67.BackColor = System.Drawing.Color.White
        Border8.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border8.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border8.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border8.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle67.Border = Border8
        CellStyle67.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcFileMei.Style = CellStyle67
        Me.LbcFileMei.TabIndex = 150
        '
        'LbcTrkmMei
        '
        Me.LbcTrkmMei.Location = New System.Drawing.Point(1423, 0)
        Me.LbcTrkmMei.Name = "LbcTrkmMei"
        Me.LbcTrkmMei.Size = New System.Drawing.Size(271, 21)
        CellStyle59.BackColor = System.Drawing.Color.White
        Border9.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border9.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border9.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border9.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle59.Border = Border9
        CellStyle59.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcTrkmMei.Style = CellStyle59
        Me.LbcTrkmMei.TabIndex = 160
        '
        'LbcPswdFlg
        '
        Me.LbcPswdFlg.Location = New System.Drawing.Point(0, 0)
        Me.LbcPswdFlg.Name = "LbcPswdFlg"
        Me.LbcPswdFlg.Size = New System.Drawing.Size(0, 21)
        Me.LbcPswdFlg.TabIndex = 0
        '
        'LbcHtFlg
        '
        Me.LbcHtFlg.Location = New System.Drawing.Point(0, 0)
        Me.LbcHtFlg.Name = "LbcHtFlg"
        Me.LbcHtFlg.Size = New System.Drawing.Size(0, 21)
        Me.LbcHtFlg.TabIndex = 0
        '
        'TmpTblIB01EList
        '
        Me.AlternatingRowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("AlternatingRowsDefaultCellStyle1")
        Me.ColumnFootersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1")
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.ColumnHeadersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeadersDefaultHeaderCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        CellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(189, Byte), Integer))
        Border10.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        CellStyle4.Border = Border10
        CellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle4.ForeColor = System.Drawing.Color.White
        CellStyle4.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle4.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.True
        CellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle5.SelectionForeColor = System.Drawing.Color.Black
        CellStyle5.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        CellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle6.SelectionForeColor = System.Drawing.Color.Black
        CellStyle6.Tag = "218, 240, 250"
        CellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        CellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle7.ForeColor = System.Drawing.Color.White
        CellStyle7.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle8.BackColor = System.Drawing.Color.CornflowerBlue
        CellStyle8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle8.SelectionForeColor = System.Drawing.Color.Black
        CellStyle8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle9.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle9.SelectionForeColor = System.Drawing.Color.Black
        CellStyle9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle10.SelectionForeColor = System.Drawing.Color.Black
        CellStyle10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border11.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border11.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border11.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle11.Border = Border11
        CellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle11.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle11.SelectionForeColor = System.Drawing.Color.Black
        CellStyle11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border12.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border12.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border12.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle12.Border = Border12
        CellStyle12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle12.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle12.SelectionForeColor = System.Drawing.Color.Black
        CellStyle12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle13.BackColor = System.Drawing.Color.CornflowerBlue
        Border13.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border13.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border13.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle13.Border = Border13
        CellStyle13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle13.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle13.SelectionForeColor = System.Drawing.Color.Black
        CellStyle13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle14.BackColor = System.Drawing.Color.CornflowerBlue
        Border14.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border14.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border14.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle14.Border = Border14
        CellStyle14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle14.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle14.SelectionForeColor = System.Drawing.Color.Black
        CellStyle14.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        CellStyle15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle15.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle15.SelectionForeColor = System.Drawing.Color.Black
        CellStyle15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border15.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border15.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border15.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle16.Border = Border15
        CellStyle16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle16.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle16.SelectionForeColor = System.Drawing.Color.Black
        CellStyle16.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border16.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border16.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border16.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle17.Border = Border16
        CellStyle17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle17.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle17.SelectionForeColor = System.Drawing.Color.Black
        CellStyle17.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle18.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle18.SelectionForeColor = System.Drawing.Color.Black
        CellStyle18.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle19.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle19.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Edge
        CellStyle19.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
        Border17.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border17.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle20.Border = Border17
        CellStyle20.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle20.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Backward
        CellStyle20.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.VerticalCylinder
        Border18.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border18.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border18.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle21.Border = Border18
        CellStyle21.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle21.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Center
        CellStyle21.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
        Border19.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border19.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border19.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle22.Border = Border19
        CellStyle22.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle22.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Backward
        CellStyle22.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", CellStyle4), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle5), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", CellStyle6), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", CellStyle7), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2", CellStyle8), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeader", CellStyle9), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCommonWithAssistantStyle", CellStyle10), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderLeft", CellStyle11), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderRight", CellStyle12), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Left", CellStyle13), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Right", CellStyle14), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1", CellStyle15), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Left", CellStyle16), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Right", CellStyle17), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellSelectedStyle1", CellStyle18), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyle1", CellStyle19), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleMid", CellStyle20), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleTop", CellStyle21), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleBottom", CellStyle22)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.Width = 1849

    End Sub
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Friend WithEvents ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell3 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell4 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell5 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell6 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell7 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell8 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell9 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell10 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents LbcLineNo As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcStatus As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKainNo As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcJgynusiMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcGyshKbn As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbckngFlg As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TbcBkMei As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcKaikNend As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcSishksnDate As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcSsyswkdnpyNo As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents ColumnHeaderCell11 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents CkcSelect As GrapeCity.Win.MultiRow.CheckBoxCell
    Friend WithEvents LbcSskCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents ColumnHeaderCell12 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ImcStatus As GrapeCity.Win.MultiRow.ImageCell
    Friend WithEvents ColumnHeaderCell13 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell14 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell15 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents LbcVerCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcFileMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcTrkmMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcPswdFlg As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcHtFlg As GrapeCity.Win.MultiRow.LabelCell

End Class
End Namespace
