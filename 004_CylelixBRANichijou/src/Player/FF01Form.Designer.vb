Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FF01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblGamenMei = New System.Windows.Forms.Label()
        Me.LblPrinter = New System.Windows.Forms.Label()
        Me.CmbPrinter = New System.Windows.Forms.ComboBox()
        Me.GrpPrintHani = New System.Windows.Forms.GroupBox()
        Me.RdiAllPage = New System.Windows.Forms.RadioButton()
        Me.RdiPage = New System.Windows.Forms.RadioButton()
        Me.TxtPageStart = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.LblPageKara = New System.Windows.Forms.Label()
        Me.TxtPageEnd = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.LblPage = New System.Windows.Forms.Label()
        Me.GrpPrintItem = New System.Windows.Forms.GroupBox()
        Me.ChkPrintDate = New System.Windows.Forms.CheckBox()
        Me.TxtPrintDate = New System.Windows.Forms.TextBox()
        Me.PnlPrintItem = New System.Windows.Forms.FlowLayoutPanel()
        Me.ChkJgynusiMei = New System.Windows.Forms.CheckBox()
        Me.ChkKainNo = New System.Windows.Forms.CheckBox()
        Me.ChkKmkCd = New System.Windows.Forms.CheckBox()
        Me.ChkAiteKmkCd = New System.Windows.Forms.CheckBox()
        Me.ChkPageBreakTsukitani = New System.Windows.Forms.CheckBox()
        Me.ChkPageBreakKmktani = New System.Windows.Forms.CheckBox()
        Me.ChkSntkKmkAllPrint = New System.Windows.Forms.CheckBox()
        Me.ChkGekkeiOutput = New System.Windows.Forms.CheckBox()
        Me.ChkKaiszndkNashi = New System.Windows.Forms.CheckBox()
        Me.ChkKaiszndkAri = New System.Windows.Forms.CheckBox()
        Me.BtnPrint = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnPreview = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.GrpPrintHani.SuspendLayout()
        Me.GrpPrintItem.SuspendLayout()
        Me.PnlPrintItem.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblGamenMei
        '
        Me.LblGamenMei.AutoSize = True
        Me.LblGamenMei.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblGamenMei.Location = New System.Drawing.Point(12, 12)
        Me.LblGamenMei.Name = "LblGamenMei"
        Me.LblGamenMei.Size = New System.Drawing.Size(0, 15)
        Me.LblGamenMei.TabIndex = 0
        Me.LblGamenMei.Text = ""
        '
        'LblPrinter
        '
        Me.LblPrinter.AutoSize = True
        Me.LblPrinter.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblPrinter.Location = New System.Drawing.Point(12, 44)
        Me.LblPrinter.Name = "LblPrinter"
        Me.LblPrinter.Size = New System.Drawing.Size(75, 15)
        Me.LblPrinter.TabIndex = 1
        Me.LblPrinter.Text = "プリンタ："
        '
        'CmbPrinter
        '
        Me.CmbPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPrinter.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbPrinter.FormattingEnabled = True
        Me.CmbPrinter.Location = New System.Drawing.Point(93, 40)
        Me.CmbPrinter.Name = "CmbPrinter"
        Me.CmbPrinter.Size = New System.Drawing.Size(347, 23)
        Me.CmbPrinter.TabIndex = 2
        '
        'GrpPrintHani
        '
        Me.GrpPrintHani.Controls.Add(Me.RdiAllPage)
        Me.GrpPrintHani.Controls.Add(Me.RdiPage)
        Me.GrpPrintHani.Controls.Add(Me.TxtPageStart)
        Me.GrpPrintHani.Controls.Add(Me.LblPageKara)
        Me.GrpPrintHani.Controls.Add(Me.TxtPageEnd)
        Me.GrpPrintHani.Controls.Add(Me.LblPage)
        Me.GrpPrintHani.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GrpPrintHani.Location = New System.Drawing.Point(12, 76)
        Me.GrpPrintHani.Name = "GrpPrintHani"
        Me.GrpPrintHani.Size = New System.Drawing.Size(428, 82)
        Me.GrpPrintHani.TabIndex = 3
        Me.GrpPrintHani.TabStop = False
        Me.GrpPrintHani.Text = "印刷範囲"
        '
        'RdiAllPage
        '
        Me.RdiAllPage.AutoSize = True
        Me.RdiAllPage.Location = New System.Drawing.Point(16, 24)
        Me.RdiAllPage.Name = "RdiAllPage"
        Me.RdiAllPage.Size = New System.Drawing.Size(118, 19)
        Me.RdiAllPage.TabIndex = 0
        Me.RdiAllPage.TabStop = True
        Me.RdiAllPage.Text = "すべてのページ"
        Me.RdiAllPage.UseVisualStyleBackColor = True
        '
        'RdiPage
        '
        Me.RdiPage.AutoSize = True
        Me.RdiPage.Location = New System.Drawing.Point(16, 50)
        Me.RdiPage.Name = "RdiPage"
        Me.RdiPage.Size = New System.Drawing.Size(89, 19)
        Me.RdiPage.TabIndex = 1
        Me.RdiPage.TabStop = True
        Me.RdiPage.Text = "ページ指定"
        Me.RdiPage.UseVisualStyleBackColor = True
        '
        'TxtPageStart
        '
        Me.TxtPageStart.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtPageStart.Location = New System.Drawing.Point(124, 48)
        Me.TxtPageStart.MaxLength = 3
        Me.TxtPageStart.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.TxtPageStart.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtPageStart.Name = "TxtPageStart"
        Me.TxtPageStart.ShortcutsEnabled = False
        Me.TxtPageStart.Size = New System.Drawing.Size(39, 22)
        Me.TxtPageStart.TabIndex = 2
        Me.TxtPageStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblPageKara
        '
        Me.LblPageKara.AutoSize = True
        Me.LblPageKara.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblPageKara.Location = New System.Drawing.Point(168, 52)
        Me.LblPageKara.Name = "LblPageKara"
        Me.LblPageKara.Size = New System.Drawing.Size(22, 15)
        Me.LblPageKara.TabIndex = 3
        Me.LblPageKara.Text = "～"
        '
        'TxtPageEnd
        '
        Me.TxtPageEnd.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtPageEnd.Location = New System.Drawing.Point(194, 48)
        Me.TxtPageEnd.MaxLength = 3
        Me.TxtPageEnd.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.TxtPageEnd.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtPageEnd.Name = "TxtPageEnd"
        Me.TxtPageEnd.ShortcutsEnabled = False
        Me.TxtPageEnd.Size = New System.Drawing.Size(39, 22)
        Me.TxtPageEnd.TabIndex = 4
        Me.TxtPageEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblPage
        '
        Me.LblPage.AutoSize = True
        Me.LblPage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblPage.Location = New System.Drawing.Point(238, 52)
        Me.LblPage.Name = "LblPage"
        Me.LblPage.Size = New System.Drawing.Size(45, 15)
        Me.LblPage.TabIndex = 5
        Me.LblPage.Text = "ページ"
        '
        'GrpPrintItem
        '
        Me.GrpPrintItem.Controls.Add(Me.ChkPrintDate)
        Me.GrpPrintItem.Controls.Add(Me.TxtPrintDate)
        Me.GrpPrintItem.Controls.Add(Me.PnlPrintItem)
        Me.GrpPrintItem.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GrpPrintItem.Location = New System.Drawing.Point(12, 166)
        Me.GrpPrintItem.Name = "GrpPrintItem"
        Me.GrpPrintItem.Size = New System.Drawing.Size(428, 318)
        Me.GrpPrintItem.TabIndex = 4
        Me.GrpPrintItem.TabStop = False
        Me.GrpPrintItem.Text = "印刷項目"
        '
        'ChkPrintDate
        '
        Me.ChkPrintDate.AutoSize = True
        Me.ChkPrintDate.Location = New System.Drawing.Point(16, 24)
        Me.ChkPrintDate.Name = "ChkPrintDate"
        Me.ChkPrintDate.Size = New System.Drawing.Size(118, 19)
        Me.ChkPrintDate.TabIndex = 0
        Me.ChkPrintDate.Text = "日付を印刷する"
        Me.ChkPrintDate.UseVisualStyleBackColor = True
        '
        'TxtPrintDate
        '
        Me.TxtPrintDate.Location = New System.Drawing.Point(150, 22)
        Me.TxtPrintDate.MaxLength = 20
        Me.TxtPrintDate.Name = "TxtPrintDate"
        Me.TxtPrintDate.Size = New System.Drawing.Size(160, 22)
        Me.TxtPrintDate.TabIndex = 1
        '
        'PnlPrintItem
        '
        Me.PnlPrintItem.Controls.Add(Me.ChkJgynusiMei)
        Me.PnlPrintItem.Controls.Add(Me.ChkKainNo)
        Me.PnlPrintItem.Controls.Add(Me.ChkKmkCd)
        Me.PnlPrintItem.Controls.Add(Me.ChkAiteKmkCd)
        Me.PnlPrintItem.Controls.Add(Me.ChkPageBreakTsukitani)
        Me.PnlPrintItem.Controls.Add(Me.ChkPageBreakKmktani)
        Me.PnlPrintItem.Controls.Add(Me.ChkSntkKmkAllPrint)
        Me.PnlPrintItem.Controls.Add(Me.ChkGekkeiOutput)
        Me.PnlPrintItem.Controls.Add(Me.ChkKaiszndkNashi)
        Me.PnlPrintItem.Controls.Add(Me.ChkKaiszndkAri)
        Me.PnlPrintItem.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.PnlPrintItem.Location = New System.Drawing.Point(12, 50)
        Me.PnlPrintItem.Name = "PnlPrintItem"
        Me.PnlPrintItem.Size = New System.Drawing.Size(404, 260)
        Me.PnlPrintItem.TabIndex = 2
        Me.PnlPrintItem.WrapContents = False
        '
        'ChkJgynusiMei
        '
        Me.ChkJgynusiMei.AutoSize = True
        Me.ChkJgynusiMei.Name = "ChkJgynusiMei"
        Me.ChkJgynusiMei.Size = New System.Drawing.Size(157, 19)
        Me.ChkJgynusiMei.TabIndex = 0
        Me.ChkJgynusiMei.Text = "事業主名を印刷する"
        Me.ChkJgynusiMei.UseVisualStyleBackColor = True
        '
        'ChkKainNo
        '
        Me.ChkKainNo.AutoSize = True
        Me.ChkKainNo.Name = "ChkKainNo"
        Me.ChkKainNo.Size = New System.Drawing.Size(157, 19)
        Me.ChkKainNo.TabIndex = 1
        Me.ChkKainNo.Text = "会員番号を印刷する"
        Me.ChkKainNo.UseVisualStyleBackColor = True
        '
        'ChkKmkCd
        '
        Me.ChkKmkCd.AutoSize = True
        Me.ChkKmkCd.Name = "ChkKmkCd"
        Me.ChkKmkCd.Size = New System.Drawing.Size(172, 19)
        Me.ChkKmkCd.TabIndex = 2
        Me.ChkKmkCd.Text = "科目コードを印刷する"
        Me.ChkKmkCd.UseVisualStyleBackColor = True
        '
        'ChkAiteKmkCd
        '
        Me.ChkAiteKmkCd.AutoSize = True
        Me.ChkAiteKmkCd.Name = "ChkAiteKmkCd"
        Me.ChkAiteKmkCd.Size = New System.Drawing.Size(202, 19)
        Me.ChkAiteKmkCd.TabIndex = 3
        Me.ChkAiteKmkCd.Text = "相手科目コードを印刷する"
        Me.ChkAiteKmkCd.UseVisualStyleBackColor = True
        '
        'ChkPageBreakTsukitani
        '
        Me.ChkPageBreakTsukitani.AutoSize = True
        Me.ChkPageBreakTsukitani.Name = "ChkPageBreakTsukitani"
        Me.ChkPageBreakTsukitani.Size = New System.Drawing.Size(172, 19)
        Me.ChkPageBreakTsukitani.TabIndex = 4
        Me.ChkPageBreakTsukitani.Text = "月ごとに改ページする"
        Me.ChkPageBreakTsukitani.UseVisualStyleBackColor = True
        '
        'ChkPageBreakKmktani
        '
        Me.ChkPageBreakKmktani.AutoSize = True
        Me.ChkPageBreakKmktani.Name = "ChkPageBreakKmktani"
        Me.ChkPageBreakKmktani.Size = New System.Drawing.Size(187, 19)
        Me.ChkPageBreakKmktani.TabIndex = 5
        Me.ChkPageBreakKmktani.Text = "科目ごとに改ページする"
        Me.ChkPageBreakKmktani.UseVisualStyleBackColor = True
        '
        'ChkSntkKmkAllPrint
        '
        Me.ChkSntkKmkAllPrint.AutoSize = True
        Me.ChkSntkKmkAllPrint.Name = "ChkSntkKmkAllPrint"
        Me.ChkSntkKmkAllPrint.Size = New System.Drawing.Size(232, 19)
        Me.ChkSntkKmkAllPrint.TabIndex = 6
        Me.ChkSntkKmkAllPrint.Text = "選択した科目をすべて印刷する"
        Me.ChkSntkKmkAllPrint.UseVisualStyleBackColor = True
        '
        'ChkGekkeiOutput
        '
        Me.ChkGekkeiOutput.AutoSize = True
        Me.ChkGekkeiOutput.Name = "ChkGekkeiOutput"
        Me.ChkGekkeiOutput.Size = New System.Drawing.Size(127, 19)
        Me.ChkGekkeiOutput.TabIndex = 7
        Me.ChkGekkeiOutput.Text = "月計を印刷する"
        Me.ChkGekkeiOutput.UseVisualStyleBackColor = True
        '
        'ChkKaiszndkNashi
        '
        Me.ChkKaiszndkNashi.AutoSize = True
        Me.ChkKaiszndkNashi.Name = "ChkKaiszndkNashi"
        Me.ChkKaiszndkNashi.Size = New System.Drawing.Size(247, 19)
        Me.ChkKaiszndkNashi.TabIndex = 8
        Me.ChkKaiszndkNashi.Text = "残高・取引のない科目も印刷する"
        Me.ChkKaiszndkNashi.UseVisualStyleBackColor = True
        '
        'ChkKaiszndkAri
        '
        Me.ChkKaiszndkAri.AutoSize = True
        Me.ChkKaiszndkAri.Name = "ChkKaiszndkAri"
        Me.ChkKaiszndkAri.Size = New System.Drawing.Size(217, 19)
        Me.ChkKaiszndkAri.TabIndex = 9
        Me.ChkKaiszndkAri.Text = "取引のない科目は印刷しない"
        Me.ChkKaiszndkAri.UseVisualStyleBackColor = True
        '
        'BtnPrint
        '
        Me.BtnPrint.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnPrint.Caption = "印刷"
        Me.BtnPrint.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnPrint.Location = New System.Drawing.Point(244, 492)
        Me.BtnPrint.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.BtnPrint.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F1
        Me.BtnPrint.Size = New System.Drawing.Size(60, 32)
        Me.BtnPrint.TabIndex = 10
        Me.BtnPrint.TabStop = False
        '
        'BtnPreview
        '
        Me.BtnPreview.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnPreview.Caption = "プレビュー"
        Me.BtnPreview.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnPreview.Location = New System.Drawing.Point(308, 492)
        Me.BtnPreview.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.BtnPreview.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnPreview.Name = "BtnPreview"
        Me.BtnPreview.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F2
        Me.BtnPreview.Size = New System.Drawing.Size(72, 32)
        Me.BtnPreview.TabIndex = 11
        Me.BtnPreview.TabStop = False
        '
        'BtnEsc
        '
        Me.BtnEsc.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnEsc.Caption = "閉じる"
        Me.BtnEsc.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEsc.Location = New System.Drawing.Point(385, 492)
        Me.BtnEsc.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.BtnEsc.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEsc.Name = "BtnEsc"
        Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.Cancel
        Me.BtnEsc.Size = New System.Drawing.Size(55, 32)
        Me.BtnEsc.TabIndex = 12
        Me.BtnEsc.TabStop = False
        '
        'FF01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(452, 536)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.BtnPreview)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.GrpPrintItem)
        Me.Controls.Add(Me.GrpPrintHani)
        Me.Controls.Add(Me.CmbPrinter)
        Me.Controls.Add(Me.LblPrinter)
        Me.Controls.Add(Me.LblGamenMei)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FF01Form"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "印刷設定"
        Me.GrpPrintHani.ResumeLayout(False)
        Me.GrpPrintHani.PerformLayout()
        Me.GrpPrintItem.ResumeLayout(False)
        Me.GrpPrintItem.PerformLayout()
        Me.PnlPrintItem.ResumeLayout(False)
        Me.PnlPrintItem.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblGamenMei As System.Windows.Forms.Label
    Friend WithEvents LblPrinter As System.Windows.Forms.Label
    Friend WithEvents CmbPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents GrpPrintHani As System.Windows.Forms.GroupBox
    Friend WithEvents RdiAllPage As System.Windows.Forms.RadioButton
    Friend WithEvents RdiPage As System.Windows.Forms.RadioButton
    Friend WithEvents TxtPageStart As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents LblPageKara As System.Windows.Forms.Label
    Friend WithEvents TxtPageEnd As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents LblPage As System.Windows.Forms.Label
    Friend WithEvents GrpPrintItem As System.Windows.Forms.GroupBox
    Friend WithEvents ChkPrintDate As System.Windows.Forms.CheckBox
    Friend WithEvents TxtPrintDate As System.Windows.Forms.TextBox
    Friend WithEvents PnlPrintItem As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ChkJgynusiMei As System.Windows.Forms.CheckBox
    Friend WithEvents ChkKainNo As System.Windows.Forms.CheckBox
    Friend WithEvents ChkKmkCd As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAiteKmkCd As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPageBreakTsukitani As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPageBreakKmktani As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSntkKmkAllPrint As System.Windows.Forms.CheckBox
    Friend WithEvents ChkGekkeiOutput As System.Windows.Forms.CheckBox
    Friend WithEvents ChkKaiszndkNashi As System.Windows.Forms.CheckBox
    Friend WithEvents ChkKaiszndkAri As System.Windows.Forms.CheckBox
    Friend WithEvents BtnPrint As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnPreview As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
End Class
End Namespace
