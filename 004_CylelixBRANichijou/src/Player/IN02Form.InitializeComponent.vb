Namespace Player
    Partial Class IN02Form

        'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
        'Windows フォーム デザイナーを使用して変更できます。  
        'コード エディターを使って変更しないでください。
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.TblKjAnbnSwkKktiList = New GrapeCity.Win.MultiRow.GcMultiRow()
            Me.TmpTblKjAnbnSwkKktiList1 = New Cylelix.BRA.Nichijou.Player.TmpTblKjAnbnSwkKktiList()
            Me.BtnF9 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
            Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
            Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
            Me.SuspendLayout()
            '
            'TblKjAnbnSwkKktiList
            '
            Me.TblKjAnbnSwkKktiList.Location = New System.Drawing.Point(12, 12)
            Me.TblKjAnbnSwkKktiList.MultiSelect = True
            Me.TblKjAnbnSwkKktiList.Name = "TblKjAnbnSwkKktiList"
            Me.TblKjAnbnSwkKktiList.Size = New System.Drawing.Size(760, 440)
            Me.TblKjAnbnSwkKktiList.TabIndex = 0
            Me.TblKjAnbnSwkKktiList.Template = Me.TmpTblKjAnbnSwkKktiList1
            '
            'BtnF9
            '
            Me.BtnF9.Caption = "全解除"
            Me.BtnF9.Location = New System.Drawing.Point(12, 464)
            Me.BtnF9.Name = "BtnF9"
            Me.BtnF9.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F9
            Me.BtnF9.Size = New System.Drawing.Size(66, 36)
            Me.BtnF9.TabIndex = 1
            Me.BtnF9.TabStop = False
            '
            'BtnEnter
            '
            Me.BtnEnter.Caption = "確定"
            Me.BtnEnter.Location = New System.Drawing.Point(638, 464)
            Me.BtnEnter.Name = "BtnEnter"
            Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.CTRLENTER
            Me.BtnEnter.Size = New System.Drawing.Size(66, 36)
            Me.BtnEnter.TabIndex = 2
            Me.BtnEnter.TabStop = False
            '
            'BtnEsc
            '
            Me.BtnEsc.Caption = "閉じる"
            Me.BtnEsc.Location = New System.Drawing.Point(706, 464)
            Me.BtnEsc.Name = "BtnEsc"
            Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.Escape
            Me.BtnEsc.Size = New System.Drawing.Size(66, 36)
            Me.BtnEsc.TabIndex = 3
            Me.BtnEsc.TabStop = False
            '
            'IN02Form
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(784, 512)
            Me.Controls.Add(Me.TblKjAnbnSwkKktiList)
            Me.Controls.Add(Me.BtnF9)
            Me.Controls.Add(Me.BtnEnter)
            Me.Controls.Add(Me.BtnEsc)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "IN02Form"
            Me.ShowIcon = False
            Me.ShowInTaskbar = False
            Me.Text = "家事按分仕訳の選択"
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
