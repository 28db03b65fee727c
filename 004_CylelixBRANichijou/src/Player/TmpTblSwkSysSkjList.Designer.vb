Namespace Player
<Global.System.ComponentModel.ToolboxItem(True)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class TmpTblSwkSysSkjList
    Inherits GrapeCity.Win.MultiRow.Template

    Public Sub New()
        InitializeComponent()
    End Sub

    'テンプレートがコンポーネントの一覧を消去するために dispose をオーバーライドします。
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
        Dim Border1 As GrapeCity.Win.MultiRow.Border
        Dim Border10 As GrapeCity.Win.MultiRow.Border
        Dim Border2 As GrapeCity.Win.MultiRow.Border
        Dim Border3 As GrapeCity.Win.MultiRow.Border
        Dim Border4 As GrapeCity.Win.MultiRow.Border
        Dim Border5 As GrapeCity.Win.MultiRow.Border
        Dim Border6 As GrapeCity.Win.MultiRow.Border
        Dim Border7 As GrapeCity.Win.MultiRow.Border
        Dim Border8 As GrapeCity.Win.MultiRow.Border
        Dim Border9 As GrapeCity.Win.MultiRow.Border
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle35 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle41 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle44 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle50 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle45 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle46 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle47 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle48 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle49 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle53 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle55 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle56 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle57 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle58 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle59 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle60 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle61 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle62 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle63 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle64 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle66 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle67 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle68 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle69 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle70 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle71 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle72 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle73 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle24 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle27 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle29 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle51 As GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle33 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle35 = New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle41 = New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle44 = New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle45 = New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle46 = New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle47 = New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle48 = New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle49 = New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle50 = New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle51 = New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle53 = New GrapeCity.Win.MultiRow.CellStyle()
        Border1 = New GrapeCity.Win.MultiRow.Border()
        CellStyle55 = New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle56 = New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle57 = New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle58 = New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle59 = New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle60 = New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle61 = New GrapeCity.Win.MultiRow.CellStyle()
        Border2 = New GrapeCity.Win.MultiRow.Border()
        CellStyle62 = New GrapeCity.Win.MultiRow.CellStyle()
        Border3 = New GrapeCity.Win.MultiRow.Border()
        CellStyle63 = New GrapeCity.Win.MultiRow.CellStyle()
        Border4 = New GrapeCity.Win.MultiRow.Border()
        CellStyle64 = New GrapeCity.Win.MultiRow.CellStyle()
        Border5 = New GrapeCity.Win.MultiRow.Border()
        CellStyle66 = New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle67 = New GrapeCity.Win.MultiRow.CellStyle()
        Border6 = New GrapeCity.Win.MultiRow.Border()
        CellStyle68 = New GrapeCity.Win.MultiRow.CellStyle()
        Border7 = New GrapeCity.Win.MultiRow.Border()
        CellStyle69 = New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle70 = New GrapeCity.Win.MultiRow.CellStyle()
        CellStyle71 = New GrapeCity.Win.MultiRow.CellStyle()
        Border8 = New GrapeCity.Win.MultiRow.Border()
        CellStyle72 = New GrapeCity.Win.MultiRow.CellStyle()
        Border9 = New GrapeCity.Win.MultiRow.Border()
        CellStyle73 = New GrapeCity.Win.MultiRow.CellStyle()
        Border10 = New GrapeCity.Win.MultiRow.Border()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.LabelCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell3 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell7 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell8 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell9 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell10 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell11 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell12 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell13 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell14 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell15 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell16 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell17 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.LabelCell19 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcDenpDate = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcSysSkjDate = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcStatus = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcDenpNo = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktMoney = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKkrktZKbn = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktKmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktHjKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcSummary = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktKmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktHjKmkMei = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktMoney = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktZKbn = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcFkgKbn = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKsktHjKmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LbcKrktHjKmkCd = New GrapeCity.Win.MultiRow.LabelCell()
        Me.Row.Cells.Add(Me.LabelCell19)
        Me.Row.Cells.Add(Me.LbcDenpDate)
        Me.Row.Cells.Add(Me.LbcSysSkjDate)
        Me.Row.Cells.Add(Me.LbcStatus)
        Me.Row.Cells.Add(Me.LbcDenpNo)
        Me.Row.Cells.Add(Me.LbcKrktMoney)
        Me.Row.Cells.Add(Me.LbcKkrktZKbn)
        Me.Row.Cells.Add(Me.LbcKrktKmkCd)
        Me.Row.Cells.Add(Me.LbcKrktHjKmkCd)
        Me.Row.Cells.Add(Me.LbcKrktKmkMei)
        Me.Row.Cells.Add(Me.LbcKrktHjKmkMei)
        Me.Row.Cells.Add(Me.LbcSummary)
        Me.Row.Cells.Add(Me.LbcKsktKmkCd)
        Me.Row.Cells.Add(Me.LbcKsktHjKmkCd)
        Me.Row.Cells.Add(Me.LbcKsktKmkMei)
        Me.Row.Cells.Add(Me.LbcKsktHjKmkMei)
        Me.Row.Cells.Add(Me.LbcKsktMoney)
        Me.Row.Cells.Add(Me.LbcKsktZKbn)
        Me.Row.Cells.Add(Me.LbcFkgKbn)
        Me.Row.Height = 70
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.LabelCell2)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell3)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell4)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell5)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell6)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell7)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell8)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell9)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell10)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell11)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell12)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell13)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell14)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell15)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell16)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell17)
        Me.ColumnHeaderSection1.DefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderSection1.Height = 42
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        Me.ColumnHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(10, 42)
        Me.ColumnHeaderCell1.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell1.TabIndex = 0
        Me.LabelCell2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabelCell2.Location = New System.Drawing.Point(10, 0)
        Me.LabelCell2.Name = "LabelCell2"
        Me.LabelCell2.Size = New System.Drawing.Size(89, 21)
        Me.LabelCell2.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.LabelCell2.TabIndex = 1
        Me.LabelCell2.Value = "伝票日付"
        Me.ColumnHeaderCell3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell3.Location = New System.Drawing.Point(99, 0)
        Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        Me.ColumnHeaderCell3.Size = New System.Drawing.Size(89, 21)
        Me.ColumnHeaderCell3.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell3.TabIndex = 3
        Me.ColumnHeaderCell3.Value = "更新日付"
        Me.ColumnHeaderCell4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(10, 21)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(178, 21)
        Me.ColumnHeaderCell4.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell4.TabIndex = 4
        Me.ColumnHeaderCell4.Value = "ステータス"
        Me.ColumnHeaderCell5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(188, 0)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(70, 42)
        Me.ColumnHeaderCell5.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell5.TabIndex = 5
        Me.ColumnHeaderCell5.Value = "伝票番号"
        Me.ColumnHeaderCell6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(258, 0)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(111, 21)
        Me.ColumnHeaderCell6.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell6.TabIndex = 6
        Me.ColumnHeaderCell6.Value = "借方金額"
        Me.ColumnHeaderCell7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell7.Location = New System.Drawing.Point(258, 21)
        Me.ColumnHeaderCell7.Name = "ColumnHeaderCell7"
        Me.ColumnHeaderCell7.Size = New System.Drawing.Size(111, 21)
        Me.ColumnHeaderCell7.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell7.TabIndex = 7
        Me.ColumnHeaderCell7.Value = "税 区 分"
        Me.ColumnHeaderCell8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell8.Location = New System.Drawing.Point(369, 0)
        Me.ColumnHeaderCell8.Name = "ColumnHeaderCell8"
        Me.ColumnHeaderCell8.Size = New System.Drawing.Size(40, 42)
        Me.ColumnHeaderCell8.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell8.TabIndex = 8
        Me.ColumnHeaderCell8.Value = "コード"
        Me.ColumnHeaderCell9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell9.Location = New System.Drawing.Point(409, 0)
        Me.ColumnHeaderCell9.Name = "ColumnHeaderCell9"
        Me.ColumnHeaderCell9.Size = New System.Drawing.Size(141, 21)
        Me.ColumnHeaderCell9.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell9.TabIndex = 9
        Me.ColumnHeaderCell9.Value = "借方科目"
        Me.ColumnHeaderCell10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell10.Location = New System.Drawing.Point(409, 21)
        Me.ColumnHeaderCell10.Name = "ColumnHeaderCell10"
        Me.ColumnHeaderCell10.Size = New System.Drawing.Size(141, 21)
        Me.ColumnHeaderCell10.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell10.TabIndex = 10
        Me.ColumnHeaderCell10.Value = "補助科目"
        Me.ColumnHeaderCell11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell11.Location = New System.Drawing.Point(550, 0)
        Me.ColumnHeaderCell11.Name = "ColumnHeaderCell11"
        Me.ColumnHeaderCell11.Size = New System.Drawing.Size(159, 42)
        Me.ColumnHeaderCell11.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell11.TabIndex = 11
        Me.ColumnHeaderCell11.Value = "摘　　　　要"
        Me.ColumnHeaderCell12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell12.Location = New System.Drawing.Point(709, 0)
        Me.ColumnHeaderCell12.Name = "ColumnHeaderCell12"
        Me.ColumnHeaderCell12.Size = New System.Drawing.Size(40, 42)
        Me.ColumnHeaderCell12.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell12.TabIndex = 12
        Me.ColumnHeaderCell12.Value = "コード"
        Me.ColumnHeaderCell13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell13.Location = New System.Drawing.Point(749, 0)
        Me.ColumnHeaderCell13.Name = "ColumnHeaderCell13"
        Me.ColumnHeaderCell13.Size = New System.Drawing.Size(141, 21)
        Me.ColumnHeaderCell13.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell13.TabIndex = 13
        Me.ColumnHeaderCell13.Value = "貸方科目"
        Me.ColumnHeaderCell14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell14.Location = New System.Drawing.Point(749, 21)
        Me.ColumnHeaderCell14.Name = "ColumnHeaderCell14"
        Me.ColumnHeaderCell14.Size = New System.Drawing.Size(141, 21)
        Me.ColumnHeaderCell14.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell14.TabIndex = 14
        Me.ColumnHeaderCell14.Value = "補助科目"
        Me.ColumnHeaderCell15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell15.Location = New System.Drawing.Point(890, 0)
        Me.ColumnHeaderCell15.Name = "ColumnHeaderCell15"
        Me.ColumnHeaderCell15.Size = New System.Drawing.Size(111, 21)
        Me.ColumnHeaderCell15.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell15.TabIndex = 15
        Me.ColumnHeaderCell15.Value = "貸方金額"
        Me.ColumnHeaderCell16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell16.Location = New System.Drawing.Point(890, 21)
        Me.ColumnHeaderCell16.Name = "ColumnHeaderCell16"
        Me.ColumnHeaderCell16.Size = New System.Drawing.Size(111, 21)
        Me.ColumnHeaderCell16.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell16.TabIndex = 16
        Me.ColumnHeaderCell16.Value = "税 区 分"
        Me.ColumnHeaderCell17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell17.Location = New System.Drawing.Point(1001, 0)
        Me.ColumnHeaderCell17.Name = "ColumnHeaderCell17"
        Me.ColumnHeaderCell17.Size = New System.Drawing.Size(21, 42)
        Me.ColumnHeaderCell17.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell17.TabIndex = 17
        Me.ColumnHeaderCell17.Value = "複合"
        Me.LabelCell19.Location = New System.Drawing.Point(0, 0)
        Me.LabelCell19.Name = "LabelCell19"
        Me.LabelCell19.Size = New System.Drawing.Size(10, 70)
        Me.LabelCell19.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("RowHeaderStyle1")
        Me.LabelCell19.TabIndex = 0
        Me.LbcDenpDate.Location = New System.Drawing.Point(10, 0)
        Me.LbcDenpDate.Name = "LbcDenpDate"
        Me.LbcDenpDate.Size = New System.Drawing.Size(89, 35)
        CellStyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LbcDenpDate.Style = CellStyle1
        Me.LbcDenpDate.TabIndex = 20
        Me.LbcSysSkjDate.Location = New System.Drawing.Point(99, 0)
        Me.LbcSysSkjDate.Name = "LbcSysSkjDate"
        Me.LbcSysSkjDate.Size = New System.Drawing.Size(89, 35)
        CellStyle8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LbcSysSkjDate.Style = CellStyle8
        Me.LbcSysSkjDate.TabIndex = 40
        Me.LbcStatus.Location = New System.Drawing.Point(10, 35)
        Me.LbcStatus.Name = "LbcStatus"
        Me.LbcStatus.Size = New System.Drawing.Size(178, 35)
        CellStyle12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LbcStatus.Style = CellStyle12
        Me.LbcStatus.TabIndex = 50
        Me.LbcDenpNo.Location = New System.Drawing.Point(188, 0)
        Me.LbcDenpNo.Name = "LbcDenpNo"
        Me.LbcDenpNo.Size = New System.Drawing.Size(70, 70)
        CellStyle16.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcDenpNo.Style = CellStyle16
        Me.LbcDenpNo.TabIndex = 60
        Me.LbcKrktMoney.Location = New System.Drawing.Point(258, 0)
        Me.LbcKrktMoney.Name = "LbcKrktMoney"
        Me.LbcKrktMoney.Size = New System.Drawing.Size(111, 35)
        CellStyle24.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcKrktMoney.Style = CellStyle24
        Me.LbcKrktMoney.TabIndex = 70
        Me.LbcKkrktZKbn.Location = New System.Drawing.Point(258, 35)
        Me.LbcKkrktZKbn.Name = "LbcKkrktZKbn"
        Me.LbcKkrktZKbn.Size = New System.Drawing.Size(111, 35)
        CellStyle27.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKkrktZKbn.Style = CellStyle27
        Me.LbcKkrktZKbn.TabIndex = 80
        Me.LbcKrktKmkCd.Location = New System.Drawing.Point(369, 0)
        Me.LbcKrktKmkCd.Name = "LbcKrktKmkCd"
        Me.LbcKrktKmkCd.Size = New System.Drawing.Size(40, 35)
        CellStyle29.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKrktKmkCd.Style = CellStyle29
        Me.LbcKrktKmkCd.TabIndex = 90
        Me.LbcKrktKmkMei.Location = New System.Drawing.Point(409, 0)
        Me.LbcKrktKmkMei.Name = "LbcKrktKmkMei"
        Me.LbcKrktKmkMei.Size = New System.Drawing.Size(141, 35)
        CellStyle33.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle33.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKrktKmkMei.Style = CellStyle33
        Me.LbcKrktKmkMei.TabIndex = 110
        Me.LbcKrktHjKmkMei.Location = New System.Drawing.Point(409, 35)
        Me.LbcKrktHjKmkMei.Name = "LbcKrktHjKmkMei"
        Me.LbcKrktHjKmkMei.Size = New System.Drawing.Size(141, 35)
        CellStyle35.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle35.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKrktHjKmkMei.Style = CellStyle35
        Me.LbcKrktHjKmkMei.TabIndex = 120
        Me.LbcSummary.Location = New System.Drawing.Point(550, 0)
        Me.LbcSummary.Name = "LbcSummary"
        Me.LbcSummary.Size = New System.Drawing.Size(159, 70)
        CellStyle41.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle41.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.TopLeft
        Me.LbcSummary.Style = CellStyle41
        Me.LbcSummary.TabIndex = 130
        Me.LbcKsktKmkCd.Location = New System.Drawing.Point(709, 0)
        Me.LbcKsktKmkCd.Name = "LbcKsktKmkCd"
        Me.LbcKsktKmkCd.Size = New System.Drawing.Size(40, 35)
        CellStyle44.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKsktKmkCd.Style = CellStyle44
        Me.LbcKsktKmkCd.TabIndex = 140
        Me.LbcKsktKmkMei.Location = New System.Drawing.Point(749, 0)
        Me.LbcKsktKmkMei.Name = "LbcKsktKmkMei"
        Me.LbcKsktKmkMei.Size = New System.Drawing.Size(141, 35)
        CellStyle45.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle45.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKsktKmkMei.Style = CellStyle45
        Me.LbcKsktKmkMei.TabIndex = 160
        Me.LbcKsktHjKmkMei.Location = New System.Drawing.Point(749, 35)
        Me.LbcKsktHjKmkMei.Name = "LbcKsktHjKmkMei"
        Me.LbcKsktHjKmkMei.Size = New System.Drawing.Size(141, 35)
        CellStyle46.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle46.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKsktHjKmkMei.Style = CellStyle46
        Me.LbcKsktHjKmkMei.TabIndex = 170
        Me.LbcKsktMoney.Location = New System.Drawing.Point(890, 0)
        Me.LbcKsktMoney.Name = "LbcKsktMoney"
        Me.LbcKsktMoney.Size = New System.Drawing.Size(111, 35)
        CellStyle47.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.LbcKsktMoney.Style = CellStyle47
        Me.LbcKsktMoney.TabIndex = 180
        Me.LbcKsktZKbn.Location = New System.Drawing.Point(890, 35)
        Me.LbcKsktZKbn.Name = "LbcKsktZKbn"
        Me.LbcKsktZKbn.Size = New System.Drawing.Size(111, 35)
        CellStyle48.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKsktZKbn.Style = CellStyle48
        Me.LbcKsktZKbn.TabIndex = 190
        Me.LbcFkgKbn.Location = New System.Drawing.Point(1001, 0)
        Me.LbcFkgKbn.Name = "LbcFkgKbn"
        Me.LbcFkgKbn.Size = New System.Drawing.Size(21, 70)
        CellStyle49.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LbcFkgKbn.Style = CellStyle49
        Me.LbcFkgKbn.TabIndex = 200
        Me.LbcKsktHjKmkCd.Location = New System.Drawing.Point(709, 35)
        Me.LbcKsktHjKmkCd.Name = "LbcKsktHjKmkCd"
        Me.LbcKsktHjKmkCd.Size = New System.Drawing.Size(41, 35)
        CellStyle50.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKsktHjKmkCd.Style = CellStyle50
        Me.LbcKsktHjKmkCd.TabIndex = 150
        Me.LbcKrktHjKmkCd.Location = New System.Drawing.Point(369, 35)
        Me.LbcKrktHjKmkCd.Name = "LbcKrktHjKmkCd"
        Me.LbcKrktHjKmkCd.Size = New System.Drawing.Size(40, 35)
        CellStyle51.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.LbcKrktHjKmkCd.Style = CellStyle51
        Me.LbcKrktHjKmkCd.TabIndex = 100
        Me.AlternatingRowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("AlternatingRowsDefaultCellStyle1")
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.ColumnHeadersDefaultHeaderCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        CellStyle53.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(189, Byte), Integer))
        Border1.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Black)
        CellStyle53.Border = Border1
        CellStyle53.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle53.ForeColor = System.Drawing.Color.White
        CellStyle53.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle53.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle55.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle55.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle55.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle55.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle55.SelectionForeColor = System.Drawing.Color.Black
        CellStyle55.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle56.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        CellStyle56.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle56.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle56.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle56.SelectionForeColor = System.Drawing.Color.Black
        CellStyle56.Tag = "218, 240, 250"
        CellStyle57.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        CellStyle57.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle57.ForeColor = System.Drawing.Color.White
        CellStyle57.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle58.BackColor = System.Drawing.Color.CornflowerBlue
        CellStyle58.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle58.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle58.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle58.SelectionForeColor = System.Drawing.Color.Black
        CellStyle58.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle59.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle59.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle59.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle59.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle59.SelectionForeColor = System.Drawing.Color.Black
        CellStyle59.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle60.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        CellStyle60.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle60.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle60.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle60.SelectionForeColor = System.Drawing.Color.Black
        CellStyle60.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle61.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border2.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border2.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border2.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle61.Border = Border2
        CellStyle61.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle61.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle61.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle61.SelectionForeColor = System.Drawing.Color.Black
        CellStyle61.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle62.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
        Border3.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border3.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border3.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle62.Border = Border3
        CellStyle62.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle62.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle62.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle62.SelectionForeColor = System.Drawing.Color.Black
        CellStyle62.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle63.BackColor = System.Drawing.Color.CornflowerBlue
        Border4.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border4.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border4.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle63.Border = Border4
        CellStyle63.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle63.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle63.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle63.SelectionForeColor = System.Drawing.Color.Black
        CellStyle63.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle64.BackColor = System.Drawing.Color.CornflowerBlue
        Border5.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border5.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border5.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle64.Border = Border5
        CellStyle64.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle64.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle64.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle64.SelectionForeColor = System.Drawing.Color.Black
        CellStyle64.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle66.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        CellStyle66.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle66.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle66.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle66.SelectionForeColor = System.Drawing.Color.Black
        CellStyle66.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle67.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border6.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border6.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border6.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle67.Border = Border6
        CellStyle67.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle67.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle67.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle67.SelectionForeColor = System.Drawing.Color.Black
        CellStyle67.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle68.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
        Border7.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border7.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border7.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle68.Border = Border7
        CellStyle68.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle68.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle68.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle68.SelectionForeColor = System.Drawing.Color.Black
        CellStyle68.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle69.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle69.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle69.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle69.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
        CellStyle69.SelectionForeColor = System.Drawing.Color.Black
        CellStyle69.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle70.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle70.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.ToBottom
        CellStyle70.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Linear
        Border8.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border8.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle71.Border = Border8
        CellStyle71.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle71.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.ToTop
        CellStyle71.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Henkei
        Border9.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border9.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border9.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle72.Border = Border9
        CellStyle72.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle72.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.ToRight
        CellStyle72.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Linear
        Border10.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border10.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        Border10.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Silver)
        CellStyle73.Border = Border10
        CellStyle73.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
        CellStyle73.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.ToTop
        CellStyle73.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Linear
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", CellStyle53), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle55), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", CellStyle56), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", CellStyle57), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2", CellStyle58), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeader", CellStyle59), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCommonWithAssistantStyle", CellStyle60), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderLeft", CellStyle61), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderRight", CellStyle62), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Left", CellStyle63), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Right", CellStyle64), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1", CellStyle66), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Left", CellStyle67), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Right", CellStyle68), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellSelectedStyle1", CellStyle69), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyle1", CellStyle70), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleMid", CellStyle71), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleTop", CellStyle72), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleBottom", CellStyle73)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.Width = 1022
    End Sub
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Friend WithEvents LabelCell19 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcDenpDate As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcSysSkjDate As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcStatus As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcDenpNo As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktMoney As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKkrktZKbn As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktKmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktHjKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcSummary As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktKmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktHjKmkMei As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktMoney As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktZKbn As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcFkgKbn As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKsktHjKmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LbcKrktHjKmkCd As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents LabelCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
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
    Friend WithEvents ColumnHeaderCell14 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell15 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell16 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell17 As GrapeCity.Win.MultiRow.ColumnHeaderCell
End Class
End Namespace
