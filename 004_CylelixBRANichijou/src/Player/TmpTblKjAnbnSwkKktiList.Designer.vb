Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(True)> _
Partial Public Class TmpTblKjAnbnSwkKktiList
    Inherits GrapeCity.Win.MultiRow.Template

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border11 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border12 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle27 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle28 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle29 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle30 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle24 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle25 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle31 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle26 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle42 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle32 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle33 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle43 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell3 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell7 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell9 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell8 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell10 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell11 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell12 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell14 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell13 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.LbcKrktKmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktHjKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktKmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcTkyMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcNo = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktMoney = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktHjKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktMoney = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcFkgKbn = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktHjKmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktHjKmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKkrktZKbn = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktZKbn = New GrapeCity.Win.MultiRow.LabelCell()
        Me.RowHeaderCell1 = New GrapeCity.Win.MultiRow.RowHeaderCell()
        Me.Row.Cells.AddRange(New GrapeCity.Win.MultiRow.Cell() {Me.RowHeaderCell1, Me.LbcNo, Me.LbcKrktMoney, Me.LbcKrktKmkCd, Me.LbcKrktHjKmkCd, Me.LbcKrktKmkMei, Me.LbcKrktHjKmkMei, Me.LbcTkyMei, Me.LbcKsktKmkCd, Me.LbcKsktHjKmkCd, Me.LbcKsktKmkMei, Me.LbcKsktHjKmkMei, Me.LbcKsktMoney, Me.LbcFkgKbn, Me.LbcKkrktZKbn, Me.LbcKsktZKbn})
        Me.Row.Height = 66
        Me.ColumnHeaderSection1.Cells.AddRange(New GrapeCity.Win.MultiRow.Cell() {Me.ColumnHeaderCell4, Me.ColumnHeaderCell3, Me.ColumnHeaderCell1, Me.ColumnHeaderCell6, Me.ColumnHeaderCell7, Me.ColumnHeaderCell5, Me.ColumnHeaderCell9, Me.ColumnHeaderCell8, Me.ColumnHeaderCell10, Me.ColumnHeaderCell11, Me.ColumnHeaderCell12, Me.ColumnHeaderCell14, Me.ColumnHeaderCell2, Me.ColumnHeaderCell13})
        Me.ColumnHeaderSection1.Height = 42
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        Me.ColumnHeaderCell4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(0, 0)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.ReadOnly = False
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(15, 42)
        Me.ColumnHeaderCell4.Style = CType(New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), GrapeCity.Win.MultiRow.NamedCellStyle)
        Me.ColumnHeaderCell4.TabIndex = 0
        Me.ColumnHeaderCell3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell3.Location = New System.Drawing.Point(15, 0)
        Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        Me.ColumnHeaderCell3.ReadOnly = False
        Me.ColumnHeaderCell3.Size = New System.Drawing.Size(32, 42)
        Me.ColumnHeaderCell3.Style = CType(New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), GrapeCity.Win.MultiRow.NamedCellStyle)
        Me.ColumnHeaderCell3.TabIndex = 1
        Me.ColumnHeaderCell3.Value = "No"
        Me.ColumnHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(47, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.ReadOnly = False
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(128, 21)
        Me.ColumnHeaderCell1.Style = CType(New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), GrapeCity.Win.MultiRow.NamedCellStyle)
        Me.ColumnHeaderCell1.TabIndex = 2
        Me.ColumnHeaderCell1.Value = "金　 額"
        Me.ColumnHeaderCell6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(213, 0)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.ReadOnly = False
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(105, 21)
        Me.ColumnHeaderCell6.Style = CType(New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), GrapeCity.Win.MultiRow.NamedCellStyle)
        Me.ColumnHeaderCell6.TabIndex = 5
        Me.ColumnHeaderCell6.Value = "借方科目"
        Me.ColumnHeaderCell7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell7.Location = New System.Drawing.Point(213, 21)
        Me.ColumnHeaderCell7.Name = "ColumnHeaderCell7"
        Me.ColumnHeaderCell7.ReadOnly = False
        Me.ColumnHeaderCell7.Size = New System.Drawing.Size(105, 21)
        Me.ColumnHeaderCell7.Style = CType(New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), GrapeCity.Win.MultiRow.NamedCellStyle)
        Me.ColumnHeaderCell7.TabIndex = 6
        Me.ColumnHeaderCell7.Value = "補助科目"
        Me.ColumnHeaderCell5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(175, 0)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.ReadOnly = False
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(38, 42)
        Me.ColumnHeaderCell5.Style = CType(New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), GrapeCity.Win.MultiRow.NamedCellStyle)
        Me.ColumnHeaderCell5.TabIndex = 8
        Me.ColumnHeaderCell5.Value = "ｺｰﾄﾞ"
        Me.ColumnHeaderCell9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell9.Location = New System.Drawing.Point(452, 0)
        Me.ColumnHeaderCell9.Name = "ColumnHeaderCell9"
        Me.ColumnHeaderCell9.ReadOnly = False
        Me.ColumnHeaderCell9.Size = New System.Drawing.Size(38, 42)
        Me.ColumnHeaderCell9.Style = CType(New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), GrapeCity.Win.MultiRow.NamedCellStyle)
        Me.ColumnHeaderCell9.TabIndex = 9
        Me.ColumnHeaderCell9.Value = "ｺｰﾄﾞ"
        Me.ColumnHeaderCell8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell8.Location = New System.Drawing.Point(318, 0)
        Me.ColumnHeaderCell8.Name = "ColumnHeaderCell8"
        Me.ColumnHeaderCell8.ReadOnly = False
        Me.ColumnHeaderCell8.Size = New System.Drawing.Size(134, 42)
        Me.ColumnHeaderCell8.Style = CType(New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), GrapeCity.Win.MultiRow.NamedCellStyle)
        Me.ColumnHeaderCell8.TabIndex = 7
        Me.ColumnHeaderCell8.Value = "摘　　　要"
        Me.ColumnHeaderCell10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell10.Location = New System.Drawing.Point(490, 0)
        Me.ColumnHeaderCell10.Name = "ColumnHeaderCell10"
        Me.ColumnHeaderCell10.ReadOnly = False
        Me.ColumnHeaderCell10.Size = New System.Drawing.Size(105, 21)
        Me.ColumnHeaderCell10.Style = CType(New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), GrapeCity.Win.MultiRow.NamedCellStyle)
        Me.ColumnHeaderCell10.TabIndex = 19
        Me.ColumnHeaderCell10.Value = "貸方科目"
        Me.ColumnHeaderCell11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell11.Location = New System.Drawing.Point(490, 21)
        Me.ColumnHeaderCell11.Name = "ColumnHeaderCell11"
        Me.ColumnHeaderCell11.ReadOnly = False
        Me.ColumnHeaderCell11.Size = New System.Drawing.Size(105, 21)
        Me.ColumnHeaderCell11.Style = CType(New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), GrapeCity.Win.MultiRow.NamedCellStyle)
        Me.ColumnHeaderCell11.TabIndex = 20
        Me.ColumnHeaderCell11.Value = "補助科目"
        Me.ColumnHeaderCell12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell12.Location = New System.Drawing.Point(595, 0)
        Me.ColumnHeaderCell12.Name = "ColumnHeaderCell12"
        Me.ColumnHeaderCell12.ReadOnly = False
        Me.ColumnHeaderCell12.Size = New System.Drawing.Size(127, 21)
        Me.ColumnHeaderCell12.Style = CType(New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), GrapeCity.Win.MultiRow.NamedCellStyle)
        Me.ColumnHeaderCell12.TabIndex = 21
        Me.ColumnHeaderCell12.Value = "金　 額"
        Me.ColumnHeaderCell14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell14.Location = New System.Drawing.Point(722, 0)
        Me.ColumnHeaderCell14.Name = "ColumnHeaderCell14"
        Me.ColumnHeaderCell14.ReadOnly = False
        Me.ColumnHeaderCell14.Size = New System.Drawing.Size(28, 42)
        Me.ColumnHeaderCell14.Style = CType(New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), GrapeCity.Win.MultiRow.NamedCellStyle)
        Me.ColumnHeaderCell14.TabIndex = 23
        Me.ColumnHeaderCell14.ToolTipText = "税区分"
        Me.ColumnHeaderCell14.Value = "複合"
        Me.ColumnHeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(47, 21)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.ReadOnly = False
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(128, 21)
        Me.ColumnHeaderCell2.Style = CType(New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), GrapeCity.Win.MultiRow.NamedCellStyle)
        Me.ColumnHeaderCell2.TabIndex = 24
        Me.ColumnHeaderCell2.Value = "税区分"
        Me.ColumnHeaderCell13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell13.Location = New System.Drawing.Point(595, 21)
        Me.ColumnHeaderCell13.Name = "ColumnHeaderCell13"
        Me.ColumnHeaderCell13.ReadOnly = False
        Me.ColumnHeaderCell13.Size = New System.Drawing.Size(127, 21)
        Me.ColumnHeaderCell13.Style = CType(New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), GrapeCity.Win.MultiRow.NamedCellStyle)
        Me.ColumnHeaderCell13.TabIndex = 25
        Me.ColumnHeaderCell13.Value = "税区分"
        Me.LbcKrktKmkCd.Location = New System.Drawing.Point(175, 0)
        Me.LbcKrktKmkCd.Name = "LbcKrktKmkCd"
        Me.LbcKrktKmkCd.Size = New System.Drawing.Size(38, 33)
        CellStyle2.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKrktKmkCd.Style = CellStyle2
        Me.LbcKrktKmkCd.TabIndex = 40
        Me.LbcKrktKmkMei.Location = New System.Drawing.Point(213, 0)
        Me.LbcKrktKmkMei.Name = "LbcKrktKmkMei"
        Me.LbcKrktKmkMei.Size = New System.Drawing.Size(105, 33)
        CellStyle10.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKrktKmkMei.Style = CellStyle10
        Me.LbcKrktKmkMei.TabIndex = 60
        Me.LbcKrktHjKmkMei.Location = New System.Drawing.Point(213, 33)
        Me.LbcKrktHjKmkMei.Name = "LbcKrktHjKmkMei"
        Me.LbcKrktHjKmkMei.Size = New System.Drawing.Size(105, 33)
        CellStyle6.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle6.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKrktHjKmkMei.Style = CellStyle6
        Me.LbcKrktHjKmkMei.TabIndex = 70
        Me.LbcKsktKmkCd.Location = New System.Drawing.Point(452, 0)
        Me.LbcKsktKmkCd.Name = "LbcKsktKmkCd"
        Me.LbcKsktKmkCd.Size = New System.Drawing.Size(38, 33)
        CellStyle7.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle7.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKsktKmkCd.Style = CellStyle7
        Me.LbcKsktKmkCd.TabIndex = 90
        Me.LbcTkyMei.Location = New System.Drawing.Point(318, 0)
        Me.LbcTkyMei.Name = "LbcTkyMei"
        Me.LbcTkyMei.Size = New System.Drawing.Size(134, 66)
        CellStyle11.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.TopLeft
        Me.LbcTkyMei.Style = CellStyle11
        Me.LbcTkyMei.TabIndex = 80
        Me.LbcNo.Location = New System.Drawing.Point(15, 0)
        Me.LbcNo.Name = "LbcNo"
        Me.LbcNo.Size = New System.Drawing.Size(32, 66)
        CellStyle15.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcNo.Style = CellStyle15
        Me.LbcNo.TabIndex = 10
        Me.LbcKrktMoney.Location = New System.Drawing.Point(47, 0)
        Me.LbcKrktMoney.Name = "LbcKrktMoney"
        Me.LbcKrktMoney.Size = New System.Drawing.Size(128, 33)
        CellStyle17.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle17.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcKrktMoney.Style = CellStyle17
        Me.LbcKrktMoney.TabIndex = 20
        Me.LbcKsktKmkMei.Location = New System.Drawing.Point(490, 0)
        Me.LbcKsktKmkMei.Name = "LbcKsktKmkMei"
        Me.LbcKsktKmkMei.Size = New System.Drawing.Size(105, 33)
        CellStyle27.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle27.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKsktKmkMei.Style = CellStyle27
        Me.LbcKsktKmkMei.TabIndex = 110
        Me.LbcKsktHjKmkMei.Location = New System.Drawing.Point(490, 33)
        Me.LbcKsktHjKmkMei.Name = "LbcKsktHjKmkMei"
        Me.LbcKsktHjKmkMei.Size = New System.Drawing.Size(105, 33)
        CellStyle28.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle28.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKsktHjKmkMei.Style = CellStyle28
        Me.LbcKsktHjKmkMei.TabIndex = 120
        Me.LbcKsktMoney.Location = New System.Drawing.Point(595, 0)
        Me.LbcKsktMoney.Name = "LbcKsktMoney"
        Me.LbcKsktMoney.Size = New System.Drawing.Size(127, 33)
        CellStyle29.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle29.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcKsktMoney.Style = CellStyle29
        Me.LbcKsktMoney.TabIndex = 130
        Me.LbcFkgKbn.Location = New System.Drawing.Point(722, 0)
        Me.LbcFkgKbn.Name = "LbcFkgKbn"
        Me.LbcFkgKbn.Size = New System.Drawing.Size(28, 66)
        CellStyle30.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle30.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LbcFkgKbn.Style = CellStyle30
        Me.LbcFkgKbn.TabIndex = 150
        Me.LbcKrktHjKmkCd.Location = New System.Drawing.Point(175, 33)
        Me.LbcKrktHjKmkCd.Name = "LbcKrktHjKmkCd"
        Me.LbcKrktHjKmkCd.Size = New System.Drawing.Size(38, 33)
        CellStyle1.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKrktHjKmkCd.Style = CellStyle1
        Me.LbcKrktHjKmkCd.TabIndex = 50
        Me.LbcKsktHjKmkCd.Location = New System.Drawing.Point(452, 33)
        Me.LbcKsktHjKmkCd.Name = "LbcKsktHjKmkCd"
        Me.LbcKsktHjKmkCd.Size = New System.Drawing.Size(38, 33)
        CellStyle8.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKsktHjKmkCd.Style = CellStyle8
        Me.LbcKsktHjKmkCd.TabIndex = 100
        Me.LbcKkrktZKbn.Location = New System.Drawing.Point(47, 33)
        Me.LbcKkrktZKbn.Name = "LbcKkrktZKbn"
        Me.LbcKkrktZKbn.Size = New System.Drawing.Size(128, 33)
        CellStyle22.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle22.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKkrktZKbn.Style = CellStyle22
        Me.LbcKkrktZKbn.TabIndex = 30
        Me.LbcKsktZKbn.Location = New System.Drawing.Point(595, 33)
        Me.LbcKsktZKbn.Name = "LbcKsktZKbn"
        Me.LbcKsktZKbn.Size = New System.Drawing.Size(127, 33)
        CellStyle4.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle4.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKsktZKbn.Style = CellStyle4
        Me.LbcKsktZKbn.TabIndex = 140
        Me.RowHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RowHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.RowHeaderCell1.Name = "RowHeaderCell1"
        Me.RowHeaderCell1.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        Me.RowHeaderCell1.Size = New System.Drawing.Size(15, 66)
        Me.RowHeaderCell1.Style = CType(New GrapeCity.Win.MultiRow.NamedCellStyle("RowHeaderStyle1"), GrapeCity.Win.MultiRow.NamedCellStyle)
        Me.RowHeaderCell1.TabIndex = 11
        Me.RowHeaderCell1.TabStop = False
        Me.AlternatingRowsDefaultCellStyle = CType(New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1"), GrapeCity.Win.MultiRow.NamedCellStyle)
        Me.ColumnFootersDefaultCellStyle = CType(New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1"), GrapeCity.Win.MultiRow.NamedCellStyle)
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.ColumnHeadersDefaultCellStyle = CType(New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), GrapeCity.Win.MultiRow.NamedCellStyle)
        Me.ColumnHeadersDefaultHeaderCellStyle = CType(New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1"), GrapeCity.Win.MultiRow.NamedCellStyle)
        CellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(189, Byte), Integer))
        Border1.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        CellStyle20.Border = Border1
        CellStyle20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle20.ForeColor = System.Drawing.Color.White
        CellStyle20.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle20.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle18.BackColor = System.Drawing.Color.White
        CellStyle18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle18.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle18.SelectionForeColor = System.Drawing.Color.Black
        CellStyle18.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        CellStyle21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle21.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle21.SelectionForeColor = System.Drawing.Color.Black
        CellStyle21.Tag = "218, 240, 250"
        CellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        CellStyle19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle19.ForeColor = System.Drawing.Color.White
        CellStyle19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle13.BackColor = System.Drawing.Color.CornflowerBlue
        CellStyle13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle13.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle13.SelectionForeColor = System.Drawing.Color.Black
        CellStyle13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle14.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle14.SelectionForeColor = System.Drawing.Color.Black
        CellStyle14.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle5.SelectionForeColor = System.Drawing.Color.Black
        CellStyle5.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border2.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        Border2.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        Border2.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        CellStyle12.Border = Border2
        CellStyle12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle12.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle12.SelectionForeColor = System.Drawing.Color.Black
        CellStyle12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle24.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border3.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        Border3.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        Border3.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        CellStyle24.Border = Border3
        CellStyle24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle24.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle24.SelectionForeColor = System.Drawing.Color.Black
        CellStyle24.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle25.BackColor = System.Drawing.Color.CornflowerBlue
        Border4.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        Border4.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        Border4.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        CellStyle25.Border = Border4
        CellStyle25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle25.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle25.SelectionForeColor = System.Drawing.Color.Black
        CellStyle25.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle31.BackColor = System.Drawing.Color.CornflowerBlue
        Border5.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        Border5.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        Border5.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        CellStyle31.Border = Border5
        CellStyle31.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle31.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle31.SelectionForeColor = System.Drawing.Color.Black
        CellStyle31.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        CellStyle16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle16.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle16.SelectionForeColor = System.Drawing.Color.Black
        CellStyle16.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle26.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border7.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        Border7.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        Border7.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        CellStyle26.Border = Border7
        CellStyle26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle26.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle26.SelectionForeColor = System.Drawing.Color.Black
        CellStyle26.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border8.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        Border8.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        Border8.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        CellStyle9.Border = Border8
        CellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle9.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle9.SelectionForeColor = System.Drawing.Color.Black
        CellStyle9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle23.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle23.SelectionForeColor = System.Drawing.Color.Black
        CellStyle23.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle42.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle42.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.BACKWARD_DIAGONAL
        CellStyle42.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Gradient
        Border11.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        Border11.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        CellStyle32.Border = Border11
        CellStyle32.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle32.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.VERTICAL
        CellStyle32.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.RoundedBorder
        Border12.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        Border12.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        Border12.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        CellStyle33.Border = Border12
        CellStyle33.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle33.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.FORWARD_DIAGONAL
        CellStyle33.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Gradient
        Border6.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        Border6.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        Border6.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.[Double], System.Drawing.Color.Silver)
        CellStyle43.Border = Border6
        CellStyle43.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle43.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.VERTICAL
        CellStyle43.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Gradient
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", CellStyle20), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle18), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", CellStyle21), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", CellStyle19), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2", CellStyle13), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeader", CellStyle14), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCommonWithAssistantStyle", CellStyle5), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderLeft", CellStyle12), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderRight", CellStyle24), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Left", CellStyle25), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Right", CellStyle31), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1", CellStyle16), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Left", CellStyle26), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Right", CellStyle9), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellSelectedStyle1", CellStyle23), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyle1", CellStyle42), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleMid", CellStyle32), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleTop", CellStyle33), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleBottom", CellStyle43)})
        Me.RowsDefaultCellStyle = CType(New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1"), GrapeCity.Win.MultiRow.NamedCellStyle)
        Me.Width = 750
    End Sub
    Friend WithEvents LbcKrktKmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktHjKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktKmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcTkyMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcNo As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktMoney As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktHjKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktMoney As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcFkgKbn As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktHjKmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktHjKmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKkrktZKbn As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktZKbn As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents ColumnHeaderCell4 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell3 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell6 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell7 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell5 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell9 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell8 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell10 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell11 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell12 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell14 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell13 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents RowHeaderCell1 As GrapeCity.Win.MultiRow.RowHeaderCell

End Class
End Namespace
