Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(True)> _
Public Class TmpTblSekiKssKmkList
    Inherits GrapeCity.Win.MultiRow.Template

    Private components As System.ComponentModel.IContainer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    '必要なメソッドです。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '必要なメソッドです。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        'セルスタイル
        Dim CellStyle1 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim border1 As New GrapeCity.Win.MultiRow.Border()
        Dim textboxcellstyle1 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle16 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim border2 As New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle17 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim autochangeitemstyl8 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim autochangeitemstyl9 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim autochangeitemstyl10 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim autochangeitemstyl11 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim autochangeitemstyl12 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim autochangeitemstyl13 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim numbercellstyle4 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim numbercellstyle5 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim autochangeitemstyl18 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim numbercellstyle1 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim numbercellstyle2 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim numbercellstyle3 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim numbercellstyle11 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim numbercellstyle9 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim numbercellstyle8 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim numbercellstyle10 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim numbercellstyle12 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim numbercellstyle13 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim autochangeitemstyl19 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim autochangeitemstyl20 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim border4 As New GrapeCity.Win.MultiRow.Border()
        Dim autochangeitemstyl21 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim border5 As New GrapeCity.Win.MultiRow.Border()
        Dim autochangeitemstyl22 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim border6 As New GrapeCity.Win.MultiRow.Border()
        Dim autochangeitemstyl23 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim border7 As New GrapeCity.Win.MultiRow.Border()
        Dim autochangeitemstyl24 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim border8 As New GrapeCity.Win.MultiRow.Border()
        Dim autochangeitemstyl25 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim border9 As New GrapeCity.Win.MultiRow.Border()
        Dim autochangeitemstyl26 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim border10 As New GrapeCity.Win.MultiRow.Border()
        Dim autochangeitemstyl27 As New GrapeCity.Win.MultiRow.CellStyle()
        Dim border11 As New GrapeCity.Win.MultiRow.Border()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.CornerHeaderCell1 = New GrapeCity.Win.MultiRow.CornerHeaderCell()
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell3 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell7 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.HeaderTax8 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.HeaderTax9 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCellGK = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.TbcKnjkmkCd = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcTax1 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcKmkMei = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.ColumnFooterSection1 = New GrapeCity.Win.MultiRow.ColumnFooterSection()
        Me.TextBoxCell1 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcTotalTax1 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcTotalTax8 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcTotalTax7 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcTotalTax5 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcTotalTax4 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcTotalTax3 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcTotalTax2 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcTotalTax9 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcTotalGk = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcTax2 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcTax3 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcTax4 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcTax5 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcTax7 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcTax8 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcTax9 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcGk = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.TbcTax6 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TbcTotalTax6 = New GrapeCity.Win.MultiRow.TextBoxCell()
        '
        'Row
        '
        Me.Row.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.Row.Cells.Add(Me.TbcKnjkmkCd)
        Me.Row.Cells.Add(Me.TbcKmkMei)
        Me.Row.Cells.Add(Me.TbcTax1)
        Me.Row.Cells.Add(Me.TbcTax2)
        Me.Row.Cells.Add(Me.TbcTax3)
        Me.Row.Cells.Add(Me.TbcTax4)
        Me.Row.Cells.Add(Me.TbcTax5)
        Me.Row.Cells.Add(Me.TbcTax7)
        Me.Row.Cells.Add(Me.TbcTax8)
        Me.Row.Cells.Add(Me.TbcTax9)
        Me.Row.Cells.Add(Me.TbcGk)
        Me.Row.Cells.Add(Me.TbcTax6)
        Me.Row.DefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.Row.Height = 21
        Me.Row.Selectable = False
        Me.Row.Width = 1670
        '
        'ColumnHeaderSection1
        '
        Me.ColumnHeaderSection1.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.ColumnHeaderSection1.Cells.Add(Me.CornerHeaderCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell2)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell3)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell4)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell5)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell7)
        Me.ColumnHeaderSection1.Cells.Add(Me.HeaderTax8)
        Me.ColumnHeaderSection1.Cells.Add(Me.HeaderTax9)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCellGK)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell6)
        Me.ColumnHeaderSection1.DefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderSection1.Height = 21
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        Me.ColumnHeaderSection1.Width = 1670
        '
        'CornerHeaderCell1
        '
        Me.CornerHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CornerHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.CornerHeaderCell1.Name = "CornerHeaderCell1"
        Me.CornerHeaderCell1.ReadOnly = False
        Me.CornerHeaderCell1.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Horizontal
        Me.CornerHeaderCell1.Size = New System.Drawing.Size(220, 21)
        Me.CornerHeaderCell1.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.CornerHeaderCell1.TabIndex = 0
        '
        'ColumnHeaderCell1
        '
        Me.ColumnHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(220, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.ReadOnly = False
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(142, 21)
        Me.ColumnHeaderCell1.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell1.TabIndex = 1
        Me.ColumnHeaderCell1.Value = "1課税"
        '
        'ColumnHeaderCell2
        '
        Me.ColumnHeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(362, 0)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.ReadOnly = False
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(142, 21)
        Me.ColumnHeaderCell2.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell2.TabIndex = 2
        Me.ColumnHeaderCell2.Value = "2課税"
        '
        'ColumnHeaderCell3
        '
        Me.ColumnHeaderCell3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell3.Location = New System.Drawing.Point(504, 0)
        Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        Me.ColumnHeaderCell3.ReadOnly = False
        Me.ColumnHeaderCell3.Size = New System.Drawing.Size(142, 21)
        Me.ColumnHeaderCell3.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell3.TabIndex = 9
        Me.ColumnHeaderCell3.Value = "3課税"
        '
        'ColumnHeaderCell4
        '
        Me.ColumnHeaderCell4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(646, 0)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.ReadOnly = False
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(142, 21)
        Me.ColumnHeaderCell4.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell4.TabIndex = 10
        Me.ColumnHeaderCell4.Value = "4課税"
        '
        'ColumnHeaderCell5
        '
        Me.ColumnHeaderCell5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(788, 0)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.ReadOnly = False
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(142, 21)
        Me.ColumnHeaderCell5.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell5.TabIndex = 11
        Me.ColumnHeaderCell5.Value = "5課税"
        '
        'ColumnHeaderCell7
        '
        Me.ColumnHeaderCell7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell7.Location = New System.Drawing.Point(1072, 0)
        Me.ColumnHeaderCell7.Name = "ColumnHeaderCell7"
        Me.ColumnHeaderCell7.ReadOnly = False
        Me.ColumnHeaderCell7.Size = New System.Drawing.Size(142, 21)
        Me.ColumnHeaderCell7.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell7.TabIndex = 13
        Me.ColumnHeaderCell7.Value = "7混合"
        '
        'HeaderTax8
        '
        Me.HeaderTax8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HeaderTax8.Location = New System.Drawing.Point(1214, 0)
        Me.HeaderTax8.Name = "HeaderTax8"
        Me.HeaderTax8.ReadOnly = False
        Me.HeaderTax8.Size = New System.Drawing.Size(142, 21)
        Me.HeaderTax8.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.HeaderTax8.TabIndex = 14
        Me.HeaderTax8.Value = "0非課税"
        '
        'HeaderTax9
        '
        Me.HeaderTax9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HeaderTax9.Location = New System.Drawing.Point(1356, 0)
        Me.HeaderTax9.Name = "HeaderTax9"
        Me.HeaderTax9.ReadOnly = False
        Me.HeaderTax9.Size = New System.Drawing.Size(142, 21)
        Me.HeaderTax9.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.HeaderTax9.TabIndex = 16
        Me.HeaderTax9.Value = "8税外等"
        '
        'ColumnHeaderCellGK
        '
        Me.ColumnHeaderCellGK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCellGK.Location = New System.Drawing.Point(1498, 0)
        Me.ColumnHeaderCellGK.Name = "ColumnHeaderCellGK"
        Me.ColumnHeaderCellGK.ReadOnly = False
        Me.ColumnHeaderCellGK.Size = New System.Drawing.Size(172, 21)
        Me.ColumnHeaderCellGK.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCellGK.TabIndex = 17
        Me.ColumnHeaderCellGK.Value = "科目合計"
        '
        'TbcKnjkmkCd
        '
        Me.TbcKnjkmkCd.Location = New System.Drawing.Point(0, 0)
        Me.TbcKnjkmkCd.Name = "TbcKnjkmkCd"
        Me.TbcKnjkmkCd.ReadOnly = True
        Me.TbcKnjkmkCd.Size = New System.Drawing.Size(60, 21)
        border1.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        border1.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        border1.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle1.Border = border1
        Me.TbcKnjkmkCd.Style = CellStyle1
        Me.TbcKnjkmkCd.TabIndex = 0
        '
        'TbcTax1
        '
        Me.TbcTax1.Location = New System.Drawing.Point(220, 0)
        Me.TbcTax1.MaxLength = 13
        Me.TbcTax1.Name = "TbcTax1"
        Me.TbcTax1.Size = New System.Drawing.Size(142, 21)
        textboxcellstyle1.Format = "N0"
        textboxcellstyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcTax1.Style = textboxcellstyle1
        Me.TbcTax1.TabIndex = 2
        '
        'TbcKmkMei
        '
        Me.TbcKmkMei.Location = New System.Drawing.Point(60, 0)
        Me.TbcKmkMei.Name = "TbcKmkMei"
        Me.TbcKmkMei.ReadOnly = True
        Me.TbcKmkMei.Size = New System.Drawing.Size(160, 21)
        border2.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        border2.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        border2.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle16.Border = border2
        Me.TbcKmkMei.Style = CellStyle16
        Me.TbcKmkMei.TabIndex = 1
        '
        'ColumnFooterSection1
        '
        Me.ColumnFooterSection1.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.ColumnFooterSection1.Cells.Add(Me.TextBoxCell1)
        Me.ColumnFooterSection1.Cells.Add(Me.TbcTotalTax1)
        Me.ColumnFooterSection1.Cells.Add(Me.TbcTotalTax8)
        Me.ColumnFooterSection1.Cells.Add(Me.TbcTotalTax7)
        Me.ColumnFooterSection1.Cells.Add(Me.TbcTotalTax5)
        Me.ColumnFooterSection1.Cells.Add(Me.TbcTotalTax4)
        Me.ColumnFooterSection1.Cells.Add(Me.TbcTotalTax3)
        Me.ColumnFooterSection1.Cells.Add(Me.TbcTotalTax2)
        Me.ColumnFooterSection1.Cells.Add(Me.TbcTotalTax9)
        Me.ColumnFooterSection1.Cells.Add(Me.TbcTotalGk)
        Me.ColumnFooterSection1.Cells.Add(Me.TbcTotalTax6)
        Me.ColumnFooterSection1.DefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1")
        Me.ColumnFooterSection1.Height = 22
        Me.ColumnFooterSection1.Name = "ColumnFooterSection1"
        Me.ColumnFooterSection1.Width = 1670
        '
        'TextBoxCell1
        '
        Me.TextBoxCell1.Location = New System.Drawing.Point(1, 1)
        Me.TextBoxCell1.Name = "TextBoxCell1"
        Me.TextBoxCell1.ReadOnly = True
        Me.TextBoxCell1.Size = New System.Drawing.Size(219, 21)
        CellStyle17.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.Stretch
        CellStyle17.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle17.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.True
        Me.TextBoxCell1.Style = CellStyle17
        Me.TextBoxCell1.TabIndex = 0
        Me.TextBoxCell1.Value = "合計"
        '
        'TbcTotalTax1
        '
        Me.TbcTotalTax1.Location = New System.Drawing.Point(220, 1)
        Me.TbcTotalTax1.Name = "TbcTotalTax1"
        Me.TbcTotalTax1.ReadOnly = True
        Me.TbcTotalTax1.Size = New System.Drawing.Size(142, 21)
        autochangeitemstyl8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcTotalTax1.Style = autochangeitemstyl8
        Me.TbcTotalTax1.TabIndex = 27
        Me.TbcTotalTax1.Value = "123,456,789,012"
        '
        'TbcTotalTax8
        '
        Me.TbcTotalTax8.Location = New System.Drawing.Point(1214, 1)
        Me.TbcTotalTax8.Name = "TbcTotalTax8"
        Me.TbcTotalTax8.ReadOnly = True
        Me.TbcTotalTax8.Size = New System.Drawing.Size(142, 21)
        autochangeitemstyl9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcTotalTax8.Style = autochangeitemstyl9
        Me.TbcTotalTax8.TabIndex = 29
        Me.TbcTotalTax8.Value = "123,456,789,012"
        '
        'TbcTotalTax7
        '
        Me.TbcTotalTax7.Location = New System.Drawing.Point(1072, 1)
        Me.TbcTotalTax7.Name = "TbcTotalTax7"
        Me.TbcTotalTax7.ReadOnly = True
        Me.TbcTotalTax7.Size = New System.Drawing.Size(142, 21)
        autochangeitemstyl10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcTotalTax7.Style = autochangeitemstyl10
        Me.TbcTotalTax7.TabIndex = 30
        Me.TbcTotalTax7.Value = "123,456,789,012"
        '
        'TbcTotalTax5
        '
        Me.TbcTotalTax5.Location = New System.Drawing.Point(788, 1)
        Me.TbcTotalTax5.Name = "TbcTotalTax5"
        Me.TbcTotalTax5.ReadOnly = True
        Me.TbcTotalTax5.Size = New System.Drawing.Size(142, 21)
        autochangeitemstyl11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcTotalTax5.Style = autochangeitemstyl11
        Me.TbcTotalTax5.TabIndex = 32
        Me.TbcTotalTax5.Value = "123,456,789,012"
        '
        'TbcTotalTax4
        '
        Me.TbcTotalTax4.Location = New System.Drawing.Point(646, 1)
        Me.TbcTotalTax4.Name = "TbcTotalTax4"
        Me.TbcTotalTax4.ReadOnly = True
        Me.TbcTotalTax4.Size = New System.Drawing.Size(142, 21)
        autochangeitemstyl12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcTotalTax4.Style = autochangeitemstyl12
        Me.TbcTotalTax4.TabIndex = 33
        Me.TbcTotalTax4.Value = "123,456,789,012"
        '
        'TbcTotalTax3
        '
        Me.TbcTotalTax3.Location = New System.Drawing.Point(504, 1)
        Me.TbcTotalTax3.Name = "TbcTotalTax3"
        Me.TbcTotalTax3.ReadOnly = True
        Me.TbcTotalTax3.Size = New System.Drawing.Size(142, 21)
        autochangeitemstyl13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcTotalTax3.Style = autochangeitemstyl13
        Me.TbcTotalTax3.TabIndex = 34
        Me.TbcTotalTax3.Value = "123,456,789,012"
        '
        'TbcTotalTax2
        '
        Me.TbcTotalTax2.Location = New System.Drawing.Point(362, 1)
        Me.TbcTotalTax2.Name = "TbcTotalTax2"
        Me.TbcTotalTax2.ReadOnly = True
        Me.TbcTotalTax2.Size = New System.Drawing.Size(142, 21)
        numbercellstyle4.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcTotalTax2.Style = numbercellstyle4
        Me.TbcTotalTax2.TabIndex = 35
        Me.TbcTotalTax2.Value = "123,456,789,012"
        '
        'TbcTotalTax9
        '
        Me.TbcTotalTax9.Location = New System.Drawing.Point(1356, 1)
        Me.TbcTotalTax9.Name = "TbcTotalTax9"
        Me.TbcTotalTax9.ReadOnly = True
        Me.TbcTotalTax9.Size = New System.Drawing.Size(142, 21)
        numbercellstyle5.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcTotalTax9.Style = numbercellstyle5
        Me.TbcTotalTax9.TabIndex = 36
        Me.TbcTotalTax9.Value = "123,456,789,012"
        '
        'TbcTotalGk
        '
        Me.TbcTotalGk.Location = New System.Drawing.Point(1498, 1)
        Me.TbcTotalGk.Name = "TbcTotalGk"
        Me.TbcTotalGk.ReadOnly = True
        Me.TbcTotalGk.Size = New System.Drawing.Size(172, 21)
        autochangeitemstyl18.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcTotalGk.Style = autochangeitemstyl18
        Me.TbcTotalGk.TabIndex = 37
        Me.TbcTotalGk.Value = "123,456,789,012"
        '
        'TbcTax2
        '
        Me.TbcTax2.Location = New System.Drawing.Point(362, 0)
        Me.TbcTax2.MaxLength = 13
        Me.TbcTax2.Name = "TbcTax2"
        Me.TbcTax2.Size = New System.Drawing.Size(142, 21)
        numbercellstyle1.Format = "N0"
        numbercellstyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcTax2.Style = numbercellstyle1
        Me.TbcTax2.TabIndex = 3
        '
        'TbcTax3
        '
        Me.TbcTax3.Location = New System.Drawing.Point(504, 0)
        Me.TbcTax3.MaxLength = 13
        Me.TbcTax3.Name = "TbcTax3"
        Me.TbcTax3.Size = New System.Drawing.Size(142, 21)
        numbercellstyle2.Format = "N0"
        numbercellstyle2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcTax3.Style = numbercellstyle2
        Me.TbcTax3.TabIndex = 4
        '
        'TbcTax4
        '
        Me.TbcTax4.Location = New System.Drawing.Point(646, 0)
        Me.TbcTax4.MaxLength = 13
        Me.TbcTax4.Name = "TbcTax4"
        Me.TbcTax4.Size = New System.Drawing.Size(142, 21)
        numbercellstyle3.Format = "N0"
        numbercellstyle3.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcTax4.Style = numbercellstyle3
        Me.TbcTax4.TabIndex = 5
        '
        'TbcTax5
        '
        Me.TbcTax5.Location = New System.Drawing.Point(788, 0)
        Me.TbcTax5.MaxLength = 13
        Me.TbcTax5.Name = "TbcTax5"
        Me.TbcTax5.Size = New System.Drawing.Size(142, 21)
        numbercellstyle11.Format = "N0"
        numbercellstyle11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcTax5.Style = numbercellstyle11
        Me.TbcTax5.TabIndex = 6
        '
        'TbcTax7
        '
        Me.TbcTax7.Location = New System.Drawing.Point(1072, 0)
        Me.TbcTax7.MaxLength = 13
        Me.TbcTax7.Name = "TbcTax7"
        Me.TbcTax7.Size = New System.Drawing.Size(142, 21)
        numbercellstyle9.Format = "N0"
        numbercellstyle9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcTax7.Style = numbercellstyle9
        Me.TbcTax7.TabIndex = 8
        '
        'TbcTax8
        '
        Me.TbcTax8.Location = New System.Drawing.Point(1214, 0)
        Me.TbcTax8.MaxLength = 13
        Me.TbcTax8.Name = "TbcTax8"
        Me.TbcTax8.Size = New System.Drawing.Size(142, 21)
        numbercellstyle8.Format = "N0"
        numbercellstyle8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcTax8.Style = numbercellstyle8
        Me.TbcTax8.TabIndex = 9
        '
        'TbcTax9
        '
        Me.TbcTax9.Location = New System.Drawing.Point(1356, 0)
        Me.TbcTax9.MaxLength = 13
        Me.TbcTax9.Name = "TbcTax9"
        Me.TbcTax9.Size = New System.Drawing.Size(142, 21)
        numbercellstyle10.Format = "N0"
        numbercellstyle10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcTax9.Style = numbercellstyle10
        Me.TbcTax9.TabIndex = 10
        '
        'TbcGk
        '
        Me.TbcGk.Location = New System.Drawing.Point(1498, 0)
        Me.TbcGk.MaxLength = 13
        Me.TbcGk.Name = "TbcGk"
        Me.TbcGk.Size = New System.Drawing.Size(172, 21)
        numbercellstyle12.Format = "N0"
        numbercellstyle12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcGk.Style = numbercellstyle12
        Me.TbcGk.TabIndex = 11
        '
        'ColumnHeaderCell6
        '
        Me.ColumnHeaderCell6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(930, 0)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.ReadOnly = False
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(142, 21)
        Me.ColumnHeaderCell6.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell6.TabIndex = 18
        Me.ColumnHeaderCell6.Value = "6課税"
        '
        'TbcTax6
        '
        Me.TbcTax6.Location = New System.Drawing.Point(930, 0)
        Me.TbcTax6.MaxLength = 13
        Me.TbcTax6.Name = "TbcTax6"
        Me.TbcTax6.Size = New System.Drawing.Size(142, 21)
        numbercellstyle13.Format = "N0"
        numbercellstyle13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcTax6.Style = numbercellstyle13
        Me.TbcTax6.TabIndex = 7
        '
        'TbcTotalTax6
        '
        Me.TbcTotalTax6.Location = New System.Drawing.Point(930, 1)
        Me.TbcTotalTax6.Name = "TbcTotalTax6"
        Me.TbcTotalTax6.ReadOnly = True
        Me.TbcTotalTax6.Size = New System.Drawing.Size(142, 21)
        autochangeitemstyl19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcTotalTax6.Style = autochangeitemstyl19
        Me.TbcTotalTax6.TabIndex = 38
        Me.TbcTotalTax6.Value = "123,456,789,012"
        '
        'TmpTblSekiKssKmkList
        '
        Me.AlternatingRowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.ColumnFooters.AddRange(New GrapeCity.Win.MultiRow.ColumnFooterSection() {Me.ColumnFooterSection1})
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        autochangeitemstyl20.BackColor = System.Drawing.SystemColors.Control
        autochangeitemstyl20.BackgroundGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(Nothing, GrapeCity.Win.MultiRow.GradientStyle.None, GrapeCity.Win.MultiRow.GradientDirection.Forward)
        autochangeitemstyl20.Border = border4
        autochangeitemstyl20.DisabledBackColor = System.Drawing.SystemColors.Control
        autochangeitemstyl20.DisabledForeColor = System.Drawing.SystemColors.GrayText
        autochangeitemstyl20.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        autochangeitemstyl20.ForeColor = System.Drawing.SystemColors.WindowText
        autochangeitemstyl20.Format = ""
        autochangeitemstyl20.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Forward
        autochangeitemstyl20.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.None
        autochangeitemstyl20.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        autochangeitemstyl20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        autochangeitemstyl20.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Normal
        autochangeitemstyl20.LineAdjustment = GrapeCity.Win.MultiRow.LineAdjustment.Near
        autochangeitemstyl20.Margin = New System.Windows.Forms.Padding(0)
        autochangeitemstyl20.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.True
        autochangeitemstyl20.Padding = New System.Windows.Forms.Padding(0)
        autochangeitemstyl20.PatternColor = System.Drawing.SystemColors.WindowText
        autochangeitemstyl20.PatternStyle = GrapeCity.Win.MultiRow.MultiRowHatchStyle.None
        autochangeitemstyl20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        autochangeitemstyl20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        autochangeitemstyl20.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.Near
        autochangeitemstyl20.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        autochangeitemstyl20.TextAngle = 0.0!
        autochangeitemstyl20.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        autochangeitemstyl20.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.Overlay
        autochangeitemstyl20.TextIndent = 0
        autochangeitemstyl20.TextVertical = GrapeCity.Win.MultiRow.MultiRowTriState.False
        autochangeitemstyl20.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.False
        autochangeitemstyl20.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.True
        Me.ColumnHeadersDefaultHeaderCellStyle = autochangeitemstyl20
        Me.Height = 64
        autochangeitemstyl21.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(189, Byte), Integer))
        border5.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(189, Byte), Integer)))
        autochangeitemstyl21.Border = border5
        autochangeitemstyl21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        autochangeitemstyl21.ForeColor = System.Drawing.Color.White
        autochangeitemstyl21.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.Stretch
        autochangeitemstyl21.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.True
        autochangeitemstyl22.BackColor = System.Drawing.Color.White
        border6.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer)))
        autochangeitemstyl22.Border = border6
        autochangeitemstyl22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        autochangeitemstyl22.ForeColor = System.Drawing.SystemColors.WindowText
        autochangeitemstyl22.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        autochangeitemstyl22.SelectionForeColor = System.Drawing.Color.Black
        autochangeitemstyl23.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        border7.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer)))
        autochangeitemstyl23.Border = border7
        autochangeitemstyl23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        autochangeitemstyl23.ForeColor = System.Drawing.SystemColors.WindowText
        autochangeitemstyl23.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        autochangeitemstyl23.SelectionForeColor = System.Drawing.Color.Black
        autochangeitemstyl24.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        border8.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer)))
        autochangeitemstyl24.Border = border8
        autochangeitemstyl24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        autochangeitemstyl24.ForeColor = System.Drawing.Color.White
        autochangeitemstyl25.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        border9.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer)))
        autochangeitemstyl25.Border = border9
        autochangeitemstyl25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        autochangeitemstyl25.ForeColor = System.Drawing.SystemColors.WindowText
        autochangeitemstyl25.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        autochangeitemstyl25.SelectionForeColor = System.Drawing.Color.Black
        autochangeitemstyl26.BackColor = System.Drawing.Color.CornflowerBlue
        border10.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer)))
        autochangeitemstyl26.Border = border10
        autochangeitemstyl26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        autochangeitemstyl26.ForeColor = System.Drawing.SystemColors.WindowText
        autochangeitemstyl26.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        autochangeitemstyl26.SelectionForeColor = System.Drawing.Color.Black
        autochangeitemstyl27.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        border11.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer)))
        autochangeitemstyl27.Border = border11
        autochangeitemstyl27.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        autochangeitemstyl27.ForeColor = System.Drawing.SystemColors.WindowText
        autochangeitemstyl27.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        autochangeitemstyl27.SelectionForeColor = System.Drawing.Color.Black
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", autochangeitemstyl21), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", autochangeitemstyl22), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", autochangeitemstyl23), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", autochangeitemstyl24), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyleMainKmk", autochangeitemstyl25), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2", autochangeitemstyl26), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeader", autochangeitemstyl27)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.Width = 1670

    End Sub

    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Friend WithEvents TbcKnjkmkCd As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcTax1 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcKmkMei As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents CornerHeaderCell1 As GrapeCity.Win.MultiRow.CornerHeaderCell
    Friend WithEvents ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell3 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell4 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell5 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell7 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents HeaderTax8 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents HeaderTax9 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnFooterSection1 As GrapeCity.Win.MultiRow.ColumnFooterSection
    Friend WithEvents TextBoxCell1 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcTotalTax1 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcTotalTax8 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcTotalTax7 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcTotalTax5 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcTotalTax4 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcTotalTax3 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcTotalTax2 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcTotalTax9 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcTax2 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcTax3 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcTax4 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcTax5 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcTax7 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcTax8 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcTax9 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcGk As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents ColumnHeaderCellGK As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents TbcTotalGk As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcTax6 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents ColumnHeaderCell6 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents TbcTotalTax6 As GrapeCity.Win.MultiRow.TextBoxCell

End Class
End Namespace
