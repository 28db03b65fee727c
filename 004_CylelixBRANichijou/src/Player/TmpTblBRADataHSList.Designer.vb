Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(True)> _
Public Class TmpTblBRADataHSList
    Inherits GrapeCity.Win.MultiRow.Template

    'コンポーネント デザイナで必要です。
    Private components As System.ComponentModel.IContainer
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
    Friend WithEvents CkcSelect As GrapeCity.Win.MultiRow.CheckBoxCell
    Friend WithEvents ColumnHeaderCell11 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents LbcNo As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKainNo As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcJgynusiMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcSskCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcGyosyu As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKengyo As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKaikNend As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcSishksnDate As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcSaisyuDenpyoBno As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TxtBk As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents CbcSskCd As GrapeCity.Win.MultiRow.ComboBoxCell

  Public Sub New()
    MyBase.New()

    'この呼び出しは、コンポーネント デザイナで必要です。
    InitializeComponent()

    'InitializeComponent() 呼び出しの後で初期化を追加します。

  End Sub

  'Template は、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

    'デザイナで必要です。
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
      Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
      Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
      Dim CellStyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim Border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
      Dim CellStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim Border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
      Dim CellStyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
      Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim Border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
      Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
      Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim Border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
      Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim Border9 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
      Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim Border10 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
      Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim Border11 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
      Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim Border12 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
      Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim CellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim CellStyle23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim CellStyle24 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim CellStyle25 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim Border13 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
      Dim CellStyle26 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim Border14 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
      Dim CellStyle27 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim Border15 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
      Dim CellStyle28 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim Border16 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
      Dim CellStyle29 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim CellStyle30 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim Border17 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
      Dim CellStyle31 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim Border18 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
      Dim CellStyle32 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim CellStyle33 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim CellStyle34 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim Border19 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
      Dim CellStyle35 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim Border20 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
      Dim CellStyle36 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
      Dim Border21 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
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
      Me.CkcSelect = New GrapeCity.Win.MultiRow.CheckBoxCell()
      Me.LbcNo = New GrapeCity.Win.MultiRow.LabelCell()
      Me.LbcKainNo = New GrapeCity.Win.MultiRow.LabelCell()
      Me.LbcJgynusiMei = New GrapeCity.Win.MultiRow.LabelCell()
      Me.LbcSskCd = New GrapeCity.Win.MultiRow.LabelCell()
      Me.LbcGyosyu = New GrapeCity.Win.MultiRow.LabelCell()
      Me.LbcKengyo = New GrapeCity.Win.MultiRow.LabelCell()
      Me.LbcKaikNend = New GrapeCity.Win.MultiRow.LabelCell()
      Me.LbcSishksnDate = New GrapeCity.Win.MultiRow.LabelCell()
      Me.LbcSaisyuDenpyoBno = New GrapeCity.Win.MultiRow.LabelCell()
      Me.TxtBk = New GrapeCity.Win.MultiRow.TextBoxCell()
      Me.CbcSskCd = New GrapeCity.Win.MultiRow.ComboBoxCell()
      '
      'Row
      '
      Me.Row.Cells.Add(Me.LbcNo)
      Me.Row.Cells.Add(Me.CkcSelect)
      Me.Row.Cells.Add(Me.LbcKainNo)
      Me.Row.Cells.Add(Me.LbcJgynusiMei)
      Me.Row.Cells.Add(Me.LbcSskCd)
      Me.Row.Cells.Add(Me.LbcGyosyu)
      Me.Row.Cells.Add(Me.LbcKengyo)
      Me.Row.Cells.Add(Me.TxtBk)
      Me.Row.Cells.Add(Me.LbcKaikNend)
      Me.Row.Cells.Add(Me.LbcSishksnDate)
      Me.Row.Cells.Add(Me.LbcSaisyuDenpyoBno)
      Me.Row.Cells.Add(Me.CbcSskCd)
      Me.Row.Height = 21
      '
      'ColumnHeaderSection1
      '
      Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell1)
      Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell2)
      Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell3)
      Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell4)
      Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell5)
      Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell6)
      Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell7)
      Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell8)
      Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell9)
      Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell10)
      Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell11)
      Me.ColumnHeaderSection1.Height = 20
      Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
      '
      'ColumnHeaderCell1
      '
      Me.ColumnHeaderCell1.Location = New System.Drawing.Point(0, 0)
      Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
      Me.ColumnHeaderCell1.Size = New System.Drawing.Size(58, 20)
      Border1.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border1.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border1.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border1.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      CellStyle1.Border = Border1
      Me.ColumnHeaderCell1.Style = CellStyle1
      Me.ColumnHeaderCell1.TabIndex = 0
      Me.ColumnHeaderCell1.TabStop = False
      '
      'ColumnHeaderCell2
      '
      Me.ColumnHeaderCell2.Location = New System.Drawing.Point(58, 0)
      Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
      Me.ColumnHeaderCell2.Size = New System.Drawing.Size(46, 20)
      Border2.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border2.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border2.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border2.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      CellStyle2.Border = Border2
      CellStyle2.ForeColor = System.Drawing.Color.Black
      CellStyle2.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
      Me.ColumnHeaderCell2.Style = CellStyle2
      Me.ColumnHeaderCell2.TabIndex = 1
      Me.ColumnHeaderCell2.TabStop = False
      Me.ColumnHeaderCell2.Value = "選択"
      '
      'ColumnHeaderCell3
      '
      Me.ColumnHeaderCell3.Location = New System.Drawing.Point(104, 0)
      Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
      Me.ColumnHeaderCell3.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
      Me.ColumnHeaderCell3.SortCellName = "LbcKainNo"
      Me.ColumnHeaderCell3.SortMode = GrapeCity.Win.MultiRow.SortMode.None
      Border3.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border3.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border3.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border3.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      CellStyle3.Border = Border3
      CellStyle3.ForeColor = System.Drawing.Color.Black
      CellStyle3.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
      Me.ColumnHeaderCell3.Style = CellStyle3
      Me.ColumnHeaderCell3.TabIndex = 2
      Me.ColumnHeaderCell3.TabStop = False
      Me.ColumnHeaderCell3.Value = "会員番号"
      '
      'ColumnHeaderCell4
      '
      Me.ColumnHeaderCell4.Location = New System.Drawing.Point(184, 0)
      Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
      Me.ColumnHeaderCell4.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
      Me.ColumnHeaderCell4.Size = New System.Drawing.Size(195, 20)
      Me.ColumnHeaderCell4.SortCellName = "LbcJgynusiMei"
      Me.ColumnHeaderCell4.SortMode = GrapeCity.Win.MultiRow.SortMode.None
      Border4.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border4.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border4.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border4.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      CellStyle4.Border = Border4
      CellStyle4.ForeColor = System.Drawing.Color.Black
      CellStyle4.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
      Me.ColumnHeaderCell4.Style = CellStyle4
      Me.ColumnHeaderCell4.TabIndex = 3
      Me.ColumnHeaderCell4.TabStop = False
      Me.ColumnHeaderCell4.Value = "事業主名"
      '
      'ColumnHeaderCell5
      '
      Me.ColumnHeaderCell5.Location = New System.Drawing.Point(481, 0)
      Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
      Me.ColumnHeaderCell5.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
      Me.ColumnHeaderCell5.Size = New System.Drawing.Size(140, 20)
      Me.ColumnHeaderCell5.SortCellName = "LbcGyosyu"
      Me.ColumnHeaderCell5.SortMode = GrapeCity.Win.MultiRow.SortMode.None
      Border5.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border5.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border5.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border5.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      CellStyle5.Border = Border5
      CellStyle5.ForeColor = System.Drawing.Color.Black
      CellStyle5.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
      Me.ColumnHeaderCell5.Style = CellStyle5
      Me.ColumnHeaderCell5.TabIndex = 4
      Me.ColumnHeaderCell5.TabStop = False
      Me.ColumnHeaderCell5.Value = "業種"
      '
      'ColumnHeaderCell6
      '
      Me.ColumnHeaderCell6.Location = New System.Drawing.Point(621, 0)
      Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
      Me.ColumnHeaderCell6.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
      Me.ColumnHeaderCell6.Size = New System.Drawing.Size(140, 20)
      Me.ColumnHeaderCell6.SortCellName = "LbcKengyo"
      Me.ColumnHeaderCell6.SortMode = GrapeCity.Win.MultiRow.SortMode.None
      Border6.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border6.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border6.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border6.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      CellStyle6.Border = Border6
      CellStyle6.ForeColor = System.Drawing.Color.Black
      CellStyle6.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
      Me.ColumnHeaderCell6.Style = CellStyle6
      Me.ColumnHeaderCell6.TabIndex = 5
      Me.ColumnHeaderCell6.Value = "兼業"
      '
      'ColumnHeaderCell7
      '
      Me.ColumnHeaderCell7.Location = New System.Drawing.Point(761, 0)
      Me.ColumnHeaderCell7.Name = "ColumnHeaderCell7"
      Me.ColumnHeaderCell7.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
      Me.ColumnHeaderCell7.Size = New System.Drawing.Size(141, 20)
      Me.ColumnHeaderCell7.SortCellName = "TxtBk"
      Me.ColumnHeaderCell7.SortMode = GrapeCity.Win.MultiRow.SortMode.None
      Border7.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border7.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border7.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border7.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      CellStyle7.Border = Border7
      CellStyle7.ForeColor = System.Drawing.Color.Black
      CellStyle7.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
      Me.ColumnHeaderCell7.Style = CellStyle7
      Me.ColumnHeaderCell7.TabIndex = 6
      Me.ColumnHeaderCell7.TabStop = False
      Me.ColumnHeaderCell7.Value = "備考"
      '
      'ColumnHeaderCell8
      '
      Me.ColumnHeaderCell8.Location = New System.Drawing.Point(902, 0)
      Me.ColumnHeaderCell8.Name = "ColumnHeaderCell8"
      Me.ColumnHeaderCell8.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
      Me.ColumnHeaderCell8.Size = New System.Drawing.Size(56, 20)
      Me.ColumnHeaderCell8.SortCellName = "LbcKaikNend"
      Me.ColumnHeaderCell8.SortMode = GrapeCity.Win.MultiRow.SortMode.None
      Border8.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border8.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border8.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border8.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      CellStyle8.Border = Border8
      CellStyle8.ForeColor = System.Drawing.Color.Black
      CellStyle8.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
      Me.ColumnHeaderCell8.Style = CellStyle8
      Me.ColumnHeaderCell8.TabIndex = 7
      Me.ColumnHeaderCell8.TabStop = False
      Me.ColumnHeaderCell8.Value = "会計年"
      '
      'ColumnHeaderCell9
      '
      Me.ColumnHeaderCell9.Location = New System.Drawing.Point(958, 0)
      Me.ColumnHeaderCell9.Name = "ColumnHeaderCell9"
      Me.ColumnHeaderCell9.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
      Me.ColumnHeaderCell9.Size = New System.Drawing.Size(162, 20)
      Me.ColumnHeaderCell9.SortCellName = "LbcSishksnDate"
      Me.ColumnHeaderCell9.SortMode = GrapeCity.Win.MultiRow.SortMode.None
      Border9.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border9.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border9.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border9.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      CellStyle9.Border = Border9
      CellStyle9.ForeColor = System.Drawing.Color.Black
      CellStyle9.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
      Me.ColumnHeaderCell9.Style = CellStyle9
      Me.ColumnHeaderCell9.TabIndex = 8
      Me.ColumnHeaderCell9.TabStop = False
      Me.ColumnHeaderCell9.Value = "最終更新日"
      '
      'ColumnHeaderCell10
      '
      Me.ColumnHeaderCell10.Location = New System.Drawing.Point(1120, 0)
      Me.ColumnHeaderCell10.Name = "ColumnHeaderCell10"
      Me.ColumnHeaderCell10.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
      Me.ColumnHeaderCell10.Size = New System.Drawing.Size(105, 20)
      Me.ColumnHeaderCell10.SortCellName = "LbcSaisyuDenpyoBno"
      Me.ColumnHeaderCell10.SortMode = GrapeCity.Win.MultiRow.SortMode.None
      Border10.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border10.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border10.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border10.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      CellStyle10.Border = Border10
      CellStyle10.ForeColor = System.Drawing.Color.Black
      CellStyle10.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
      Me.ColumnHeaderCell10.Style = CellStyle10
      Me.ColumnHeaderCell10.TabIndex = 9
      Me.ColumnHeaderCell10.TabStop = False
      Me.ColumnHeaderCell10.Value = "最終伝票"
      '
      'ColumnHeaderCell11
      '
      Me.ColumnHeaderCell11.Location = New System.Drawing.Point(379, 0)
      Me.ColumnHeaderCell11.Name = "ColumnHeaderCell11"
      Me.ColumnHeaderCell11.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
      Me.ColumnHeaderCell11.Size = New System.Drawing.Size(102, 20)
      Me.ColumnHeaderCell11.SortCellName = "LbcSskCd"
      Me.ColumnHeaderCell11.SortMode = GrapeCity.Win.MultiRow.SortMode.None
      Border11.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border11.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border11.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border11.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      CellStyle11.Border = Border11
      CellStyle11.ForeColor = System.Drawing.Color.Black
      CellStyle11.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CenterCenter
      Me.ColumnHeaderCell11.Style = CellStyle11
      Me.ColumnHeaderCell11.TabIndex = 10
      Me.ColumnHeaderCell11.TabStop = False
      Me.ColumnHeaderCell11.Value = "組織コード"
      '
      'CkcSelect
      '
      Me.CkcSelect.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
      Me.CkcSelect.Location = New System.Drawing.Point(58, 0)
      Me.CkcSelect.Name = "CkcSelect"
      Me.CkcSelect.Size = New System.Drawing.Size(46, 21)
      CellStyle12.BackColor = System.Drawing.Color.White
      CellStyle12.ImeMode = System.Windows.Forms.ImeMode.Off
      CellStyle12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
      Me.CkcSelect.Style = CellStyle12
      Me.CkcSelect.TabIndex = 140
      '
      'LbcNo
      '
      Me.LbcNo.Location = New System.Drawing.Point(0, 0)
      Me.LbcNo.Name = "LbcNo"
      Me.LbcNo.Size = New System.Drawing.Size(58, 21)
      CellStyle13.ImeMode = System.Windows.Forms.ImeMode.Off
      CellStyle13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
      Me.LbcNo.Style = CellStyle13
      Me.LbcNo.TabIndex = 12
      Me.LbcNo.TabStop = False
      '
      'LbcKainNo
      '
      Me.LbcKainNo.Location = New System.Drawing.Point(104, 0)
      Me.LbcKainNo.Name = "LbcKainNo"
      Me.LbcKainNo.TabIndex = 150
      Me.LbcKainNo.TabStop = False
      '
      'LbcJgynusiMei
      '
      Me.LbcJgynusiMei.Location = New System.Drawing.Point(184, 0)
      Me.LbcJgynusiMei.Name = "LbcJgynusiMei"
      Me.LbcJgynusiMei.Size = New System.Drawing.Size(195, 21)
      Me.LbcJgynusiMei.TabIndex = 160
      Me.LbcJgynusiMei.TabStop = False
      '
      'LbcSskCd
      '
      Me.LbcSskCd.Location = New System.Drawing.Point(379, 0)
      Me.LbcSskCd.Name = "LbcSskCd"
      Me.LbcSskCd.Size = New System.Drawing.Size(102, 21)
      Me.LbcSskCd.TabIndex = 170
      Me.LbcSskCd.TabStop = False
      '
      'LbcGyosyu
      '
      Me.LbcGyosyu.Location = New System.Drawing.Point(481, 0)
      Me.LbcGyosyu.Name = "LbcGyosyu"
      Me.LbcGyosyu.Size = New System.Drawing.Size(140, 21)
      Me.LbcGyosyu.TabIndex = 180
      Me.LbcGyosyu.TabStop = False
      '
      'LbcKengyo
      '
      Me.LbcKengyo.Location = New System.Drawing.Point(621, 0)
      Me.LbcKengyo.Name = "LbcKengyo"
      Me.LbcKengyo.Size = New System.Drawing.Size(140, 21)
      Me.LbcKengyo.TabIndex = 190
      Me.LbcKengyo.TabStop = False
      '
      'LbcKaikNend
      '
      Me.LbcKaikNend.Location = New System.Drawing.Point(902, 0)
      Me.LbcKaikNend.Name = "LbcKaikNend"
      Me.LbcKaikNend.Size = New System.Drawing.Size(56, 21)
      CellStyle14.ImeMode = System.Windows.Forms.ImeMode.Off
      CellStyle14.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
      Me.LbcKaikNend.Style = CellStyle14
      Me.LbcKaikNend.TabIndex = 210
      Me.LbcKaikNend.TabStop = False
      '
      'LbcSishksnDate
      '
      Me.LbcSishksnDate.Location = New System.Drawing.Point(958, 0)
      Me.LbcSishksnDate.Name = "LbcSishksnDate"
      Me.LbcSishksnDate.Size = New System.Drawing.Size(162, 21)
      CellStyle15.ImeMode = System.Windows.Forms.ImeMode.Off
      CellStyle15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
      Me.LbcSishksnDate.Style = CellStyle15
      Me.LbcSishksnDate.TabIndex = 220
      Me.LbcSishksnDate.TabStop = False
      '
      'LbcSaisyuDenpyoBno
      '
      Me.LbcSaisyuDenpyoBno.Location = New System.Drawing.Point(1120, 0)
      Me.LbcSaisyuDenpyoBno.Name = "LbcSaisyuDenpyoBno"
      Me.LbcSaisyuDenpyoBno.Size = New System.Drawing.Size(105, 21)
      CellStyle16.ImeMode = System.Windows.Forms.ImeMode.Off
      CellStyle16.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
      Me.LbcSaisyuDenpyoBno.Style = CellStyle16
      Me.LbcSaisyuDenpyoBno.TabIndex = 230
      Me.LbcSaisyuDenpyoBno.TabStop = False
      '
      'TxtBk
      '
      Me.TxtBk.Location = New System.Drawing.Point(761, 0)
      Me.TxtBk.MaxLength = 8
      Me.TxtBk.Name = "TxtBk"
      Me.TxtBk.ReadOnly = True
      Me.TxtBk.Size = New System.Drawing.Size(141, 21)
      CellStyle17.ImeMode = System.Windows.Forms.ImeMode.Hiragana
      Me.TxtBk.Style = CellStyle17
      Me.TxtBk.TabIndex = 200
      '
      'CbcSskCd
      '
      Me.CbcSskCd.Location = New System.Drawing.Point(379, 0)
      Me.CbcSskCd.Name = "CbcSskCd"
      Me.CbcSskCd.ShowDropDownButton = GrapeCity.Win.MultiRow.CellButtonVisibility.NotShown
      Me.CbcSskCd.Size = New System.Drawing.Size(102, 21)
      Me.CbcSskCd.TabIndex = 170
      '
      'TmpTblBRADataHSList
      '
      Me.AlternatingRowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("AlternatingRowsDefaultCellStyle1")
      Me.ColumnFootersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1")
      Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
      Me.ColumnHeadersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
      Me.ColumnHeadersDefaultHeaderCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
      CellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(189, Byte), Integer))
      Border12.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
      CellStyle18.Border = Border12
      CellStyle18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
      CellStyle18.ForeColor = System.Drawing.Color.White
      CellStyle18.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
      CellStyle18.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
      CellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(252, Byte), Integer))
      CellStyle19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
      CellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
      CellStyle19.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
      CellStyle19.SelectionForeColor = System.Drawing.Color.Black
      CellStyle19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
      CellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
      CellStyle20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
      CellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
      CellStyle20.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
      CellStyle20.SelectionForeColor = System.Drawing.Color.Black
      CellStyle20.Tag = "218, 240, 250"
      CellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
      CellStyle21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
      CellStyle21.ForeColor = System.Drawing.Color.White
      CellStyle21.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
      CellStyle22.BackColor = System.Drawing.Color.CornflowerBlue
      CellStyle22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
      CellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
      CellStyle22.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
      CellStyle22.SelectionForeColor = System.Drawing.Color.Black
      CellStyle22.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
      CellStyle23.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
      CellStyle23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
      CellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
      CellStyle23.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
      CellStyle23.SelectionForeColor = System.Drawing.Color.Black
      CellStyle23.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
      CellStyle24.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
      CellStyle24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
      CellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
      CellStyle24.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
      CellStyle24.SelectionForeColor = System.Drawing.Color.Black
      CellStyle24.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
      CellStyle25.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
      Border13.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border13.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border13.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      CellStyle25.Border = Border13
      CellStyle25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
      CellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
      CellStyle25.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
      CellStyle25.SelectionForeColor = System.Drawing.Color.Black
      CellStyle25.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
      CellStyle26.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
      Border14.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border14.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border14.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      CellStyle26.Border = Border14
      CellStyle26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
      CellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
      CellStyle26.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
      CellStyle26.SelectionForeColor = System.Drawing.Color.Black
      CellStyle26.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
      CellStyle27.BackColor = System.Drawing.Color.CornflowerBlue
      Border15.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border15.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border15.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      CellStyle27.Border = Border15
      CellStyle27.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
      CellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
      CellStyle27.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
      CellStyle27.SelectionForeColor = System.Drawing.Color.Black
      CellStyle27.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
      CellStyle28.BackColor = System.Drawing.Color.CornflowerBlue
      Border16.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border16.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border16.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      CellStyle28.Border = Border16
      CellStyle28.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
      CellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
      CellStyle28.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
      CellStyle28.SelectionForeColor = System.Drawing.Color.Black
      CellStyle28.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
      CellStyle29.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
      CellStyle29.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
      CellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
      CellStyle29.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
      CellStyle29.SelectionForeColor = System.Drawing.Color.Black
      CellStyle29.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
      CellStyle30.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
      Border17.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border17.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border17.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      CellStyle30.Border = Border17
      CellStyle30.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
      CellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
      CellStyle30.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
      CellStyle30.SelectionForeColor = System.Drawing.Color.Black
      CellStyle30.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
      CellStyle31.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
      Border18.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border18.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border18.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      CellStyle31.Border = Border18
      CellStyle31.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
      CellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
      CellStyle31.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
      CellStyle31.SelectionForeColor = System.Drawing.Color.Black
      CellStyle31.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
      CellStyle32.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
      CellStyle32.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
      CellStyle32.ForeColor = System.Drawing.SystemColors.WindowText
      CellStyle32.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
      CellStyle32.SelectionForeColor = System.Drawing.Color.Black
      CellStyle32.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
      CellStyle33.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
      CellStyle33.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Center
      CellStyle33.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
      Border19.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border19.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      CellStyle34.Border = Border19
      CellStyle34.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
      CellStyle34.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Forward
      CellStyle34.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.VerticalCenter
      Border20.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border20.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border20.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      CellStyle35.Border = Border20
      CellStyle35.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
      CellStyle35.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Backward
      CellStyle35.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
      Border21.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border21.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      Border21.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
      CellStyle36.Border = Border21
      CellStyle36.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
      CellStyle36.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Forward
      CellStyle36.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
      Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", CellStyle18), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle19), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", CellStyle20), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", CellStyle21), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2", CellStyle22), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeader", CellStyle23), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCommonWithAssistantStyle", CellStyle24), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderLeft", CellStyle25), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderRight", CellStyle26), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Left", CellStyle27), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Right", CellStyle28), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1", CellStyle29), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Left", CellStyle30), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Right", CellStyle31), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellSelectedStyle1", CellStyle32), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyle1", CellStyle33), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleMid", CellStyle34), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleTop", CellStyle35), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleBottom", CellStyle36)})
      Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
      Me.Width = 1225

  End Sub

End Class
End Namespace
