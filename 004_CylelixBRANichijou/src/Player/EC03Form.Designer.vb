Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EC03Form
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

    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TmpTblBRADataHSList = New Cylelix.BRA.Nichijou.Player.TmpTblBRADataHSList()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtKaiknen = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.chkTaishoNenOnly = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtJgynusiMei = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CmbPath = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtKainNoStart = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtKainNoEnd = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtSishKsnStartYear = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtSishKsnStartMonth = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtSishKsnStartDay = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtSishKsnEndYear = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtSishKsnEndMonth = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtSishKsnEndDay = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbSskCdFrom = New System.Windows.Forms.ComboBox()
        Me.TxtSskCdStart = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbSskCdTo = New System.Windows.Forms.ComboBox()
        Me.TxtSskCdEnd = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RdiAndJyKenSearch = New System.Windows.Forms.RadioButton()
        Me.RdiOrJyKenSearch = New System.Windows.Forms.RadioButton()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.TaiSyuDataList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.BtnF3 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF4 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF9 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF10 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnSakujyo = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnClose = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "会計年："
        '
        'txtKaiknen
        '
        Me.txtKaiknen.MaxLength = 4
        Me.txtKaiknen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtKaiknen.Location = New System.Drawing.Point(100, 12)
        Me.txtKaiknen.Name = "txtKaiknen"
        Me.txtKaiknen.Size = New System.Drawing.Size(50, 19)
        Me.txtKaiknen.TabIndex = 1
        '
        'chkTaishoNenOnly
        '
        Me.chkTaishoNenOnly.AutoSize = True
        Me.chkTaishoNenOnly.Location = New System.Drawing.Point(160, 14)
        Me.chkTaishoNenOnly.Name = "chkTaishoNenOnly"
        Me.chkTaishoNenOnly.Size = New System.Drawing.Size(72, 12)
        Me.chkTaishoNenOnly.TabIndex = 2
        Me.chkTaishoNenOnly.Text = "のデータのみ"
        Me.chkTaishoNenOnly.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "事業主名："
        '
        'TxtJgynusiMei
        '
        Me.TxtJgynusiMei.Location = New System.Drawing.Point(100, 38)
        Me.TxtJgynusiMei.Name = "TxtJgynusiMei"
        Me.TxtJgynusiMei.Size = New System.Drawing.Size(200, 19)
        Me.TxtJgynusiMei.TabIndex = 4
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(330, 42)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(60, 12)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "フォルダ："
        '
        'CmbPath
        '
        Me.CmbPath.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPath.FormattingEnabled = True
        Me.CmbPath.Location = New System.Drawing.Point(400, 38)
        Me.CmbPath.Name = "CmbPath"
        Me.CmbPath.Size = New System.Drawing.Size(200, 19)
        Me.CmbPath.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "会員番号："
        '
        'TxtKainNoStart
        '
        Me.TxtKainNoStart.MaxLength = 10
        Me.TxtKainNoStart.Location = New System.Drawing.Point(100, 64)
        Me.TxtKainNoStart.Name = "TxtKainNoStart"
        Me.TxtKainNoStart.Size = New System.Drawing.Size(100, 19)
        Me.TxtKainNoStart.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(206, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(12, 12)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "～"
        '
        'TxtKainNoEnd
        '
        Me.TxtKainNoEnd.MaxLength = 10
        Me.TxtKainNoEnd.Location = New System.Drawing.Point(226, 64)
        Me.TxtKainNoEnd.Name = "TxtKainNoEnd"
        Me.TxtKainNoEnd.Size = New System.Drawing.Size(100, 19)
        Me.TxtKainNoEnd.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 94)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 12)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "最終更新日："
        '
        'TxtSishKsnStartYear
        '
        Me.TxtSishKsnStartYear.MaxLength = 4
        Me.TxtSishKsnStartYear.Location = New System.Drawing.Point(100, 90)
        Me.TxtSishKsnStartYear.Name = "TxtSishKsnStartYear"
        Me.TxtSishKsnStartYear.Size = New System.Drawing.Size(40, 19)
        Me.TxtSishKsnStartYear.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(142, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(12, 12)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "年"
        '
        'TxtSishKsnStartMonth
        '
        Me.TxtSishKsnStartMonth.MaxLength = 2
        Me.TxtSishKsnStartMonth.Location = New System.Drawing.Point(158, 90)
        Me.TxtSishKsnStartMonth.Name = "TxtSishKsnStartMonth"
        Me.TxtSishKsnStartMonth.Size = New System.Drawing.Size(24, 19)
        Me.TxtSishKsnStartMonth.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(184, 94)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(12, 12)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "月"
        '
        'TxtSishKsnStartDay
        '
        Me.TxtSishKsnStartDay.MaxLength = 2
        Me.TxtSishKsnStartDay.Location = New System.Drawing.Point(200, 90)
        Me.TxtSishKsnStartDay.Name = "TxtSishKsnStartDay"
        Me.TxtSishKsnStartDay.Size = New System.Drawing.Size(24, 19)
        Me.TxtSishKsnStartDay.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(226, 94)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(12, 12)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "日"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(246, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(12, 12)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "～"
        '
        'TxtSishKsnEndYear
        '
        Me.TxtSishKsnEndYear.MaxLength = 4
        Me.TxtSishKsnEndYear.Location = New System.Drawing.Point(266, 90)
        Me.TxtSishKsnEndYear.Name = "TxtSishKsnEndYear"
        Me.TxtSishKsnEndYear.Size = New System.Drawing.Size(40, 19)
        Me.TxtSishKsnEndYear.TabIndex = 19
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(308, 94)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(12, 12)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "年"
        '
        'TxtSishKsnEndMonth
        '
        Me.TxtSishKsnEndMonth.MaxLength = 2
        Me.TxtSishKsnEndMonth.Location = New System.Drawing.Point(324, 90)
        Me.TxtSishKsnEndMonth.Name = "TxtSishKsnEndMonth"
        Me.TxtSishKsnEndMonth.Size = New System.Drawing.Size(24, 19)
        Me.TxtSishKsnEndMonth.TabIndex = 21
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(350, 94)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(12, 12)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "月"
        '
        'TxtSishKsnEndDay
        '
        Me.TxtSishKsnEndDay.MaxLength = 2
        Me.TxtSishKsnEndDay.Location = New System.Drawing.Point(366, 90)
        Me.TxtSishKsnEndDay.Name = "TxtSishKsnEndDay"
        Me.TxtSishKsnEndDay.Size = New System.Drawing.Size(24, 19)
        Me.TxtSishKsnEndDay.TabIndex = 23
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(392, 94)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(12, 12)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "日"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 120)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 12)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "組織コード："
        '
        'cmbSskCdFrom
        '
        Me.cmbSskCdFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSskCdFrom.FormattingEnabled = True
        Me.cmbSskCdFrom.Location = New System.Drawing.Point(100, 116)
        Me.cmbSskCdFrom.Name = "cmbSskCdFrom"
        Me.cmbSskCdFrom.Size = New System.Drawing.Size(200, 19)
        Me.cmbSskCdFrom.TabIndex = 26
        '
        'TxtSskCdStart
        '
        Me.TxtSskCdStart.MaxLength = 8
        Me.TxtSskCdStart.Visible = False
        Me.TxtSskCdStart.Location = New System.Drawing.Point(100, 116)
        Me.TxtSskCdStart.Name = "TxtSskCdStart"
        Me.TxtSskCdStart.Size = New System.Drawing.Size(80, 19)
        Me.TxtSskCdStart.TabIndex = 27
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(306, 120)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(12, 12)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "～"
        '
        'cmbSskCdTo
        '
        Me.cmbSskCdTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSskCdTo.FormattingEnabled = True
        Me.cmbSskCdTo.Location = New System.Drawing.Point(326, 116)
        Me.cmbSskCdTo.Name = "cmbSskCdTo"
        Me.cmbSskCdTo.Size = New System.Drawing.Size(200, 19)
        Me.cmbSskCdTo.TabIndex = 29
        '
        'TxtSskCdEnd
        '
        Me.TxtSskCdEnd.MaxLength = 8
        Me.TxtSskCdEnd.Visible = False
        Me.TxtSskCdEnd.Location = New System.Drawing.Point(326, 116)
        Me.TxtSskCdEnd.Name = "TxtSskCdEnd"
        Me.TxtSskCdEnd.Size = New System.Drawing.Size(80, 19)
        Me.TxtSskCdEnd.TabIndex = 30
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 148)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(60, 12)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "検索条件："
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RdiAndJyKenSearch)
        Me.Panel1.Controls.Add(Me.RdiOrJyKenSearch)
        Me.Panel1.Location = New System.Drawing.Point(100, 142)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 24)
        Me.Panel1.TabIndex = 32
        '
        'RdiAndJyKenSearch
        '
        Me.RdiAndJyKenSearch.Checked = True
        Me.RdiAndJyKenSearch.AutoSize = True
        Me.RdiAndJyKenSearch.Location = New System.Drawing.Point(0, 4)
        Me.RdiAndJyKenSearch.Name = "RdiAndJyKenSearch"
        Me.RdiAndJyKenSearch.Size = New System.Drawing.Size(108, 12)
        Me.RdiAndJyKenSearch.TabIndex = 0
        Me.RdiAndJyKenSearch.Text = "すべての条件に一致"
        Me.RdiAndJyKenSearch.UseVisualStyleBackColor = True
        '
        'RdiOrJyKenSearch
        '
        Me.RdiOrJyKenSearch.AutoSize = True
        Me.RdiOrJyKenSearch.Location = New System.Drawing.Point(180, 4)
        Me.RdiOrJyKenSearch.Name = "RdiOrJyKenSearch"
        Me.RdiOrJyKenSearch.Size = New System.Drawing.Size(120, 12)
        Me.RdiOrJyKenSearch.TabIndex = 1
        Me.RdiOrJyKenSearch.Text = "いずれかの条件に一致"
        Me.RdiOrJyKenSearch.UseVisualStyleBackColor = True
        '
        'BtnSearch
        '
        Me.BtnSearch.Location = New System.Drawing.Point(690, 140)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(90, 23)
        Me.BtnSearch.TabIndex = 33
        Me.BtnSearch.Text = "検索"
        Me.BtnSearch.UseVisualStyleBackColor = True
        '
        'TaiSyuDataList
        '
        Me.TaiSyuDataList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaiSyuDataList.Location = New System.Drawing.Point(12, 172)
        Me.TaiSyuDataList.Name = "TaiSyuDataList"
        Me.TaiSyuDataList.Size = New System.Drawing.Size(768, 280)
        Me.TaiSyuDataList.TabIndex = 34
        Me.TaiSyuDataList.Template = Me.TmpTblBRADataHSList
        '
        'BtnF3
        '
        Me.BtnF3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnF3.Location = New System.Drawing.Point(12, 462)
        Me.BtnF3.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnF3.Name = "BtnF3"
        Me.BtnF3.Size = New System.Drawing.Size(90, 32)
        Me.BtnF3.TabIndex = 35
        Me.BtnF3.TabStop = False
        Me.BtnF3.Caption = "最新表示"
        Me.BtnF3.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F3
        '
        'BtnF4
        '
        Me.BtnF4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnF4.Location = New System.Drawing.Point(108, 462)
        Me.BtnF4.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnF4.Name = "BtnF4"
        Me.BtnF4.Size = New System.Drawing.Size(90, 32)
        Me.BtnF4.TabIndex = 36
        Me.BtnF4.TabStop = False
        Me.BtnF4.Caption = "入力クリア"
        Me.BtnF4.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F4
        '
        'BtnF9
        '
        Me.BtnF9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnF9.Location = New System.Drawing.Point(306, 462)
        Me.BtnF9.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnF9.Name = "BtnF9"
        Me.BtnF9.Size = New System.Drawing.Size(90, 32)
        Me.BtnF9.TabIndex = 37
        Me.BtnF9.TabStop = False
        Me.BtnF9.Caption = "全選択"
        Me.BtnF9.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F9
        '
        'BtnF10
        '
        Me.BtnF10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnF10.Location = New System.Drawing.Point(402, 462)
        Me.BtnF10.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnF10.Name = "BtnF10"
        Me.BtnF10.Size = New System.Drawing.Size(90, 32)
        Me.BtnF10.TabIndex = 38
        Me.BtnF10.TabStop = False
        Me.BtnF10.Caption = "全解除"
        Me.BtnF10.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F10
        '
        'BtnSakujyo
        '
        Me.BtnSakujyo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSakujyo.Location = New System.Drawing.Point(594, 462)
        Me.BtnSakujyo.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnSakujyo.Name = "BtnSakujyo"
        Me.BtnSakujyo.Size = New System.Drawing.Size(90, 32)
        Me.BtnSakujyo.TabIndex = 39
        Me.BtnSakujyo.TabStop = False
        Me.BtnSakujyo.Caption = "削除"
        Me.BtnSakujyo.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.CTRLENTER
        '
        'BtnClose
        '
        Me.BtnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnClose.Location = New System.Drawing.Point(690, 462)
        Me.BtnClose.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(90, 32)
        Me.BtnClose.TabIndex = 40
        Me.BtnClose.TabStop = False
        Me.BtnClose.Caption = "閉じる"
        Me.BtnClose.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Escape
        '
        'EC03Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 506)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnSakujyo)
        Me.Controls.Add(Me.BtnF10)
        Me.Controls.Add(Me.BtnF9)
        Me.Controls.Add(Me.BtnF4)
        Me.Controls.Add(Me.BtnF3)
        Me.Controls.Add(Me.TaiSyuDataList)
        Me.Controls.Add(Me.BtnSearch)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TxtSskCdEnd)
        Me.Controls.Add(Me.cmbSskCdTo)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TxtSskCdStart)
        Me.Controls.Add(Me.cmbSskCdFrom)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TxtSishKsnEndDay)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtSishKsnEndMonth)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtSishKsnEndYear)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtSishKsnStartDay)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtSishKsnStartMonth)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtSishKsnStartYear)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtKainNoEnd)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtKainNoStart)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CmbPath)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TxtJgynusiMei)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkTaishoNenOnly)
        Me.Controls.Add(Me.txtKaiknen)
        Me.Controls.Add(Me.Label1)
        Me.Name = "EC03Form"
        Me.ShowIcon = False
        Me.Text = "実体データが無いインデックス削除"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtJgynusiMei As System.Windows.Forms.TextBox
    Friend WithEvents TxtKainNoStart As System.Windows.Forms.TextBox
    Friend WithEvents TxtKainNoEnd As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtSishKsnStartYear As System.Windows.Forms.TextBox
    Friend WithEvents TxtSishKsnStartMonth As System.Windows.Forms.TextBox
    Friend WithEvents TxtSishKsnStartDay As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtSishKsnEndDay As System.Windows.Forms.TextBox
    Friend WithEvents TxtSishKsnEndMonth As System.Windows.Forms.TextBox
    Friend WithEvents TxtSishKsnEndYear As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtSskCdEnd As System.Windows.Forms.TextBox
    Friend WithEvents TxtSskCdStart As System.Windows.Forms.TextBox
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents BtnClose As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnSakujyo As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents TmpTblBRADataHSList As Cylelix.BRA.Nichijou.Player.TmpTblBRADataHSList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RdiOrJyKenSearch As System.Windows.Forms.RadioButton
    Friend WithEvents RdiAndJyKenSearch As System.Windows.Forms.RadioButton
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents TaiSyuDataList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents BtnF3 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF10 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF9 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbPath As System.Windows.Forms.ComboBox
    Friend WithEvents chkTaishoNenOnly As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbSskCdTo As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSskCdFrom As System.Windows.Forms.ComboBox
    Friend WithEvents BtnF4 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents txtKaiknen As Cylelix.BRA.Nichijou.Common.NumberText
End Class
End Namespace
