Namespace Player
<Global.System.ComponentModel.ToolboxItem(True)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TmpTblTkyList
    Inherits GrapeCity.Win.MultiRow.Template

    'NOTE: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Private components As System.ComponentModel.IContainer

    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Friend WithEvents CornerHeaderCell1 As GrapeCity.Win.MultiRow.CornerHeaderCell
    Friend WithEvents CornerHeaderCell2 As GrapeCity.Win.MultiRow.CornerHeaderCell
    Friend WithEvents LbcNo As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcTky As GrapeCity.Win.MultiRow.LabelCell

    Public Sub New()
        InitializeComponent()
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> _
     Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.CornerHeaderCell1 = New GrapeCity.Win.MultiRow.CornerHeaderCell()
        Me.CornerHeaderCell2 = New GrapeCity.Win.MultiRow.CornerHeaderCell()
        Me.LbcNo = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcTky = New GrapeCity.Win.MultiRow.LabelCell()
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcNo)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcTky)
        Me.Row.Height = 21
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.CornerHeaderCell1)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.CornerHeaderCell2)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Height = 20
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        '
        'CornerHeaderCell1
        '
        Me.CornerHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CornerHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.CornerHeaderCell1.Name = "CornerHeaderCell1"
        Me.CornerHeaderCell1.ReadOnly = False
        Me.CornerHeaderCell1.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        Me.CornerHeaderCell1.Size = New System.Drawing.Size(36, 20)
        Dim Border1 As New GrapeCity.Win.MultiRow.Border()
        Border1.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Dim CellStyle1 As New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle1.Border = Border1
        CellStyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.CornerHeaderCell1.Style = CellStyle1
        Me.CornerHeaderCell1.TabIndex = 2
        Me.CornerHeaderCell1.Value = "No."
        '
        'CornerHeaderCell2
        '
        Me.CornerHeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CornerHeaderCell2.Location = New System.Drawing.Point(36, 0)
        Me.CornerHeaderCell2.Name = "CornerHeaderCell2"
        Me.CornerHeaderCell2.ReadOnly = False
        Me.CornerHeaderCell2.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        Me.CornerHeaderCell2.Size = New System.Drawing.Size(438, 20)
        Dim Border2 As New GrapeCity.Win.MultiRow.Border()
        Border2.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Dim CellStyle2 As New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle2.Border = Border2
        CellStyle2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.CornerHeaderCell2.Style = CellStyle2
        Me.CornerHeaderCell2.TabIndex = 3
        Me.CornerHeaderCell2.Value = "摘　　　　　　　　　　　　　要"
        '
        'LbcNo
        '
        Me.LbcNo.Location = New System.Drawing.Point(0, 0)
        Me.LbcNo.Name = "LbcNo"
        Me.LbcNo.Size = New System.Drawing.Size(36, 20)
        Dim CellStyle3 As New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle3.ImeMode = System.Windows.Forms.ImeMode.Off
        CellStyle3.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcNo.Style = CellStyle3
        Me.LbcNo.TabIndex = 0
        '
        'LbcTky
        '
        Me.LbcTky.Location = New System.Drawing.Point(36, 0)
        Me.LbcTky.Name = "LbcTky"
        Me.LbcTky.Size = New System.Drawing.Size(438, 20)
        Me.LbcTky.TabIndex = 1
        Me.LbcTky.TabStop = False
        '
        'TmpTblTkyList
        '
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Dim Border3 As New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle4 As New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle4.Border = Border3
        Me.RowsDefaultCellStyle = CellStyle4
        Me.Width = 474

    End Sub

End Class
End Namespace
