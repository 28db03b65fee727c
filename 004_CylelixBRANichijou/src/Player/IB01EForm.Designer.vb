Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IB01EForm
    Inherits Global.Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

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

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TmpTblIB01EList1 = New Cylelix.BRA.Nichijou.Player.TmpTblIB01EList()
        Me.TblIB01EList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.LblAmount = New System.Windows.Forms.Label()
        Me.LblLoading = New System.Windows.Forms.Label()
        Me.chkDoNotOverride = New System.Windows.Forms.CheckBox()
        Me.chkSecretFunction = New System.Windows.Forms.CheckBox()
        Me.BtnF3 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF9 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF10 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF11 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.SuspendLayout()
        '
        'TblIB01EList
        '
        Me.TblIB01EList.Location = New System.Drawing.Point(12, 12)
        Me.TblIB01EList.Name = "TblIB01EList"
        Me.TblIB01EList.Size = New System.Drawing.Size(984, 446)
        Me.TblIB01EList.TabIndex = 0
        Me.TblIB01EList.Template = Me.TmpTblIB01EList1
        '
        'LblAmount
        '
        Me.LblAmount.AutoSize = True
        Me.LblAmount.Location = New System.Drawing.Point(12, 466)
        Me.LblAmount.Name = "LblAmount"
        Me.LblAmount.Size = New System.Drawing.Size(71, 12)
        Me.LblAmount.TabIndex = 1
        Me.LblAmount.Text = "0件のデータ"
        '
        'LblLoading
        '
        Me.LblLoading.AutoSize = True
        Me.LblLoading.Location = New System.Drawing.Point(120, 466)
        Me.LblLoading.Name = "LblLoading"
        Me.LblLoading.Size = New System.Drawing.Size(0, 12)
        Me.LblLoading.TabIndex = 2
        Me.LblLoading.Text = ""
        '
        'chkDoNotOverride
        '
        Me.chkDoNotOverride.AutoSize = True
        Me.chkDoNotOverride.Location = New System.Drawing.Point(12, 488)
        Me.chkDoNotOverride.Name = "chkDoNotOverride"
        Me.chkDoNotOverride.Size = New System.Drawing.Size(283, 16)
        Me.chkDoNotOverride.TabIndex = 3
        Me.chkDoNotOverride.Text = "繰越先に同じ名前のデータがあるときは上書きしない"
        Me.chkDoNotOverride.UseVisualStyleBackColor = True
        '
        'chkSecretFunction
        '
        Me.chkSecretFunction.AutoSize = True
        Me.chkSecretFunction.Location = New System.Drawing.Point(12, 488)
        Me.chkSecretFunction.Name = "chkSecretFunction"
        Me.chkSecretFunction.Size = New System.Drawing.Size(215, 16)
        Me.chkSecretFunction.TabIndex = 4
        Me.chkSecretFunction.Visible = False
        Me.chkSecretFunction.Text = "記帳データを決算書データとして繰り越す"
        Me.chkSecretFunction.UseVisualStyleBackColor = True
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
        'BtnF9
        '
        Me.BtnF9.Caption = "全選択"
        Me.BtnF9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnF9.Location = New System.Drawing.Point(73, 516)
        Me.BtnF9.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnF9.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnF9.Name = "BtnF9"
        Me.BtnF9.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F9
        Me.BtnF9.Size = New System.Drawing.Size(55, 32)
        Me.BtnF9.TabIndex = 101
        Me.BtnF9.TabStop = False
        '
        'BtnF10
        '
        Me.BtnF10.Caption = "全解除"
        Me.BtnF10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnF10.Location = New System.Drawing.Point(134, 516)
        Me.BtnF10.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnF10.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnF10.Name = "BtnF10"
        Me.BtnF10.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F10
        Me.BtnF10.Size = New System.Drawing.Size(55, 32)
        Me.BtnF10.TabIndex = 102
        Me.BtnF10.TabStop = False
        '
        'BtnF11
        '
        Me.BtnF11.Caption = "検索"
        Me.BtnF11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnF11.Location = New System.Drawing.Point(195, 516)
        Me.BtnF11.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnF11.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnF11.Name = "BtnF11"
        Me.BtnF11.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F11
        Me.BtnF11.Size = New System.Drawing.Size(55, 32)
        Me.BtnF11.TabIndex = 103
        Me.BtnF11.TabStop = False
        '
        'BtnEnter
        '
        Me.BtnEnter.Caption = "実行"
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
        'IB01EForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 560)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.BtnEnter)
        Me.Controls.Add(Me.BtnF11)
        Me.Controls.Add(Me.BtnF10)
        Me.Controls.Add(Me.BtnF9)
        Me.Controls.Add(Me.BtnF3)
        Me.Controls.Add(Me.chkSecretFunction)
        Me.Controls.Add(Me.chkDoNotOverride)
        Me.Controls.Add(Me.LblLoading)
        Me.Controls.Add(Me.LblAmount)
        Me.Controls.Add(Me.TblIB01EList)
        Me.Name = "IB01EForm"
        Me.ShowIcon = False
        Me.Text = "一括繰越"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Protected WithEvents TblIB01EList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents BtnEsc As Global.Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEnter As Global.Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents TmpTblIB01EList1 As Nichijou.Player.TmpTblIB01EList
    Friend WithEvents BtnF10 As Global.Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF9 As Global.Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents LblAmount As System.Windows.Forms.Label
    Friend WithEvents BtnF11 As Global.Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents LblLoading As System.Windows.Forms.Label
    Friend WithEvents BtnF3 As Global.Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents chkDoNotOverride As System.Windows.Forms.CheckBox
    Friend WithEvents chkSecretFunction As System.Windows.Forms.CheckBox

End Class
End Namespace
