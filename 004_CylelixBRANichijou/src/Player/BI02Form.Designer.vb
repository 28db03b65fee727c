Namespace Player
Partial Public Class BI02Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblDnpyBng = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.TxtYear = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtMonth = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtDay = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnZeikuritsu = New System.Windows.Forms.Button()
        Me.TblMenuNyryList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.TmpTblMenuNyryList1 = New Cylelix.BRA.Nichijou.Player.TmpTblMenuNyryList()
        Me.TmpTblMenuNyryCdList1 = New Cylelix.BRA.Nichijou.Player.TmpTblMenuNyryCdList()
        Me.PnlMenu = New System.Windows.Forms.Panel()
        Me.LblMenuTop = New System.Windows.Forms.Label()
        Me.LblMenuMiddle = New System.Windows.Forms.Label()
        Me.LblMenuBottom = New System.Windows.Forms.Label()
        Me.PnlDate = New System.Windows.Forms.Panel()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.TxtMenuYear = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtMenuMonth = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtMenuDay = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GrpMenu = New System.Windows.Forms.GroupBox()
        Me.TblTrhkBrList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.TblTrhkNyList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.TblTrhkHjKmkList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.TblTrhkDtlList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.TblTrhkDtlHjKmkList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.TblKrktzKbnList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.TblKsktzKbnList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.GrpMoney = New System.Windows.Forms.GroupBox()
        Me.TxtMoney = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GrpSummary = New System.Windows.Forms.GroupBox()
        Me.TxtSummary = New System.Windows.Forms.TextBox()
        Me.BtnMenuPrev = New System.Windows.Forms.Button()
        Me.BtnMenuNext = New System.Windows.Forms.Button()
        Me.PnlConfirm = New System.Windows.Forms.Panel()
        Me.lblConfirm = New System.Windows.Forms.Label()
        Me.BtnConfirmYes = New System.Windows.Forms.Button()
        Me.BtnConfirmNo = New System.Windows.Forms.Button()
        Me.PnlMenu.SuspendLayout()
        Me.PnlDate.SuspendLayout()
        Me.GrpMenu.SuspendLayout()
        Me.GrpMoney.SuspendLayout()
        Me.GrpSummary.SuspendLayout()
        Me.PnlConfirm.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "日付"
        '
        'TxtYear
        '
        Me.TxtYear.Location = New System.Drawing.Point(72, 60)
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(30, 19)
        Me.TxtYear.TabIndex = 1
        Me.TxtYear.ReadOnly = True
        Me.TxtYear.TabStop = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(104, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(18, 16)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "年"
        '
        'TxtMonth
        '
        Me.TxtMonth.Location = New System.Drawing.Point(124, 60)
        Me.TxtMonth.Name = "TxtMonth"
        Me.TxtMonth.Size = New System.Drawing.Size(24, 19)
        Me.TxtMonth.TabIndex = 3
        Me.TxtMonth.ReadOnly = True
        Me.TxtMonth.TabStop = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(150, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "月"
        '
        'TxtDay
        '
        Me.TxtDay.Location = New System.Drawing.Point(170, 60)
        Me.TxtDay.Name = "TxtDay"
        Me.TxtDay.Size = New System.Drawing.Size(24, 19)
        Me.TxtDay.TabIndex = 5
        Me.TxtDay.ReadOnly = True
        Me.TxtDay.TabStop = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(196, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "日"
        '
        'lblDate
        '
        Me.lblDate.Location = New System.Drawing.Point(220, 62)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(120, 16)
        Me.lblDate.TabIndex = 7
        Me.lblDate.Text = ""
        '
        'LblDnpyBng
        '
        Me.LblDnpyBng.Location = New System.Drawing.Point(350, 62)
        Me.LblDnpyBng.Name = "LblDnpyBng"
        Me.LblDnpyBng.Size = New System.Drawing.Size(160, 16)
        Me.LblDnpyBng.TabIndex = 8
        Me.LblDnpyBng.Text = ""
        '
        'BtnZeikuritsu
        '
        Me.BtnZeikuritsu.Location = New System.Drawing.Point(700, 58)
        Me.BtnZeikuritsu.Name = "BtnZeikuritsu"
        Me.BtnZeikuritsu.Size = New System.Drawing.Size(80, 23)
        Me.BtnZeikuritsu.TabIndex = 9
        Me.BtnZeikuritsu.Text = "税率"
        Me.BtnZeikuritsu.TabStop = False
        Me.BtnZeikuritsu.UseVisualStyleBackColor = True
        '
        'TblMenuNyryList
        '
        Me.TblMenuNyryList.Location = New System.Drawing.Point(12, 86)
        Me.TblMenuNyryList.Name = "TblMenuNyryList"
        Me.TblMenuNyryList.Size = New System.Drawing.Size(768, 90)
        Me.TblMenuNyryList.TabIndex = 10
        Me.TblMenuNyryList.TabStop = False
        Me.TblMenuNyryList.Template = Me.TmpTblMenuNyryList1
        '
        'PnlMenu
        '
        Me.PnlMenu.Controls.Add(Me.BtnMenuNext)
        Me.PnlMenu.Controls.Add(Me.BtnMenuPrev)
        Me.PnlMenu.Controls.Add(Me.GrpSummary)
        Me.PnlMenu.Controls.Add(Me.GrpMoney)
        Me.PnlMenu.Controls.Add(Me.GrpMenu)
        Me.PnlMenu.Controls.Add(Me.PnlDate)
        Me.PnlMenu.Controls.Add(Me.LblMenuBottom)
        Me.PnlMenu.Controls.Add(Me.LblMenuMiddle)
        Me.PnlMenu.Controls.Add(Me.LblMenuTop)
        Me.PnlMenu.Location = New System.Drawing.Point(95, 185)
        Me.PnlMenu.Name = "PnlMenu"
        Me.PnlMenu.Size = New System.Drawing.Size(601, 290)
        Me.PnlMenu.TabIndex = 11
        '
        'LblMenuTop
        '
        Me.LblMenuTop.Location = New System.Drawing.Point(10, 4)
        Me.LblMenuTop.Name = "LblMenuTop"
        Me.LblMenuTop.Size = New System.Drawing.Size(580, 20)
        Me.LblMenuTop.TabIndex = 0
        Me.LblMenuTop.Text = ""
        '
        'LblMenuMiddle
        '
        Me.LblMenuMiddle.Location = New System.Drawing.Point(10, 4)
        Me.LblMenuMiddle.Name = "LblMenuMiddle"
        Me.LblMenuMiddle.Size = New System.Drawing.Size(580, 20)
        Me.LblMenuMiddle.TabIndex = 1
        Me.LblMenuMiddle.Text = ""
        Me.LblMenuMiddle.Visible = False
        '
        'LblMenuBottom
        '
        Me.LblMenuBottom.Location = New System.Drawing.Point(10, 236)
        Me.LblMenuBottom.Name = "LblMenuBottom"
        Me.LblMenuBottom.Size = New System.Drawing.Size(580, 20)
        Me.LblMenuBottom.TabIndex = 2
        Me.LblMenuBottom.Text = ""
        Me.LblMenuBottom.Visible = False
        '
        'PnlDate
        '
        Me.PnlDate.Controls.Add(Me.lblTime)
        Me.PnlDate.Controls.Add(Me.Label7)
        Me.PnlDate.Controls.Add(Me.TxtMenuDay)
        Me.PnlDate.Controls.Add(Me.Label8)
        Me.PnlDate.Controls.Add(Me.TxtMenuMonth)
        Me.PnlDate.Controls.Add(Me.Label9)
        Me.PnlDate.Controls.Add(Me.TxtMenuYear)
        Me.PnlDate.Location = New System.Drawing.Point(10, 28)
        Me.PnlDate.Name = "PnlDate"
        Me.PnlDate.Size = New System.Drawing.Size(580, 60)
        Me.PnlDate.TabIndex = 3
        '
        'lblTime
        '
        Me.lblTime.Location = New System.Drawing.Point(4, 6)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(200, 16)
        Me.lblTime.TabIndex = 0
        Me.lblTime.Text = "いつの取引ですか？"
        '
        'TxtMenuYear
        '
        Me.TxtMenuYear.Location = New System.Drawing.Point(4, 30)
        Me.TxtMenuYear.Name = "TxtMenuYear"
        Me.TxtMenuYear.Size = New System.Drawing.Size(40, 19)
        Me.TxtMenuYear.TabIndex = 1
        Me.TxtMenuYear.MaxLength = 4
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(46, 33)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(18, 16)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "年"
        '
        'TxtMenuMonth
        '
        Me.TxtMenuMonth.Location = New System.Drawing.Point(66, 30)
        Me.TxtMenuMonth.Name = "TxtMenuMonth"
        Me.TxtMenuMonth.Size = New System.Drawing.Size(30, 19)
        Me.TxtMenuMonth.TabIndex = 3
        Me.TxtMenuMonth.MaxLength = 2
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(98, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(18, 16)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "月"
        '
        'TxtMenuDay
        '
        Me.TxtMenuDay.Location = New System.Drawing.Point(118, 30)
        Me.TxtMenuDay.Name = "TxtMenuDay"
        Me.TxtMenuDay.Size = New System.Drawing.Size(30, 19)
        Me.TxtMenuDay.TabIndex = 5
        Me.TxtMenuDay.MaxLength = 2
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(150, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 16)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "日"
        '
        'GrpMenu
        '
        Me.GrpMenu.Controls.Add(Me.TblTrhkBrList)
        Me.GrpMenu.Controls.Add(Me.TblTrhkNyList)
        Me.GrpMenu.Controls.Add(Me.TblTrhkHjKmkList)
        Me.GrpMenu.Controls.Add(Me.TblTrhkDtlList)
        Me.GrpMenu.Controls.Add(Me.TblTrhkDtlHjKmkList)
        Me.GrpMenu.Controls.Add(Me.TblKrktzKbnList)
        Me.GrpMenu.Controls.Add(Me.TblKsktzKbnList)
        Me.GrpMenu.Location = New System.Drawing.Point(10, 28)
        Me.GrpMenu.Name = "GrpMenu"
        Me.GrpMenu.Size = New System.Drawing.Size(580, 204)
        Me.GrpMenu.TabIndex = 4
        Me.GrpMenu.TabStop = False
        Me.GrpMenu.Text = "取引分類"
        '
        'TblTrhkBrList
        '
        Me.TblTrhkBrList.Location = New System.Drawing.Point(6, 18)
        Me.TblTrhkBrList.Name = "TblTrhkBrList"
        Me.TblTrhkBrList.Size = New System.Drawing.Size(568, 180)
        Me.TblTrhkBrList.TabIndex = 0
        Me.TblTrhkBrList.Template = Me.TmpTblMenuNyryCdList1
        Me.TblTrhkBrList.ViewMode = GrapeCity.Win.MultiRow.ViewMode.ListBox
        Me.TblTrhkBrList.MultiSelect = False
        '
        'TblTrhkNyList
        '
        Me.TblTrhkNyList.Location = New System.Drawing.Point(6, 18)
        Me.TblTrhkNyList.Name = "TblTrhkNyList"
        Me.TblTrhkNyList.Size = New System.Drawing.Size(568, 180)
        Me.TblTrhkNyList.TabIndex = 1
        Me.TblTrhkNyList.Template = Me.TmpTblMenuNyryCdList1
        Me.TblTrhkNyList.ViewMode = GrapeCity.Win.MultiRow.ViewMode.ListBox
        Me.TblTrhkNyList.MultiSelect = False
        Me.TblTrhkNyList.Visible = False
        '
        'TblTrhkHjKmkList
        '
        Me.TblTrhkHjKmkList.Location = New System.Drawing.Point(6, 18)
        Me.TblTrhkHjKmkList.Name = "TblTrhkHjKmkList"
        Me.TblTrhkHjKmkList.Size = New System.Drawing.Size(568, 180)
        Me.TblTrhkHjKmkList.TabIndex = 2
        Me.TblTrhkHjKmkList.Template = Me.TmpTblMenuNyryCdList1
        Me.TblTrhkHjKmkList.ViewMode = GrapeCity.Win.MultiRow.ViewMode.ListBox
        Me.TblTrhkHjKmkList.MultiSelect = False
        Me.TblTrhkHjKmkList.Visible = False
        '
        'TblTrhkDtlList
        '
        Me.TblTrhkDtlList.Location = New System.Drawing.Point(6, 18)
        Me.TblTrhkDtlList.Name = "TblTrhkDtlList"
        Me.TblTrhkDtlList.Size = New System.Drawing.Size(568, 180)
        Me.TblTrhkDtlList.TabIndex = 3
        Me.TblTrhkDtlList.Template = Me.TmpTblMenuNyryCdList1
        Me.TblTrhkDtlList.ViewMode = GrapeCity.Win.MultiRow.ViewMode.ListBox
        Me.TblTrhkDtlList.MultiSelect = False
        Me.TblTrhkDtlList.Visible = False
        '
        'TblTrhkDtlHjKmkList
        '
        Me.TblTrhkDtlHjKmkList.Location = New System.Drawing.Point(6, 18)
        Me.TblTrhkDtlHjKmkList.Name = "TblTrhkDtlHjKmkList"
        Me.TblTrhkDtlHjKmkList.Size = New System.Drawing.Size(568, 180)
        Me.TblTrhkDtlHjKmkList.TabIndex = 4
        Me.TblTrhkDtlHjKmkList.Template = Me.TmpTblMenuNyryCdList1
        Me.TblTrhkDtlHjKmkList.ViewMode = GrapeCity.Win.MultiRow.ViewMode.ListBox
        Me.TblTrhkDtlHjKmkList.MultiSelect = False
        Me.TblTrhkDtlHjKmkList.Visible = False
        '
        'TblKrktzKbnList
        '
        Me.TblKrktzKbnList.Location = New System.Drawing.Point(6, 18)
        Me.TblKrktzKbnList.Name = "TblKrktzKbnList"
        Me.TblKrktzKbnList.Size = New System.Drawing.Size(568, 180)
        Me.TblKrktzKbnList.TabIndex = 5
        Me.TblKrktzKbnList.Template = Me.TmpTblMenuNyryCdList1
        Me.TblKrktzKbnList.ViewMode = GrapeCity.Win.MultiRow.ViewMode.ListBox
        Me.TblKrktzKbnList.MultiSelect = False
        Me.TblKrktzKbnList.Visible = False
        '
        'TblKsktzKbnList
        '
        Me.TblKsktzKbnList.Location = New System.Drawing.Point(6, 18)
        Me.TblKsktzKbnList.Name = "TblKsktzKbnList"
        Me.TblKsktzKbnList.Size = New System.Drawing.Size(568, 180)
        Me.TblKsktzKbnList.TabIndex = 6
        Me.TblKsktzKbnList.Template = Me.TmpTblMenuNyryCdList1
        Me.TblKsktzKbnList.ViewMode = GrapeCity.Win.MultiRow.ViewMode.ListBox
        Me.TblKsktzKbnList.MultiSelect = False
        Me.TblKsktzKbnList.Visible = False
        '
        'GrpMoney
        '
        Me.GrpMoney.Controls.Add(Me.Label10)
        Me.GrpMoney.Controls.Add(Me.TxtMoney)
        Me.GrpMoney.Location = New System.Drawing.Point(10, 28)
        Me.GrpMoney.Name = "GrpMoney"
        Me.GrpMoney.Size = New System.Drawing.Size(580, 60)
        Me.GrpMoney.TabIndex = 5
        Me.GrpMoney.TabStop = False
        Me.GrpMoney.Text = "金額"
        '
        'TxtMoney
        '
        Me.TxtMoney.Location = New System.Drawing.Point(10, 24)
        Me.TxtMoney.Name = "TxtMoney"
        Me.TxtMoney.Size = New System.Drawing.Size(160, 19)
        Me.TxtMoney.TabIndex = 0
        Me.TxtMoney.MaxLength = 13
        Me.TxtMoney.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(176, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(20, 16)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "円"
        '
        'GrpSummary
        '
        Me.GrpSummary.Controls.Add(Me.TxtSummary)
        Me.GrpSummary.Location = New System.Drawing.Point(10, 28)
        Me.GrpSummary.Name = "GrpSummary"
        Me.GrpSummary.Size = New System.Drawing.Size(580, 60)
        Me.GrpSummary.TabIndex = 6
        Me.GrpSummary.TabStop = False
        Me.GrpSummary.Text = "摘要"
        '
        'TxtSummary
        '
        Me.TxtSummary.Location = New System.Drawing.Point(10, 24)
        Me.TxtSummary.Name = "TxtSummary"
        Me.TxtSummary.Size = New System.Drawing.Size(400, 19)
        Me.TxtSummary.TabIndex = 0
        Me.TxtSummary.MaxLength = 20
        '
        'BtnMenuPrev
        '
        Me.BtnMenuPrev.Location = New System.Drawing.Point(10, 260)
        Me.BtnMenuPrev.Name = "BtnMenuPrev"
        Me.BtnMenuPrev.Size = New System.Drawing.Size(100, 26)
        Me.BtnMenuPrev.TabIndex = 7
        Me.BtnMenuPrev.Text = "＜ 戻る"
        Me.BtnMenuPrev.UseVisualStyleBackColor = True
        '
        'BtnMenuNext
        '
        Me.BtnMenuNext.Location = New System.Drawing.Point(490, 260)
        Me.BtnMenuNext.Name = "BtnMenuNext"
        Me.BtnMenuNext.Size = New System.Drawing.Size(100, 26)
        Me.BtnMenuNext.TabIndex = 8
        Me.BtnMenuNext.Text = "次へ ＞"
        Me.BtnMenuNext.UseVisualStyleBackColor = True
        '
        'PnlConfirm
        '
        Me.PnlConfirm.Controls.Add(Me.BtnConfirmNo)
        Me.PnlConfirm.Controls.Add(Me.BtnConfirmYes)
        Me.PnlConfirm.Controls.Add(Me.lblConfirm)
        Me.PnlConfirm.Location = New System.Drawing.Point(95, 185)
        Me.PnlConfirm.Name = "PnlConfirm"
        Me.PnlConfirm.Size = New System.Drawing.Size(601, 120)
        Me.PnlConfirm.TabIndex = 12
        Me.PnlConfirm.Visible = False
        '
        'lblConfirm
        '
        Me.lblConfirm.Location = New System.Drawing.Point(10, 10)
        Me.lblConfirm.Name = "lblConfirm"
        Me.lblConfirm.Size = New System.Drawing.Size(580, 40)
        Me.lblConfirm.TabIndex = 0
        Me.lblConfirm.Text = "この内容で登録しますか？"
        '
        'BtnConfirmYes
        '
        Me.BtnConfirmYes.Location = New System.Drawing.Point(180, 70)
        Me.BtnConfirmYes.Name = "BtnConfirmYes"
        Me.BtnConfirmYes.Size = New System.Drawing.Size(100, 30)
        Me.BtnConfirmYes.TabIndex = 1
        Me.BtnConfirmYes.Text = "はい"
        Me.BtnConfirmYes.UseVisualStyleBackColor = True
        '
        'BtnConfirmNo
        '
        Me.BtnConfirmNo.Location = New System.Drawing.Point(320, 70)
        Me.BtnConfirmNo.Name = "BtnConfirmNo"
        Me.BtnConfirmNo.Size = New System.Drawing.Size(100, 30)
        Me.BtnConfirmNo.TabIndex = 2
        Me.BtnConfirmNo.Text = "いいえ"
        Me.BtnConfirmNo.UseVisualStyleBackColor = True
        '
        'BI02Form
        '
        Me.ClientSize = New System.Drawing.Size(792, 518)
        Me.Controls.Add(Me.PnlConfirm)
        Me.Controls.Add(Me.PnlMenu)
        Me.Controls.Add(Me.TblMenuNyryList)
        Me.Controls.Add(Me.BtnZeikuritsu)
        Me.Controls.Add(Me.LblDnpyBng)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtDay)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtMonth)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtYear)
        Me.Controls.Add(Me.Label1)
        Me.Name = "BI02Form"
        Me.Text = "メニュー入力"
        Me.PnlConfirm.ResumeLayout(False)
        Me.GrpSummary.ResumeLayout(False)
        Me.GrpSummary.PerformLayout()
        Me.GrpMoney.ResumeLayout(False)
        Me.GrpMoney.PerformLayout()
        Me.GrpMenu.ResumeLayout(False)
        Me.PnlDate.ResumeLayout(False)
        Me.PnlDate.PerformLayout()
        Me.PnlMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
