Namespace Player
Partial Public Class BA01Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TblFrkeDnpyNyryList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.TmpTblFrkeDnpyNyry = New Cylelix.BRA.Nichijou.Player.TmpTblFrkeDnpyNyryList()
        Me.LbTitle = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.TxtYear = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtMonth = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtDay = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Lbl1 = New System.Windows.Forms.Label()
        Me.LblDenpyuNo = New System.Windows.Forms.Label()
        Me.Lbl2 = New System.Windows.Forms.Label()
        Me.BtnBefore = New System.Windows.Forms.Button()
        Me.BtnNext = New System.Windows.Forms.Button()
        Me.BtnGenkaShokyaku = New System.Windows.Forms.Button()
        Me.BtnKajianbun = New System.Windows.Forms.Button()
        Me.BtnZeikuritsu = New System.Windows.Forms.Button()
        Me.BtnPrint = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnKanji = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnShiwakeCho = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnJireiSettei = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnJireiSansho = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnKamokuSettei = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnkamokuSansho = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnTekiyoSettei = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnTekiyoSansho = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnGyoHenshu = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnTanitsuFukugo = New Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton()
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnClose = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.RowEdit = New Cylelix.BRA.Common.Player.UserContorl.RowEdit()
        Me.SuspendLayout()
        '
        'LbTitle
        '
        Me.LbTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LbTitle.Location = New System.Drawing.Point(12, 9)
        Me.LbTitle.Name = "LbTitle"
        Me.LbTitle.Size = New System.Drawing.Size(360, 24)
        Me.LbTitle.TabIndex = 0
        Me.LbTitle.Text = "振替伝票"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(14, 46)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(41, 12)
        Me.lblDate.TabIndex = 1
        Me.lblDate.Text = "伝票日付"
        '
        'TxtYear
        '
        Me.TxtYear.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtYear.Location = New System.Drawing.Point(74, 43)
        Me.TxtYear.MaxLength = 4
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(40, 19)
        Me.TxtYear.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(116, 46)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 12)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "年"
        '
        'TxtMonth
        '
        Me.TxtMonth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtMonth.Location = New System.Drawing.Point(136, 43)
        Me.TxtMonth.MaxLength = 2
        Me.TxtMonth.Name = "TxtMonth"
        Me.TxtMonth.Size = New System.Drawing.Size(26, 19)
        Me.TxtMonth.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(164, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 12)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "月"
        '
        'TxtDay
        '
        Me.TxtDay.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtDay.Location = New System.Drawing.Point(184, 43)
        Me.TxtDay.MaxLength = 2
        Me.TxtDay.Name = "TxtDay"
        Me.TxtDay.Size = New System.Drawing.Size(26, 19)
        Me.TxtDay.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(212, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "日"
        '
        'Lbl1
        '
        Me.Lbl1.AutoSize = True
        Me.Lbl1.Location = New System.Drawing.Point(250, 46)
        Me.Lbl1.Name = "Lbl1"
        Me.Lbl1.Size = New System.Drawing.Size(53, 12)
        Me.Lbl1.TabIndex = 8
        Me.Lbl1.Text = "伝票番号"
        '
        'LblDenpyuNo
        '
        Me.LblDenpyuNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblDenpyuNo.Location = New System.Drawing.Point(308, 43)
        Me.LblDenpyuNo.Name = "LblDenpyuNo"
        Me.LblDenpyuNo.Size = New System.Drawing.Size(64, 19)
        Me.LblDenpyuNo.TabIndex = 9
        Me.LblDenpyuNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl2
        '
        Me.Lbl2.AutoSize = True
        Me.Lbl2.Location = New System.Drawing.Point(380, 46)
        Me.Lbl2.Name = "Lbl2"
        Me.Lbl2.Size = New System.Drawing.Size(0, 12)
        Me.Lbl2.TabIndex = 10
        '
        'BtnBefore
        '
        Me.BtnBefore.Location = New System.Drawing.Point(640, 40)
        Me.BtnBefore.Name = "BtnBefore"
        Me.BtnBefore.Size = New System.Drawing.Size(80, 24)
        Me.BtnBefore.TabIndex = 11
        Me.BtnBefore.TabStop = False
        Me.BtnBefore.Text = "前伝票"
        Me.BtnBefore.UseVisualStyleBackColor = True
        '
        'BtnNext
        '
        Me.BtnNext.Location = New System.Drawing.Point(724, 40)
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.Size = New System.Drawing.Size(80, 24)
        Me.BtnNext.TabIndex = 12
        Me.BtnNext.TabStop = False
        Me.BtnNext.Text = "次伝票"
        Me.BtnNext.UseVisualStyleBackColor = True
        '
        'BtnGenkaShokyaku
        '
        Me.BtnGenkaShokyaku.Location = New System.Drawing.Point(640, 8)
        Me.BtnGenkaShokyaku.Name = "BtnGenkaShokyaku"
        Me.BtnGenkaShokyaku.Size = New System.Drawing.Size(80, 24)
        Me.BtnGenkaShokyaku.TabIndex = 13
        Me.BtnGenkaShokyaku.TabStop = False
        Me.BtnGenkaShokyaku.Text = "減価償却"
        Me.BtnGenkaShokyaku.UseVisualStyleBackColor = True
        Me.BtnGenkaShokyaku.Visible = False
        '
        'BtnKajianbun
        '
        Me.BtnKajianbun.Location = New System.Drawing.Point(724, 8)
        Me.BtnKajianbun.Name = "BtnKajianbun"
        Me.BtnKajianbun.Size = New System.Drawing.Size(80, 24)
        Me.BtnKajianbun.TabIndex = 14
        Me.BtnKajianbun.TabStop = False
        Me.BtnKajianbun.Text = "家事按分"
        Me.BtnKajianbun.UseVisualStyleBackColor = True
        Me.BtnKajianbun.Visible = False
        '
        'BtnZeikuritsu
        '
        Me.BtnZeikuritsu.Location = New System.Drawing.Point(808, 8)
        Me.BtnZeikuritsu.Name = "BtnZeikuritsu"
        Me.BtnZeikuritsu.Size = New System.Drawing.Size(80, 24)
        Me.BtnZeikuritsu.TabIndex = 15
        Me.BtnZeikuritsu.TabStop = False
        Me.BtnZeikuritsu.Text = "税率設定"
        Me.BtnZeikuritsu.UseVisualStyleBackColor = True
        '
        'TblFrkeDnpyNyryList
        '
        Me.TblFrkeDnpyNyryList.Location = New System.Drawing.Point(12, 72)
        Me.TblFrkeDnpyNyryList.Name = "TblFrkeDnpyNyryList"
        Me.TblFrkeDnpyNyryList.Size = New System.Drawing.Size(976, 460)
        Me.TblFrkeDnpyNyryList.TabIndex = 16
        Me.TblFrkeDnpyNyryList.Template = Me.TmpTblFrkeDnpyNyry
        '
        'BtnPrint
        '
        Me.BtnPrint.Caption = "印刷"
        Me.BtnPrint.Location = New System.Drawing.Point(12, 548)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F1
        Me.BtnPrint.Size = New System.Drawing.Size(66, 36)
        Me.BtnPrint.TabIndex = 17
        Me.BtnPrint.TabStop = False
        '
        'BtnKanji
        '
        Me.BtnKanji.Caption = "半角/全角"
        Me.BtnKanji.Location = New System.Drawing.Point(80, 548)
        Me.BtnKanji.Name = "BtnKanji"
        Me.BtnKanji.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F2
        Me.BtnKanji.Size = New System.Drawing.Size(66, 36)
        Me.BtnKanji.TabIndex = 18
        Me.BtnKanji.TabStop = False
        '
        'BtnShiwakeCho
        '
        Me.BtnShiwakeCho.Caption = "仕訳帳"
        Me.BtnShiwakeCho.Location = New System.Drawing.Point(148, 548)
        Me.BtnShiwakeCho.Name = "BtnShiwakeCho"
        Me.BtnShiwakeCho.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F3
        Me.BtnShiwakeCho.Size = New System.Drawing.Size(66, 36)
        Me.BtnShiwakeCho.TabIndex = 19
        Me.BtnShiwakeCho.TabStop = False
        '
        'BtnJireiSettei
        '
        Me.BtnJireiSettei.Caption = "事例設定"
        Me.BtnJireiSettei.Location = New System.Drawing.Point(224, 548)
        Me.BtnJireiSettei.Name = "BtnJireiSettei"
        Me.BtnJireiSettei.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F4
        Me.BtnJireiSettei.Size = New System.Drawing.Size(66, 36)
        Me.BtnJireiSettei.TabIndex = 20
        Me.BtnJireiSettei.TabStop = False
        '
        'BtnJireiSansho
        '
        Me.BtnJireiSansho.Caption = "事例参照"
        Me.BtnJireiSansho.Location = New System.Drawing.Point(292, 548)
        Me.BtnJireiSansho.Name = "BtnJireiSansho"
        Me.BtnJireiSansho.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F5
        Me.BtnJireiSansho.Size = New System.Drawing.Size(66, 36)
        Me.BtnJireiSansho.TabIndex = 21
        Me.BtnJireiSansho.TabStop = False
        '
        'BtnKamokuSettei
        '
        Me.BtnKamokuSettei.Caption = "科目設定"
        Me.BtnKamokuSettei.Location = New System.Drawing.Point(360, 548)
        Me.BtnKamokuSettei.Name = "BtnKamokuSettei"
        Me.BtnKamokuSettei.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F6
        Me.BtnKamokuSettei.Size = New System.Drawing.Size(66, 36)
        Me.BtnKamokuSettei.TabIndex = 22
        Me.BtnKamokuSettei.TabStop = False
        '
        'BtnkamokuSansho
        '
        Me.BtnkamokuSansho.Caption = "科目参照"
        Me.BtnkamokuSansho.Enabled = False
        Me.BtnkamokuSansho.Location = New System.Drawing.Point(436, 548)
        Me.BtnkamokuSansho.Name = "BtnkamokuSansho"
        Me.BtnkamokuSansho.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F7
        Me.BtnkamokuSansho.Size = New System.Drawing.Size(66, 36)
        Me.BtnkamokuSansho.TabIndex = 23
        Me.BtnkamokuSansho.TabStop = False
        '
        'BtnTekiyoSettei
        '
        Me.BtnTekiyoSettei.Caption = "摘要設定"
        Me.BtnTekiyoSettei.Enabled = False
        Me.BtnTekiyoSettei.Location = New System.Drawing.Point(504, 548)
        Me.BtnTekiyoSettei.Name = "BtnTekiyoSettei"
        Me.BtnTekiyoSettei.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F8
        Me.BtnTekiyoSettei.Size = New System.Drawing.Size(66, 36)
        Me.BtnTekiyoSettei.TabIndex = 24
        Me.BtnTekiyoSettei.TabStop = False
        '
        'BtnTekiyoSansho
        '
        Me.BtnTekiyoSansho.Caption = "摘要参照"
        Me.BtnTekiyoSansho.Enabled = False
        Me.BtnTekiyoSansho.Location = New System.Drawing.Point(572, 548)
        Me.BtnTekiyoSansho.Name = "BtnTekiyoSansho"
        Me.BtnTekiyoSansho.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F9
        Me.BtnTekiyoSansho.Size = New System.Drawing.Size(66, 36)
        Me.BtnTekiyoSansho.TabIndex = 25
        Me.BtnTekiyoSansho.TabStop = False
        '
        'BtnGyoHenshu
        '
        Me.BtnGyoHenshu.Caption = "行編集"
        Me.BtnGyoHenshu.Location = New System.Drawing.Point(648, 548)
        Me.BtnGyoHenshu.Name = "BtnGyoHenshu"
        Me.BtnGyoHenshu.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F10
        Me.BtnGyoHenshu.Size = New System.Drawing.Size(66, 36)
        Me.BtnGyoHenshu.TabIndex = 26
        Me.BtnGyoHenshu.TabStop = False
        '
        'BtnTanitsuFukugo
        '
        Me.BtnTanitsuFukugo.Caption = "複合仕訳"
        Me.BtnTanitsuFukugo.Location = New System.Drawing.Point(716, 548)
        Me.BtnTanitsuFukugo.Name = "BtnTanitsuFukugo"
        Me.BtnTanitsuFukugo.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F12
        Me.BtnTanitsuFukugo.Size = New System.Drawing.Size(66, 36)
        Me.BtnTanitsuFukugo.TabIndex = 27
        Me.BtnTanitsuFukugo.TabStop = False
        '
        'BtnEnter
        '
        Me.BtnEnter.Caption = "登録"
        Me.BtnEnter.Enabled = False
        Me.BtnEnter.Location = New System.Drawing.Point(852, 548)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.CTRLENTER
        Me.BtnEnter.Size = New System.Drawing.Size(66, 36)
        Me.BtnEnter.TabIndex = 28
        Me.BtnEnter.TabStop = False
        '
        'BtnClose
        '
        Me.BtnClose.Caption = "閉じる"
        Me.BtnClose.Location = New System.Drawing.Point(920, 548)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.Escape
        Me.BtnClose.Size = New System.Drawing.Size(66, 36)
        Me.BtnClose.TabIndex = 29
        Me.BtnClose.TabStop = False
        '
        'RowEdit
        '
        Me.RowEdit.Location = New System.Drawing.Point(648, 400)
        Me.RowEdit.Name = "RowEdit"
        Me.RowEdit.TabIndex = 30
        Me.RowEdit.Visible = False
        '
        'BA01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 596)
        Me.Controls.Add(Me.RowEdit)
        Me.Controls.Add(Me.LbTitle)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.TxtYear)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtMonth)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtDay)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Lbl1)
        Me.Controls.Add(Me.LblDenpyuNo)
        Me.Controls.Add(Me.Lbl2)
        Me.Controls.Add(Me.BtnBefore)
        Me.Controls.Add(Me.BtnNext)
        Me.Controls.Add(Me.BtnGenkaShokyaku)
        Me.Controls.Add(Me.BtnKajianbun)
        Me.Controls.Add(Me.BtnZeikuritsu)
        Me.Controls.Add(Me.TblFrkeDnpyNyryList)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.BtnKanji)
        Me.Controls.Add(Me.BtnShiwakeCho)
        Me.Controls.Add(Me.BtnJireiSettei)
        Me.Controls.Add(Me.BtnJireiSansho)
        Me.Controls.Add(Me.BtnKamokuSettei)
        Me.Controls.Add(Me.BtnkamokuSansho)
        Me.Controls.Add(Me.BtnTekiyoSettei)
        Me.Controls.Add(Me.BtnTekiyoSansho)
        Me.Controls.Add(Me.BtnGyoHenshu)
        Me.Controls.Add(Me.BtnTanitsuFukugo)
        Me.Controls.Add(Me.BtnEnter)
        Me.Controls.Add(Me.BtnClose)
        Me.Name = "BA01Form"
        Me.ShowIcon = False
        Me.Text = "振替伝票入力"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
