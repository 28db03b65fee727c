Namespace Player
Partial Class FG02Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblField0 = New System.Windows.Forms.Label()
        Me.CmbHyjMode = New System.Windows.Forms.ComboBox()
        Me.CmbKmkKb = New System.Windows.Forms.ComboBox()
        Me.ChckFirt = New System.Windows.Forms.CheckBox()
        Me.lblField = New System.Windows.Forms.Label()
        Me.LblKmkCd = New System.Windows.Forms.Label()
        Me.TxtKmkCd = New System.Windows.Forms.TextBox()
        Me.LblHjKmkCd = New System.Windows.Forms.Label()
        Me.TxtHjKmkCd = New System.Windows.Forms.TextBox()
        Me.TblKmkList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.TmpTblKmkList1 = New Cylelix.BRA.Nichijou.Player.TmpTblKmkList()
        Me.BtnF9 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.SuspendLayout()
        '
        'CmbHyjMode
        '
        Me.CmbHyjMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbHyjMode.FormattingEnabled = True
        Me.CmbHyjMode.Location = New System.Drawing.Point(12, 12)
        Me.CmbHyjMode.Name = "CmbHyjMode"
        Me.CmbHyjMode.Size = New System.Drawing.Size(120, 20)
        Me.CmbHyjMode.TabIndex = 0
        '
        'CmbKmkKb
        '
        Me.CmbKmkKb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKmkKb.FormattingEnabled = True
        Me.CmbKmkKb.Location = New System.Drawing.Point(138, 12)
        Me.CmbKmkKb.Name = "CmbKmkKb"
        Me.CmbKmkKb.Size = New System.Drawing.Size(160, 20)
        Me.CmbKmkKb.TabIndex = 1
        '
        'lblField0
        '
        Me.lblField0.AutoSize = True
        Me.lblField0.Location = New System.Drawing.Point(12, 42)
        Me.lblField0.Name = "lblField0"
        Me.lblField0.Size = New System.Drawing.Size(53, 12)
        Me.lblField0.TabIndex = 2
        Me.lblField0.Text = "表示条件"
        '
        'ChckFirt
        '
        Me.ChckFirt.AutoSize = True
        Me.ChckFirt.Location = New System.Drawing.Point(80, 40)
        Me.ChckFirt.Name = "ChckFirt"
        Me.ChckFirt.Size = New System.Drawing.Size(15, 14)
        Me.ChckFirt.TabIndex = 3
        Me.ChckFirt.UseVisualStyleBackColor = True
        '
        'lblField
        '
        Me.lblField.AutoSize = True
        Me.lblField.Location = New System.Drawing.Point(98, 42)
        Me.lblField.Name = "lblField"
        Me.lblField.Size = New System.Drawing.Size(137, 12)
        Me.lblField.TabIndex = 4
        Me.lblField.Text = "取引のある科目のみ表示"
        '
        'LblKmkCd
        '
        Me.LblKmkCd.AutoSize = True
        Me.LblKmkCd.Location = New System.Drawing.Point(250, 42)
        Me.LblKmkCd.Name = "LblKmkCd"
        Me.LblKmkCd.Size = New System.Drawing.Size(29, 12)
        Me.LblKmkCd.TabIndex = 5
        Me.LblKmkCd.Text = "科目"
        '
        'TxtKmkCd
        '
        Me.TxtKmkCd.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKmkCd.Location = New System.Drawing.Point(284, 39)
        Me.TxtKmkCd.MaxLength = 3
        Me.TxtKmkCd.Name = "TxtKmkCd"
        Me.TxtKmkCd.Size = New System.Drawing.Size(40, 19)
        Me.TxtKmkCd.TabIndex = 6
        '
        'LblHjKmkCd
        '
        Me.LblHjKmkCd.AutoSize = True
        Me.LblHjKmkCd.Location = New System.Drawing.Point(332, 42)
        Me.LblHjKmkCd.Name = "LblHjKmkCd"
        Me.LblHjKmkCd.Size = New System.Drawing.Size(29, 12)
        Me.LblHjKmkCd.TabIndex = 7
        Me.LblHjKmkCd.Text = "補助"
        '
        'TxtHjKmkCd
        '
        Me.TxtHjKmkCd.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtHjKmkCd.Location = New System.Drawing.Point(366, 39)
        Me.TxtHjKmkCd.MaxLength = 3
        Me.TxtHjKmkCd.Name = "TxtHjKmkCd"
        Me.TxtHjKmkCd.Size = New System.Drawing.Size(40, 19)
        Me.TxtHjKmkCd.TabIndex = 8
        '
        'TblKmkList
        '
        Me.TblKmkList.Location = New System.Drawing.Point(12, 64)
        Me.TblKmkList.Name = "TblKmkList"
        Me.TblKmkList.Size = New System.Drawing.Size(447, 360)
        Me.TblKmkList.TabIndex = 9
        Me.TblKmkList.Template = Me.TmpTblKmkList1
        '
        'BtnF9
        '
        Me.BtnF9.Caption = "全科目"
        Me.BtnF9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnF9.Location = New System.Drawing.Point(12, 436)
        Me.BtnF9.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnF9.Name = "BtnF9"
        Me.BtnF9.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F9
        Me.BtnF9.Size = New System.Drawing.Size(55, 32)
        Me.BtnF9.TabIndex = 10
        Me.BtnF9.TabStop = False
        '
        'BtnEnter
        '
        Me.BtnEnter.Caption = "確定"
        Me.BtnEnter.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEnter.Location = New System.Drawing.Point(342, 436)
        Me.BtnEnter.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.[Return]
        Me.BtnEnter.Size = New System.Drawing.Size(55, 32)
        Me.BtnEnter.TabIndex = 11
        Me.BtnEnter.TabStop = False
        '
        'BtnEsc
        '
        Me.BtnEsc.Caption = "閉じる"
        Me.BtnEsc.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEsc.Location = New System.Drawing.Point(404, 436)
        Me.BtnEsc.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEsc.Name = "BtnEsc"
        Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Esc
        Me.BtnEsc.Size = New System.Drawing.Size(55, 32)
        Me.BtnEsc.TabIndex = 12
        Me.BtnEsc.TabStop = False
        '
        'FG02Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(471, 480)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.BtnEnter)
        Me.Controls.Add(Me.BtnF9)
        Me.Controls.Add(Me.TblKmkList)
        Me.Controls.Add(Me.TxtHjKmkCd)
        Me.Controls.Add(Me.LblHjKmkCd)
        Me.Controls.Add(Me.TxtKmkCd)
        Me.Controls.Add(Me.LblKmkCd)
        Me.Controls.Add(Me.lblField)
        Me.Controls.Add(Me.ChckFirt)
        Me.Controls.Add(Me.lblField0)
        Me.Controls.Add(Me.CmbKmkKb)
        Me.Controls.Add(Me.CmbHyjMode)
        Me.Name = "FG02Form"
        Me.ShowIcon = False
        Me.Text = "科目参照"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
