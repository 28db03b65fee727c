Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AA04Form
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BtnConfirm = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnClose = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.CheckBoxShouhiKeigen8pcTorihiki = New System.Windows.Forms.CheckBox()
        Me.CheckBoxShouhi10pcTorihiki = New System.Windows.Forms.CheckBox()
        Me.CheckBoxKeikasochi8pcTekiyo = New System.Windows.Forms.CheckBox()
        Me.CheckBoxKeikasochi5pcTekiyo = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'BtnConfirm
        '
        Me.BtnConfirm.Caption = "確定"
        Me.BtnConfirm.Location = New System.Drawing.Point(224, 199)
        Me.BtnConfirm.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnConfirm.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnConfirm.Name = "BtnConfirm"
        Me.BtnConfirm.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Enter
        Me.BtnConfirm.Size = New System.Drawing.Size(55, 32)
        Me.BtnConfirm.TabIndex = 21
        Me.BtnConfirm.TabStop = False
        '
        'BtnClose
        '
        Me.BtnClose.Caption = "閉じる"
        Me.BtnClose.Location = New System.Drawing.Point(297, 199)
        Me.BtnClose.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnClose.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Esc
        Me.BtnClose.Size = New System.Drawing.Size(55, 32)
        Me.BtnClose.TabIndex = 20
        Me.BtnClose.TabStop = False
        '
        'CheckBoxShouhiKeigen8pcTorihiki
        '
        Me.CheckBoxShouhiKeigen8pcTorihiki.AutoSize = True
        Me.CheckBoxShouhiKeigen8pcTorihiki.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBoxShouhiKeigen8pcTorihiki.Location = New System.Drawing.Point(28, 70)
        Me.CheckBoxShouhiKeigen8pcTorihiki.Name = "CheckBoxShouhiKeigen8pcTorihiki"
        Me.CheckBoxShouhiKeigen8pcTorihiki.Size = New System.Drawing.Size(187, 20)
        Me.CheckBoxShouhiKeigen8pcTorihiki.TabIndex = 1
        Me.CheckBoxShouhiKeigen8pcTorihiki.Text = "軽減税率8%の取引あり"
        Me.CheckBoxShouhiKeigen8pcTorihiki.UseVisualStyleBackColor = True
        '
        'CheckBoxShouhi10pcTorihiki
        '
        Me.CheckBoxShouhi10pcTorihiki.AutoSize = True
        Me.CheckBoxShouhi10pcTorihiki.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBoxShouhi10pcTorihiki.Location = New System.Drawing.Point(28, 30)
        Me.CheckBoxShouhi10pcTorihiki.Name = "CheckBoxShouhi10pcTorihiki"
        Me.CheckBoxShouhi10pcTorihiki.Size = New System.Drawing.Size(163, 20)
        Me.CheckBoxShouhi10pcTorihiki.TabIndex = 0
        Me.CheckBoxShouhi10pcTorihiki.Text = "税率10%の取引あり"
        Me.CheckBoxShouhi10pcTorihiki.UseVisualStyleBackColor = True
        '
        'CheckBoxKeikasochi8pcTekiyo
        '
        Me.CheckBoxKeikasochi8pcTekiyo.AutoSize = True
        Me.CheckBoxKeikasochi8pcTekiyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBoxKeikasochi8pcTekiyo.Location = New System.Drawing.Point(28, 110)
        Me.CheckBoxKeikasochi8pcTekiyo.Name = "CheckBoxKeikasochi8pcTekiyo"
        Me.CheckBoxKeikasochi8pcTekiyo.Size = New System.Drawing.Size(155, 20)
        Me.CheckBoxKeikasochi8pcTekiyo.TabIndex = 2
        Me.CheckBoxKeikasochi8pcTekiyo.Text = "税率8%の取引あり"
        Me.CheckBoxKeikasochi8pcTekiyo.UseVisualStyleBackColor = True
        '
        'CheckBoxKeikasochi5pcTekiyo
        '
        Me.CheckBoxKeikasochi5pcTekiyo.AutoSize = True
        Me.CheckBoxKeikasochi5pcTekiyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBoxKeikasochi5pcTekiyo.Location = New System.Drawing.Point(28, 150)
        Me.CheckBoxKeikasochi5pcTekiyo.Name = "CheckBoxKeikasochi5pcTekiyo"
        Me.CheckBoxKeikasochi5pcTekiyo.Size = New System.Drawing.Size(243, 20)
        Me.CheckBoxKeikasochi5pcTekiyo.TabIndex = 3
        Me.CheckBoxKeikasochi5pcTekiyo.Text = "税率5%の取引あり（経過措置)"
        Me.CheckBoxKeikasochi5pcTekiyo.UseVisualStyleBackColor = True
        '
        'AA04Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(371, 249)
        Me.Controls.Add(Me.CheckBoxShouhiKeigen8pcTorihiki)
        Me.Controls.Add(Me.CheckBoxShouhi10pcTorihiki)
        Me.Controls.Add(Me.CheckBoxKeikasochi8pcTekiyo)
        Me.Controls.Add(Me.CheckBoxKeikasochi5pcTekiyo)
        Me.Controls.Add(Me.BtnConfirm)
        Me.Controls.Add(Me.BtnClose)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "AA04Form"
        Me.ShowIcon = False
        Me.Text = "消費税率設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub
    Public WithEvents BtnConfirm As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Public WithEvents BtnClose As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents CheckBoxShouhiKeigen8pcTorihiki As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxShouhi10pcTorihiki As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxKeikasochi8pcTekiyo As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxKeikasochi5pcTekiyo As System.Windows.Forms.CheckBox
End Class
End Namespace
