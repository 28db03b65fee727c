Namespace Player
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class TmpTblDA01List
        Inherits GrapeCity.Win.MultiRow.Template

        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso Not (components Is Nothing) Then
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
            Dim cellstyle23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle24 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle25 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle26 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle27 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle28 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle29 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle30 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border9 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border10 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border11 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border12 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border13 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border14 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border15 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border16 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border17 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border18 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border19 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim cellstyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim cellstyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim cellstyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim cellstyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim cellstyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim cellstyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border20 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border21 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border22 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border23 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim cellstyle31 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border24 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle32 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border25 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle33 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim cellstyle34 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim cellstyle35 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border26 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle36 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border27 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Dim cellstyle37 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
            Dim border28 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
            Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
            Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
            Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
            Me.ColumnHeaderCell3 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
            Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
            Me.ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
            Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
            Me.ColumnHeaderCell7 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
            Me.ColumnHeaderCell8 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
            Me.ColumnHeaderCell9 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
            Me.LbcKaikNend = New GrapeCity.Win.MultiRow.LabelCell()
            Me.LbcKainNo = New GrapeCity.Win.MultiRow.LabelCell()
            Me.LbcJgynusiMei = New GrapeCity.Win.MultiRow.LabelCell()
            Me.LbcSsyswkdnpyNo = New GrapeCity.Win.MultiRow.LabelCell()
            Me.LbcSishksnDate = New GrapeCity.Win.MultiRow.LabelCell()
            Me.LbcVerCd = New GrapeCity.Win.MultiRow.LabelCell()
            Me.LbcFileMei = New GrapeCity.Win.MultiRow.LabelCell()
            Me.LbcGyshKbn = New GrapeCity.Win.MultiRow.LabelCell()
            Me.LbckngFlg = New GrapeCity.Win.MultiRow.LabelCell()
            CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKaikNend)
            CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcKainNo)
            CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcJgynusiMei)
            CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcSsyswkdnpyNo)
            CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcSishksnDate)
            CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcVerCd)
            CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcFileMei)
            CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbcGyshKbn)
            CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LbckngFlg)
            Me.Row.Height = 21
            CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell1)
            CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell2)
            CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell3)
            CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell4)
            CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell5)
            CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell6)
            CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell7)
            CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell8)
            CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell9)
            CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Height = 19
            Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
            Me.ColumnHeaderCell1.Location = New System.Drawing.Point(0, 0)
            Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
            Me.ColumnHeaderCell1.Size = New System.Drawing.Size(76, 19)
            cellstyle23.Border = border1
            cellstyle23.ForeColor = System.Drawing.Color.Black
            cellstyle23.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
            Me.ColumnHeaderCell1.Style = cellstyle23
            Me.ColumnHeaderCell1.TabIndex = 10
            Me.ColumnHeaderCell1.Value = "会計年"
            Me.ColumnHeaderCell2.Location = New System.Drawing.Point(76, 0)
            Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
            Me.ColumnHeaderCell2.Size = New System.Drawing.Size(77, 19)
            cellstyle24.Border = border2
            cellstyle24.ForeColor = System.Drawing.Color.Black
            cellstyle24.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
            Me.ColumnHeaderCell2.Style = cellstyle24
            Me.ColumnHeaderCell2.TabIndex = 11
            Me.ColumnHeaderCell2.Value = "会員番号"
            Me.ColumnHeaderCell3.Location = New System.Drawing.Point(153, 0)
            Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
            Me.ColumnHeaderCell3.Size = New System.Drawing.Size(114, 19)
            cellstyle25.Border = border3
            cellstyle25.ForeColor = System.Drawing.Color.Black
            cellstyle25.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
            Me.ColumnHeaderCell3.Style = cellstyle25
            Me.ColumnHeaderCell3.TabIndex = 12
            Me.ColumnHeaderCell3.Value = "事業主名"
            Me.ColumnHeaderCell4.Location = New System.Drawing.Point(267, 0)
            Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
            Me.ColumnHeaderCell4.Size = New System.Drawing.Size(130, 19)
            cellstyle26.Border = border4
            cellstyle26.ForeColor = System.Drawing.Color.Black
            cellstyle26.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
            Me.ColumnHeaderCell4.Style = cellstyle26
            Me.ColumnHeaderCell4.TabIndex = 13
            Me.ColumnHeaderCell4.Value = "最終伝票"
            Me.ColumnHeaderCell5.Location = New System.Drawing.Point(397, 0)
            Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
            Me.ColumnHeaderCell5.Size = New System.Drawing.Size(166, 19)
            cellstyle27.Border = border5
            cellstyle27.ForeColor = System.Drawing.Color.Black
            cellstyle27.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
            Me.ColumnHeaderCell5.Style = cellstyle27
            Me.ColumnHeaderCell5.TabIndex = 14
            Me.ColumnHeaderCell5.Value = "最終更新日"
            Me.ColumnHeaderCell6.Location = New System.Drawing.Point(563, 0)
            Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
            Me.ColumnHeaderCell6.Size = New System.Drawing.Size(91, 19)
            cellstyle28.Border = border6
            cellstyle28.ForeColor = System.Drawing.Color.Black
            cellstyle28.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
            Me.ColumnHeaderCell6.Style = cellstyle28
            Me.ColumnHeaderCell6.TabIndex = 15
            Me.ColumnHeaderCell6.Value = "バージョン"
            Me.ColumnHeaderCell7.Location = New System.Drawing.Point(654, 0)
            Me.ColumnHeaderCell7.Name = "ColumnHeaderCell7"
            Me.ColumnHeaderCell7.Size = New System.Drawing.Size(368, 19)
            cellstyle29.Border = border7
            cellstyle29.ForeColor = System.Drawing.Color.Black
            cellstyle29.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
            Me.ColumnHeaderCell7.Style = cellstyle29
            Me.ColumnHeaderCell7.TabIndex = 16
            Me.ColumnHeaderCell7.Value = "ファイル名"
            Me.ColumnHeaderCell8.Location = New System.Drawing.Point(1022, 0)
            Me.ColumnHeaderCell8.Name = "ColumnHeaderCell8"
            Me.ColumnHeaderCell8.Size = New System.Drawing.Size(55, 19)
            cellstyle30.Border = border8
            cellstyle30.ForeColor = System.Drawing.Color.Black
            cellstyle30.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
            Me.ColumnHeaderCell8.Style = cellstyle30
            Me.ColumnHeaderCell8.TabIndex = 17
            Me.ColumnHeaderCell8.Value = "業種"
            Me.ColumnHeaderCell9.Location = New System.Drawing.Point(1077, 0)
            Me.ColumnHeaderCell9.Name = "ColumnHeaderCell9"
            Me.ColumnHeaderCell9.Size = New System.Drawing.Size(63, 19)
            cellstyle1.Border = border9
            cellstyle1.ForeColor = System.Drawing.Color.Black
            cellstyle1.TextAdjustment = CType(6, GrapeCity.Win.MultiRow.TextAdjustment)
            Me.ColumnHeaderCell9.Style = cellstyle1
            Me.ColumnHeaderCell9.TabIndex = 18
            Me.ColumnHeaderCell9.Value = "兼業"
            Me.LbcKaikNend.Location = New System.Drawing.Point(0, 0)
            Me.LbcKaikNend.Name = "LbcKaikNend"
            Me.LbcKaikNend.Size = New System.Drawing.Size(76, 21)
            cellstyle2.BackColor = System.Drawing.Color.White
            cellstyle2.Border = border10
            cellstyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
            cellstyle2.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
            cellstyle2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
            Me.LbcKaikNend.Style = cellstyle2
            Me.LbcKaikNend.TabIndex = 10
            Me.LbcKainNo.Location = New System.Drawing.Point(76, 0)
            Me.LbcKainNo.Name = "LbcKainNo"
            Me.LbcKainNo.Size = New System.Drawing.Size(77, 21)
            cellstyle3.BackColor = System.Drawing.Color.White
            cellstyle3.Border = border11
            cellstyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
            cellstyle3.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
            cellstyle3.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
            Me.LbcKainNo.Style = cellstyle3
            Me.LbcKainNo.TabIndex = 20
            Me.LbcJgynusiMei.Location = New System.Drawing.Point(153, 0)
            Me.LbcJgynusiMei.Name = "LbcJgynusiMei"
            Me.LbcJgynusiMei.Size = New System.Drawing.Size(114, 21)
            cellstyle4.BackColor = System.Drawing.Color.White
            cellstyle4.Border = border12
            cellstyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
            cellstyle4.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
            cellstyle4.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
            Me.LbcJgynusiMei.Style = cellstyle4
            Me.LbcJgynusiMei.TabIndex = 30
            Me.LbcSsyswkdnpyNo.Location = New System.Drawing.Point(267, 0)
            Me.LbcSsyswkdnpyNo.Name = "LbcSsyswkdnpyNo"
            Me.LbcSsyswkdnpyNo.Size = New System.Drawing.Size(130, 21)
            cellstyle5.BackColor = System.Drawing.Color.White
            cellstyle5.Border = border13
            cellstyle5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
            cellstyle5.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
            cellstyle5.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
            Me.LbcSsyswkdnpyNo.Style = cellstyle5
            Me.LbcSsyswkdnpyNo.TabIndex = 40
            Me.LbcSishksnDate.Location = New System.Drawing.Point(397, 0)
            Me.LbcSishksnDate.Name = "LbcSishksnDate"
            Me.LbcSishksnDate.Size = New System.Drawing.Size(166, 21)
            cellstyle6.BackColor = System.Drawing.Color.White
            cellstyle6.Border = border14
            cellstyle6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
            cellstyle6.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
            cellstyle6.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
            Me.LbcSishksnDate.Style = cellstyle6
            Me.LbcSishksnDate.TabIndex = 50
            Me.LbcVerCd.Location = New System.Drawing.Point(563, 0)
            Me.LbcVerCd.Name = "LbcVerCd"
            Me.LbcVerCd.Size = New System.Drawing.Size(91, 21)
            cellstyle7.BackColor = System.Drawing.Color.White
            cellstyle7.Border = border15
            cellstyle7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
            cellstyle7.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
            cellstyle7.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
            Me.LbcVerCd.Style = cellstyle7
            Me.LbcVerCd.TabIndex = 60
            Me.LbcFileMei.Location = New System.Drawing.Point(654, 0)
            Me.LbcFileMei.Name = "LbcFileMei"
            Me.LbcFileMei.Size = New System.Drawing.Size(368, 21)
            cellstyle8.BackColor = System.Drawing.Color.White
            cellstyle8.Border = border16
            cellstyle8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
            cellstyle8.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
            cellstyle8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
            Me.LbcFileMei.Style = cellstyle8
            Me.LbcFileMei.TabIndex = 70
            Me.LbcGyshKbn.Location = New System.Drawing.Point(1022, 0)
            Me.LbcGyshKbn.Name = "LbcGyshKbn"
            Me.LbcGyshKbn.Size = New System.Drawing.Size(55, 21)
            cellstyle9.BackColor = System.Drawing.Color.White
            cellstyle9.Border = border17
            cellstyle9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
            cellstyle9.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
            cellstyle9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
            Me.LbcGyshKbn.Style = cellstyle9
            Me.LbcGyshKbn.TabIndex = 80
            Me.LbckngFlg.Location = New System.Drawing.Point(1077, 0)
            Me.LbckngFlg.Name = "LbckngFlg"
            Me.LbckngFlg.Size = New System.Drawing.Size(63, 21)
            cellstyle10.BackColor = System.Drawing.Color.White
            cellstyle10.Border = border18
            cellstyle10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
            cellstyle10.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
            cellstyle10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
            Me.LbckngFlg.Style = cellstyle10
            Me.LbckngFlg.TabIndex = 90
            Me.AlternatingRowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("AlternatingRowsDefaultCellStyle1")
            Me.ColumnFootersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("FooterCellStyle1")
            Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
            Me.ColumnHeadersDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
            Me.ColumnHeadersDefaultHeaderCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
            cellstyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(189, Byte), Integer))
            border19.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer)))
            cellstyle11.Border = border19
            cellstyle11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            cellstyle11.ForeColor = System.Drawing.Color.White
            cellstyle11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
            cellstyle11.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
            cellstyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(252, Byte), Integer))
            cellstyle12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            cellstyle12.ForeColor = System.Drawing.SystemColors.WindowText
            cellstyle12.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
            cellstyle12.SelectionForeColor = System.Drawing.Color.Black
            cellstyle12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
            cellstyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
            cellstyle13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            cellstyle13.ForeColor = System.Drawing.SystemColors.WindowText
            cellstyle13.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
            cellstyle13.SelectionForeColor = System.Drawing.Color.Black
            cellstyle13.Tag = "218, 240, 250"
            cellstyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
            cellstyle14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            cellstyle14.ForeColor = System.Drawing.Color.White
            cellstyle14.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
            cellstyle15.BackColor = System.Drawing.Color.CornflowerBlue
            cellstyle15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            cellstyle15.ForeColor = System.Drawing.SystemColors.WindowText
            cellstyle15.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
            cellstyle15.SelectionForeColor = System.Drawing.Color.Black
            cellstyle15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
            cellstyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
            cellstyle16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            cellstyle16.ForeColor = System.Drawing.SystemColors.WindowText
            cellstyle16.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
            cellstyle16.SelectionForeColor = System.Drawing.Color.Black
            cellstyle16.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
            cellstyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
            cellstyle17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            cellstyle17.ForeColor = System.Drawing.SystemColors.WindowText
            cellstyle17.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
            cellstyle17.SelectionForeColor = System.Drawing.Color.Black
            cellstyle17.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
            cellstyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
            border20.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            border20.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            border20.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            cellstyle18.Border = border20
            cellstyle18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            cellstyle18.ForeColor = System.Drawing.SystemColors.WindowText
            cellstyle18.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
            cellstyle18.SelectionForeColor = System.Drawing.Color.Black
            cellstyle18.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
            cellstyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(252, Byte), Integer))
            border21.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            border21.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            border21.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            cellstyle19.Border = border21
            cellstyle19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            cellstyle19.ForeColor = System.Drawing.SystemColors.WindowText
            cellstyle19.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
            cellstyle19.SelectionForeColor = System.Drawing.Color.Black
            cellstyle19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
            cellstyle20.BackColor = System.Drawing.Color.CornflowerBlue
            border22.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            border22.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            border22.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            cellstyle20.Border = border22
            cellstyle20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            cellstyle20.ForeColor = System.Drawing.SystemColors.WindowText
            cellstyle20.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
            cellstyle20.SelectionForeColor = System.Drawing.Color.Black
            cellstyle20.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
            cellstyle21.BackColor = System.Drawing.Color.CornflowerBlue
            border23.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            border23.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            border23.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            cellstyle21.Border = border23
            cellstyle21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            cellstyle21.ForeColor = System.Drawing.SystemColors.WindowText
            cellstyle21.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
            cellstyle21.SelectionForeColor = System.Drawing.Color.Black
            cellstyle21.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
            cellstyle22.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
            cellstyle22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            cellstyle22.ForeColor = System.Drawing.SystemColors.WindowText
            cellstyle22.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
            cellstyle22.SelectionForeColor = System.Drawing.Color.Black
            cellstyle22.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
            cellstyle31.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
            border24.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            border24.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            border24.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            cellstyle31.Border = border24
            cellstyle31.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            cellstyle31.ForeColor = System.Drawing.SystemColors.WindowText
            cellstyle31.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
            cellstyle31.SelectionForeColor = System.Drawing.Color.Black
            cellstyle31.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
            cellstyle32.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(242, Byte), Integer))
            border25.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            border25.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            border25.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            cellstyle32.Border = border25
            cellstyle32.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            cellstyle32.ForeColor = System.Drawing.SystemColors.WindowText
            cellstyle32.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
            cellstyle32.SelectionForeColor = System.Drawing.Color.Black
            cellstyle32.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
            cellstyle33.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
            cellstyle33.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            cellstyle33.ForeColor = System.Drawing.SystemColors.WindowText
            cellstyle33.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
            cellstyle33.SelectionForeColor = System.Drawing.Color.Black
            cellstyle33.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
            cellstyle34.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
            cellstyle34.GradientDirection = CType(3, GrapeCity.Win.MultiRow.GradientDirection)
            cellstyle34.GradientStyle = CType(2, GrapeCity.Win.MultiRow.GradientStyle)
            border26.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            border26.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            cellstyle35.Border = border26
            cellstyle35.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
            cellstyle35.GradientDirection = CType(1, GrapeCity.Win.MultiRow.GradientDirection)
            cellstyle35.GradientStyle = CType(8, GrapeCity.Win.MultiRow.GradientStyle)
            border27.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            border27.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            border27.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            cellstyle36.Border = border27
            cellstyle36.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
            cellstyle36.GradientDirection = CType(2, GrapeCity.Win.MultiRow.GradientDirection)
            cellstyle36.GradientStyle = CType(2, GrapeCity.Win.MultiRow.GradientStyle)
            border28.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            border28.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            border28.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.Silver)
            cellstyle37.Border = border28
            cellstyle37.GradientColors = New System.Drawing.Color() {System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PowderBlue}
            cellstyle37.GradientDirection = CType(1, GrapeCity.Win.MultiRow.GradientDirection)
            cellstyle37.GradientStyle = CType(2, GrapeCity.Win.MultiRow.GradientStyle)
            Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() { _
                New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", cellstyle11), _
                New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", cellstyle12), _
                New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("AlternatingRowsDefaultCellStyle1", cellstyle13), _
                New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("FooterCellStyle1", cellstyle14), _
                New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2", cellstyle15), _
                New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeader", cellstyle16), _
                New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCommonWithAssistantStyle", cellstyle17), _
                New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderLeft", cellstyle18), _
                New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsClassHeaderRight", cellstyle19), _
                New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Left", cellstyle20), _
                New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowCellStyle2Right", cellstyle21), _
                New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1", cellstyle22), _
                New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Left", cellstyle31), _
                New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsWithAssistantCellStyle1Right", cellstyle32), _
                New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellSelectedStyle1", cellstyle33), _
                New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyle1", cellstyle34), _
                New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleMid", cellstyle35), _
                New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleTop", cellstyle36), _
                New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowHeaderStyleBottom", cellstyle37)})
            Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
            Me.Width = 1140
        End Sub

        Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection

        Friend WithEvents LbcKaikNend As GrapeCity.Win.MultiRow.LabelCell

        Friend WithEvents LbcKainNo As GrapeCity.Win.MultiRow.LabelCell

        Friend WithEvents LbcJgynusiMei As GrapeCity.Win.MultiRow.LabelCell

        Friend WithEvents LbcSsyswkdnpyNo As GrapeCity.Win.MultiRow.LabelCell

        Friend WithEvents LbcSishksnDate As GrapeCity.Win.MultiRow.LabelCell

        Friend WithEvents LbcVerCd As GrapeCity.Win.MultiRow.LabelCell

        Friend WithEvents LbcFileMei As GrapeCity.Win.MultiRow.LabelCell

        Friend WithEvents LbcGyshKbn As GrapeCity.Win.MultiRow.LabelCell

        Friend WithEvents LbckngFlg As GrapeCity.Win.MultiRow.LabelCell

        Friend WithEvents ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell

        Friend WithEvents ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell

        Friend WithEvents ColumnHeaderCell3 As GrapeCity.Win.MultiRow.ColumnHeaderCell

        Friend WithEvents ColumnHeaderCell4 As GrapeCity.Win.MultiRow.ColumnHeaderCell

        Friend WithEvents ColumnHeaderCell5 As GrapeCity.Win.MultiRow.ColumnHeaderCell

        Friend WithEvents ColumnHeaderCell6 As GrapeCity.Win.MultiRow.ColumnHeaderCell

        Friend WithEvents ColumnHeaderCell7 As GrapeCity.Win.MultiRow.ColumnHeaderCell

        Friend WithEvents ColumnHeaderCell8 As GrapeCity.Win.MultiRow.ColumnHeaderCell

        Friend WithEvents ColumnHeaderCell9 As GrapeCity.Win.MultiRow.ColumnHeaderCell

    End Class
End Namespace
