Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EA02Form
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
        Me.TmpTblTrkmTyofkKakun = New Cylelix.BRA.Nichijou.Player.TmpTblTrkmTyofkKakun()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.OverrideConfirmList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.BtnOverWrite = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnSave = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF12 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(768, 60)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.Text = ""
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(216, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "同じデータがすでに登録されています。"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(336, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "上書きするか、別のフォルダに保存するかを選んでください。"
        '
        'OverrideConfirmList
        '
        Me.OverrideConfirmList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OverrideConfirmList.Location = New System.Drawing.Point(12, 76)
        Me.OverrideConfirmList.Name = "OverrideConfirmList"
        Me.OverrideConfirmList.Size = New System.Drawing.Size(768, 200)
        Me.OverrideConfirmList.TabIndex = 1
        Me.OverrideConfirmList.Template = Me.TmpTblTrkmTyofkKakun
        '
        'BtnOverWrite
        '
        Me.BtnOverWrite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnOverWrite.Location = New System.Drawing.Point(498, 288)
        Me.BtnOverWrite.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnOverWrite.Name = "BtnOverWrite"
        Me.BtnOverWrite.Size = New System.Drawing.Size(90, 32)
        Me.BtnOverWrite.TabIndex = 2
        Me.BtnOverWrite.TabStop = False
        Me.BtnOverWrite.Caption = "上書き"
        Me.BtnOverWrite.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.CTRLENTER
        '
        'BtnSave
        '
        Me.BtnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSave.Location = New System.Drawing.Point(594, 288)
        Me.BtnSave.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(90, 32)
        Me.BtnSave.TabIndex = 3
        Me.BtnSave.TabStop = False
        Me.BtnSave.Caption = "別に保存"
        Me.BtnSave.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F5
        '
        'BtnF12
        '
        Me.BtnF12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnF12.Location = New System.Drawing.Point(690, 288)
        Me.BtnF12.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnF12.Name = "BtnF12"
        Me.BtnF12.Size = New System.Drawing.Size(90, 32)
        Me.BtnF12.TabIndex = 4
        Me.BtnF12.TabStop = False
        Me.BtnF12.Caption = "中断"
        Me.BtnF12.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F12
        '
        'EA02Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 330)
        Me.Controls.Add(Me.BtnF12)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnOverWrite)
        Me.Controls.Add(Me.OverrideConfirmList)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "EA02Form"
        Me.ShowIcon = False
        Me.Text = "上書き確認"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Protected WithEvents OverrideConfirmList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents TmpTblTrkmTyofkKakun As TmpTblTrkmTyofkKakun
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSave As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnOverWrite As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF12 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
End Class
End Namespace
