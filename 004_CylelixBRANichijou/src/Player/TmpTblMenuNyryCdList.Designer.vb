Namespace Player
<System.ComponentModel.ToolboxItem(True)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TmpTblMenuNyryCdList
    Inherits GrapeCity.Win.MultiRow.Template

    'Template はコンポーネント デザイナで使用するために必要です。

    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Template デザイナで必要です。
    'Template デザイナを使用して変更できます。   
    'コード エディタを使用して変更しないでください。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'メモ: 以下のプロシージャは Template デザイナで必要です。
    'Template デザイナを使用して変更できます。   
    'コード エディタを使用して変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.columnCode = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.columnName = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.LbcCode = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcName = New GrapeCity.Win.MultiRow.LabelCell()
        '
        'Row
        '
        Me.Row.Cells.Add(Me.LbcCode)
        Me.Row.Cells.Add(Me.LbcName)
        Me.Row.Height = 23
        '
        'ColumnHeaderSection1
        '
        Me.ColumnHeaderSection1.Cells.Add(Me.columnCode)
        Me.ColumnHeaderSection1.Cells.Add(Me.columnName)
        CellStyle1.BackColor = System.Drawing.SystemColors.Control
        CellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle1.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.None
        CellStyle1.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderSection1.DefaultCellStyle = CellStyle1
        Me.ColumnHeaderSection1.Height = 27
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        '
        'columnCode
        '
        Me.columnCode.Location = New System.Drawing.Point(0, 0)
        Me.columnCode.Name = "columnCode"
        Me.columnCode.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.columnCode.Size = New System.Drawing.Size(105, 27)
        CellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 15.75!)
        CellStyle2.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.None
        CellStyle2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle2.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.columnCode.Style = CellStyle2
        Me.columnCode.TabIndex = 0
        Me.columnCode.Value = "コード"
        '
        'columnName
        '
        Me.columnName.Location = New System.Drawing.Point(105, 0)
        Me.columnName.Name = "columnName"
        Me.columnName.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.columnName.Size = New System.Drawing.Size(295, 27)
        CellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 15.75!)
        CellStyle3.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.None
        CellStyle3.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle3.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.columnName.Style = CellStyle3
        Me.columnName.TabIndex = 1
        Me.columnName.Value = "名称"
        '
        'LbcCode
        '
        Me.LbcCode.Location = New System.Drawing.Point(0, 0)
        Me.LbcCode.Name = "LbcCode"
        Me.LbcCode.Size = New System.Drawing.Size(105, 23)
        Me.LbcCode.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("Default")
        Me.LbcCode.TabIndex = 0
        '
        'LbcName
        '
        Me.LbcName.Location = New System.Drawing.Point(105, 0)
        Me.LbcName.Name = "LbcName"
        Me.LbcName.Size = New System.Drawing.Size(295, 23)
        Me.LbcName.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("Default")
        Me.LbcName.TabIndex = 1
        '
        'TmpTblMenuNyryCdList
        '
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.Width = 397

    End Sub
    Friend WithEvents ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Friend WithEvents LbcCode As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcName As GrapeCity.Win.MultiRow.LabelCell
    Protected WithEvents columnCode As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Protected WithEvents columnName As GrapeCity.Win.MultiRow.ColumnHeaderCell

End Class
End Namespace
