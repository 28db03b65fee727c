Namespace Player
<System.ComponentModel.ToolboxItem(True)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TmpTblKjAnbnHrList
    Inherits GrapeCity.Win.MultiRow.Template

    'テンプレートは、テンプレートのコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'コンポーネント デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャはコンポーネント デザイナーで必要です。
    'コンポーネント デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle24 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle25 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle26 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle27 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle28 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle29 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle30 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle31 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle32 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle33 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle34 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim Border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim Border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim Border9 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim Border10 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim Border11 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim Border12 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection
        Me.ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell3 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell7 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell9 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell8 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell10 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.LbcNo = New GrapeCity.Win.MultiRow.LabelCell
        Me.LbcKmkMei = New GrapeCity.Win.MultiRow.LabelCell
        Me.LbcHjKmkMei = New GrapeCity.Win.MultiRow.LabelCell
        Me.TbcKjbnPsSuCell = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.LbcKngk = New GrapeCity.Win.MultiRow.LabelCell
        Me.LbcJgFkGk = New GrapeCity.Win.MultiRow.LabelCell
        Me.LbcKjFkGk = New GrapeCity.Win.MultiRow.LabelCell
        Me.TbcHjKmkCd = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.CmcKmkCd = New GrapeCity.Win.MultiRow.ComboBoxCell
        Me.CmcAbHh = New GrapeCity.Win.MultiRow.ComboBoxCell
        Me.TbcKjbnBsSu = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.TbcKjbnBbSu = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.LbcSep = New GrapeCity.Win.MultiRow.LabelCell
        Me.TbcKjbnPsSu = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.RowHeaderCell1 = New GrapeCity.Win.MultiRow.RowHeaderCell
        Me.LbcPs = New GrapeCity.Win.MultiRow.LabelCell
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.TbcKjbnPsSuCell)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcSep)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.RowHeaderCell1)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcNo)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.CmcKmkCd)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.TbcHjKmkCd)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKmkMei)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcHjKmkMei)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.CmcAbHh)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.TbcKjbnBsSu)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.TbcKjbnBbSu)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKngk)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKjFkGk)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcJgFkGk)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.TbcKjbnPsSu)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcPs)
        Me.Row.Height = 52
        '
        'ColumnHeaderSection1
        '
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell5)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell4)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell3)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell6)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell7)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell2)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell9)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell8)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell1)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell10)
        Me.ColumnHeaderSection1.Height = 42
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        '
        'ColumnHeaderCell5
        '
        Me.ColumnHeaderCell5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(0, 0)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.ReadOnly = False
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(16, 42)
        Me.ColumnHeaderCell5.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell5.TabIndex = 0
        '
        'ColumnHeaderCell4
        '
        Me.ColumnHeaderCell4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(16, 0)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.ReadOnly = False
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(40, 42)
        Me.ColumnHeaderCell4.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell4.TabIndex = 1
        Me.ColumnHeaderCell4.Value = "No"
        '
        'ColumnHeaderCell3
        '
        Me.ColumnHeaderCell3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell3.Location = New System.Drawing.Point(56, 0)
        Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        Me.ColumnHeaderCell3.ReadOnly = False
        Me.ColumnHeaderCell3.Size = New System.Drawing.Size(50, 42)
        Me.ColumnHeaderCell3.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell3.TabIndex = 2
        Me.ColumnHeaderCell3.Value = "コード"
        '
        'ColumnHeaderCell6
        '
        Me.ColumnHeaderCell6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(309, 0)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.ReadOnly = False
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(115, 42)
        Me.ColumnHeaderCell6.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell6.TabIndex = 5
        Me.ColumnHeaderCell6.Value = "按分方法"
        '
        'ColumnHeaderCell7
        '
        Me.ColumnHeaderCell7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell7.Location = New System.Drawing.Point(424, 0)
        Me.ColumnHeaderCell7.Name = "ColumnHeaderCell7"
        Me.ColumnHeaderCell7.ReadOnly = False
        Me.ColumnHeaderCell7.Size = New System.Drawing.Size(107, 42)
        Me.ColumnHeaderCell7.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell7.TabIndex = 6
        Me.ColumnHeaderCell7.Value = "家事分"
        '
        'ColumnHeaderCell2
        '
        Me.ColumnHeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(106, 21)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.ReadOnly = False
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(203, 21)
        Me.ColumnHeaderCell2.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell2.TabIndex = 8
        Me.ColumnHeaderCell2.Value = "補　助　科　目"
        '
        'ColumnHeaderCell9
        '
        Me.ColumnHeaderCell9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell9.Location = New System.Drawing.Point(661, 0)
        Me.ColumnHeaderCell9.Name = "ColumnHeaderCell9"
        Me.ColumnHeaderCell9.ReadOnly = False
        Me.ColumnHeaderCell9.Size = New System.Drawing.Size(133, 21)
        Me.ColumnHeaderCell9.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell9.TabIndex = 9
        Me.ColumnHeaderCell9.Value = "家事振替額"
        '
        'ColumnHeaderCell8
        '
        Me.ColumnHeaderCell8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell8.Location = New System.Drawing.Point(531, 0)
        Me.ColumnHeaderCell8.Name = "ColumnHeaderCell8"
        Me.ColumnHeaderCell8.ReadOnly = False
        Me.ColumnHeaderCell8.Size = New System.Drawing.Size(130, 42)
        Me.ColumnHeaderCell8.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell8.TabIndex = 7
        Me.ColumnHeaderCell8.Value = "金　　　額"
        '
        'ColumnHeaderCell1
        '
        Me.ColumnHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(106, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.ReadOnly = False
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(203, 21)
        Me.ColumnHeaderCell1.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell1.TabIndex = 18
        Me.ColumnHeaderCell1.Value = "科　　　　　　目"
        '
        'ColumnHeaderCell10
        '
        Me.ColumnHeaderCell10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell10.Location = New System.Drawing.Point(661, 21)
        Me.ColumnHeaderCell10.Name = "ColumnHeaderCell10"
        Me.ColumnHeaderCell10.ReadOnly = False
        Me.ColumnHeaderCell10.Size = New System.Drawing.Size(133, 21)
        Me.ColumnHeaderCell10.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell10.TabIndex = 19
        Me.ColumnHeaderCell10.Value = "事業振替額"
        '
        'LbcNo
        '
        Me.LbcNo.Location = New System.Drawing.Point(16, 0)
        Me.LbcNo.Name = "LbcNo"
        Me.LbcNo.Size = New System.Drawing.Size(40, 52)
        CellStyle1.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcNo.Style = CellStyle1
        Me.LbcNo.TabIndex = 20
        Me.LbcNo.TabStop = False
        '
        'LbcKmkMei
        '
        Me.LbcKmkMei.Location = New System.Drawing.Point(106, 0)
        Me.LbcKmkMei.Name = "LbcKmkMei"
        Me.LbcKmkMei.Size = New System.Drawing.Size(203, 26)
        CellStyle4.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle4.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKmkMei.Style = CellStyle4
        Me.LbcKmkMei.TabIndex = 50
        Me.LbcKmkMei.TabStop = False
        '
        'LbcHjKmkMei
        '
        Me.LbcHjKmkMei.Location = New System.Drawing.Point(106, 26)
        Me.LbcHjKmkMei.Name = "LbcHjKmkMei"
        Me.LbcHjKmkMei.Size = New System.Drawing.Size(203, 26)
        CellStyle5.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle5.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcHjKmkMei.Style = CellStyle5
        Me.LbcHjKmkMei.TabIndex = 60
        Me.LbcHjKmkMei.TabStop = False
        '
        'TbcKjbnPsSuCell
        '
        Me.TbcKjbnPsSuCell.Location = New System.Drawing.Point(424, 0)
        Me.TbcKjbnPsSuCell.MaxLength = 5
        Me.TbcKjbnPsSuCell.Name = "TbcKjbnPsSuCell"
        Me.TbcKjbnPsSuCell.ReadOnly = True
        Me.TbcKjbnPsSuCell.Size = New System.Drawing.Size(107, 52)
        CellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        CellStyle2.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TbcKjbnPsSuCell.Style = CellStyle2
        Me.TbcKjbnPsSuCell.TabIndex = 80
        Me.TbcKjbnPsSuCell.TabStop = False
        '
        'LbcKngk
        '
        Me.LbcKngk.Location = New System.Drawing.Point(531, 0)
        Me.LbcKngk.Name = "LbcKngk"
        Me.LbcKngk.Size = New System.Drawing.Size(130, 52)
        CellStyle3.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle3.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcKngk.Style = CellStyle3
        Me.LbcKngk.TabIndex = 90
        Me.LbcKngk.TabStop = False
        '
        'LbcJgFkGk
        '
        Me.LbcJgFkGk.Location = New System.Drawing.Point(661, 26)
        Me.LbcJgFkGk.Name = "LbcJgFkGk"
        Me.LbcJgFkGk.Size = New System.Drawing.Size(133, 26)
        CellStyle6.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle6.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcJgFkGk.Style = CellStyle6
        Me.LbcJgFkGk.TabIndex = 110
        Me.LbcJgFkGk.TabStop = False
        '
        'LbcKjFkGk
        '
        Me.LbcKjFkGk.Location = New System.Drawing.Point(661, 0)
        Me.LbcKjFkGk.Name = "LbcKjFkGk"
        Me.LbcKjFkGk.Size = New System.Drawing.Size(133, 26)
        CellStyle7.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle7.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcKjFkGk.Style = CellStyle7
        Me.LbcKjFkGk.TabIndex = 100
        Me.LbcKjFkGk.TabStop = False
        '
        'TbcHjKmkCd
        '
        Me.TbcHjKmkCd.Location = New System.Drawing.Point(56, 26)
        Me.TbcHjKmkCd.MaxLength = 3
        Me.TbcHjKmkCd.Name = "TbcHjKmkCd"
        Me.TbcHjKmkCd.Size = New System.Drawing.Size(50, 26)
        CellStyle8.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle8.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.TbcHjKmkCd.Style = CellStyle8
        Me.TbcHjKmkCd.TabIndex = 40
        '
        'CmcKmkCd
        '
        Me.CmcKmkCd.DropDownStyle = GrapeCity.Win.MultiRow.MultiRowComboBoxStyle.DropDown
        Me.CmcKmkCd.DropDownWidth = 300
        Me.CmcKmkCd.Location = New System.Drawing.Point(56, 0)
        Me.CmcKmkCd.MaxLength = 3
        Me.CmcKmkCd.Name = "CmcKmkCd"
        Me.CmcKmkCd.ShowDropDownButton = GrapeCity.Win.MultiRow.CellButtonVisibility.ShowAlways
        Me.CmcKmkCd.Size = New System.Drawing.Size(50, 26)
        CellStyle9.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        CellStyle9.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Disable
        CellStyle9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.CmcKmkCd.Style = CellStyle9
        Me.CmcKmkCd.TabIndex = 30
        '
        'CmcAbHh
        '
        Me.CmcAbHh.Items.AddRange(New Object() {"パーセント", "分数"})
        Me.CmcAbHh.Location = New System.Drawing.Point(309, 0)
        Me.CmcAbHh.Name = "CmcAbHh"
        Me.CmcAbHh.ShowDropDownButton = GrapeCity.Win.MultiRow.CellButtonVisibility.ShowAlways
        Me.CmcAbHh.Size = New System.Drawing.Size(115, 52)
        CellStyle10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.CmcAbHh.Style = CellStyle10
        Me.CmcAbHh.TabIndex = 70
        '
        'TbcKjbnBsSu
        '
        Me.TbcKjbnBsSu.HighlightText = True
        Me.TbcKjbnBsSu.Location = New System.Drawing.Point(428, 15)
        Me.TbcKjbnBsSu.MaxLength = 4
        Me.TbcKjbnBsSu.Name = "TbcKjbnBsSu"
        Me.TbcKjbnBsSu.Size = New System.Drawing.Size(40, 21)
        CellStyle11.BackColor = System.Drawing.Color.White
        CellStyle11.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcKjbnBsSu.Style = CellStyle11
        Me.TbcKjbnBsSu.TabIndex = 81
        '
        'TbcKjbnBbSu
        '
        Me.TbcKjbnBbSu.HighlightText = True
        Me.TbcKjbnBbSu.Location = New System.Drawing.Point(487, 15)
        Me.TbcKjbnBbSu.MaxLength = 4
        Me.TbcKjbnBbSu.Name = "TbcKjbnBbSu"
        Me.TbcKjbnBbSu.Size = New System.Drawing.Size(40, 21)
        CellStyle12.BackColor = System.Drawing.Color.White
        CellStyle12.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcKjbnBbSu.Style = CellStyle12
        Me.TbcKjbnBbSu.TabIndex = 83
        '
        'LbcSep
        '
        Me.LbcSep.Location = New System.Drawing.Point(468, 15)
        Me.LbcSep.Name = "LbcSep"
        Me.LbcSep.Size = New System.Drawing.Size(18, 21)
        CellStyle13.Border = Border1
        CellStyle13.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LbcSep.Style = CellStyle13
        Me.LbcSep.TabIndex = 82
        Me.LbcSep.TabStop = False
        Me.LbcSep.Value = "/"
        '
        'TbcKjbnPsSu
        '
        Me.TbcKjbnPsSu.HighlightText = True
        Me.TbcKjbnPsSu.Location = New System.Drawing.Point(428, 15)
        Me.TbcKjbnPsSu.MaxLength = 5
        Me.TbcKjbnPsSu.Name = "TbcKjbnPsSu"
        Me.TbcKjbnPsSu.Size = New System.Drawing.Size(77, 21)
        CellStyle14.BackColor = System.Drawing.Color.White
        CellStyle14.ImeMode = System.Windows.Forms.ImeMode.Alpha
        CellStyle14.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Disable
        CellStyle14.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle14.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.TbcKjbnPsSu.Style = CellStyle14
        Me.TbcKjbnPsSu.TabIndex = 111
        '
        'RowHeaderCell1
        '
        Me.RowHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RowHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.RowHeaderCell1.Name = "RowHeaderCell1"
        Me.RowHeaderCell1.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        Me.RowHeaderCell1.Size = New System.Drawing.Size(16, 52)
        Me.RowHeaderCell1.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("RowHeaderStyle1")
        Me.RowHeaderCell1.TabIndex = 11
        Me.RowHeaderCell1.TabStop = False
        '
        'LbcPs
        '
        Me.LbcPs.Location = New System.Drawing.Point(505, 15)
        Me.LbcPs.Name = "LbcPs"
        Me.LbcPs.Size = New System.Drawing.Size(18, 21)
        CellStyle15.Border = Border2
        CellStyle15.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LbcPs.Style = CellStyle15
        Me.LbcPs.TabIndex = 112
        Me.LbcPs.TabStop = False
        Me.LbcPs.Value = "%"
        '
        'Me
        '
        Me.AlternatingRowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("AlternatingRowsDefaultCellStyle1")
        Me.ColumnFootersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1")
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.ColumnHeadersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeadersDefaultHeaderCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        CellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(189, Byte), Integer))
        Border3.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
        CellStyle16.Border = Border3
        CellStyle16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle16.ForeColor = System.Drawing.Color.White
        CellStyle16.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle16.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle17.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle17.SelectionForeColor = System.Drawing.Color.Black
        CellStyle17.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        CellStyle18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle18.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle18.SelectionForeColor = System.Drawing.Color.Black
        CellStyle18.Tag = "218, 240, 250"
        CellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        CellStyle19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle19.ForeColor = System.Drawing.Color.White
        CellStyle19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle20.BackColor = System.Drawing.Color.CornflowerBlue
        CellStyle20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle20.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle20.SelectionForeColor = System.Drawing.Color.Black
        CellStyle20.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle21.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle21.SelectionForeColor = System.Drawing.Color.Black
        CellStyle21.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle22.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle22.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle22.SelectionForeColor = System.Drawing.Color.Black
        CellStyle22.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle23.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border4.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        Border4.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        Border4.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        CellStyle23.Border = Border4
        CellStyle23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle23.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle23.SelectionForeColor = System.Drawing.Color.Black
        CellStyle23.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle24.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border5.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        Border5.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        Border5.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        CellStyle24.Border = Border5
        CellStyle24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle24.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle24.SelectionForeColor = System.Drawing.Color.Black
        CellStyle24.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle25.BackColor = System.Drawing.Color.CornflowerBlue
        Border6.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        Border6.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        Border6.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        CellStyle25.Border = Border6
        CellStyle25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle25.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle25.SelectionForeColor = System.Drawing.Color.Black
        CellStyle25.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle26.BackColor = System.Drawing.Color.CornflowerBlue
        Border7.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        Border7.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        Border7.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        CellStyle26.Border = Border7
        CellStyle26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle26.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle26.SelectionForeColor = System.Drawing.Color.Black
        CellStyle26.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle27.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        CellStyle27.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle27.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle27.SelectionForeColor = System.Drawing.Color.Black
        CellStyle27.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle28.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border8.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        Border8.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        Border8.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        CellStyle28.Border = Border8
        CellStyle28.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle28.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle28.SelectionForeColor = System.Drawing.Color.Black
        CellStyle28.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle29.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border9.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        Border9.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        Border9.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        CellStyle29.Border = Border9
        CellStyle29.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle29.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle29.SelectionForeColor = System.Drawing.Color.Black
        CellStyle29.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle30.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle30.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle30.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle30.SelectionForeColor = System.Drawing.Color.Black
        CellStyle30.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle31.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle31.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.BackwardDiagonal
        CellStyle31.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
        Border10.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        Border10.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        CellStyle32.Border = Border10
        CellStyle32.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle32.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Vertical
        CellStyle32.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Custom
        Border11.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        Border11.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        Border11.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        CellStyle33.Border = Border11
        CellStyle33.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle33.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.ForwardDiagonal
        CellStyle33.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
        Border12.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        Border12.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        Border12.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Silver)
        CellStyle34.Border = Border12
        CellStyle34.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle34.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Vertical
        CellStyle34.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", CellStyle16), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle17), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", CellStyle18), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", CellStyle19), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2", CellStyle20), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeader", CellStyle21), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCommonWithAssistantStyle", CellStyle22), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderLeft", CellStyle23), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderRight", CellStyle24), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Left", CellStyle25), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Right", CellStyle26), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1", CellStyle27), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Left", CellStyle28), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Right", CellStyle29), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellSelectedStyle1", CellStyle30), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyle1", CellStyle31), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleMid", CellStyle32), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleTop", CellStyle33), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleBottom", CellStyle34)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.Width = 794

    End Sub
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Friend WithEvents LbcNo As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcHjKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TbcKjbnPsSuCell As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcKngk As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcJgFkGk As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TbcHjKmkCd As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcKjFkGk As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents CmcKmkCd As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents CmcAbHh As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents TbcKjbnBsSu As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TbcKjbnBbSu As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LbcSep As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TbcKjbnPsSu As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell5 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell4 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell3 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell6 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell7 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell9 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell8 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell10 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents RowHeaderCell1 As GrapeCity.Win.MultiRow.RowHeaderCell
    Friend WithEvents LbcPs As GrapeCity.Win.MultiRow.LabelCell
End Class
End Namespace
