Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EC04Form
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
        Me.components = New System.ComponentModel.Container()
        Me.TmpTblBRADataHSList = New Cylelix.BRA.Nichijou.Player.TmpTblBRADataHSList()
        Me.TaiSyuDataList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.BtnF9 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF10 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnSakujyo = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnClose = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.SuspendLayout()
        '
        'TaiSyuDataList
        '
        Me.TaiSyuDataList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaiSyuDataList.Location = New System.Drawing.Point(12, 12)
        Me.TaiSyuDataList.Name = "TaiSyuDataList"
        Me.TaiSyuDataList.Size = New System.Drawing.Size(768, 400)
        Me.TaiSyuDataList.TabIndex = 0
        Me.TaiSyuDataList.Template = Me.TmpTblBRADataHSList
        '
        'BtnF9
        '
        Me.BtnF9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnF9.Location = New System.Drawing.Point(12, 422)
        Me.BtnF9.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnF9.Name = "BtnF9"
        Me.BtnF9.Size = New System.Drawing.Size(90, 32)
        Me.BtnF9.TabIndex = 1
        Me.BtnF9.TabStop = False
        Me.BtnF9.Caption = "全選択"
        Me.BtnF9.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F9
        '
        'BtnF10
        '
        Me.BtnF10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnF10.Location = New System.Drawing.Point(108, 422)
        Me.BtnF10.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnF10.Name = "BtnF10"
        Me.BtnF10.Size = New System.Drawing.Size(90, 32)
        Me.BtnF10.TabIndex = 2
        Me.BtnF10.TabStop = False
        Me.BtnF10.Caption = "全解除"
        Me.BtnF10.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F10
        '
        'BtnSakujyo
        '
        Me.BtnSakujyo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSakujyo.Location = New System.Drawing.Point(594, 422)
        Me.BtnSakujyo.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnSakujyo.Name = "BtnSakujyo"
        Me.BtnSakujyo.Size = New System.Drawing.Size(90, 32)
        Me.BtnSakujyo.TabIndex = 3
        Me.BtnSakujyo.TabStop = False
        Me.BtnSakujyo.Caption = "解除"
        Me.BtnSakujyo.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.CTRLENTER
        '
        'BtnClose
        '
        Me.BtnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnClose.Location = New System.Drawing.Point(690, 422)
        Me.BtnClose.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(90, 32)
        Me.BtnClose.TabIndex = 4
        Me.BtnClose.TabStop = False
        Me.BtnClose.Caption = "閉じる"
        Me.BtnClose.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Escape
        '
        'EC04Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 466)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnSakujyo)
        Me.Controls.Add(Me.BtnF10)
        Me.Controls.Add(Me.BtnF9)
        Me.Controls.Add(Me.TaiSyuDataList)
        Me.Name = "EC04Form"
        Me.ShowIcon = False
        Me.Text = "排他制御中の対象一覧"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents BtnClose As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnSakujyo As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents TmpTblBRADataHSList As Cylelix.BRA.Nichijou.Player.TmpTblBRADataHSList
    Public WithEvents TaiSyuDataList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents BtnF10 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF9 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
End Class
End Namespace
