Namespace Player
Partial Public Class BB01Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtSetteiKikan = New System.Windows.Forms.TextBox()
        Me.BtnSetteiKikan = New System.Windows.Forms.Button()
        Me.CmbModeHenshu = New System.Windows.Forms.ComboBox()
        Me.CmbHyojiJun = New System.Windows.Forms.ComboBox()
        Me.BtnZeikuritsu = New System.Windows.Forms.Button()
        Me.TxtNyuryokuLock = New System.Windows.Forms.TextBox()
        Me.LblKrktKngk = New System.Windows.Forms.Label()
        Me.TxtKrktKngk = New System.Windows.Forms.TextBox()
        Me.LblKsktKngk = New System.Windows.Forms.Label()
        Me.TxtKsktKngk = New System.Windows.Forms.TextBox()
        Me.TblSwkList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.TmpTblSwkList = New Cylelix.BRA.Nichijou.Player.TmpTblSwkList()
        Me.RowEdit = New Cylelix.BRA.Common.Player.UserContorl.RowEdit()
        CType(Me.PibCircle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PibHito, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PibTitleR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PibTitleL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "設定期間"
        '
        'TxtSetteiKikan
        '
        Me.TxtSetteiKikan.BackColor = System.Drawing.SystemColors.Control
        Me.TxtSetteiKikan.Location = New System.Drawing.Point(72, 50)
        Me.TxtSetteiKikan.Name = "TxtSetteiKikan"
        Me.TxtSetteiKikan.ReadOnly = True
        Me.TxtSetteiKikan.Size = New System.Drawing.Size(180, 19)
        Me.TxtSetteiKikan.TabIndex = 2
        Me.TxtSetteiKikan.TabStop = False
        '
        'BtnSetteiKikan
        '
        Me.BtnSetteiKikan.Location = New System.Drawing.Point(256, 49)
        Me.BtnSetteiKikan.Name = "BtnSetteiKikan"
        Me.BtnSetteiKikan.Size = New System.Drawing.Size(70, 22)
        Me.BtnSetteiKikan.TabIndex = 3
        Me.BtnSetteiKikan.TabStop = False
        Me.BtnSetteiKikan.Text = "期間設定"
        Me.BtnSetteiKikan.UseVisualStyleBackColor = True
        '
        'CmbModeHenshu
        '
        Me.CmbModeHenshu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbModeHenshu.FormattingEnabled = True
        Me.CmbModeHenshu.Location = New System.Drawing.Point(332, 50)
        Me.CmbModeHenshu.Name = "CmbModeHenshu"
        Me.CmbModeHenshu.Size = New System.Drawing.Size(90, 20)
        Me.CmbModeHenshu.TabIndex = 4
        Me.CmbModeHenshu.TabStop = False
        '
        'CmbHyojiJun
        '
        Me.CmbHyojiJun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbHyojiJun.FormattingEnabled = True
        Me.CmbHyojiJun.Location = New System.Drawing.Point(426, 50)
        Me.CmbHyojiJun.Name = "CmbHyojiJun"
        Me.CmbHyojiJun.Size = New System.Drawing.Size(100, 20)
        Me.CmbHyojiJun.TabIndex = 5
        Me.CmbHyojiJun.TabStop = False
        '
        'BtnZeikuritsu
        '
        Me.BtnZeikuritsu.Location = New System.Drawing.Point(530, 49)
        Me.BtnZeikuritsu.Name = "BtnZeikuritsu"
        Me.BtnZeikuritsu.Size = New System.Drawing.Size(70, 22)
        Me.BtnZeikuritsu.TabIndex = 6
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
        Me.TxtNyuryokuLock.TabIndex = 7
        Me.TxtNyuryokuLock.TabStop = False
        Me.TxtNyuryokuLock.Visible = False
        '
        'LblKrktKngk
        '
        Me.LblKrktKngk.AutoSize = True
        Me.LblKrktKngk.Location = New System.Drawing.Point(8, 79)
        Me.LblKrktKngk.Name = "LblKrktKngk"
        Me.LblKrktKngk.Size = New System.Drawing.Size(77, 12)
        Me.LblKrktKngk.TabIndex = 8
        Me.LblKrktKngk.Text = "借方金額合計"
        Me.LblKrktKngk.Visible = False
        '
        'TxtKrktKngk
        '
        Me.TxtKrktKngk.BackColor = System.Drawing.SystemColors.Control
        Me.TxtKrktKngk.Location = New System.Drawing.Point(92, 76)
        Me.TxtKrktKngk.Name = "TxtKrktKngk"
        Me.TxtKrktKngk.ReadOnly = True
        Me.TxtKrktKngk.Size = New System.Drawing.Size(120, 19)
        Me.TxtKrktKngk.TabIndex = 9
        Me.TxtKrktKngk.TabStop = False
        Me.TxtKrktKngk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtKrktKngk.Visible = False
        '
        'LblKsktKngk
        '
        Me.LblKsktKngk.AutoSize = True
        Me.LblKsktKngk.Location = New System.Drawing.Point(224, 79)
        Me.LblKsktKngk.Name = "LblKsktKngk"
        Me.LblKsktKngk.Size = New System.Drawing.Size(77, 12)
        Me.LblKsktKngk.TabIndex = 10
        Me.LblKsktKngk.Text = "貸方金額合計"
        Me.LblKsktKngk.Visible = False
        '
        'TxtKsktKngk
        '
        Me.TxtKsktKngk.BackColor = System.Drawing.SystemColors.Control
        Me.TxtKsktKngk.Location = New System.Drawing.Point(308, 76)
        Me.TxtKsktKngk.Name = "TxtKsktKngk"
        Me.TxtKsktKngk.ReadOnly = True
        Me.TxtKsktKngk.Size = New System.Drawing.Size(120, 19)
        Me.TxtKsktKngk.TabIndex = 11
        Me.TxtKsktKngk.TabStop = False
        Me.TxtKsktKngk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtKsktKngk.Visible = False
        '
        'TblSwkList
        '
        Me.TblSwkList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TblSwkList.Location = New System.Drawing.Point(4, 102)
        Me.TblSwkList.Name = "TblSwkList"
        Me.TblSwkList.Size = New System.Drawing.Size(788, 374)
        Me.TblSwkList.TabIndex = 0
        Me.TblSwkList.Template = Me.TmpTblSwkList
        '
        'RowEdit
        '
        Me.RowEdit.Location = New System.Drawing.Point(560, 300)
        Me.RowEdit.Name = "RowEdit"
        Me.RowEdit.TabIndex = 12
        Me.RowEdit.Visible = False
        '
        'BB01Form
        '
        Me.ClientSize = New System.Drawing.Size(796, 533)
        Me.Controls.Add(Me.RowEdit)
        Me.Controls.Add(Me.TblSwkList)
        Me.Controls.Add(Me.TxtKsktKngk)
        Me.Controls.Add(Me.LblKsktKngk)
        Me.Controls.Add(Me.TxtKrktKngk)
        Me.Controls.Add(Me.LblKrktKngk)
        Me.Controls.Add(Me.TxtNyuryokuLock)
        Me.Controls.Add(Me.BtnZeikuritsu)
        Me.Controls.Add(Me.CmbHyojiJun)
        Me.Controls.Add(Me.CmbModeHenshu)
        Me.Controls.Add(Me.BtnSetteiKikan)
        Me.Controls.Add(Me.TxtSetteiKikan)
        Me.Controls.Add(Me.Label1)
        Me.Name = "BB01Form"
        Me.Text = "仕訳帳入力"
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
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
End Namespace
