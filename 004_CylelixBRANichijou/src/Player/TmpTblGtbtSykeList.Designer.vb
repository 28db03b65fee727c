Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
<System.ComponentModel.ToolboxItem(True)>
Partial Class TmpTblGtbtSykeList
    Inherits GrapeCity.Win.MultiRow.Template

    'コンポーネント デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Friend WithEvents TextBoxCell1 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell2 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell3 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell4 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell5 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell6 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell7 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell8 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell9 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell10 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell11 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell12 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell13 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell14 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell15 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell16 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell17 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell18 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell19 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell20 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell21 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell22 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TextBoxCell23 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcMonth1 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcMonth2 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcMonth3 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcMonth4 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcMonth5 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcMonth6 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcMonth7 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcMonth8 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcMonth9 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcMonth10 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcMonth11 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcMonth12 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktKssr As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktKssr As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsGk As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcSeason1 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcSeason2 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcRkGk1 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcSeason3 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcRkGk2 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcSeason4 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcRkGk3 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKaiszndk As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TextBoxCell24 As GrapeCity.Win.MultiRow.TextBoxCell

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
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
        Dim Border12 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border13 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border14 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border15 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border16 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border17 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border18 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border19 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border20 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border21 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border22 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border23 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle24 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border24 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle25 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle26 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle27 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle28 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle29 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle30 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle31 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle32 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle33 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle34 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle35 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle36 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle37 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle38 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle39 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle40 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle41 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle42 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle43 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle44 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle45 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle46 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle47 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle48 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle49 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle50 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle51 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle52 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle53 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle54 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle55 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle56 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.TextBoxCell1 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell24 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell2 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell3 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell4 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell5 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell6 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell7 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell8 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell9 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell10 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell11 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell12 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell13 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell14 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell15 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell16 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell17 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell18 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell19 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell20 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell21 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell22 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell23 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcMonth1 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcMonth2 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcMonth3 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcMonth4 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcMonth5 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcMonth6 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcMonth7 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcMonth8 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcMonth9 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcMonth10 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcMonth11 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcMonth12 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktKssr = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktKssr = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsGk = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcSeason1 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcSeason2 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcRkGk1 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcSeason3 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcRkGk2 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcSeason4 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcRkGk3 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKaiszndk = New GrapeCity.Win.MultiRow.LabelCell()
        '
        'Row
        '
        Me.Row.Cells.Add(Me.LbcKmkMei)
        Me.Row.Cells.Add(Me.LbcKaiszndk)
        Me.Row.Cells.Add(Me.LbcMonth1)
        Me.Row.Cells.Add(Me.LbcMonth2)
        Me.Row.Cells.Add(Me.LbcMonth3)
        Me.Row.Cells.Add(Me.LbcSeason1)
        Me.Row.Cells.Add(Me.LbcMonth4)
        Me.Row.Cells.Add(Me.LbcMonth5)
        Me.Row.Cells.Add(Me.LbcMonth6)
        Me.Row.Cells.Add(Me.LbcSeason2)
        Me.Row.Cells.Add(Me.LbcRkGk1)
        Me.Row.Cells.Add(Me.LbcMonth7)
        Me.Row.Cells.Add(Me.LbcMonth8)
        Me.Row.Cells.Add(Me.LbcMonth9)
        Me.Row.Cells.Add(Me.LbcSeason3)
        Me.Row.Cells.Add(Me.LbcRkGk2)
        Me.Row.Cells.Add(Me.LbcMonth10)
        Me.Row.Cells.Add(Me.LbcMonth11)
        Me.Row.Cells.Add(Me.LbcMonth12)
        Me.Row.Cells.Add(Me.LbcSeason4)
        Me.Row.Cells.Add(Me.LbcRkGk3)
        Me.Row.Cells.Add(Me.LbcKrktKssr)
        Me.Row.Cells.Add(Me.LbcKsktKssr)
        Me.Row.Cells.Add(Me.LbcKsGk)
        Me.Row.Height = 21
        Me.Row.Selectable = False
        '
        'ColumnHeaderSection1
        '
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell24)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell2)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell3)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell4)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell5)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell6)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell7)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell8)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell9)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell10)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell11)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell12)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell13)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell14)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell15)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell16)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell17)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell18)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell19)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell20)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell21)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell22)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell23)
        Me.ColumnHeaderSection1.DefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderSection1.Height = 21
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        '
        'TextBoxCell1
        '
        Me.TextBoxCell1.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxCell1.Name = "TextBoxCell1"
        Me.TextBoxCell1.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell1.Selectable = False
        Me.TextBoxCell1.Size = New System.Drawing.Size(181, 21)
        Border1.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle1.Border = Border1
        CellStyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell1.Style = CellStyle1
        Me.TextBoxCell1.TabIndex = 0
        Me.TextBoxCell1.TabStop = False
        '
        'TextBoxCell24
        '
        Me.TextBoxCell24.Location = New System.Drawing.Point(181, 0)
        Me.TextBoxCell24.Name = "TextBoxCell24"
        Me.TextBoxCell24.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell24.Selectable = False
        Me.TextBoxCell24.Size = New System.Drawing.Size(146, 21)
        Border2.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        Border2.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle2.Border = Border2
        CellStyle2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell24.Style = CellStyle2
        Me.TextBoxCell24.TabIndex = 23
        Me.TextBoxCell24.TabStop = False
        Me.TextBoxCell24.Value = "開始残高"
        '
        'TextBoxCell2
        '
        Me.TextBoxCell2.Location = New System.Drawing.Point(327, 0)
        Me.TextBoxCell2.Name = "TextBoxCell2"
        Me.TextBoxCell2.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell2.Selectable = False
        Me.TextBoxCell2.Size = New System.Drawing.Size(146, 21)
        Border3.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        Border3.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle3.Border = Border3
        CellStyle3.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell2.Style = CellStyle3
        Me.TextBoxCell2.TabIndex = 1
        Me.TextBoxCell2.TabStop = False
        Me.TextBoxCell2.Value = "１　　月"
        '
        'TextBoxCell3
        '
        Me.TextBoxCell3.Location = New System.Drawing.Point(473, 0)
        Me.TextBoxCell3.Name = "TextBoxCell3"
        Me.TextBoxCell3.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell3.Selectable = False
        Me.TextBoxCell3.Size = New System.Drawing.Size(146, 21)
        Border4.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        Border4.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle4.Border = Border4
        CellStyle4.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell3.Style = CellStyle4
        Me.TextBoxCell3.TabIndex = 2
        Me.TextBoxCell3.TabStop = False
        Me.TextBoxCell3.Value = "２　　月"
        '
        'TextBoxCell4
        '
        Me.TextBoxCell4.Location = New System.Drawing.Point(619, 0)
        Me.TextBoxCell4.Name = "TextBoxCell4"
        Me.TextBoxCell4.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell4.Selectable = False
        Me.TextBoxCell4.Size = New System.Drawing.Size(146, 21)
        Border5.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        Border5.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle5.Border = Border5
        CellStyle5.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell4.Style = CellStyle5
        Me.TextBoxCell4.TabIndex = 3
        Me.TextBoxCell4.TabStop = False
        Me.TextBoxCell4.Value = "３　　月"
        '
        'TextBoxCell5
        '
        Me.TextBoxCell5.Location = New System.Drawing.Point(765, 0)
        Me.TextBoxCell5.Name = "TextBoxCell5"
        Me.TextBoxCell5.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell5.Selectable = False
        Me.TextBoxCell5.Size = New System.Drawing.Size(146, 21)
        Border6.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        Border6.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle6.Border = Border6
        CellStyle6.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell5.Style = CellStyle6
        Me.TextBoxCell5.TabIndex = 4
        Me.TextBoxCell5.TabStop = False
        Me.TextBoxCell5.Value = "第１四半期計"
        '
        'TextBoxCell6
        '
        Me.TextBoxCell6.Location = New System.Drawing.Point(911, 0)
        Me.TextBoxCell6.Name = "TextBoxCell6"
        Me.TextBoxCell6.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell6.Selectable = False
        Me.TextBoxCell6.Size = New System.Drawing.Size(146, 21)
        Border7.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        Border7.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle7.Border = Border7
        CellStyle7.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell6.Style = CellStyle7
        Me.TextBoxCell6.TabIndex = 5
        Me.TextBoxCell6.TabStop = False
        Me.TextBoxCell6.Value = "４　　月"
        '
        'TextBoxCell7
        '
        Me.TextBoxCell7.Location = New System.Drawing.Point(1057, 0)
        Me.TextBoxCell7.Name = "TextBoxCell7"
        Me.TextBoxCell7.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell7.Selectable = False
        Me.TextBoxCell7.Size = New System.Drawing.Size(146, 21)
        Border8.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        Border8.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle8.Border = Border8
        CellStyle8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell7.Style = CellStyle8
        Me.TextBoxCell7.TabIndex = 6
        Me.TextBoxCell7.TabStop = False
        Me.TextBoxCell7.Value = "５　　月"
        '
        'TextBoxCell8
        '
        Me.TextBoxCell8.Location = New System.Drawing.Point(1203, 0)
        Me.TextBoxCell8.Name = "TextBoxCell8"
        Me.TextBoxCell8.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell8.Selectable = False
        Me.TextBoxCell8.Size = New System.Drawing.Size(146, 21)
        Border9.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        Border9.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle9.Border = Border9
        CellStyle9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell8.Style = CellStyle9
        Me.TextBoxCell8.TabIndex = 7
        Me.TextBoxCell8.TabStop = False
        Me.TextBoxCell8.Value = "６　　月"
        '
        'TextBoxCell9
        '
        Me.TextBoxCell9.Location = New System.Drawing.Point(1349, 0)
        Me.TextBoxCell9.Name = "TextBoxCell9"
        Me.TextBoxCell9.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell9.Selectable = False
        Me.TextBoxCell9.Size = New System.Drawing.Size(146, 21)
        Border10.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        Border10.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle10.Border = Border10
        CellStyle10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell9.Style = CellStyle10
        Me.TextBoxCell9.TabIndex = 8
        Me.TextBoxCell9.TabStop = False
        Me.TextBoxCell9.Value = "第２四半期計"
        '
        'TextBoxCell10
        '
        Me.TextBoxCell10.Location = New System.Drawing.Point(1495, 0)
        Me.TextBoxCell10.Name = "TextBoxCell10"
        Me.TextBoxCell10.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell10.Selectable = False
        Me.TextBoxCell10.Size = New System.Drawing.Size(146, 21)
        Border11.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        Border11.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle11.Border = Border11
        CellStyle11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell10.Style = CellStyle11
        Me.TextBoxCell10.TabIndex = 9
        Me.TextBoxCell10.TabStop = False
        Me.TextBoxCell10.Value = "累　　計"
        '
        'TextBoxCell11
        '
        Me.TextBoxCell11.Location = New System.Drawing.Point(1641, 0)
        Me.TextBoxCell11.Name = "TextBoxCell11"
        Me.TextBoxCell11.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell11.Selectable = False
        Me.TextBoxCell11.Size = New System.Drawing.Size(146, 21)
        Border12.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        Border12.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle12.Border = Border12
        CellStyle12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell11.Style = CellStyle12
        Me.TextBoxCell11.TabIndex = 10
        Me.TextBoxCell11.TabStop = False
        Me.TextBoxCell11.Value = "７　　月"
        '
        'TextBoxCell12
        '
        Me.TextBoxCell12.Location = New System.Drawing.Point(1787, 0)
        Me.TextBoxCell12.Name = "TextBoxCell12"
        Me.TextBoxCell12.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell12.Selectable = False
        Me.TextBoxCell12.Size = New System.Drawing.Size(146, 21)
        Border13.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        Border13.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle13.Border = Border13
        CellStyle13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell12.Style = CellStyle13
        Me.TextBoxCell12.TabIndex = 11
        Me.TextBoxCell12.TabStop = False
        Me.TextBoxCell12.Value = "８　　月"
        '
        'TextBoxCell13
        '
        Me.TextBoxCell13.Location = New System.Drawing.Point(1933, 0)
        Me.TextBoxCell13.Name = "TextBoxCell13"
        Me.TextBoxCell13.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell13.Selectable = False
        Me.TextBoxCell13.Size = New System.Drawing.Size(146, 21)
        Border14.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        Border14.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle14.Border = Border14
        CellStyle14.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell13.Style = CellStyle14
        Me.TextBoxCell13.TabIndex = 12
        Me.TextBoxCell13.TabStop = False
        Me.TextBoxCell13.Value = "９　　月"
        '
        'TextBoxCell14
        '
        Me.TextBoxCell14.Location = New System.Drawing.Point(2079, 0)
        Me.TextBoxCell14.Name = "TextBoxCell14"
        Me.TextBoxCell14.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell14.Selectable = False
        Me.TextBoxCell14.Size = New System.Drawing.Size(146, 21)
        Border15.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        Border15.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle15.Border = Border15
        CellStyle15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell14.Style = CellStyle15
        Me.TextBoxCell14.TabIndex = 13
        Me.TextBoxCell14.TabStop = False
        Me.TextBoxCell14.Value = "第３四半期計"
        '
        'TextBoxCell15
        '
        Me.TextBoxCell15.Location = New System.Drawing.Point(2225, 0)
        Me.TextBoxCell15.Name = "TextBoxCell15"
        Me.TextBoxCell15.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell15.Selectable = False
        Me.TextBoxCell15.Size = New System.Drawing.Size(146, 21)
        Border16.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        Border16.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle16.Border = Border16
        CellStyle16.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell15.Style = CellStyle16
        Me.TextBoxCell15.TabIndex = 14
        Me.TextBoxCell15.TabStop = False
        Me.TextBoxCell15.Value = "累　　計"
        '
        'TextBoxCell16
        '
        Me.TextBoxCell16.Location = New System.Drawing.Point(2371, 0)
        Me.TextBoxCell16.Name = "TextBoxCell16"
        Me.TextBoxCell16.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell16.Selectable = False
        Me.TextBoxCell16.Size = New System.Drawing.Size(146, 21)
        Border17.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        Border17.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle17.Border = Border17
        CellStyle17.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell16.Style = CellStyle17
        Me.TextBoxCell16.TabIndex = 15
        Me.TextBoxCell16.TabStop = False
        Me.TextBoxCell16.Value = "１０　　月"
        '
        'TextBoxCell17
        '
        Me.TextBoxCell17.Location = New System.Drawing.Point(2517, 0)
        Me.TextBoxCell17.Name = "TextBoxCell17"
        Me.TextBoxCell17.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell17.Selectable = False
        Me.TextBoxCell17.Size = New System.Drawing.Size(146, 21)
        Border18.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        Border18.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle18.Border = Border18
        CellStyle18.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell17.Style = CellStyle18
        Me.TextBoxCell17.TabIndex = 16
        Me.TextBoxCell17.TabStop = False
        Me.TextBoxCell17.Value = "１１　　月"
        '
        'TextBoxCell18
        '
        Me.TextBoxCell18.Location = New System.Drawing.Point(2663, 0)
        Me.TextBoxCell18.Name = "TextBoxCell18"
        Me.TextBoxCell18.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell18.Selectable = False
        Me.TextBoxCell18.Size = New System.Drawing.Size(146, 21)
        Border19.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        Border19.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle19.Border = Border19
        CellStyle19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell18.Style = CellStyle19
        Me.TextBoxCell18.TabIndex = 17
        Me.TextBoxCell18.TabStop = False
        Me.TextBoxCell18.Value = "１２　　月"
        '
        'TextBoxCell19
        '
        Me.TextBoxCell19.Location = New System.Drawing.Point(2809, 0)
        Me.TextBoxCell19.Name = "TextBoxCell19"
        Me.TextBoxCell19.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell19.Selectable = False
        Me.TextBoxCell19.Size = New System.Drawing.Size(146, 21)
        Border20.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        Border20.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle20.Border = Border20
        CellStyle20.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell19.Style = CellStyle20
        Me.TextBoxCell19.TabIndex = 18
        Me.TextBoxCell19.TabStop = False
        Me.TextBoxCell19.Value = "第４四半期計"
        '
        'TextBoxCell20
        '
        Me.TextBoxCell20.Location = New System.Drawing.Point(2955, 0)
        Me.TextBoxCell20.Name = "TextBoxCell20"
        Me.TextBoxCell20.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell20.Selectable = False
        Me.TextBoxCell20.Size = New System.Drawing.Size(146, 21)
        Border21.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        Border21.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle21.Border = Border21
        CellStyle21.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell20.Style = CellStyle21
        Me.TextBoxCell20.TabIndex = 19
        Me.TextBoxCell20.TabStop = False
        Me.TextBoxCell20.Value = "累　　計"
        '
        'TextBoxCell21
        '
        Me.TextBoxCell21.Location = New System.Drawing.Point(3101, 0)
        Me.TextBoxCell21.Name = "TextBoxCell21"
        Me.TextBoxCell21.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell21.Selectable = False
        Me.TextBoxCell21.Size = New System.Drawing.Size(146, 21)
        Border22.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        Border22.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle22.Border = Border22
        CellStyle22.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell21.Style = CellStyle22
        Me.TextBoxCell21.TabIndex = 20
        Me.TextBoxCell21.TabStop = False
        Me.TextBoxCell21.Value = "借方（決算整理）"
        '
        'TextBoxCell22
        '
        Me.TextBoxCell22.Location = New System.Drawing.Point(3247, 0)
        Me.TextBoxCell22.Name = "TextBoxCell22"
        Me.TextBoxCell22.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell22.Selectable = False
        Me.TextBoxCell22.Size = New System.Drawing.Size(143, 21)
        Border23.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        Border23.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle23.Border = Border23
        CellStyle23.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell22.Style = CellStyle23
        Me.TextBoxCell22.TabIndex = 21
        Me.TextBoxCell22.TabStop = False
        Me.TextBoxCell22.Value = "貸方（決算整理）"
        '
        'TextBoxCell23
        '
        Me.TextBoxCell23.Location = New System.Drawing.Point(3390, 0)
        Me.TextBoxCell23.Name = "TextBoxCell23"
        Me.TextBoxCell23.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.TextBoxCell23.Selectable = False
        Me.TextBoxCell23.Size = New System.Drawing.Size(145, 21)
        Border24.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle24.Border = Border24
        CellStyle24.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell23.Style = CellStyle24
        Me.TextBoxCell23.TabIndex = 22
        Me.TextBoxCell23.TabStop = False
        Me.TextBoxCell23.Value = "決算額"
        '
        'LbcKmkMei
        '
        Me.LbcKmkMei.Location = New System.Drawing.Point(0, 0)
        Me.LbcKmkMei.Name = "LbcKmkMei"
        Me.LbcKmkMei.ReadOnly = False
        Me.LbcKmkMei.Size = New System.Drawing.Size(181, 21)
        CellStyle25.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKmkMei.Style = CellStyle25
        Me.LbcKmkMei.TabIndex = 0
        '
        'LbcMonth1
        '
        Me.LbcMonth1.Location = New System.Drawing.Point(327, 0)
        Me.LbcMonth1.Name = "LbcMonth1"
        Me.LbcMonth1.ReadOnly = False
        Me.LbcMonth1.Size = New System.Drawing.Size(146, 21)
        Me.LbcMonth1.Style = CellStyle26
        Me.LbcMonth1.TabIndex = 1
        '
        'LbcMonth2
        '
        Me.LbcMonth2.Location = New System.Drawing.Point(473, 0)
        Me.LbcMonth2.Name = "LbcMonth2"
        Me.LbcMonth2.ReadOnly = False
        Me.LbcMonth2.Size = New System.Drawing.Size(146, 21)
        Me.LbcMonth2.Style = CellStyle27
        Me.LbcMonth2.TabIndex = 2
        '
        'LbcMonth3
        '
        Me.LbcMonth3.Location = New System.Drawing.Point(619, 0)
        Me.LbcMonth3.Name = "LbcMonth3"
        Me.LbcMonth3.ReadOnly = False
        Me.LbcMonth3.Size = New System.Drawing.Size(146, 21)
        Me.LbcMonth3.Style = CellStyle28
        Me.LbcMonth3.TabIndex = 9
        '
        'LbcMonth4
        '
        Me.LbcMonth4.Location = New System.Drawing.Point(911, 0)
        Me.LbcMonth4.Name = "LbcMonth4"
        Me.LbcMonth4.ReadOnly = False
        Me.LbcMonth4.Size = New System.Drawing.Size(146, 21)
        Me.LbcMonth4.Style = CellStyle29
        Me.LbcMonth4.TabIndex = 11
        '
        'LbcMonth5
        '
        Me.LbcMonth5.Location = New System.Drawing.Point(1057, 0)
        Me.LbcMonth5.Name = "LbcMonth5"
        Me.LbcMonth5.ReadOnly = False
        Me.LbcMonth5.Size = New System.Drawing.Size(146, 21)
        Me.LbcMonth5.Style = CellStyle30
        Me.LbcMonth5.TabIndex = 12
        '
        'LbcMonth6
        '
        Me.LbcMonth6.Location = New System.Drawing.Point(1203, 0)
        Me.LbcMonth6.Name = "LbcMonth6"
        Me.LbcMonth6.ReadOnly = False
        Me.LbcMonth6.Size = New System.Drawing.Size(146, 21)
        Me.LbcMonth6.Style = CellStyle31
        Me.LbcMonth6.TabIndex = 13
        '
        'LbcMonth7
        '
        Me.LbcMonth7.Location = New System.Drawing.Point(1641, 0)
        Me.LbcMonth7.Name = "LbcMonth7"
        Me.LbcMonth7.ReadOnly = False
        Me.LbcMonth7.Size = New System.Drawing.Size(146, 21)
        Me.LbcMonth7.Style = CellStyle32
        Me.LbcMonth7.TabIndex = 16
        '
        'LbcMonth8
        '
        Me.LbcMonth8.Location = New System.Drawing.Point(1787, 0)
        Me.LbcMonth8.Name = "LbcMonth8"
        Me.LbcMonth8.ReadOnly = False
        Me.LbcMonth8.Size = New System.Drawing.Size(146, 21)
        Me.LbcMonth8.Style = CellStyle33
        Me.LbcMonth8.TabIndex = 17
        '
        'LbcMonth9
        '
        Me.LbcMonth9.Location = New System.Drawing.Point(1933, 0)
        Me.LbcMonth9.Name = "LbcMonth9"
        Me.LbcMonth9.ReadOnly = False
        Me.LbcMonth9.Size = New System.Drawing.Size(146, 21)
        Me.LbcMonth9.Style = CellStyle34
        Me.LbcMonth9.TabIndex = 18
        '
        'LbcMonth10
        '
        Me.LbcMonth10.Location = New System.Drawing.Point(2371, 0)
        Me.LbcMonth10.Name = "LbcMonth10"
        Me.LbcMonth10.ReadOnly = False
        Me.LbcMonth10.Size = New System.Drawing.Size(146, 21)
        Me.LbcMonth10.Style = CellStyle35
        Me.LbcMonth10.TabIndex = 21
        '
        'LbcMonth11
        '
        Me.LbcMonth11.Location = New System.Drawing.Point(2517, 0)
        Me.LbcMonth11.Name = "LbcMonth11"
        Me.LbcMonth11.ReadOnly = False
        Me.LbcMonth11.Size = New System.Drawing.Size(146, 21)
        Me.LbcMonth11.Style = CellStyle36
        Me.LbcMonth11.TabIndex = 22
        '
        'LbcMonth12
        '
        Me.LbcMonth12.Location = New System.Drawing.Point(2663, 0)
        Me.LbcMonth12.Name = "LbcMonth12"
        Me.LbcMonth12.ReadOnly = False
        Me.LbcMonth12.Size = New System.Drawing.Size(146, 21)
        Me.LbcMonth12.Style = CellStyle37
        Me.LbcMonth12.TabIndex = 23
        '
        'LbcKrktKssr
        '
        Me.LbcKrktKssr.Location = New System.Drawing.Point(3101, 0)
        Me.LbcKrktKssr.Name = "LbcKrktKssr"
        Me.LbcKrktKssr.ReadOnly = False
        Me.LbcKrktKssr.Size = New System.Drawing.Size(146, 21)
        Me.LbcKrktKssr.Style = CellStyle38
        Me.LbcKrktKssr.TabIndex = 26
        '
        'LbcKsktKssr
        '
        Me.LbcKsktKssr.Location = New System.Drawing.Point(3247, 0)
        Me.LbcKsktKssr.Name = "LbcKsktKssr"
        Me.LbcKsktKssr.ReadOnly = False
        Me.LbcKsktKssr.Size = New System.Drawing.Size(143, 21)
        Me.LbcKsktKssr.Style = CellStyle39
        Me.LbcKsktKssr.TabIndex = 27
        '
        'LbcKsGk
        '
        Me.LbcKsGk.Location = New System.Drawing.Point(3390, 0)
        Me.LbcKsGk.Name = "LbcKsGk"
        Me.LbcKsGk.ReadOnly = False
        Me.LbcKsGk.Size = New System.Drawing.Size(146, 21)
        Me.LbcKsGk.Style = CellStyle40
        Me.LbcKsGk.TabIndex = 28
        '
        'LbcSeason1
        '
        Me.LbcSeason1.Location = New System.Drawing.Point(765, 0)
        Me.LbcSeason1.Name = "LbcSeason1"
        Me.LbcSeason1.ReadOnly = False
        Me.LbcSeason1.Size = New System.Drawing.Size(146, 21)
        Me.LbcSeason1.Style = CellStyle41
        Me.LbcSeason1.TabIndex = 10
        '
        'LbcSeason2
        '
        Me.LbcSeason2.Location = New System.Drawing.Point(1349, 0)
        Me.LbcSeason2.Name = "LbcSeason2"
        Me.LbcSeason2.ReadOnly = False
        Me.LbcSeason2.Size = New System.Drawing.Size(146, 21)
        Me.LbcSeason2.Style = CellStyle42
        Me.LbcSeason2.TabIndex = 14
        '
        'LbcRkGk1
        '
        Me.LbcRkGk1.Location = New System.Drawing.Point(1495, 0)
        Me.LbcRkGk1.Name = "LbcRkGk1"
        Me.LbcRkGk1.ReadOnly = False
        Me.LbcRkGk1.Size = New System.Drawing.Size(146, 21)
        Me.LbcRkGk1.Style = CellStyle43
        Me.LbcRkGk1.TabIndex = 15
        '
        'LbcSeason3
        '
        Me.LbcSeason3.Location = New System.Drawing.Point(2079, 0)
        Me.LbcSeason3.Name = "LbcSeason3"
        Me.LbcSeason3.ReadOnly = False
        Me.LbcSeason3.Size = New System.Drawing.Size(146, 21)
        Me.LbcSeason3.Style = CellStyle44
        Me.LbcSeason3.TabIndex = 19
        '
        'LbcRkGk2
        '
        Me.LbcRkGk2.Location = New System.Drawing.Point(2225, 0)
        Me.LbcRkGk2.Name = "LbcRkGk2"
        Me.LbcRkGk2.ReadOnly = False
        Me.LbcRkGk2.Size = New System.Drawing.Size(146, 21)
        Me.LbcRkGk2.Style = CellStyle45
        Me.LbcRkGk2.TabIndex = 20
        '
        'LbcSeason4
        '
        Me.LbcSeason4.Location = New System.Drawing.Point(2809, 0)
        Me.LbcSeason4.Name = "LbcSeason4"
        Me.LbcSeason4.ReadOnly = False
        Me.LbcSeason4.Size = New System.Drawing.Size(146, 21)
        Me.LbcSeason4.Style = CellStyle46
        Me.LbcSeason4.TabIndex = 24
        '
        'LbcRkGk3
        '
        Me.LbcRkGk3.Location = New System.Drawing.Point(2955, 0)
        Me.LbcRkGk3.Name = "LbcRkGk3"
        Me.LbcRkGk3.ReadOnly = False
        Me.LbcRkGk3.Size = New System.Drawing.Size(146, 21)
        Me.LbcRkGk3.Style = CellStyle47
        Me.LbcRkGk3.TabIndex = 25
        '
        'LbcKaiszndk
        '
        Me.LbcKaiszndk.Location = New System.Drawing.Point(181, 0)
        Me.LbcKaiszndk.Name = "LbcKaiszndk"
        Me.LbcKaiszndk.ReadOnly = False
        Me.LbcKaiszndk.Size = New System.Drawing.Size(146, 21)
        Me.LbcKaiszndk.Style = CellStyle48
        Me.LbcKaiszndk.TabIndex = 29
        '
        'TmpTblGtbtSykeList
        '
        Me.AlternatingRowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        CellStyle49.BackColor = System.Drawing.SystemColors.Control
        CellStyle49.DisabledBackColor = System.Drawing.SystemColors.Control
        CellStyle49.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle49.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle49.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle49.Format = ""
        CellStyle49.GradientDirection = CType(3, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle49.GradientStyle = CType(1, GrapeCity.Win.MultiRow.GradientStyle)
        CellStyle49.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle49.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle49.ImeSentenceMode = CType(1, GrapeCity.Win.MultiRow.ImeSentenceMode)
        CellStyle49.LineAdjustment = CType(1, GrapeCity.Win.MultiRow.LineAdjustment)
        CellStyle49.Margin = New System.Windows.Forms.Padding(0)
        CellStyle49.Multiline = CType(1, GrapeCity.Win.MultiRow.MultiRowTriState)
        CellStyle49.Padding = New System.Windows.Forms.Padding(0)
        CellStyle49.PatternColor = System.Drawing.SystemColors.WindowText
        CellStyle49.PatternStyle = CType(-1, GrapeCity.Win.MultiRow.MultiRowHatchStyle)
        CellStyle49.SelectionBackColor = System.Drawing.SystemColors.Highlight
        CellStyle49.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        CellStyle49.TextAdjustment = CType(1, GrapeCity.Win.MultiRow.TextAdjustment)
        CellStyle49.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle49.TextAngle = 0.0!
        CellStyle49.TextEffect = CType(1, GrapeCity.Win.MultiRow.TextEffect)
        CellStyle49.TextImageRelation = CType(0, GrapeCity.Win.MultiRow.MultiRowTextImageRelation)
        CellStyle49.TextIndent = 0
        CellStyle49.TextVertical = CType(2, GrapeCity.Win.MultiRow.MultiRowTriState)
        CellStyle49.UseCompatibleTextRendering = CType(2, GrapeCity.Win.MultiRow.MultiRowTriState)
        CellStyle49.WordWrap = CType(1, GrapeCity.Win.MultiRow.MultiRowTriState)
        Me.ColumnHeadersDefaultHeaderCellStyle = CellStyle49
        CellStyle50.BackColor = System.Drawing.Color.FromArgb(37, 100, 189)
        CellStyle50.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle50.ForeColor = System.Drawing.Color.White
        CellStyle51.BackColor = System.Drawing.Color.White
        CellStyle51.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle51.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle51.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle51.SelectionForeColor = System.Drawing.Color.Black
        CellStyle51.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle52.BackColor = System.Drawing.Color.FromArgb(228, 240, 250)
        CellStyle52.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle52.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle52.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle52.SelectionForeColor = System.Drawing.Color.Black
        CellStyle53.BackColor = System.Drawing.Color.FromArgb(102, 102, 102)
        CellStyle53.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle53.ForeColor = System.Drawing.Color.White
        CellStyle54.BackColor = System.Drawing.Color.CornflowerBlue
        CellStyle54.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle54.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle54.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle54.SelectionForeColor = System.Drawing.Color.Black
        CellStyle54.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle55.BackColor = System.Drawing.Color.FromArgb(200, 200, 252)
        CellStyle55.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle55.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle55.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle55.SelectionForeColor = System.Drawing.Color.Black
        CellStyle55.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle56.BackColor = System.Drawing.Color.FromArgb(180, 223, 242)
        CellStyle56.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle56.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle56.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle56.SelectionForeColor = System.Drawing.Color.Black
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", CellStyle50),
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle51),
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", CellStyle52),
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", CellStyle53),
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2", CellStyle54),
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeader", CellStyle55),
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyleMainKmk", CellStyle56)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.Width = 3536
    End Sub
End Class
End Namespace
