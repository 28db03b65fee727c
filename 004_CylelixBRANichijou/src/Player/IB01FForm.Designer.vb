Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IB01FForm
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TmpTblIB01EList1 = New Cylelix.BRA.Nichijou.Player.TmpTblIB01EList()
        Me.TblIB01FList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.LblAmount = New System.Windows.Forms.Label()
        Me.LblLoading = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbPublic = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbRealEstate = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbAgriculture = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CmbDispOrder = New System.Windows.Forms.ComboBox()
        Me.BtnF1 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF3 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF9 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF10 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF11 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.SuspendLayout()
        '
        'TblIB01FList
        '
        Me.TblIB01FList.Location = New System.Drawing.Point(12, 12)
        Me.TblIB01FList.Name = "TblIB01FList"
        Me.TblIB01FList.Size = New System.Drawing.Size(984, 420)
        Me.TblIB01FList.TabIndex = 0
        Me.TblIB01FList.Template = Me.TmpTblIB01EList1
        '
        'LblAmount
        '
        Me.LblAmount.AutoSize = True
        Me.LblAmount.Location = New System.Drawing.Point(12, 440)
        Me.LblAmount.Name = "LblAmount"
        Me.LblAmount.Size = New System.Drawing.Size(71, 12)
        Me.LblAmount.TabIndex = 1
        Me.LblAmount.Text = "0件のデータ"
        '
        'LblLoading
        '
        Me.LblLoading.AutoSize = True
        Me.LblLoading.Location = New System.Drawing.Point(120, 440)
        Me.LblLoading.Name = "LblLoading"
        Me.LblLoading.Size = New System.Drawing.Size(0, 12)
        Me.LblLoading.TabIndex = 2
        Me.LblLoading.Text = ""
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 462)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "印刷対象："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(84, 462)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "一般"
        '
        'CmbPublic
        '
        Me.CmbPublic.Location = New System.Drawing.Point(118, 459)
        Me.CmbPublic.Name = "CmbPublic"
        Me.CmbPublic.Size = New System.Drawing.Size(45, 20)
        Me.CmbPublic.TabIndex = 5
        Me.CmbPublic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPublic.FormattingEnabled = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(176, 462)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "不動産"
        '
        'CmbRealEstate
        '
        Me.CmbRealEstate.Location = New System.Drawing.Point(222, 459)
        Me.CmbRealEstate.Name = "CmbRealEstate"
        Me.CmbRealEstate.Size = New System.Drawing.Size(45, 20)
        Me.CmbRealEstate.TabIndex = 7
        Me.CmbRealEstate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRealEstate.FormattingEnabled = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(280, 462)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "農業"
        '
        'CmbAgriculture
        '
        Me.CmbAgriculture.Location = New System.Drawing.Point(314, 459)
        Me.CmbAgriculture.Name = "CmbAgriculture"
        Me.CmbAgriculture.Size = New System.Drawing.Size(45, 20)
        Me.CmbAgriculture.TabIndex = 9
        Me.CmbAgriculture.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAgriculture.FormattingEnabled = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(380, 462)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "表示順："
        '
        'CmbDispOrder
        '
        Me.CmbDispOrder.Location = New System.Drawing.Point(438, 459)
        Me.CmbDispOrder.Name = "CmbDispOrder"
        Me.CmbDispOrder.Size = New System.Drawing.Size(110, 20)
        Me.CmbDispOrder.TabIndex = 11
        Me.CmbDispOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDispOrder.FormattingEnabled = True
        '
        'BtnF1
        '
        Me.BtnF1.Caption = "印刷"
        Me.BtnF1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnF1.Location = New System.Drawing.Point(12, 516)
        Me.BtnF1.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnF1.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnF1.Name = "BtnF1"
        Me.BtnF1.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F1
        Me.BtnF1.Size = New System.Drawing.Size(55, 32)
        Me.BtnF1.TabIndex = 100
        Me.BtnF1.TabStop = False
        '
        'BtnF3
        '
        Me.BtnF3.Caption = "条件解除"
        Me.BtnF3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnF3.Location = New System.Drawing.Point(73, 516)
        Me.BtnF3.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnF3.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnF3.Name = "BtnF3"
        Me.BtnF3.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F3
        Me.BtnF3.Size = New System.Drawing.Size(55, 32)
        Me.BtnF3.TabIndex = 101
        Me.BtnF3.TabStop = False
        '
        'BtnF9
        '
        Me.BtnF9.Caption = "全選択"
        Me.BtnF9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnF9.Location = New System.Drawing.Point(134, 516)
        Me.BtnF9.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnF9.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnF9.Name = "BtnF9"
        Me.BtnF9.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F9
        Me.BtnF9.Size = New System.Drawing.Size(55, 32)
        Me.BtnF9.TabIndex = 102
        Me.BtnF9.TabStop = False
        '
        'BtnF10
        '
        Me.BtnF10.Caption = "全解除"
        Me.BtnF10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnF10.Location = New System.Drawing.Point(195, 516)
        Me.BtnF10.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnF10.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnF10.Name = "BtnF10"
        Me.BtnF10.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F10
        Me.BtnF10.Size = New System.Drawing.Size(55, 32)
        Me.BtnF10.TabIndex = 103
        Me.BtnF10.TabStop = False
        '
        'BtnF11
        '
        Me.BtnF11.Caption = "検索"
        Me.BtnF11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnF11.Location = New System.Drawing.Point(256, 516)
        Me.BtnF11.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnF11.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnF11.Name = "BtnF11"
        Me.BtnF11.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F11
        Me.BtnF11.Size = New System.Drawing.Size(55, 32)
        Me.BtnF11.TabIndex = 104
        Me.BtnF11.TabStop = False
        '
        'BtnEnter
        '
        Me.BtnEnter.Caption = "一覧印刷"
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
        'IB01FForm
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
        Me.Controls.Add(Me.BtnF1)
        Me.Controls.Add(Me.CmbDispOrder)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.CmbAgriculture)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmbRealEstate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CmbPublic)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LblLoading)
        Me.Controls.Add(Me.LblAmount)
        Me.Controls.Add(Me.TblIB01FList)
        Me.Name = "IB01FForm"
        Me.ShowIcon = False
        Me.Text = "参照・印刷"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Protected WithEvents TblIB01FList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF1 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents TmpTblIB01EList1 As Cylelix.BRA.Nichijou.Player.TmpTblIB01EList
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents CmbDispOrder As ComboBox
    Friend WithEvents BtnF10 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF9 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents LblAmount As Label
    Friend WithEvents BtnF11 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents LblLoading As Label
    Friend WithEvents BtnF3 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents CmbPublic As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents CmbAgriculture As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents CmbRealEstate As ComboBox
    Friend WithEvents Label3 As Label
End Class
End Namespace
