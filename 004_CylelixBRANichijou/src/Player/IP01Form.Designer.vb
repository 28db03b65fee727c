Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IP01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso Not components Is Nothing Then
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
        Me.ChkKnjkmk = New System.Windows.Forms.CheckBox()
        Me.ChkKingaku = New System.Windows.Forms.CheckBox()
        Me.ChkDate = New System.Windows.Forms.CheckBox()
        Me.ChkShhzKbn = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnClose = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnJikko = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.SuspendLayout()
        '
        'ChkKnjkmk
        '
        Me.ChkKnjkmk.AutoSize = True
        Me.ChkKnjkmk.Checked = True
        Me.ChkKnjkmk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkKnjkmk.Enabled = False
        Me.ChkKnjkmk.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChkKnjkmk.Location = New System.Drawing.Point(28, 28)
        Me.ChkKnjkmk.Name = "ChkKnjkmk"
        Me.ChkKnjkmk.Size = New System.Drawing.Size(15, 14)
        Me.ChkKnjkmk.TabIndex = 0
        Me.ChkKnjkmk.UseVisualStyleBackColor = True
        '
        'ChkKingaku
        '
        Me.ChkKingaku.AutoSize = True
        Me.ChkKingaku.Checked = True
        Me.ChkKingaku.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkKingaku.Enabled = False
        Me.ChkKingaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChkKingaku.Location = New System.Drawing.Point(28, 62)
        Me.ChkKingaku.Name = "ChkKingaku"
        Me.ChkKingaku.Size = New System.Drawing.Size(15, 14)
        Me.ChkKingaku.TabIndex = 1
        Me.ChkKingaku.UseVisualStyleBackColor = True
        '
        'ChkDate
        '
        Me.ChkDate.AutoSize = True
        Me.ChkDate.Checked = True
        Me.ChkDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChkDate.Location = New System.Drawing.Point(28, 95)
        Me.ChkDate.Name = "ChkDate"
        Me.ChkDate.Size = New System.Drawing.Size(90, 19)
        Me.ChkDate.TabIndex = 10
        Me.ChkDate.Text = "日付一致"
        Me.ChkDate.UseVisualStyleBackColor = True
        '
        'ChkShhzKbn
        '
        Me.ChkShhzKbn.AutoSize = True
        Me.ChkShhzKbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChkShhzKbn.Location = New System.Drawing.Point(28, 130)
        Me.ChkShhzKbn.Name = "ChkShhzKbn"
        Me.ChkShhzKbn.Size = New System.Drawing.Size(250, 19)
        Me.ChkShhzKbn.TabIndex = 20
        Me.ChkShhzKbn.Text = "消費税区分および消費税率一致"
        Me.ChkShhzKbn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(45, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(167, 15)
        Me.Label1.TabIndex = 97
        Me.Label1.Text = "勘定科目一致（必須）"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(45, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(135, 15)
        Me.Label2.TabIndex = 98
        Me.Label2.Text = "金額一致（必須）"
        '
        'BtnClose
        '
        Me.BtnClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnClose.Caption = "メニューへ"
        Me.BtnClose.Location = New System.Drawing.Point(300, 167)
        Me.BtnClose.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F1
        Me.BtnClose.Size = New System.Drawing.Size(55, 32)
        Me.BtnClose.TabIndex = 96
        Me.BtnClose.TabStop = False
        '
        'BtnJikko
        '
        Me.BtnJikko.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnJikko.Caption = "実行"
        Me.BtnJikko.Location = New System.Drawing.Point(239, 167)
        Me.BtnJikko.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnJikko.Name = "BtnJikko"
        Me.BtnJikko.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F2
        Me.BtnJikko.Size = New System.Drawing.Size(55, 32)
        Me.BtnJikko.TabIndex = 95
        Me.BtnJikko.TabStop = False
        '
        'IP01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(367, 217)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnJikko)
        Me.Controls.Add(Me.ChkShhzKbn)
        Me.Controls.Add(Me.ChkDate)
        Me.Controls.Add(Me.ChkKingaku)
        Me.Controls.Add(Me.ChkKnjkmk)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "IP01Form"
        Me.ShowIcon = False
        Me.Text = "重複仕訳検索項目設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ChkKnjkmk As System.Windows.Forms.CheckBox
    Friend WithEvents ChkKingaku As System.Windows.Forms.CheckBox
    Friend WithEvents ChkDate As System.Windows.Forms.CheckBox
    Friend WithEvents ChkShhzKbn As System.Windows.Forms.CheckBox
    Friend WithEvents BtnClose As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnJikko As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
End Class
End Namespace
