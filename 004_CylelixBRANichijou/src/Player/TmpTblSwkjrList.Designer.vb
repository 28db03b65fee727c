Namespace Player
<System.ComponentModel.ToolboxItem(True)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TmpTblSwkjrList
    Inherits GrapeCity.Win.MultiRow.Template

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Template はコンポーネント デザイナでの編集に必要です。
    'Template はデザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle24 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle25 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle26 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle27 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle28 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle29 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle30 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle31 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle32 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border9 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle33 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border10 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.ColumnHeaderCell3 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell8 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell7 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell9 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell10 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell11 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell12 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell13 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.LbcNo = New GrapeCity.Win.MultiRow.LabelCell()
        Me.TbcKwdMei = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.CmcKrktZKbn = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.CmcKrktKmkCd = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.TbcKrktHjKmkCd = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcKrktKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktHjKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.CmcKsktKmkCd = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.TbcKsktHjKmkCd = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcKsktKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktHjKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.CmcKsktZKbn = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.TbcTkyMei = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcFkgKbn = New GrapeCity.Win.MultiRow.LabelCell()
        Me.RowHeaderCell1 = New GrapeCity.Win.MultiRow.RowHeaderCell()
        '
        'Row
        '
        Me.Row.Cells.Add(Me.RowHeaderCell1)
        Me.Row.Cells.Add(Me.LbcNo)
        Me.Row.Cells.Add(Me.TbcKwdMei)
        Me.Row.Cells.Add(Me.CmcKrktZKbn)
        Me.Row.Cells.Add(Me.CmcKrktKmkCd)
        Me.Row.Cells.Add(Me.TbcKrktHjKmkCd)
        Me.Row.Cells.Add(Me.LbcKrktKmkMei)
        Me.Row.Cells.Add(Me.LbcKrktHjKmkMei)
        Me.Row.Cells.Add(Me.TbcTkyMei)
        Me.Row.Cells.Add(Me.CmcKsktKmkCd)
        Me.Row.Cells.Add(Me.TbcKsktHjKmkCd)
        Me.Row.Cells.Add(Me.LbcKsktKmkMei)
        Me.Row.Cells.Add(Me.LbcKsktHjKmkMei)
        Me.Row.Cells.Add(Me.CmcKsktZKbn)
        Me.Row.Cells.Add(Me.LbcFkgKbn)
        Me.Row.Height = 74
        Me.Row.Width = 797
        '
        'ColumnHeaderSection1
        '
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell3)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell4)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell5)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell2)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell6)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell8)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell7)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell9)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell10)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell11)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell12)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell13)
        Me.ColumnHeaderSection1.Height = 42
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        Me.ColumnHeaderSection1.Width = 797
        '
        'ColumnHeaderCell3
        '
        Me.ColumnHeaderCell3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell3.Location = New System.Drawing.Point(0, 0)
        Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        Me.ColumnHeaderCell3.ReadOnly = False
        Me.ColumnHeaderCell3.Size = New System.Drawing.Size(16, 42)
        Me.ColumnHeaderCell3.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell3.TabIndex = 0
        Me.ColumnHeaderCell3.TabStop = False
        '
        'ColumnHeaderCell4
        '
        Me.ColumnHeaderCell4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(16, 0)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.ReadOnly = False
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(37, 42)
        Me.ColumnHeaderCell4.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell4.TabIndex = 1
        Me.ColumnHeaderCell4.TabStop = False
        Me.ColumnHeaderCell4.Value = "No"
        '
        'ColumnHeaderCell5
        '
        Me.ColumnHeaderCell5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(53, 0)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.ReadOnly = False
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(73, 42)
        Me.ColumnHeaderCell5.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell5.TabIndex = 2
        Me.ColumnHeaderCell5.TabStop = False
        Me.ColumnHeaderCell5.Value = "キーワード"
        '
        'ColumnHeaderCell2
        '
        Me.ColumnHeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(224, 0)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.ReadOnly = False
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(51, 42)
        Me.ColumnHeaderCell2.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell2.TabIndex = 5
        Me.ColumnHeaderCell2.TabStop = False
        Me.ColumnHeaderCell2.Value = "コード"
        '
        'ColumnHeaderCell6
        '
        Me.ColumnHeaderCell6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(275, 0)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.ReadOnly = False
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(112, 21)
        Me.ColumnHeaderCell6.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell6.TabIndex = 6
        Me.ColumnHeaderCell6.TabStop = False
        Me.ColumnHeaderCell6.Value = "借方科目"
        '
        'ColumnHeaderCell1
        '
        Me.ColumnHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(126, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.ReadOnly = False
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(98, 42)
        Me.ColumnHeaderCell1.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell1.TabIndex = 8
        Me.ColumnHeaderCell1.TabStop = False
        Me.ColumnHeaderCell1.Value = "税区分"
        '
        'ColumnHeaderCell8
        '
        Me.ColumnHeaderCell8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell8.Location = New System.Drawing.Point(387, 0)
        Me.ColumnHeaderCell8.Name = "ColumnHeaderCell8"
        Me.ColumnHeaderCell8.ReadOnly = False
        Me.ColumnHeaderCell8.Size = New System.Drawing.Size(128, 42)
        Me.ColumnHeaderCell8.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell8.TabIndex = 9
        Me.ColumnHeaderCell8.TabStop = False
        Me.ColumnHeaderCell8.Value = "摘　　　要"
        '
        'ColumnHeaderCell7
        '
        Me.ColumnHeaderCell7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell7.Location = New System.Drawing.Point(275, 21)
        Me.ColumnHeaderCell7.Name = "ColumnHeaderCell7"
        Me.ColumnHeaderCell7.ReadOnly = False
        Me.ColumnHeaderCell7.Size = New System.Drawing.Size(112, 21)
        Me.ColumnHeaderCell7.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell7.TabIndex = 7
        Me.ColumnHeaderCell7.TabStop = False
        Me.ColumnHeaderCell7.Value = "補助科目"
        '
        'ColumnHeaderCell9
        '
        Me.ColumnHeaderCell9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell9.Location = New System.Drawing.Point(515, 0)
        Me.ColumnHeaderCell9.Name = "ColumnHeaderCell9"
        Me.ColumnHeaderCell9.ReadOnly = False
        Me.ColumnHeaderCell9.Size = New System.Drawing.Size(51, 42)
        Me.ColumnHeaderCell9.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell9.TabIndex = 19
        Me.ColumnHeaderCell9.TabStop = False
        Me.ColumnHeaderCell9.Value = "コード"
        '
        'ColumnHeaderCell10
        '
        Me.ColumnHeaderCell10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell10.Location = New System.Drawing.Point(566, 0)
        Me.ColumnHeaderCell10.Name = "ColumnHeaderCell10"
        Me.ColumnHeaderCell10.ReadOnly = False
        Me.ColumnHeaderCell10.Size = New System.Drawing.Size(107, 21)
        Me.ColumnHeaderCell10.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell10.TabIndex = 20
        Me.ColumnHeaderCell10.TabStop = False
        Me.ColumnHeaderCell10.Value = "貸方科目"
        '
        'ColumnHeaderCell11
        '
        Me.ColumnHeaderCell11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell11.Location = New System.Drawing.Point(566, 21)
        Me.ColumnHeaderCell11.Name = "ColumnHeaderCell11"
        Me.ColumnHeaderCell11.ReadOnly = False
        Me.ColumnHeaderCell11.Size = New System.Drawing.Size(107, 21)
        Me.ColumnHeaderCell11.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell11.TabIndex = 21
        Me.ColumnHeaderCell11.TabStop = False
        Me.ColumnHeaderCell11.Value = "補助科目"
        '
        'ColumnHeaderCell12
        '
        Me.ColumnHeaderCell12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell12.Location = New System.Drawing.Point(673, 0)
        Me.ColumnHeaderCell12.Name = "ColumnHeaderCell12"
        Me.ColumnHeaderCell12.ReadOnly = False
        Me.ColumnHeaderCell12.Size = New System.Drawing.Size(98, 42)
        Me.ColumnHeaderCell12.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell12.TabIndex = 23
        Me.ColumnHeaderCell12.TabStop = False
        Me.ColumnHeaderCell12.Value = "税区分"
        '
        'ColumnHeaderCell13
        '
        Me.ColumnHeaderCell13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell13.Location = New System.Drawing.Point(771, 0)
        Me.ColumnHeaderCell13.Name = "ColumnHeaderCell13"
        Me.ColumnHeaderCell13.ReadOnly = False
        Me.ColumnHeaderCell13.Size = New System.Drawing.Size(26, 42)
        Me.ColumnHeaderCell13.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell13.TabIndex = 24
        Me.ColumnHeaderCell13.TabStop = False
        Me.ColumnHeaderCell13.Value = "複合"
        '
        'LbcNo
        '
        Me.LbcNo.Location = New System.Drawing.Point(16, 0)
        Me.LbcNo.Name = "LbcNo"
        Me.LbcNo.Size = New System.Drawing.Size(37, 74)
        CellStyle1.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        CellStyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcNo.Style = CellStyle1
        Me.LbcNo.TabIndex = 20
        Me.LbcNo.TabStop = False
        '
        'TbcKwdMei
        '
        Me.TbcKwdMei.HighlightText = True
        Me.TbcKwdMei.Location = New System.Drawing.Point(53, 0)
        Me.TbcKwdMei.MaxLength = 7
        Me.TbcKwdMei.Name = "TbcKwdMei"
        Me.TbcKwdMei.Size = New System.Drawing.Size(73, 74)
        CellStyle2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        CellStyle2.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Normal
        CellStyle2.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.TopLeft
        Me.TbcKwdMei.Style = CellStyle2
        Me.TbcKwdMei.TabIndex = 30
        '
        'CmcKrktZKbn
        '
        Me.CmcKrktZKbn.DropDownWidth = 120
        Me.CmcKrktZKbn.Location = New System.Drawing.Point(126, 0)
        Me.CmcKrktZKbn.MaxDropDownItems = 10
        Me.CmcKrktZKbn.Name = "CmcKrktZKbn"
        Me.CmcKrktZKbn.ShowDropDownButton = GrapeCity.Win.MultiRow.CellButtonVisibility.ShowAlways
        Me.CmcKrktZKbn.Size = New System.Drawing.Size(98, 74)
        CellStyle3.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle3.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.CmcKrktZKbn.Style = CellStyle3
        Me.CmcKrktZKbn.TabIndex = 40
        '
        'CmcKrktKmkCd
        '
        Me.CmcKrktKmkCd.DropDownStyle = GrapeCity.Win.MultiRow.MultiRowComboBoxStyle.DropDown
        Me.CmcKrktKmkCd.DropDownWidth = 300
        Me.CmcKrktKmkCd.HighlightText = True
        Me.CmcKrktKmkCd.Location = New System.Drawing.Point(224, 0)
        Me.CmcKrktKmkCd.MaxLength = 3
        Me.CmcKrktKmkCd.Name = "CmcKrktKmkCd"
        Me.CmcKrktKmkCd.ShowDropDownButton = GrapeCity.Win.MultiRow.CellButtonVisibility.ShowAlways
        Me.CmcKrktKmkCd.Size = New System.Drawing.Size(51, 37)
        CellStyle4.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        CellStyle4.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.None
        CellStyle4.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        CellStyle4.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.CmcKrktKmkCd.Style = CellStyle4
        Me.CmcKrktKmkCd.TabIndex = 50
        '
        'TbcKrktHjKmkCd
        '
        Me.TbcKrktHjKmkCd.HighlightText = True
        Me.TbcKrktHjKmkCd.Location = New System.Drawing.Point(224, 37)
        Me.TbcKrktHjKmkCd.MaxLength = 3
        Me.TbcKrktHjKmkCd.Name = "TbcKrktHjKmkCd"
        Me.TbcKrktHjKmkCd.Size = New System.Drawing.Size(51, 37)
        CellStyle5.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle5.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        CellStyle5.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcKrktHjKmkCd.Style = CellStyle5
        Me.TbcKrktHjKmkCd.TabIndex = 60
        '
        'LbcKrktKmkMei
        '
        Me.LbcKrktKmkMei.DataField = "Kmk_mei"
        Me.LbcKrktKmkMei.Location = New System.Drawing.Point(275, 0)
        Me.LbcKrktKmkMei.Name = "LbcKrktKmkMei"
        Me.LbcKrktKmkMei.Size = New System.Drawing.Size(112, 37)
        CellStyle6.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle6.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKrktKmkMei.Style = CellStyle6
        Me.LbcKrktKmkMei.TabIndex = 70
        Me.LbcKrktKmkMei.TabStop = False
        '
        'LbcKrktHjKmkMei
        '
        Me.LbcKrktHjKmkMei.Location = New System.Drawing.Point(275, 37)
        Me.LbcKrktHjKmkMei.Name = "LbcKrktHjKmkMei"
        Me.LbcKrktHjKmkMei.Size = New System.Drawing.Size(112, 37)
        CellStyle7.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle7.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKrktHjKmkMei.Style = CellStyle7
        Me.LbcKrktHjKmkMei.TabIndex = 80
        Me.LbcKrktHjKmkMei.TabStop = False
        '
        'CmcKsktKmkCd
        '
        Me.CmcKsktKmkCd.DropDownStyle = GrapeCity.Win.MultiRow.MultiRowComboBoxStyle.DropDown
        Me.CmcKsktKmkCd.DropDownWidth = 300
        Me.CmcKsktKmkCd.HighlightText = True
        Me.CmcKsktKmkCd.Location = New System.Drawing.Point(515, 0)
        Me.CmcKsktKmkCd.MaxLength = 3
        Me.CmcKsktKmkCd.Name = "CmcKsktKmkCd"
        Me.CmcKsktKmkCd.ShowDropDownButton = GrapeCity.Win.MultiRow.CellButtonVisibility.ShowAlways
        Me.CmcKsktKmkCd.Size = New System.Drawing.Size(51, 37)
        CellStyle8.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        CellStyle8.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.None
        CellStyle8.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        CellStyle8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.CmcKsktKmkCd.Style = CellStyle8
        Me.CmcKsktKmkCd.TabIndex = 90
        '
        'TbcKsktHjKmkCd
        '
        Me.TbcKsktHjKmkCd.HighlightText = True
        Me.TbcKsktHjKmkCd.Location = New System.Drawing.Point(515, 37)
        Me.TbcKsktHjKmkCd.MaxLength = 3
        Me.TbcKsktHjKmkCd.Name = "TbcKsktHjKmkCd"
        Me.TbcKsktHjKmkCd.Size = New System.Drawing.Size(51, 37)
        CellStyle9.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle9.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        CellStyle9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcKsktHjKmkCd.Style = CellStyle9
        Me.TbcKsktHjKmkCd.TabIndex = 100
        '
        'LbcKsktKmkMei
        '
        Me.LbcKsktKmkMei.Location = New System.Drawing.Point(566, 0)
        Me.LbcKsktKmkMei.Name = "LbcKsktKmkMei"
        Me.LbcKsktKmkMei.Size = New System.Drawing.Size(107, 37)
        CellStyle10.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKsktKmkMei.Style = CellStyle10
        Me.LbcKsktKmkMei.TabIndex = 110
        Me.LbcKsktKmkMei.TabStop = False
        '
        'LbcKsktHjKmkMei
        '
        Me.LbcKsktHjKmkMei.Location = New System.Drawing.Point(566, 37)
        Me.LbcKsktHjKmkMei.Name = "LbcKsktHjKmkMei"
        Me.LbcKsktHjKmkMei.Size = New System.Drawing.Size(107, 37)
        CellStyle11.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKsktHjKmkMei.Style = CellStyle11
        Me.LbcKsktHjKmkMei.TabIndex = 120
        Me.LbcKsktHjKmkMei.TabStop = False
        '
        'CmcKsktZKbn
        '
        Me.CmcKsktZKbn.DropDownWidth = 120
        Me.CmcKsktZKbn.Location = New System.Drawing.Point(673, 0)
        Me.CmcKsktZKbn.MaxDropDownItems = 10
        Me.CmcKsktZKbn.Name = "CmcKsktZKbn"
        Me.CmcKsktZKbn.ShowDropDownButton = GrapeCity.Win.MultiRow.CellButtonVisibility.ShowAlways
        Me.CmcKsktZKbn.Size = New System.Drawing.Size(98, 74)
        CellStyle12.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.CmcKsktZKbn.Style = CellStyle12
        Me.CmcKsktZKbn.TabIndex = 130
        '
        'TbcTkyMei
        '
        Me.TbcTkyMei.Location = New System.Drawing.Point(387, 0)
        Me.TbcTkyMei.MaxLength = 28
        Me.TbcTkyMei.Name = "TbcTkyMei"
        Me.TbcTkyMei.Size = New System.Drawing.Size(128, 74)
        CellStyle13.ImeMode = System.Windows.Forms.ImeMode.On
        CellStyle13.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Normal
        CellStyle13.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.TopLeft
        Me.TbcTkyMei.Style = CellStyle13
        Me.TbcTkyMei.TabIndex = 140
        '
        'LbcFkgKbn
        '
        Me.LbcFkgKbn.Location = New System.Drawing.Point(771, 0)
        Me.LbcFkgKbn.Name = "LbcFkgKbn"
        Me.LbcFkgKbn.Size = New System.Drawing.Size(26, 74)
        CellStyle14.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle14.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LbcFkgKbn.Style = CellStyle14
        Me.LbcFkgKbn.TabIndex = 150
        Me.LbcFkgKbn.TabStop = False
        '
        'RowHeaderCell1
        '
        Me.RowHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RowHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.RowHeaderCell1.Name = "RowHeaderCell1"
        Me.RowHeaderCell1.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        Me.RowHeaderCell1.Size = New System.Drawing.Size(16, 74)
        Me.RowHeaderCell1.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("RowHeaderStyle1")
        Me.RowHeaderCell1.TabIndex = 0
        Me.RowHeaderCell1.TabStop = False
        '
        'TmpTblSwkjrList
        '
        Me.AlternatingRowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("AlternatingRowsDefaultCellStyle1")
        Me.ColumnFootersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1")
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.ColumnHeadersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeadersDefaultHeaderCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.Height = 116
        CellStyle15.BackColor = System.Drawing.Color.FromArgb(37, 100, 189)
        Border1.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle15.Border = Border1
        CellStyle15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle15.ForeColor = System.Drawing.Color.White
        CellStyle15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle15.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle16.BackColor = System.Drawing.Color.FromArgb(241, 247, 252)
        CellStyle16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle16.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle16.SelectionForeColor = System.Drawing.Color.Black
        CellStyle16.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle17.BackColor = System.Drawing.Color.FromArgb(218, 240, 250)
        CellStyle17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle17.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle17.SelectionForeColor = System.Drawing.Color.Black
        CellStyle17.Tag = "218, 240, 250"
        CellStyle18.BackColor = System.Drawing.Color.FromArgb(102, 102, 102)
        CellStyle18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle18.ForeColor = System.Drawing.Color.White
        CellStyle18.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle19.BackColor = System.Drawing.Color.CornflowerBlue
        CellStyle19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle19.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle19.SelectionForeColor = System.Drawing.Color.Black
        CellStyle19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle20.BackColor = System.Drawing.Color.FromArgb(200, 200, 252)
        CellStyle20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle20.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle20.SelectionForeColor = System.Drawing.Color.Black
        CellStyle20.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle21.BackColor = System.Drawing.Color.FromArgb(200, 200, 252)
        CellStyle21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle21.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle21.SelectionForeColor = System.Drawing.Color.Black
        CellStyle21.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle22.BackColor = System.Drawing.Color.FromArgb(200, 200, 252)
        Border2.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border2.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border2.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle22.Border = Border2
        CellStyle22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle22.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle22.SelectionForeColor = System.Drawing.Color.Black
        CellStyle22.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle23.BackColor = System.Drawing.Color.FromArgb(200, 200, 252)
        Border3.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border3.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border3.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle23.Border = Border3
        CellStyle23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle23.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle23.SelectionForeColor = System.Drawing.Color.Black
        CellStyle23.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle24.BackColor = System.Drawing.Color.CornflowerBlue
        Border4.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border4.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border4.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle24.Border = Border4
        CellStyle24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle24.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle24.SelectionForeColor = System.Drawing.Color.Black
        CellStyle24.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle25.BackColor = System.Drawing.Color.CornflowerBlue
        Border5.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border5.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border5.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle25.Border = Border5
        CellStyle25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle25.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle25.SelectionForeColor = System.Drawing.Color.Black
        CellStyle25.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle26.BackColor = System.Drawing.Color.FromArgb(180, 223, 242)
        CellStyle26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle26.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle26.SelectionForeColor = System.Drawing.Color.Black
        CellStyle26.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle27.BackColor = System.Drawing.Color.FromArgb(180, 223, 242)
        Border6.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border6.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border6.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle27.Border = Border6
        CellStyle27.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle27.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle27.SelectionForeColor = System.Drawing.Color.Black
        CellStyle27.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle28.BackColor = System.Drawing.Color.FromArgb(180, 223, 242)
        Border7.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border7.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border7.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle28.Border = Border7
        CellStyle28.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle28.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle28.SelectionForeColor = System.Drawing.Color.Black
        CellStyle28.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle29.BackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle29.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle29.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle29.SelectionForeColor = System.Drawing.Color.Black
        CellStyle29.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle30.BackgroundGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}, GrapeCity.Win.MultiRow.GradientStyle.Vertical, GrapeCity.Win.MultiRow.GradientDirection.Center)
        CellStyle30.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Center
        CellStyle30.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
        CellStyle31.BackgroundGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}, CType(8, GrapeCity.Win.MultiRow.GradientStyle), GrapeCity.Win.MultiRow.GradientDirection.Forward)
        Border8.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border8.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle31.Border = Border8
        CellStyle31.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Forward
        CellStyle31.GradientStyle = CType(8, GrapeCity.Win.MultiRow.GradientStyle)
        CellStyle32.BackgroundGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}, GrapeCity.Win.MultiRow.GradientStyle.Vertical, GrapeCity.Win.MultiRow.GradientDirection.Backward)
        Border9.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border9.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border9.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle32.Border = Border9
        CellStyle32.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Backward
        CellStyle32.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
        CellStyle33.BackgroundGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}, GrapeCity.Win.MultiRow.GradientStyle.Vertical, GrapeCity.Win.MultiRow.GradientDirection.Forward)
        Border10.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border10.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border10.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle33.Border = Border10
        CellStyle33.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Forward
        CellStyle33.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() { _
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", CellStyle15), _
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle16), _
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", CellStyle17), _
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", CellStyle18), _
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2", CellStyle19), _
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeader", CellStyle20), _
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCommonWithAssistantStyle", CellStyle21), _
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderLeft", CellStyle22), _
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderRight", CellStyle23), _
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Left", CellStyle24), _
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Right", CellStyle25), _
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1", CellStyle26), _
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Left", CellStyle27), _
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Right", CellStyle28), _
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellSelectedStyle1", CellStyle29), _
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyle1", CellStyle30), _
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleMid", CellStyle31), _
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleTop", CellStyle32), _
            New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleBottom", CellStyle33)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.Width = 797

    End Sub
    Friend WithEvents LbcNo As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TbcKwdMei As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents CmcKrktZKbn As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents CmcKrktKmkCd As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents TbcKrktHjKmkCd As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcKrktKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktHjKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents CmcKsktKmkCd As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents TbcKsktHjKmkCd As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcKsktKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktHjKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents CmcKsktZKbn As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents TbcTkyMei As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcFkgKbn As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents RowHeaderCell1 As GrapeCity.Win.MultiRow.RowHeaderCell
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
    Friend WithEvents ColumnHeaderCell11 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell12 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell13 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
End Class
End Namespace
