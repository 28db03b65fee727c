Imports System.ComponentModel
Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<ToolboxItem(True)> _
Public Class TmpTblJD02SwkList
    Inherits GrapeCity.Win.MultiRow.Template

    'スローされた dispose をオーバーライドし、コンポーネントの一覧をクリーンアップします。
    <DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CellStyle52 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle53 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle54 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle63 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle64 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle65 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle66 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle67 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle68 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle69 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle70 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle71 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle72 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle73 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle74 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle75 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle76 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle77 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle78 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle79 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle80 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle81 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle82 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle83 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle84 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle85 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle86 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle87 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle88 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle89 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle90 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border9 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle91 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border10 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.LabelCell1 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell2 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell4 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell5 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell6 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell7 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell8 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell9 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell10 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell11 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell13 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell16 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell27 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcNo = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktMoney = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktKmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktHjKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcTkyMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktKmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktHjKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktMoney = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcFkgKbn = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktHjKmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktHjKmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKkrktZKbn = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktZKbn = New GrapeCity.Win.MultiRow.LabelCell()
        '
        'Row
        '
        Me.Row.Cells.Add(Me.LbcNo)
        Me.Row.Cells.Add(Me.LbcKrktMoney)
        Me.Row.Cells.Add(Me.LbcKrktKmkCd)
        Me.Row.Cells.Add(Me.LbcKrktHjKmkCd)
        Me.Row.Cells.Add(Me.LbcKrktKmkMei)
        Me.Row.Cells.Add(Me.LbcKrktHjKmkMei)
        Me.Row.Cells.Add(Me.LbcTkyMei)
        Me.Row.Cells.Add(Me.LbcKsktKmkCd)
        Me.Row.Cells.Add(Me.LbcKsktHjKmkCd)
        Me.Row.Cells.Add(Me.LbcKsktKmkMei)
        Me.Row.Cells.Add(Me.LbcKsktHjKmkMei)
        Me.Row.Cells.Add(Me.LbcKsktMoney)
        Me.Row.Cells.Add(Me.LbcFkgKbn)
        Me.Row.Cells.Add(Me.LbcKkrktZKbn)
        Me.Row.Cells.Add(Me.LbcKsktZKbn)
        Me.Row.Height = 80
        '
        'ColumnHeaderSection1
        '
        Me.ColumnHeaderSection1.Cells.Add(Me.LabelCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.LabelCell2)
        Me.ColumnHeaderSection1.Cells.Add(Me.LabelCell4)
        Me.ColumnHeaderSection1.Cells.Add(Me.LabelCell5)
        Me.ColumnHeaderSection1.Cells.Add(Me.LabelCell6)
        Me.ColumnHeaderSection1.Cells.Add(Me.LabelCell7)
        Me.ColumnHeaderSection1.Cells.Add(Me.LabelCell8)
        Me.ColumnHeaderSection1.Cells.Add(Me.LabelCell9)
        Me.ColumnHeaderSection1.Cells.Add(Me.LabelCell10)
        Me.ColumnHeaderSection1.Cells.Add(Me.LabelCell11)
        Me.ColumnHeaderSection1.Cells.Add(Me.LabelCell13)
        Me.ColumnHeaderSection1.Cells.Add(Me.LabelCell16)
        Me.ColumnHeaderSection1.Cells.Add(Me.LabelCell27)
        Me.ColumnHeaderSection1.Height = 40
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        '
        'LabelCell1
        '
        Me.LabelCell1.Location = New System.Drawing.Point(0, 0)
        Me.LabelCell1.Name = "LabelCell1"
        Me.LabelCell1.Size = New System.Drawing.Size(33, 40)
        Me.LabelCell1.TabIndex = 0
        Me.LabelCell1.Value = "No"
        '
        'LabelCell2
        '
        Me.LabelCell2.Location = New System.Drawing.Point(33, 0)
        Me.LabelCell2.Name = "LabelCell2"
        Me.LabelCell2.Size = New System.Drawing.Size(117, 20)
        Me.LabelCell2.TabIndex = 1
        Me.LabelCell2.Value = "金　 額"
        '
        'LabelCell4
        '
        Me.LabelCell4.Location = New System.Drawing.Point(150, 0)
        Me.LabelCell4.Name = "LabelCell4"
        Me.LabelCell4.Size = New System.Drawing.Size(38, 40)
        Me.LabelCell4.TabIndex = 3
        Me.LabelCell4.Value = "コード"
        '
        'LabelCell5
        '
        Me.LabelCell5.Location = New System.Drawing.Point(188, 0)
        Me.LabelCell5.Name = "LabelCell5"
        Me.LabelCell5.Size = New System.Drawing.Size(131, 20)
        Me.LabelCell5.TabIndex = 4
        Me.LabelCell5.Value = "借方科目"
        '
        'LabelCell6
        '
        Me.LabelCell6.Location = New System.Drawing.Point(188, 20)
        Me.LabelCell6.Name = "LabelCell6"
        Me.LabelCell6.Size = New System.Drawing.Size(131, 20)
        Me.LabelCell6.TabIndex = 5
        Me.LabelCell6.Value = "補助科目"
        '
        'LabelCell7
        '
        Me.LabelCell7.Location = New System.Drawing.Point(319, 0)
        Me.LabelCell7.Name = "LabelCell7"
        Me.LabelCell7.Size = New System.Drawing.Size(112, 40)
        CellStyle52.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.CharacterBreak
        Me.LabelCell7.Style = CellStyle52
        Me.LabelCell7.TabIndex = 6
        Me.LabelCell7.Value = "摘要"
        '
        'LabelCell8
        '
        Me.LabelCell8.Location = New System.Drawing.Point(431, 0)
        Me.LabelCell8.Name = "LabelCell8"
        Me.LabelCell8.Size = New System.Drawing.Size(38, 40)
        Me.LabelCell8.TabIndex = 7
        Me.LabelCell8.Value = "コード"
        '
        'LabelCell9
        '
        Me.LabelCell9.Location = New System.Drawing.Point(469, 0)
        Me.LabelCell9.Name = "LabelCell9"
        Me.LabelCell9.Size = New System.Drawing.Size(131, 20)
        Me.LabelCell9.TabIndex = 8
        Me.LabelCell9.Value = "貸方科目"
        '
        'LabelCell10
        '
        Me.LabelCell10.Location = New System.Drawing.Point(469, 20)
        Me.LabelCell10.Name = "LabelCell10"
        Me.LabelCell10.Size = New System.Drawing.Size(131, 20)
        Me.LabelCell10.TabIndex = 9
        Me.LabelCell10.Value = "補助科目"
        '
        'LabelCell11
        '
        Me.LabelCell11.Location = New System.Drawing.Point(600, 0)
        Me.LabelCell11.Name = "LabelCell11"
        Me.LabelCell11.Size = New System.Drawing.Size(117, 20)
        Me.LabelCell11.TabIndex = 10
        Me.LabelCell11.Value = "金　 額"
        '
        'LabelCell13
        '
        Me.LabelCell13.Location = New System.Drawing.Point(717, -1)
        Me.LabelCell13.Name = "LabelCell13"
        Me.LabelCell13.Size = New System.Drawing.Size(23, 41)
        CellStyle53.TextVertical = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.LabelCell13.Style = CellStyle53
        Me.LabelCell13.TabIndex = 12
        Me.LabelCell13.Value = "複合"
        '
        'LabelCell16
        '
        Me.LabelCell16.Location = New System.Drawing.Point(33, 20)
        Me.LabelCell16.Name = "LabelCell16"
        Me.LabelCell16.Size = New System.Drawing.Size(117, 20)
        Me.LabelCell16.TabIndex = 13
        Me.LabelCell16.Value = "税区分"
        '
        'LabelCell27
        '
        Me.LabelCell27.Location = New System.Drawing.Point(600, 20)
        Me.LabelCell27.Name = "LabelCell27"
        Me.LabelCell27.Size = New System.Drawing.Size(117, 20)
        Me.LabelCell27.TabIndex = 14
        Me.LabelCell27.Value = "税区分"
        '
        'LbcNo
        '
        Me.LbcNo.Location = New System.Drawing.Point(0, 0)
        Me.LbcNo.Name = "LbcNo"
        Me.LbcNo.Size = New System.Drawing.Size(33, 80)
        CellStyle54.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcNo.Style = CellStyle54
        Me.LbcNo.TabIndex = 10
        '
        'LbcKrktMoney
        '
        Me.LbcKrktMoney.Location = New System.Drawing.Point(33, 0)
        Me.LbcKrktMoney.Name = "LbcKrktMoney"
        Me.LbcKrktMoney.Size = New System.Drawing.Size(117, 40)
        CellStyle63.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcKrktMoney.Style = CellStyle63
        Me.LbcKrktMoney.TabIndex = 20
        Me.LbcKrktMoney.TabStop = False
        '
        'LbcKrktKmkCd
        '
        Me.LbcKrktKmkCd.Location = New System.Drawing.Point(150, 0)
        Me.LbcKrktKmkCd.Name = "LbcKrktKmkCd"
        Me.LbcKrktKmkCd.Size = New System.Drawing.Size(38, 40)
        Me.LbcKrktKmkCd.TabIndex = 40
        Me.LbcKrktKmkCd.TabStop = False
        '
        'LbcKrktKmkMei
        '
        Me.LbcKrktKmkMei.Location = New System.Drawing.Point(188, 0)
        Me.LbcKrktKmkMei.Name = "LbcKrktKmkMei"
        Me.LbcKrktKmkMei.Size = New System.Drawing.Size(131, 40)
        CellStyle64.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.LbcKrktKmkMei.Style = CellStyle64
        Me.LbcKrktKmkMei.TabIndex = 60
        Me.LbcKrktKmkMei.TabStop = False
        '
        'LbcKrktHjKmkMei
        '
        Me.LbcKrktHjKmkMei.Location = New System.Drawing.Point(188, 40)
        Me.LbcKrktHjKmkMei.Name = "LbcKrktHjKmkMei"
        Me.LbcKrktHjKmkMei.Size = New System.Drawing.Size(131, 40)
        CellStyle65.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.LbcKrktHjKmkMei.Style = CellStyle65
        Me.LbcKrktHjKmkMei.TabIndex = 70
        Me.LbcKrktHjKmkMei.TabStop = False
        '
        'LbcTkyMei
        '
        Me.LbcTkyMei.Location = New System.Drawing.Point(319, 0)
        Me.LbcTkyMei.Name = "LbcTkyMei"
        Me.LbcTkyMei.Size = New System.Drawing.Size(112, 80)
        CellStyle66.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle66.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.TopLeft
        Me.LbcTkyMei.Style = CellStyle66
        Me.LbcTkyMei.TabIndex = 80
        Me.LbcTkyMei.TabStop = False
        '
        'LbcKsktKmkCd
        '
        Me.LbcKsktKmkCd.Location = New System.Drawing.Point(431, 0)
        Me.LbcKsktKmkCd.Name = "LbcKsktKmkCd"
        Me.LbcKsktKmkCd.Size = New System.Drawing.Size(38, 40)
        Me.LbcKsktKmkCd.TabIndex = 90
        Me.LbcKsktKmkCd.TabStop = False
        '
        'LbcKsktKmkMei
        '
        Me.LbcKsktKmkMei.Location = New System.Drawing.Point(469, 0)
        Me.LbcKsktKmkMei.Name = "LbcKsktKmkMei"
        Me.LbcKsktKmkMei.Size = New System.Drawing.Size(131, 40)
        CellStyle67.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.LbcKsktKmkMei.Style = CellStyle67
        Me.LbcKsktKmkMei.TabIndex = 110
        Me.LbcKsktKmkMei.TabStop = False
        '
        'LbcKsktHjKmkMei
        '
        Me.LbcKsktHjKmkMei.Location = New System.Drawing.Point(469, 40)
        Me.LbcKsktHjKmkMei.Name = "LbcKsktHjKmkMei"
        Me.LbcKsktHjKmkMei.Size = New System.Drawing.Size(131, 40)
        CellStyle68.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.LbcKsktHjKmkMei.Style = CellStyle68
        Me.LbcKsktHjKmkMei.TabIndex = 120
        Me.LbcKsktHjKmkMei.TabStop = False
        '
        'LbcKsktMoney
        '
        Me.LbcKsktMoney.Location = New System.Drawing.Point(600, 0)
        Me.LbcKsktMoney.Name = "LbcKsktMoney"
        Me.LbcKsktMoney.Size = New System.Drawing.Size(117, 40)
        CellStyle69.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcKsktMoney.Style = CellStyle69
        Me.LbcKsktMoney.TabIndex = 130
        Me.LbcKsktMoney.TabStop = False
        '
        'LbcFkgKbn
        '
        Me.LbcFkgKbn.Location = New System.Drawing.Point(717, 0)
        Me.LbcFkgKbn.Name = "LbcFkgKbn"
        Me.LbcFkgKbn.Size = New System.Drawing.Size(23, 80)
        CellStyle70.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LbcFkgKbn.Style = CellStyle70
        Me.LbcFkgKbn.TabIndex = 150
        Me.LbcFkgKbn.TabStop = False
        '
        'LbcKsktHjKmkCd
        '
        Me.LbcKsktHjKmkCd.Location = New System.Drawing.Point(431, 40)
        Me.LbcKsktHjKmkCd.Name = "LbcKsktHjKmkCd"
        Me.LbcKsktHjKmkCd.Size = New System.Drawing.Size(38, 40)
        Me.LbcKsktHjKmkCd.TabIndex = 100
        Me.LbcKsktHjKmkCd.TabStop = False
        '
        'LbcKrktHjKmkCd
        '
        Me.LbcKrktHjKmkCd.Location = New System.Drawing.Point(150, 40)
        Me.LbcKrktHjKmkCd.Name = "LbcKrktHjKmkCd"
        Me.LbcKrktHjKmkCd.Size = New System.Drawing.Size(38, 40)
        Me.LbcKrktHjKmkCd.TabIndex = 50
        Me.LbcKrktHjKmkCd.TabStop = False
        '
        'LbcKkrktZKbn
        '
        Me.LbcKkrktZKbn.Location = New System.Drawing.Point(33, 40)
        Me.LbcKkrktZKbn.Name = "LbcKkrktZKbn"
        Me.LbcKkrktZKbn.Size = New System.Drawing.Size(117, 40)
        CellStyle71.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKkrktZKbn.Style = CellStyle71
        Me.LbcKkrktZKbn.TabIndex = 30
        Me.LbcKkrktZKbn.TabStop = False
        '
        'LbcKsktZKbn
        '
        Me.LbcKsktZKbn.Location = New System.Drawing.Point(600, 40)
        Me.LbcKsktZKbn.Name = "LbcKsktZKbn"
        Me.LbcKsktZKbn.Size = New System.Drawing.Size(117, 40)
        CellStyle72.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKsktZKbn.Style = CellStyle72
        Me.LbcKsktZKbn.TabIndex = 140
        Me.LbcKsktZKbn.TabStop = False
        '
        'TmpTblJD02SwkList
        '
        Me.AlternatingRowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.ColumnFootersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1")
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.ColumnHeadersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeadersDefaultHeaderCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        CellStyle73.BackColor = System.Drawing.Color.FromArgb(37, 100, 189)
        Border1.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.FromArgb(0, 0, 192))
        CellStyle73.Border = Border1
        CellStyle73.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle73.ForeColor = System.Drawing.Color.White
        CellStyle73.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle73.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle74.BackColor = System.Drawing.Color.White
        CellStyle74.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle74.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle74.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle74.SelectionForeColor = System.Drawing.Color.Black
        CellStyle74.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle75.BackColor = System.Drawing.Color.FromArgb(218, 240, 250)
        CellStyle75.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle75.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle75.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle75.SelectionForeColor = System.Drawing.Color.Black
        CellStyle75.Tag = "218, 240, 250"
        CellStyle76.BackColor = System.Drawing.Color.FromArgb(102, 102, 102)
        CellStyle76.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle76.ForeColor = System.Drawing.Color.White
        CellStyle76.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle77.BackColor = System.Drawing.Color.CornflowerBlue
        CellStyle77.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle77.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle77.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle77.SelectionForeColor = System.Drawing.Color.Black
        CellStyle77.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle78.BackColor = System.Drawing.Color.FromArgb(200, 200, 252)
        CellStyle78.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle78.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle78.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle78.SelectionForeColor = System.Drawing.Color.Black
        CellStyle78.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle79.BackColor = System.Drawing.Color.FromArgb(200, 200, 252)
        CellStyle79.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle79.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle79.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle79.SelectionForeColor = System.Drawing.Color.Black
        CellStyle79.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle80.BackColor = System.Drawing.Color.FromArgb(200, 200, 252)
        Border2.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border2.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border2.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle80.Border = Border2
        CellStyle80.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle80.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle80.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle80.SelectionForeColor = System.Drawing.Color.Black
        CellStyle80.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle81.BackColor = System.Drawing.Color.FromArgb(200, 200, 252)
        Border3.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border3.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border3.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle81.Border = Border3
        CellStyle81.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle81.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle81.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle81.SelectionForeColor = System.Drawing.Color.Black
        CellStyle81.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle82.BackColor = System.Drawing.Color.CornflowerBlue
        Border4.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border4.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border4.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle82.Border = Border4
        CellStyle82.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle82.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle82.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle82.SelectionForeColor = System.Drawing.Color.Black
        CellStyle82.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle83.BackColor = System.Drawing.Color.CornflowerBlue
        Border5.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border5.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border5.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle83.Border = Border5
        CellStyle83.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle83.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle83.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle83.SelectionForeColor = System.Drawing.Color.Black
        CellStyle83.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle84.BackColor = System.Drawing.Color.FromArgb(180, 223, 242)
        CellStyle84.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle84.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle84.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle84.SelectionForeColor = System.Drawing.Color.Black
        CellStyle84.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle85.BackColor = System.Drawing.Color.FromArgb(180, 223, 242)
        Border6.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border6.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border6.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle85.Border = Border6
        CellStyle85.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle85.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle85.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle85.SelectionForeColor = System.Drawing.Color.Black
        CellStyle85.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle86.BackColor = System.Drawing.Color.FromArgb(180, 223, 242)
        Border7.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border7.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border7.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle86.Border = Border7
        CellStyle86.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle86.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle86.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle86.SelectionForeColor = System.Drawing.Color.Black
        CellStyle86.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle87.BackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle87.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle87.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle87.SelectionBackColor = System.Drawing.Color.FromArgb(255, 230, 164)
        CellStyle87.SelectionForeColor = System.Drawing.Color.Black
        CellStyle87.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle88.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle88.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Center
        CellStyle88.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
        Border8.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border8.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle89.Border = Border8
        CellStyle89.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle89.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Forward
        CellStyle89.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.VerticalCenter
        Border9.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border9.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border9.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle90.Border = Border9
        CellStyle90.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle90.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Backward
        CellStyle90.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
        Border10.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border10.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border10.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle91.Border = Border10
        CellStyle91.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle91.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Forward
        CellStyle91.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", CellStyle73), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle74), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", CellStyle75), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", CellStyle76), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2", CellStyle77), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeader", CellStyle78), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCommonWithAssistantStyle", CellStyle79), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderLeft", CellStyle80), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderRight", CellStyle81), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Left", CellStyle82), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Right", CellStyle83), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1", CellStyle84), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Left", CellStyle85), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Right", CellStyle86), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellSelectedStyle1", CellStyle87), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyle1", CellStyle88), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleMid", CellStyle89), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleTop", CellStyle90), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleBottom", CellStyle91)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.Width = 740

    End Sub
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Friend WithEvents LabelCell1 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LabelCell2 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcNo As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktMoney As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktKmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktHjKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LabelCell4 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LabelCell5 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LabelCell6 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LabelCell7 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LabelCell8 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LabelCell9 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LabelCell10 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LabelCell11 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LabelCell13 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcTkyMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktKmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktHjKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktMoney As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcFkgKbn As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktHjKmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktHjKmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKkrktZKbn As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktZKbn As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LabelCell16 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LabelCell27 As GrapeCity.Win.MultiRow.LabelCell

End Class
End Namespace
