Namespace Player
Partial Public Class AC01Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.CmbKmkKbn = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblKasNe = New System.Windows.Forms.Label()
        Me.TxtKasTs = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtKasHi = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TmpTblStartZnk1 = New Cylelix.BRA.Nichijou.Player.TmpTblStartZnk()
        Me.TblKshznList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.lblMask = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LblKariKokei = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.LblKasiKokei = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LblSagaku = New System.Windows.Forms.Label()
        Me.BtnKmkSt = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnPrint = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnTrk = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnMenu = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmbKmkKbn
        '
        Me.CmbKmkKbn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKmkKbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbKmkKbn.FormattingEnabled = True
        Me.CmbKmkKbn.Location = New System.Drawing.Point(12, 20)
        Me.CmbKmkKbn.Name = "CmbKmkKbn"
        Me.CmbKmkKbn.Size = New System.Drawing.Size(200, 23)
        Me.CmbKmkKbn.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.LblKasNe)
        Me.GroupBox1.Controls.Add(Me.TxtKasTs)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TxtKasHi)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(240, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 44)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 18)
        Me.Label1.Text = "開始日"
        '
        'LblKasNe
        '
        Me.LblKasNe.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblKasNe.Location = New System.Drawing.Point(76, 18)
        Me.LblKasNe.Name = "LblKasNe"
        Me.LblKasNe.Size = New System.Drawing.Size(64, 18)
        Me.LblKasNe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblKasNe.Text = ""
        '
        'TxtKasTs
        '
        Me.TxtKasTs.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKasTs.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKasTs.Location = New System.Drawing.Point(146, 15)
        Me.TxtKasTs.MaxLength = 2
        Me.TxtKasTs.Name = "TxtKasTs"
        Me.TxtKasTs.Size = New System.Drawing.Size(40, 22)
        Me.TxtKasTs.TabIndex = 0
        Me.TxtKasTs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(190, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 18)
        Me.Label3.Text = "月"
        '
        'TxtKasHi
        '
        Me.TxtKasHi.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKasHi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKasHi.Location = New System.Drawing.Point(218, 15)
        Me.TxtKasHi.MaxLength = 2
        Me.TxtKasHi.Name = "TxtKasHi"
        Me.TxtKasHi.Size = New System.Drawing.Size(40, 22)
        Me.TxtKasHi.TabIndex = 1
        Me.TxtKasHi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(262, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 18)
        Me.Label4.Text = "日"
        '
        'TblKshznList
        '
        Me.TblKshznList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TblKshznList.Location = New System.Drawing.Point(12, 56)
        Me.TblKshznList.Name = "TblKshznList"
        Me.TblKshznList.Size = New System.Drawing.Size(768, 362)
        Me.TblKshznList.TabIndex = 2
        Me.TblKshznList.Template = Me.TmpTblStartZnk1
        '
        'lblMask
        '
        Me.lblMask.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMask.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblMask.Location = New System.Drawing.Point(12, 56)
        Me.lblMask.Name = "lblMask"
        Me.lblMask.Size = New System.Drawing.Size(768, 362)
        Me.lblMask.TabIndex = 3
        Me.lblMask.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 426)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(110, 44)
        Me.GroupBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 18)
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.Text = "借方合計"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.LblKariKokei)
        Me.GroupBox3.Location = New System.Drawing.Point(122, 426)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(150, 44)
        Me.GroupBox3.TabStop = False
        '
        'LblKariKokei
        '
        Me.LblKariKokei.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblKariKokei.Location = New System.Drawing.Point(8, 16)
        Me.LblKariKokei.Name = "LblKariKokei"
        Me.LblKariKokei.Size = New System.Drawing.Size(134, 18)
        Me.LblKariKokei.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblKariKokei.Text = "0"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Location = New System.Drawing.Point(290, 426)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(110, 44)
        Me.GroupBox4.TabStop = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 18)
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label6.Text = "貸方合計"
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.LblKasiKokei)
        Me.GroupBox5.Location = New System.Drawing.Point(400, 426)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(150, 44)
        Me.GroupBox5.TabStop = False
        '
        'LblKasiKokei
        '
        Me.LblKasiKokei.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblKasiKokei.Location = New System.Drawing.Point(8, 16)
        Me.LblKasiKokei.Name = "LblKasiKokei"
        Me.LblKasiKokei.Size = New System.Drawing.Size(134, 18)
        Me.LblKasiKokei.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblKasiKokei.Text = "0"
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Controls.Add(Me.LblSagaku)
        Me.GroupBox6.Location = New System.Drawing.Point(568, 426)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(212, 44)
        Me.GroupBox6.TabStop = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 18)
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label9.Text = "差額"
        '
        'LblSagaku
        '
        Me.LblSagaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblSagaku.Location = New System.Drawing.Point(64, 16)
        Me.LblSagaku.Name = "LblSagaku"
        Me.LblSagaku.Size = New System.Drawing.Size(140, 18)
        Me.LblSagaku.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblSagaku.Text = "0"
        '
        'BtnKmkSt
        '
        Me.BtnKmkSt.Caption = "科目設定"
        Me.BtnKmkSt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnKmkSt.Location = New System.Drawing.Point(12, 476)
        Me.BtnKmkSt.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnKmkSt.Name = "BtnKmkSt"
        Me.BtnKmkSt.Size = New System.Drawing.Size(90, 32)
        Me.BtnKmkSt.TabIndex = 4
        Me.BtnKmkSt.TabStop = False
        '
        'BtnPrint
        '
        Me.BtnPrint.Caption = "印刷"
        Me.BtnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnPrint.Location = New System.Drawing.Point(108, 476)
        Me.BtnPrint.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(90, 32)
        Me.BtnPrint.TabIndex = 5
        Me.BtnPrint.TabStop = False
        '
        'BtnTrk
        '
        Me.BtnTrk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnTrk.Caption = "登録"
        Me.BtnTrk.Location = New System.Drawing.Point(594, 476)
        Me.BtnTrk.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnTrk.Name = "BtnTrk"
        Me.BtnTrk.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.InsertKey
        Me.BtnTrk.Size = New System.Drawing.Size(90, 32)
        Me.BtnTrk.TabIndex = 6
        Me.BtnTrk.TabStop = False
        '
        'BtnMenu
        '
        Me.BtnMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnMenu.Caption = "メニューへ"
        Me.BtnMenu.Location = New System.Drawing.Point(690, 476)
        Me.BtnMenu.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnMenu.Name = "BtnMenu"
        Me.BtnMenu.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.CloseKey
        Me.BtnMenu.Size = New System.Drawing.Size(90, 32)
        Me.BtnMenu.TabIndex = 7
        Me.BtnMenu.TabStop = False
        '
        'AC01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 518)
        Me.Controls.Add(Me.BtnMenu)
        Me.Controls.Add(Me.BtnTrk)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.BtnKmkSt)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lblMask)
        Me.Controls.Add(Me.TblKshznList)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CmbKmkKbn)
        Me.MinimumSize = New System.Drawing.Size(640, 400)
        Me.Name = "AC01Form"
        Me.ShowIcon = False
        Me.Text = "開始残高設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
