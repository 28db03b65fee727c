Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TmpTblJriList
    Inherits GrapeCity.Win.MultiRow.Template

    'Control は Component を継承するため、'Dispose' メソッドをオーバーライドし、
    '必要に応じてリソースを解放します。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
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
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell3 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell8 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell7 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell9 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell10 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell11 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell12 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.TextBoxCell4 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LbcNo = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKwdMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKkrktZKbn = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktKmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktHjKmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktHjKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktKmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktHjKmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktHjKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktZKbn = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcTkyMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcHideNo = New GrapeCity.Win.MultiRow.LabelCell()
        Me.RowHeaderCell1 = New GrapeCity.Win.MultiRow.RowHeaderCell()
        '
        'Row
        '
        Me.Row.Cells.Add(Me.RowHeaderCell1)
        Me.Row.Cells.Add(Me.LbcNo)
        Me.Row.Cells.Add(Me.LbcKwdMei)
        Me.Row.Cells.Add(Me.LbcKkrktZKbn)
        Me.Row.Cells.Add(Me.LbcKrktKmkCd)
        Me.Row.Cells.Add(Me.LbcKrktHjKmkCd)
        Me.Row.Cells.Add(Me.LbcKrktKmkMei)
        Me.Row.Cells.Add(Me.LbcKrktHjKmkMei)
        Me.Row.Cells.Add(Me.LbcTkyMei)
        Me.Row.Cells.Add(Me.LbcKsktKmkCd)
        Me.Row.Cells.Add(Me.LbcKsktHjKmkCd)
        Me.Row.Cells.Add(Me.LbcKsktKmkMei)
        Me.Row.Cells.Add(Me.LbcKsktHjKmkMei)
        Me.Row.Cells.Add(Me.LbcKsktZKbn)
        Me.Row.Cells.Add(Me.LbcHideNo)
        Me.Row.Height = 70
        '
        'ColumnHeaderSection1
        '
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell2)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell3)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell5)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell6)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell4)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell8)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell7)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell9)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell10)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell11)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell12)
        Me.ColumnHeaderSection1.Cells.Add(Me.TextBoxCell4)
        Me.ColumnHeaderSection1.Height = 42
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        '
        'ColumnHeaderCell1
        '
        Me.ColumnHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.ReadOnly = False
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(15, 42)
        Me.ColumnHeaderCell1.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell1.TabIndex = 0
        Me.ColumnHeaderCell1.TabStop = False
        '
        'ColumnHeaderCell2
        '
        Me.ColumnHeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(15, 0)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.ReadOnly = False
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(38, 42)
        Me.ColumnHeaderCell2.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell2.TabIndex = 1
        Me.ColumnHeaderCell2.TabStop = False
        Me.ColumnHeaderCell2.Value = "No"
        '
        'ColumnHeaderCell3
        '
        Me.ColumnHeaderCell3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell3.Location = New System.Drawing.Point(53, 0)
        Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        Me.ColumnHeaderCell3.ReadOnly = False
        Me.ColumnHeaderCell3.Size = New System.Drawing.Size(73, 42)
        Me.ColumnHeaderCell3.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell3.TabIndex = 2
        Me.ColumnHeaderCell3.TabStop = False
        Me.ColumnHeaderCell3.Value = "キーワード"
        '
        'ColumnHeaderCell5
        '
        Me.ColumnHeaderCell5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(214, 0)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.ReadOnly = False
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(51, 42)
        Me.ColumnHeaderCell5.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell5.TabIndex = 5
        Me.ColumnHeaderCell5.TabStop = False
        Me.ColumnHeaderCell5.Value = "コード"
        '
        'ColumnHeaderCell6
        '
        Me.ColumnHeaderCell6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(265, 0)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.ReadOnly = False
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(112, 21)
        Me.ColumnHeaderCell6.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell6.TabIndex = 6
        Me.ColumnHeaderCell6.TabStop = False
        Me.ColumnHeaderCell6.Value = "借方科目"
        '
        'ColumnHeaderCell4
        '
        Me.ColumnHeaderCell4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(126, 0)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.ReadOnly = False
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(88, 42)
        Me.ColumnHeaderCell4.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell4.TabIndex = 8
        Me.ColumnHeaderCell4.TabStop = False
        Me.ColumnHeaderCell4.Value = "税区分"
        '
        'ColumnHeaderCell8
        '
        Me.ColumnHeaderCell8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell8.Location = New System.Drawing.Point(377, 0)
        Me.ColumnHeaderCell8.Name = "ColumnHeaderCell8"
        Me.ColumnHeaderCell8.ReadOnly = False
        Me.ColumnHeaderCell8.Size = New System.Drawing.Size(128, 42)
        Me.ColumnHeaderCell8.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell8.TabIndex = 9
        Me.ColumnHeaderCell8.TabStop = False
        Me.ColumnHeaderCell8.Value = "摘      要"
        '
        'ColumnHeaderCell7
        '
        Me.ColumnHeaderCell7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell7.Location = New System.Drawing.Point(265, 21)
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
        Me.ColumnHeaderCell9.Location = New System.Drawing.Point(505, 0)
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
        Me.ColumnHeaderCell10.Location = New System.Drawing.Point(556, 0)
        Me.ColumnHeaderCell10.Name = "ColumnHeaderCell10"
        Me.ColumnHeaderCell10.ReadOnly = False
        Me.ColumnHeaderCell10.Size = New System.Drawing.Size(112, 21)
        Me.ColumnHeaderCell10.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell10.TabIndex = 20
        Me.ColumnHeaderCell10.TabStop = False
        Me.ColumnHeaderCell10.Value = "貸方科目"
        '
        'ColumnHeaderCell11
        '
        Me.ColumnHeaderCell11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell11.Location = New System.Drawing.Point(556, 21)
        Me.ColumnHeaderCell11.Name = "ColumnHeaderCell11"
        Me.ColumnHeaderCell11.ReadOnly = False
        Me.ColumnHeaderCell11.Size = New System.Drawing.Size(112, 21)
        Me.ColumnHeaderCell11.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell11.TabIndex = 21
        Me.ColumnHeaderCell11.TabStop = False
        Me.ColumnHeaderCell11.Value = "補助科目"
        '
        'ColumnHeaderCell12
        '
        Me.ColumnHeaderCell12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell12.Location = New System.Drawing.Point(668, 0)
        Me.ColumnHeaderCell12.Name = "ColumnHeaderCell12"
        Me.ColumnHeaderCell12.ReadOnly = False
        Me.ColumnHeaderCell12.Size = New System.Drawing.Size(86, 42)
        Me.ColumnHeaderCell12.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell12.TabIndex = 23
        Me.ColumnHeaderCell12.TabStop = False
        Me.ColumnHeaderCell12.Value = "税区分"
        '
        'TextBoxCell4
        '
        Me.TextBoxCell4.Location = New System.Drawing.Point(754, 0)
        Me.TextBoxCell4.MaxLength = 0
        Me.TextBoxCell4.Name = "TextBoxCell4"
        Me.TextBoxCell4.Size = New System.Drawing.Size(0, 0)
        Me.TextBoxCell4.TabIndex = 24
        Me.TextBoxCell4.Visible = False
        '
        'LbcNo
        '
        Me.LbcNo.Location = New System.Drawing.Point(15, 0)
        Me.LbcNo.Name = "LbcNo"
        Me.LbcNo.Size = New System.Drawing.Size(38, 70)
        CellStyle1.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcNo.Style = CellStyle1
        Me.LbcNo.TabIndex = 24
        Me.LbcNo.TabStop = False
        '
        'LbcKwdMei
        '
        Me.LbcKwdMei.Location = New System.Drawing.Point(53, 0)
        Me.LbcKwdMei.Name = "LbcKwdMei"
        Me.LbcKwdMei.Size = New System.Drawing.Size(73, 70)
        CellStyle2.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.TopLeft
        Me.LbcKwdMei.Style = CellStyle2
        Me.LbcKwdMei.TabIndex = 25
        Me.LbcKwdMei.TabStop = False
        '
        'LbcKkrktZKbn
        '
        Me.LbcKkrktZKbn.Location = New System.Drawing.Point(126, 0)
        Me.LbcKkrktZKbn.Name = "LbcKkrktZKbn"
        Me.LbcKkrktZKbn.Size = New System.Drawing.Size(88, 70)
        CellStyle3.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle3.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKkrktZKbn.Style = CellStyle3
        Me.LbcKkrktZKbn.TabIndex = 27
        Me.LbcKkrktZKbn.TabStop = False
        '
        'LbcKrktKmkCd
        '
        Me.LbcKrktKmkCd.Location = New System.Drawing.Point(214, 0)
        Me.LbcKrktKmkCd.Name = "LbcKrktKmkCd"
        Me.LbcKrktKmkCd.Size = New System.Drawing.Size(51, 35)
        CellStyle4.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle4.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKrktKmkCd.Style = CellStyle4
        Me.LbcKrktKmkCd.TabIndex = 28
        Me.LbcKrktKmkCd.TabStop = False
        '
        'LbcKrktHjKmkCd
        '
        Me.LbcKrktHjKmkCd.Location = New System.Drawing.Point(214, 35)
        Me.LbcKrktHjKmkCd.Name = "LbcKrktHjKmkCd"
        Me.LbcKrktHjKmkCd.Size = New System.Drawing.Size(51, 35)
        CellStyle5.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle5.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKrktHjKmkCd.Style = CellStyle5
        Me.LbcKrktHjKmkCd.TabIndex = 29
        Me.LbcKrktHjKmkCd.TabStop = False
        '
        'LbcKrktKmkMei
        '
        Me.LbcKrktKmkMei.Location = New System.Drawing.Point(265, 0)
        Me.LbcKrktKmkMei.Name = "LbcKrktKmkMei"
        Me.LbcKrktKmkMei.Size = New System.Drawing.Size(112, 35)
        CellStyle6.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle6.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKrktKmkMei.Style = CellStyle6
        Me.LbcKrktKmkMei.TabIndex = 30
        Me.LbcKrktKmkMei.TabStop = False
        '
        'LbcKrktHjKmkMei
        '
        Me.LbcKrktHjKmkMei.Location = New System.Drawing.Point(265, 35)
        Me.LbcKrktHjKmkMei.Name = "LbcKrktHjKmkMei"
        Me.LbcKrktHjKmkMei.Size = New System.Drawing.Size(112, 35)
        CellStyle7.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle7.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKrktHjKmkMei.Style = CellStyle7
        Me.LbcKrktHjKmkMei.TabIndex = 31
        Me.LbcKrktHjKmkMei.TabStop = False
        '
        'LbcKsktKmkCd
        '
        Me.LbcKsktKmkCd.Location = New System.Drawing.Point(505, 0)
        Me.LbcKsktKmkCd.Name = "LbcKsktKmkCd"
        Me.LbcKsktKmkCd.Size = New System.Drawing.Size(51, 35)
        CellStyle8.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKsktKmkCd.Style = CellStyle8
        Me.LbcKsktKmkCd.TabIndex = 33
        Me.LbcKsktKmkCd.TabStop = False
        '
        'LbcKsktHjKmkCd
        '
        Me.LbcKsktHjKmkCd.Location = New System.Drawing.Point(505, 35)
        Me.LbcKsktHjKmkCd.Name = "LbcKsktHjKmkCd"
        Me.LbcKsktHjKmkCd.Size = New System.Drawing.Size(51, 35)
        CellStyle9.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKsktHjKmkCd.Style = CellStyle9
        Me.LbcKsktHjKmkCd.TabIndex = 34
        Me.LbcKsktHjKmkCd.TabStop = False
        '
        'LbcKsktKmkMei
        '
        Me.LbcKsktKmkMei.Location = New System.Drawing.Point(556, 0)
        Me.LbcKsktKmkMei.Name = "LbcKsktKmkMei"
        Me.LbcKsktKmkMei.Size = New System.Drawing.Size(112, 35)
        CellStyle10.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKsktKmkMei.Style = CellStyle10
        Me.LbcKsktKmkMei.TabIndex = 35
        Me.LbcKsktKmkMei.TabStop = False
        '
        'LbcKsktHjKmkMei
        '
        Me.LbcKsktHjKmkMei.Location = New System.Drawing.Point(556, 35)
        Me.LbcKsktHjKmkMei.Name = "LbcKsktHjKmkMei"
        Me.LbcKsktHjKmkMei.Size = New System.Drawing.Size(112, 35)
        CellStyle11.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKsktHjKmkMei.Style = CellStyle11
        Me.LbcKsktHjKmkMei.TabIndex = 36
        Me.LbcKsktHjKmkMei.TabStop = False
        '
        'LbcKsktZKbn
        '
        Me.LbcKsktZKbn.Location = New System.Drawing.Point(668, 0)
        Me.LbcKsktZKbn.Name = "LbcKsktZKbn"
        Me.LbcKsktZKbn.Size = New System.Drawing.Size(86, 70)
        CellStyle12.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LbcKsktZKbn.Style = CellStyle12
        Me.LbcKsktZKbn.TabIndex = 37
        Me.LbcKsktZKbn.TabStop = False
        '
        'LbcTkyMei
        '
        Me.LbcTkyMei.Location = New System.Drawing.Point(377, 0)
        Me.LbcTkyMei.Name = "LbcTkyMei"
        Me.LbcTkyMei.Size = New System.Drawing.Size(128, 70)
        CellStyle13.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.TopLeft
        Me.LbcTkyMei.Style = CellStyle13
        Me.LbcTkyMei.TabIndex = 32
        Me.LbcTkyMei.TabStop = False
        '
        'LbcHideNo
        '
        Me.LbcHideNo.Location = New System.Drawing.Point(754, 0)
        Me.LbcHideNo.Name = "LbcHideNo"
        Me.LbcHideNo.Size = New System.Drawing.Size(0, 0)
        Me.LbcHideNo.TabIndex = 38
        Me.LbcHideNo.Visible = False
        '
        'RowHeaderCell1
        '
        Me.RowHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RowHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.RowHeaderCell1.Name = "RowHeaderCell1"
        Me.RowHeaderCell1.ReadOnly = False
        Me.RowHeaderCell1.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        Me.RowHeaderCell1.Size = New System.Drawing.Size(15, 70)
        CellStyle14.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.RowHeaderCell1.Style = New GrapeCity.Win.MultiRow.CombinedCellStyle(New GrapeCity.Win.MultiRow.CellStyle() {New GrapeCity.Win.MultiRow.NamedCellStyle("RowHeaderStyle1"), CellStyle14})
        Me.RowHeaderCell1.TabIndex = 0
        '
        'TmpTblJriList
        '
        Me.AlternatingRowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("AlternatingRowsDefaultCellStyle1")
        Me.ColumnFootersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1")
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.ColumnHeadersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeadersDefaultHeaderCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        CellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(189, Byte), Integer))
        Border1.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        CellStyle15.Border = Border1
        CellStyle15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle15.ForeColor = System.Drawing.Color.White
        CellStyle15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle15.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle16.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle16.SelectionForeColor = System.Drawing.Color.Black
        CellStyle16.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        CellStyle17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle17.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle17.SelectionForeColor = System.Drawing.Color.Black
        CellStyle17.Tag = "218, 240, 250"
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
        Border2.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border2.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border2.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle22.Border = Border2
        CellStyle22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle22.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle22.SelectionForeColor = System.Drawing.Color.Black
        CellStyle22.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle23.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border3.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border3.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border3.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle23.Border = Border3
        CellStyle23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle23.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle23.SelectionForeColor = System.Drawing.Color.Black
        CellStyle23.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle24.BackColor = System.Drawing.Color.CornflowerBlue
        Border4.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border4.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border4.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle24.Border = Border4
        CellStyle24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle24.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle24.SelectionForeColor = System.Drawing.Color.Black
        CellStyle24.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle25.BackColor = System.Drawing.Color.CornflowerBlue
        Border5.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border5.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border5.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle25.Border = Border5
        CellStyle25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle25.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle25.SelectionForeColor = System.Drawing.Color.Black
        CellStyle25.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle26.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        CellStyle26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle26.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle26.SelectionForeColor = System.Drawing.Color.Black
        CellStyle26.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle27.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border6.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border6.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border6.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle27.Border = Border6
        CellStyle27.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle27.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle27.SelectionForeColor = System.Drawing.Color.Black
        CellStyle27.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle28.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border7.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border7.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border7.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle28.Border = Border7
        CellStyle28.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle28.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle28.SelectionForeColor = System.Drawing.Color.Black
        CellStyle28.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle29.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle29.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle29.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle29.SelectionForeColor = System.Drawing.Color.Black
        CellStyle29.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle30.GradientColors = New System.Drawing.Color(1) {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle30.GradientDirection = CType(3, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle30.GradientStyle = CType(2, GrapeCity.Win.MultiRow.GradientStyle)
        Border8.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border8.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle31.Border = Border8
        CellStyle31.GradientColors = New System.Drawing.Color(1) {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle31.GradientDirection = CType(1, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle31.GradientStyle = CType(8, GrapeCity.Win.MultiRow.GradientStyle)
        Border9.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border9.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border9.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle32.Border = Border9
        CellStyle32.GradientColors = New System.Drawing.Color(1) {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle32.GradientDirection = CType(2, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle32.GradientStyle = CType(2, GrapeCity.Win.MultiRow.GradientStyle)
        Border10.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border10.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border10.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle33.Border = Border10
        CellStyle33.GradientColors = New System.Drawing.Color(1) {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle33.GradientDirection = CType(1, GrapeCity.Win.MultiRow.GradientDirection)
        CellStyle33.GradientStyle = CType(2, GrapeCity.Win.MultiRow.GradientStyle)
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", CellStyle15), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle16), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", CellStyle17), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", CellStyle18), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2", CellStyle19), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeader", CellStyle20), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCommonWithAssistantStyle", CellStyle21), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderLeft", CellStyle22), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderRight", CellStyle23), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Left", CellStyle24), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Right", CellStyle25), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1", CellStyle26), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Left", CellStyle27), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Right", CellStyle28), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellSelectedStyle1", CellStyle29), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyle1", CellStyle30), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleMid", CellStyle31), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleTop", CellStyle32), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleBottom", CellStyle33)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.Width = 754

    End Sub
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Friend WithEvents LbcNo As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKwdMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKkrktZKbn As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktKmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktHjKmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktHjKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktKmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktHjKmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktHjKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktZKbn As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcTkyMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcHideNo As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TextBoxCell4 As GrapeCity.Win.MultiRow.TextBoxCell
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
    Friend WithEvents RowHeaderCell1 As GrapeCity.Win.MultiRow.RowHeaderCell

End Class
End Namespace
