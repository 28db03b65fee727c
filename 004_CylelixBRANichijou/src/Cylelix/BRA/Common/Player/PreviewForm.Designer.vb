Namespace Global.Cylelix.BRA.Common.Player
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Class PreviewForm
        Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

        'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
        <System.Diagnostics.DebuggerNonUserCode()>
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
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.CrvPreview = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
            Me.PnlButton = New System.Windows.Forms.Panel()
            Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
            Me.PnlButton.SuspendLayout()
            Me.SuspendLayout()
            '
            'CrvPreview
            '
            Me.CrvPreview.Dock = System.Windows.Forms.DockStyle.Fill
            Me.CrvPreview.Font = New System.Drawing.Font("MS Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.CrvPreview.Location = New System.Drawing.Point(0, 0)
            Me.CrvPreview.Name = "CrvPreview"
            Me.CrvPreview.Size = New System.Drawing.Size(784, 496)
            Me.CrvPreview.TabIndex = 0
            '
            'PnlButton
            '
            Me.PnlButton.Controls.Add(Me.BtnEsc)
            Me.PnlButton.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.PnlButton.Location = New System.Drawing.Point(0, 496)
            Me.PnlButton.Name = "PnlButton"
            Me.PnlButton.Size = New System.Drawing.Size(784, 44)
            Me.PnlButton.TabIndex = 1
            '
            'BtnEsc
            '
            Me.BtnEsc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.BtnEsc.Caption = "閉じる"
            Me.BtnEsc.Location = New System.Drawing.Point(717, 6)
            Me.BtnEsc.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
            Me.BtnEsc.MinimumSize = New System.Drawing.Size(55, 32)
            Me.BtnEsc.Name = "BtnEsc"
            Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.Cancel
            Me.BtnEsc.Size = New System.Drawing.Size(55, 32)
            Me.BtnEsc.TabIndex = 0
            Me.BtnEsc.TabStop = False
            '
            'PreviewForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(784, 540)
            Me.Controls.Add(Me.CrvPreview)
            Me.Controls.Add(Me.PnlButton)
            Me.Name = "PreviewForm"
            Me.ShowIcon = False
            Me.ShowInTaskbar = False
            Me.Text = "印刷プレビュー"
            Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
            Me.PnlButton.ResumeLayout(False)
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents CrvPreview As CrystalDecisions.Windows.Forms.CrystalReportViewer
        Friend WithEvents PnlButton As System.Windows.Forms.Panel
        Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    End Class
End Namespace
