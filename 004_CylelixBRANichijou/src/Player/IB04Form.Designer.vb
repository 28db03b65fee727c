Namespace Player
Partial Class IB04Form

    Friend WithEvents CmbPath As System.Windows.Forms.ComboBox
    Friend WithEvents LbMF As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.CmbPath = New System.Windows.Forms.ComboBox()
        Me.LbMF = New System.Windows.Forms.Label()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CmbPath
        '
        Me.CmbPath.Font = New System.Drawing.Font("MS UI Gothic", 11.25!)
        Me.CmbPath.FormattingEnabled = True
        Me.CmbPath.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.CmbPath.Location = New System.Drawing.Point(15, 128)
        Me.CmbPath.Name = "CmbPath"
        Me.CmbPath.Size = New System.Drawing.Size(544, 23)
        Me.CmbPath.TabIndex = 1
        '
        'LbMF
        '
        Me.LbMF.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.LbMF.Font = New System.Drawing.Font("MS UI Gothic", 11.25!)
        Me.LbMF.Location = New System.Drawing.Point(12, 6)
        Me.LbMF.Name = "LbMF"
        Me.LbMF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbMF.Size = New System.Drawing.Size(536, 119)
        Me.LbMF.TabIndex = 2
        Me.LbMF.Text = "データフォルダの下に新規フォルダを作成します。" & vbCrLf & "新規フォルダ名を入力するか、一覧から選択してください。" & vbCrLf & vbCrLf & "【データフォルダ】" & vbCrLf & "xxx" & vbCrLf
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(554, 31)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 5
        Me.BtnCancel.Text = "キャンセル"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(554, 6)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 4
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'IB04Form
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(638, 161)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.LbMF)
        Me.Controls.Add(Me.CmbPath)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "IB04Form"
        Me.Text = "フォルダ設定"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
