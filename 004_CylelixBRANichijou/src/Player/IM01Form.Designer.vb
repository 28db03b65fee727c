Namespace Player
Partial Public Class IM01Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TblNyrykJrList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.TmpTblNyrykJrList1 = New Cylelix.BRA.Nichijou.Player.TmpTblNyrykJrList()
        Me.BtnF1 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF2 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF7 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF9 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF10 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.RowEdit = New Cylelix.BRA.Common.Player.UserContorl.RowEdit()
        Me.SuspendLayout()
        '
        'TblNyrykJrList
        '
        Me.TblNyrykJrList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TblNyrykJrList.Location = New System.Drawing.Point(12, 12)
        Me.TblNyrykJrList.Name = "TblNyrykJrList"
        Me.TblNyrykJrList.Size = New System.Drawing.Size(768, 452)
        Me.TblNyrykJrList.TabIndex = 3
        Me.TblNyrykJrList.Template = Me.TmpTblNyrykJrList1
        '
        'BtnF1
        '
        Me.BtnF1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnF1.Caption = "発行"
        Me.BtnF1.Location = New System.Drawing.Point(12, 476)
        Me.BtnF1.Name = "BtnF1"
        Me.BtnF1.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F1
        Me.BtnF1.Size = New System.Drawing.Size(80, 32)
        Me.BtnF1.TabIndex = 4
        Me.BtnF1.TabStop = False
        '
        'BtnF2
        '
        Me.BtnF2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnF2.Caption = "半角/全角"
        Me.BtnF2.Location = New System.Drawing.Point(96, 476)
        Me.BtnF2.Name = "BtnF2"
        Me.BtnF2.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F2
        Me.BtnF2.Size = New System.Drawing.Size(80, 32)
        Me.BtnF2.TabIndex = 5
        Me.BtnF2.TabStop = False
        '
        'BtnF7
        '
        Me.BtnF7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnF7.Caption = "科目参照"
        Me.BtnF7.Location = New System.Drawing.Point(180, 476)
        Me.BtnF7.Name = "BtnF7"
        Me.BtnF7.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F7
        Me.BtnF7.Size = New System.Drawing.Size(80, 32)
        Me.BtnF7.TabIndex = 6
        Me.BtnF7.TabStop = False
        '
        'BtnF9
        '
        Me.BtnF9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnF9.Caption = "初期値"
        Me.BtnF9.Location = New System.Drawing.Point(264, 476)
        Me.BtnF9.Name = "BtnF9"
        Me.BtnF9.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F9
        Me.BtnF9.Size = New System.Drawing.Size(80, 32)
        Me.BtnF9.TabIndex = 7
        Me.BtnF9.TabStop = False
        '
        'BtnF10
        '
        Me.BtnF10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnF10.Caption = "行編集"
        Me.BtnF10.Location = New System.Drawing.Point(348, 476)
        Me.BtnF10.Name = "BtnF10"
        Me.BtnF10.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F10
        Me.BtnF10.Size = New System.Drawing.Size(80, 32)
        Me.BtnF10.TabIndex = 8
        Me.BtnF10.TabStop = False
        '
        'BtnEnter
        '
        Me.BtnEnter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnEnter.Caption = "確定"
        Me.BtnEnter.Location = New System.Drawing.Point(606, 476)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.CTRLENTER
        Me.BtnEnter.Size = New System.Drawing.Size(80, 32)
        Me.BtnEnter.TabIndex = 9
        Me.BtnEnter.TabStop = False
        '
        'BtnEsc
        '
        Me.BtnEsc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnEsc.Caption = "閉じる"
        Me.BtnEsc.Location = New System.Drawing.Point(690, 476)
        Me.BtnEsc.Name = "BtnEsc"
        Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.Escape
        Me.BtnEsc.Size = New System.Drawing.Size(80, 32)
        Me.BtnEsc.TabIndex = 10
        Me.BtnEsc.TabStop = False
        '
        'RowEdit
        '
        Me.RowEdit.Location = New System.Drawing.Point(560, 300)
        Me.RowEdit.Name = "RowEdit"
        Me.RowEdit.TabIndex = 11
        Me.RowEdit.Visible = False
        '
        'IM01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 518)
        Me.Controls.Add(Me.RowEdit)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.BtnEnter)
        Me.Controls.Add(Me.BtnF10)
        Me.Controls.Add(Me.BtnF9)
        Me.Controls.Add(Me.BtnF7)
        Me.Controls.Add(Me.BtnF2)
        Me.Controls.Add(Me.BtnF1)
        Me.Controls.Add(Me.TblNyrykJrList)
        Me.MinimumSize = New System.Drawing.Size(640, 400)
        Me.Name = "IM01Form"
        Me.ShowIcon = False
        Me.Text = "メニュー入力の設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
