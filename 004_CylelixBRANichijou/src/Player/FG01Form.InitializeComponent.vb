Namespace Player
Partial Class FG01Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.LblNo = New System.Windows.Forms.Label()
        Me.NumTxtNo = New System.Windows.Forms.TextBox()
        Me.groupBoxKamoku = New System.Windows.Forms.GroupBox()
        Me.RdiKrkt = New System.Windows.Forms.RadioButton()
        Me.RdiKskt = New System.Windows.Forms.RadioButton()
        Me.TblTkyList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.TmpTblTkyList1 = New Cylelix.BRA.Nichijou.Player.TmpTblTkyList()
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.groupBoxKamoku.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblNo
        '
        Me.LblNo.AutoSize = True
        Me.LblNo.Location = New System.Drawing.Point(12, 19)
        Me.LblNo.Name = "LblNo"
        Me.LblNo.Size = New System.Drawing.Size(29, 12)
        Me.LblNo.TabIndex = 0
        Me.LblNo.Text = "番号"
        '
        'NumTxtNo
        '
        Me.NumTxtNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NumTxtNo.Location = New System.Drawing.Point(48, 16)
        Me.NumTxtNo.MaxLength = 4
        Me.NumTxtNo.Name = "NumTxtNo"
        Me.NumTxtNo.Size = New System.Drawing.Size(50, 19)
        Me.NumTxtNo.TabIndex = 1
        '
        'groupBoxKamoku
        '
        Me.groupBoxKamoku.Controls.Add(Me.RdiKrkt)
        Me.groupBoxKamoku.Controls.Add(Me.RdiKskt)
        Me.groupBoxKamoku.Location = New System.Drawing.Point(260, 4)
        Me.groupBoxKamoku.Name = "groupBoxKamoku"
        Me.groupBoxKamoku.Size = New System.Drawing.Size(230, 38)
        Me.groupBoxKamoku.TabIndex = 2
        Me.groupBoxKamoku.TabStop = False
        Me.groupBoxKamoku.Text = "優先する科目"
        '
        'RdiKrkt
        '
        Me.RdiKrkt.AutoSize = True
        Me.RdiKrkt.Location = New System.Drawing.Point(12, 16)
        Me.RdiKrkt.Name = "RdiKrkt"
        Me.RdiKrkt.Size = New System.Drawing.Size(71, 16)
        Me.RdiKrkt.TabIndex = 0
        Me.RdiKrkt.Text = "借方科目"
        Me.RdiKrkt.UseVisualStyleBackColor = True
        '
        'RdiKskt
        '
        Me.RdiKskt.AutoSize = True
        Me.RdiKskt.Location = New System.Drawing.Point(110, 16)
        Me.RdiKskt.Name = "RdiKskt"
        Me.RdiKskt.Size = New System.Drawing.Size(71, 16)
        Me.RdiKskt.TabIndex = 1
        Me.RdiKskt.Text = "貸方科目"
        Me.RdiKskt.UseVisualStyleBackColor = True
        '
        'TblTkyList
        '
        Me.TblTkyList.ColumnHeadersDefaultHeaderCellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Me.TblTkyList.Location = New System.Drawing.Point(12, 48)
        Me.TblTkyList.MultiSelect = False
        Me.TblTkyList.Name = "TblTkyList"
        Me.TblTkyList.Size = New System.Drawing.Size(494, 300)
        Me.TblTkyList.TabIndex = 3
        Me.TblTkyList.Template = Me.TmpTblTkyList1
        Me.TblTkyList.ViewMode = GrapeCity.Win.MultiRow.ViewMode.ListBox
        '
        'BtnEnter
        '
        Me.BtnEnter.Caption = "確定"
        Me.BtnEnter.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEnter.Location = New System.Drawing.Point(385, 360)
        Me.BtnEnter.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.[Return]
        Me.BtnEnter.Size = New System.Drawing.Size(55, 32)
        Me.BtnEnter.TabIndex = 4
        Me.BtnEnter.TabStop = False
        '
        'BtnEsc
        '
        Me.BtnEsc.Caption = "閉じる"
        Me.BtnEsc.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEsc.Location = New System.Drawing.Point(447, 360)
        Me.BtnEsc.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEsc.Name = "BtnEsc"
        Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Esc
        Me.BtnEsc.Size = New System.Drawing.Size(55, 32)
        Me.BtnEsc.TabIndex = 5
        Me.BtnEsc.TabStop = False
        '
        'FG01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(518, 402)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.BtnEnter)
        Me.Controls.Add(Me.TblTkyList)
        Me.Controls.Add(Me.groupBoxKamoku)
        Me.Controls.Add(Me.NumTxtNo)
        Me.Controls.Add(Me.LblNo)
        Me.Name = "FG01Form"
        Me.ShowIcon = False
        Me.Text = "摘要参照"
        Me.groupBoxKamoku.ResumeLayout(False)
        Me.groupBoxKamoku.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
