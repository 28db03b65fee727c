Namespace Player
Partial Public Class BG01Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.BtnMaeKamoku = New System.Windows.Forms.Button()
        Me.txtKmk = New System.Windows.Forms.TextBox()
        Me.BtntsuKamoku = New System.Windows.Forms.Button()
        Me.BtnKamokuIchiran = New System.Windows.Forms.Button()
        Me.TxtHojoKamokuMode = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtSetteiKikan = New System.Windows.Forms.TextBox()
        Me.BtnSetteiKikan = New System.Windows.Forms.Button()
        Me.CmbModeHenshu = New System.Windows.Forms.ComboBox()
        Me.CmbHyojiJun = New System.Windows.Forms.ComboBox()
        Me.CmbGekkeiHyoji = New System.Windows.Forms.ComboBox()
        Me.BtnZeikuritsu = New System.Windows.Forms.Button()
        Me.TxtNyuryokuLock = New System.Windows.Forms.TextBox()
        Me.TblSkjmtList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.TmpTblSkjmtList = New Cylelix.BRA.Nichijou.Player.TmpTblSkjmtList()
        Me.RowEdit = New Cylelix.BRA.Common.Player.UserContorl.RowEdit()
        CType(Me.PibCircle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PibHito, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PibTitleR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PibTitleL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnMaeKamoku
        '
        Me.BtnMaeKamoku.Location = New System.Drawing.Point(8, 48)
        Me.BtnMaeKamoku.Name = "BtnMaeKamoku"
        Me.BtnMaeKamoku.Size = New System.Drawing.Size(60, 22)
        Me.BtnMaeKamoku.TabIndex = 1
        Me.BtnMaeKamoku.TabStop = False
        Me.BtnMaeKamoku.Text = "前科目"
        Me.BtnMaeKamoku.UseVisualStyleBackColor = True
        '
        'txtKmk
        '
        Me.txtKmk.BackColor = System.Drawing.SystemColors.Control
        Me.txtKmk.Location = New System.Drawing.Point(72, 49)
        Me.txtKmk.Name = "txtKmk"
        Me.txtKmk.ReadOnly = True
        Me.txtKmk.Size = New System.Drawing.Size(250, 19)
        Me.txtKmk.TabIndex = 2
        Me.txtKmk.TabStop = False
        '
        'BtntsuKamoku
        '
        Me.BtntsuKamoku.Location = New System.Drawing.Point(326, 48)
        Me.BtntsuKamoku.Name = "BtntsuKamoku"
        Me.BtntsuKamoku.Size = New System.Drawing.Size(60, 22)
        Me.BtntsuKamoku.TabIndex = 3
        Me.BtntsuKamoku.TabStop = False
        Me.BtntsuKamoku.Text = "次科目"
        Me.BtntsuKamoku.UseVisualStyleBackColor = True
        '
        'BtnKamokuIchiran
        '
        Me.BtnKamokuIchiran.Location = New System.Drawing.Point(390, 48)
        Me.BtnKamokuIchiran.Name = "BtnKamokuIchiran"
        Me.BtnKamokuIchiran.Size = New System.Drawing.Size(80, 22)
        Me.BtnKamokuIchiran.TabIndex = 4
        Me.BtnKamokuIchiran.TabStop = False
        Me.BtnKamokuIchiran.Text = "科目一覧"
        Me.BtnKamokuIchiran.UseVisualStyleBackColor = True
        '
        'TxtHojoKamokuMode
        '
        Me.TxtHojoKamokuMode.BackColor = System.Drawing.SystemColors.Control
        Me.TxtHojoKamokuMode.Location = New System.Drawing.Point(590, 49)
        Me.TxtHojoKamokuMode.Name = "TxtHojoKamokuMode"
        Me.TxtHojoKamokuMode.ReadOnly = True
        Me.TxtHojoKamokuMode.Size = New System.Drawing.Size(157, 19)
        Me.TxtHojoKamokuMode.TabIndex = 5
        Me.TxtHojoKamokuMode.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 79)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "設定期間"
        '
        'TxtSetteiKikan
        '
        Me.TxtSetteiKikan.BackColor = System.Drawing.SystemColors.Control
        Me.TxtSetteiKikan.Location = New System.Drawing.Point(72, 76)
        Me.TxtSetteiKikan.Name = "TxtSetteiKikan"
        Me.TxtSetteiKikan.ReadOnly = True
        Me.TxtSetteiKikan.Size = New System.Drawing.Size(180, 19)
        Me.TxtSetteiKikan.TabIndex = 7
        Me.TxtSetteiKikan.TabStop = False
        '
        'BtnSetteiKikan
        '
        Me.BtnSetteiKikan.Location = New System.Drawing.Point(256, 75)
        Me.BtnSetteiKikan.Name = "BtnSetteiKikan"
        Me.BtnSetteiKikan.Size = New System.Drawing.Size(70, 22)
        Me.BtnSetteiKikan.TabIndex = 8
        Me.BtnSetteiKikan.TabStop = False
        Me.BtnSetteiKikan.Text = "期間設定"
        Me.BtnSetteiKikan.UseVisualStyleBackColor = True
        '
        'CmbModeHenshu
        '
        Me.CmbModeHenshu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbModeHenshu.FormattingEnabled = True
        Me.CmbModeHenshu.Items.AddRange(New Object() {"登録", "修正", "削除"})
        Me.CmbModeHenshu.Location = New System.Drawing.Point(332, 76)
        Me.CmbModeHenshu.Name = "CmbModeHenshu"
        Me.CmbModeHenshu.Size = New System.Drawing.Size(80, 20)
        Me.CmbModeHenshu.TabIndex = 9
        Me.CmbModeHenshu.TabStop = False
        '
        'CmbHyojiJun
        '
        Me.CmbHyojiJun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbHyojiJun.FormattingEnabled = True
        Me.CmbHyojiJun.Location = New System.Drawing.Point(416, 76)
        Me.CmbHyojiJun.Name = "CmbHyojiJun"
        Me.CmbHyojiJun.Size = New System.Drawing.Size(100, 20)
        Me.CmbHyojiJun.TabIndex = 10
        Me.CmbHyojiJun.TabStop = False
        '
        'CmbGekkeiHyoji
        '
        Me.CmbGekkeiHyoji.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbGekkeiHyoji.FormattingEnabled = True
        Me.CmbGekkeiHyoji.Location = New System.Drawing.Point(520, 76)
        Me.CmbGekkeiHyoji.Name = "CmbGekkeiHyoji"
        Me.CmbGekkeiHyoji.Size = New System.Drawing.Size(100, 20)
        Me.CmbGekkeiHyoji.TabIndex = 11
        Me.CmbGekkeiHyoji.TabStop = False
        '
        'BtnZeikuritsu
        '
        Me.BtnZeikuritsu.Location = New System.Drawing.Point(624, 75)
        Me.BtnZeikuritsu.Name = "BtnZeikuritsu"
        Me.BtnZeikuritsu.Size = New System.Drawing.Size(70, 22)
        Me.BtnZeikuritsu.TabIndex = 12
        Me.BtnZeikuritsu.TabStop = False
        Me.BtnZeikuritsu.Text = "税率"
        Me.BtnZeikuritsu.UseVisualStyleBackColor = True
        '
        'TxtNyuryokuLock
        '
        Me.TxtNyuryokuLock.BackColor = System.Drawing.SystemColors.Control
        Me.TxtNyuryokuLock.ForeColor = System.Drawing.Color.Red
        Me.TxtNyuryokuLock.Location = New System.Drawing.Point(480, 22)
        Me.TxtNyuryokuLock.Name = "TxtNyuryokuLock"
        Me.TxtNyuryokuLock.ReadOnly = True
        Me.TxtNyuryokuLock.Size = New System.Drawing.Size(267, 19)
        Me.TxtNyuryokuLock.TabIndex = 13
        Me.TxtNyuryokuLock.TabStop = False
        Me.TxtNyuryokuLock.Visible = False
        '
        'TblSkjmtList
        '
        Me.TblSkjmtList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TblSkjmtList.Location = New System.Drawing.Point(4, 102)
        Me.TblSkjmtList.Name = "TblSkjmtList"
        Me.TblSkjmtList.Size = New System.Drawing.Size(788, 374)
        Me.TblSkjmtList.TabIndex = 0
        Me.TblSkjmtList.Template = Me.TmpTblSkjmtList
        '
        'RowEdit
        '
        Me.RowEdit.Location = New System.Drawing.Point(560, 300)
        Me.RowEdit.Name = "RowEdit"
        Me.RowEdit.TabIndex = 14
        Me.RowEdit.Visible = False
        '
        'BG01Form
        '
        Me.ClientSize = New System.Drawing.Size(796, 533)
        Me.Controls.Add(Me.RowEdit)
        Me.Controls.Add(Me.TblSkjmtList)
        Me.Controls.Add(Me.TxtNyuryokuLock)
        Me.Controls.Add(Me.BtnZeikuritsu)
        Me.Controls.Add(Me.CmbGekkeiHyoji)
        Me.Controls.Add(Me.CmbHyojiJun)
        Me.Controls.Add(Me.CmbModeHenshu)
        Me.Controls.Add(Me.BtnSetteiKikan)
        Me.Controls.Add(Me.TxtSetteiKikan)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtHojoKamokuMode)
        Me.Controls.Add(Me.BtnKamokuIchiran)
        Me.Controls.Add(Me.BtntsuKamoku)
        Me.Controls.Add(Me.txtKmk)
        Me.Controls.Add(Me.BtnMaeKamoku)
        Me.Name = "BG01Form"
        Me.Text = "総勘定元帳"
        Me.Controls.SetChildIndex(Me.BtnMaeKamoku, 0)
        Me.Controls.SetChildIndex(Me.txtKmk, 0)
        Me.Controls.SetChildIndex(Me.BtntsuKamoku, 0)
        Me.Controls.SetChildIndex(Me.BtnKamokuIchiran, 0)
        Me.Controls.SetChildIndex(Me.TxtHojoKamokuMode, 0)
        Me.Controls.SetChildIndex(Me.PibTitleR, 0)
        Me.Controls.SetChildIndex(Me.PibTitleL, 0)
        Me.Controls.SetChildIndex(Me.PibCircle, 0)
        Me.Controls.SetChildIndex(Me.LblTitle, 0)
        Me.Controls.SetChildIndex(Me.PibHito, 0)
        Me.Controls.SetChildIndex(Me.LblKhJhU, 0)
        Me.Controls.SetChildIndex(Me.LblKhJhD, 0)
        Me.Controls.SetChildIndex(Me.RowEdit, 0)
        CType(Me.PibCircle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PibHito, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PibTitleR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PibTitleL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
