Namespace Player
Partial Class FH02Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtKwdMei = New System.Windows.Forms.TextBox()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.TblJriList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.TmpTblJriList1 = New Cylelix.BRA.Nichijou.Player.TmpTblJriList()
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "キーワード"
        '
        'TxtKwdMei
        '
        Me.TxtKwdMei.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtKwdMei.Location = New System.Drawing.Point(80, 14)
        Me.TxtKwdMei.MaxLength = 7
        Me.TxtKwdMei.Name = "TxtKwdMei"
        Me.TxtKwdMei.Size = New System.Drawing.Size(150, 19)
        Me.TxtKwdMei.TabIndex = 1
        '
        'BtnSearch
        '
        Me.BtnSearch.Location = New System.Drawing.Point(236, 12)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(60, 22)
        Me.BtnSearch.TabIndex = 2
        Me.BtnSearch.Text = "検索"
        Me.BtnSearch.UseVisualStyleBackColor = True
        '
        'TblJriList
        '
        Me.TblJriList.Location = New System.Drawing.Point(12, 44)
        Me.TblJriList.Name = "TblJriList"
        Me.TblJriList.Size = New System.Drawing.Size(774, 380)
        Me.TblJriList.TabIndex = 3
        Me.TblJriList.Template = Me.TmpTblJriList1
        Me.TblJriList.ViewMode = GrapeCity.Win.MultiRow.ViewMode.ListBox
        '
        'BtnEnter
        '
        Me.BtnEnter.Caption = "選択"
        Me.BtnEnter.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEnter.Location = New System.Drawing.Point(669, 436)
        Me.BtnEnter.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.[Return]
        Me.BtnEnter.Size = New System.Drawing.Size(55, 32)
        Me.BtnEnter.TabIndex = 4
        Me.BtnEnter.TabStop = False
        '
        'BtnEsc
        '
        Me.BtnEsc.Caption = "中止"
        Me.BtnEsc.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEsc.Location = New System.Drawing.Point(731, 436)
        Me.BtnEsc.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEsc.Name = "BtnEsc"
        Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Esc
        Me.BtnEsc.Size = New System.Drawing.Size(55, 32)
        Me.BtnEsc.TabIndex = 5
        Me.BtnEsc.TabStop = False
        '
        'FH02Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(798, 480)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.BtnEnter)
        Me.Controls.Add(Me.TblJriList)
        Me.Controls.Add(Me.BtnSearch)
        Me.Controls.Add(Me.TxtKwdMei)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FH02Form"
        Me.ShowIcon = False
        Me.Text = "事例参照"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
