Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IB01AForm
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
        Me.TmpTblIB01AList1 = New Cylelix.BRA.Nichijou.Player.TmpTblIB01AList()
        Me.TblIB01AList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.LblAmount = New System.Windows.Forms.Label()
        Me.LblLoading = New System.Windows.Forms.Label()
        Me.BtnF3 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF5 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF11 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.SuspendLayout()
        '
        'TblIB01AList
        '
        Me.TblIB01AList.Location = New System.Drawing.Point(12, 12)
        Me.TblIB01AList.Name = "TblIB01AList"
        Me.TblIB01AList.Size = New System.Drawing.Size(984, 466)
        Me.TblIB01AList.TabIndex = 0
        Me.TblIB01AList.Template = Me.TmpTblIB01AList1
        '
        'LblAmount
        '
        Me.LblAmount.AutoSize = True
        Me.LblAmount.Location = New System.Drawing.Point(12, 488)
        Me.LblAmount.Name = "LblAmount"
        Me.LblAmount.Size = New System.Drawing.Size(71, 12)
        Me.LblAmount.TabIndex = 1
        Me.LblAmount.Text = "0件のデータ"
        '
        'LblLoading
        '
        Me.LblLoading.AutoSize = True
        Me.LblLoading.Location = New System.Drawing.Point(120, 488)
        Me.LblLoading.Name = "LblLoading"
        Me.LblLoading.Size = New System.Drawing.Size(0, 12)
        Me.LblLoading.TabIndex = 2
        Me.LblLoading.Text = ""
        '
        'BtnF3
        '
        Me.BtnF3.Caption = "条件解除"
        Me.BtnF3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnF3.Location = New System.Drawing.Point(12, 516)
        Me.BtnF3.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnF3.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnF3.Name = "BtnF3"
        Me.BtnF3.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F3
        Me.BtnF3.Size = New System.Drawing.Size(55, 32)
        Me.BtnF3.TabIndex = 100
        Me.BtnF3.TabStop = False
        '
        'BtnF5
        '
        Me.BtnF5.Caption = "削除"
        Me.BtnF5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnF5.Location = New System.Drawing.Point(73, 516)
        Me.BtnF5.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnF5.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnF5.Name = "BtnF5"
        Me.BtnF5.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F5
        Me.BtnF5.Size = New System.Drawing.Size(55, 32)
        Me.BtnF5.TabIndex = 101
        Me.BtnF5.TabStop = False
        '
        'BtnF11
        '
        Me.BtnF11.Caption = "検索"
        Me.BtnF11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnF11.Location = New System.Drawing.Point(134, 516)
        Me.BtnF11.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnF11.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnF11.Name = "BtnF11"
        Me.BtnF11.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F11
        Me.BtnF11.Size = New System.Drawing.Size(55, 32)
        Me.BtnF11.TabIndex = 102
        Me.BtnF11.TabStop = False
        '
        'BtnEnter
        '
        Me.BtnEnter.Caption = "開く"
        Me.BtnEnter.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEnter.Location = New System.Drawing.Point(880, 516)
        Me.BtnEnter.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnEnter.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.RETURN
        Me.BtnEnter.Size = New System.Drawing.Size(55, 32)
        Me.BtnEnter.TabIndex = 110
        Me.BtnEnter.TabStop = False
        '
        'BtnEsc
        '
        Me.BtnEsc.Caption = "閉じる"
        Me.BtnEsc.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEsc.Location = New System.Drawing.Point(941, 516)
        Me.BtnEsc.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnEsc.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEsc.Name = "BtnEsc"
        Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.ESC
        Me.BtnEsc.Size = New System.Drawing.Size(55, 32)
        Me.BtnEsc.TabIndex = 111
        Me.BtnEsc.TabStop = False
        '
        'IB01AForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 560)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.BtnEnter)
        Me.Controls.Add(Me.BtnF11)
        Me.Controls.Add(Me.BtnF5)
        Me.Controls.Add(Me.BtnF3)
        Me.Controls.Add(Me.LblLoading)
        Me.Controls.Add(Me.LblAmount)
        Me.Controls.Add(Me.TblIB01AList)
        Me.Name = "IB01AForm"
        Me.ShowIcon = False
        Me.Text = "データを開く"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents LblAmount As System.Windows.Forms.Label
    Friend WithEvents BtnF5 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF11 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Protected WithEvents TblIB01AList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents TmpTblIB01AList1 As Cylelix.BRA.Nichijou.Player.TmpTblIB01AList
    Friend WithEvents BtnF3 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents LblLoading As System.Windows.Forms.Label
End Class
End Namespace
