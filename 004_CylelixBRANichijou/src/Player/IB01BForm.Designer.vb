Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IB01BForm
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
        Me.TmpTblIB01BList1 = New Cylelix.BRA.Nichijou.Player.TmpTblIB01BList()
        Me.TblIB01BList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.LblAmount = New System.Windows.Forms.Label()
        Me.LblLoading = New System.Windows.Forms.Label()
        Me.BtnF3 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF11 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEnd = New System.Windows.Forms.Button()
        Me.BtnNext = New System.Windows.Forms.Button()
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.SuspendLayout()
        '
        'TblIB01BList
        '
        Me.TblIB01BList.Location = New System.Drawing.Point(12, 12)
        Me.TblIB01BList.Name = "TblIB01BList"
        Me.TblIB01BList.Size = New System.Drawing.Size(984, 466)
        Me.TblIB01BList.TabIndex = 0
        Me.TblIB01BList.Template = Me.TmpTblIB01BList1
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
        'BtnF11
        '
        Me.BtnF11.Caption = "検索"
        Me.BtnF11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnF11.Location = New System.Drawing.Point(73, 516)
        Me.BtnF11.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnF11.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnF11.Name = "BtnF11"
        Me.BtnF11.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F11
        Me.BtnF11.Size = New System.Drawing.Size(55, 32)
        Me.BtnF11.TabIndex = 101
        Me.BtnF11.TabStop = False
        '
        'BtnEnd
        '
        Me.BtnEnd.Location = New System.Drawing.Point(620, 516)
        Me.BtnEnd.Name = "BtnEnd"
        Me.BtnEnd.Size = New System.Drawing.Size(120, 32)
        Me.BtnEnd.TabIndex = 107
        Me.BtnEnd.Text = "更新を終了"
        Me.BtnEnd.UseVisualStyleBackColor = True
        '
        'BtnNext
        '
        Me.BtnNext.Location = New System.Drawing.Point(746, 516)
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.Size = New System.Drawing.Size(128, 32)
        Me.BtnNext.TabIndex = 108
        Me.BtnNext.Text = "開いて次へ"
        Me.BtnNext.UseVisualStyleBackColor = True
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
        'IB01BForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 560)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.BtnEnter)
        Me.Controls.Add(Me.BtnNext)
        Me.Controls.Add(Me.BtnEnd)
        Me.Controls.Add(Me.BtnF11)
        Me.Controls.Add(Me.BtnF3)
        Me.Controls.Add(Me.LblLoading)
        Me.Controls.Add(Me.LblAmount)
        Me.Controls.Add(Me.TblIB01BList)
        Me.Name = "IB01BForm"
        Me.ShowIcon = False
        Me.Text = "データ更新"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Protected WithEvents TblIB01BList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF11 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnNext As System.Windows.Forms.Button
    Friend WithEvents LblAmount As System.Windows.Forms.Label
    Friend WithEvents TmpTblIB01BList1 As TmpTblIB01BList
    Friend WithEvents BtnEnd As System.Windows.Forms.Button
    Friend WithEvents BtnF3 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents LblLoading As System.Windows.Forms.Label
End Class
End Namespace
