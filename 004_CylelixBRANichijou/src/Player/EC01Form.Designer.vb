Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EC01Form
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnTaishouList1 = New System.Windows.Forms.Button()
        Me.BtnTaishouList2 = New System.Windows.Forms.Button()
        Me.BtnTaishouList3 = New System.Windows.Forms.Button()
        Me.BtnMenuHe = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnTaishouList4 = New System.Windows.Forms.Button()
        Me.BtnTaishouList5 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(92, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(177, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "保守対象を選んで下さい。"
        '
        'BtnTaishouList1
        '
        Me.BtnTaishouList1.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTaishouList1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnTaishouList1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnTaishouList1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnTaishouList1.Location = New System.Drawing.Point(73, 52)
        Me.BtnTaishouList1.MinimumSize = New System.Drawing.Size(200, 29)
        Me.BtnTaishouList1.Name = "BtnTaishouList1"
        Me.BtnTaishouList1.Size = New System.Drawing.Size(200, 39)
        Me.BtnTaishouList1.TabIndex = 10
        Me.BtnTaishouList1.Text = "インデックス及び実体" & Global.Microsoft.VisualBasic.ChrW(13) & "データ削除対象一覧"
        Me.BtnTaishouList1.UseVisualStyleBackColor = False
        '
        'BtnTaishouList2
        '
        Me.BtnTaishouList2.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTaishouList2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnTaishouList2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnTaishouList2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnTaishouList2.Location = New System.Drawing.Point(73, 105)
        Me.BtnTaishouList2.MinimumSize = New System.Drawing.Size(200, 39)
        Me.BtnTaishouList2.Name = "BtnTaishouList2"
        Me.BtnTaishouList2.Size = New System.Drawing.Size(200, 39)
        Me.BtnTaishouList2.TabIndex = 20
        Me.BtnTaishouList2.Text = "インデックス情報に対する" & Global.Microsoft.VisualBasic.ChrW(13) & "実体データが無い一覧"
        Me.BtnTaishouList2.UseVisualStyleBackColor = False
        '
        'BtnTaishouList3
        '
        Me.BtnTaishouList3.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTaishouList3.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnTaishouList3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnTaishouList3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnTaishouList3.Location = New System.Drawing.Point(73, 158)
        Me.BtnTaishouList3.MinimumSize = New System.Drawing.Size(200, 39)
        Me.BtnTaishouList3.Name = "BtnTaishouList3"
        Me.BtnTaishouList3.Size = New System.Drawing.Size(200, 39)
        Me.BtnTaishouList3.TabIndex = 30
        Me.BtnTaishouList3.Text = "排他制御中の対象一覧"
        Me.BtnTaishouList3.UseVisualStyleBackColor = False
        '
        'BtnMenuHe
        '
        Me.BtnMenuHe.Caption = "メニューへ"
        Me.BtnMenuHe.Location = New System.Drawing.Point(294, 324)
        Me.BtnMenuHe.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnMenuHe.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnMenuHe.Name = "BtnMenuHe"
        Me.BtnMenuHe.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F12
        Me.BtnMenuHe.Size = New System.Drawing.Size(55, 32)
        Me.BtnMenuHe.TabIndex = 10
        Me.BtnMenuHe.TabStop = False
        '
        'BtnTaishouList4
        '
        Me.BtnTaishouList4.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTaishouList4.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnTaishouList4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnTaishouList4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnTaishouList4.Location = New System.Drawing.Point(72, 212)
        Me.BtnTaishouList4.MinimumSize = New System.Drawing.Size(200, 39)
        Me.BtnTaishouList4.Name = "BtnTaishouList4"
        Me.BtnTaishouList4.Size = New System.Drawing.Size(200, 39)
        Me.BtnTaishouList4.TabIndex = 31
        Me.BtnTaishouList4.Text = "組織コード・備考メンテナンス"
        Me.BtnTaishouList4.UseVisualStyleBackColor = False
        '
        'BtnTaishouList5
        '
        Me.BtnTaishouList5.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTaishouList5.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnTaishouList5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnTaishouList5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnTaishouList5.Location = New System.Drawing.Point(73, 267)
        Me.BtnTaishouList5.MinimumSize = New System.Drawing.Size(200, 39)
        Me.BtnTaishouList5.Name = "BtnTaishouList5"
        Me.BtnTaishouList5.Size = New System.Drawing.Size(200, 39)
        Me.BtnTaishouList5.TabIndex = 32
        Me.BtnTaishouList5.Text = "TAIHIフォルダのクリア"
        Me.BtnTaishouList5.UseVisualStyleBackColor = False
        '
        'EC01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(361, 368)
        Me.Controls.Add(Me.BtnTaishouList5)
        Me.Controls.Add(Me.BtnTaishouList4)
        Me.Controls.Add(Me.BtnMenuHe)
        Me.Controls.Add(Me.BtnTaishouList3)
        Me.Controls.Add(Me.BtnTaishouList2)
        Me.Controls.Add(Me.BtnTaishouList1)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "EC01Form"
        Me.ShowIcon = False
        Me.Text = "保守対象選択"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnTaishouList1 As System.Windows.Forms.Button
    Friend WithEvents BtnTaishouList2 As System.Windows.Forms.Button
    Friend WithEvents BtnTaishouList3 As System.Windows.Forms.Button
    Friend WithEvents BtnMenuHe As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnTaishouList4 As System.Windows.Forms.Button
    Friend WithEvents BtnTaishouList5 As System.Windows.Forms.Button
End Class
End Namespace
