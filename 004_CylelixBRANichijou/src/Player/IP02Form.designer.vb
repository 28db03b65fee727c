Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IP02Form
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
        Me.TblJfkSelectList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.TmpTblJfkSelectList = New Cylelix.BRA.Nichijou.Player.TmpTblJfkSelectList()
        Me.BtnF1 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF10 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF11 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(300, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "重複している仕訳です。削除する仕訳を選択してください。"
        '
        'TblJfkSelectList
        '
        Me.TblJfkSelectList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TblJfkSelectList.Location = New System.Drawing.Point(6, 32)
        Me.TblJfkSelectList.MultiSelect = True
        Me.TblJfkSelectList.Name = "TblJfkSelectList"
        Me.TblJfkSelectList.Size = New System.Drawing.Size(780, 432)
        Me.TblJfkSelectList.TabIndex = 1
        Me.TblJfkSelectList.Template = Me.TmpTblJfkSelectList
        '
        'BtnF1
        '
        Me.BtnF1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnF1.Caption = "印刷"
        Me.BtnF1.Location = New System.Drawing.Point(12, 476)
        Me.BtnF1.Name = "BtnF1"
        Me.BtnF1.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F1
        Me.BtnF1.Size = New System.Drawing.Size(80, 32)
        Me.BtnF1.TabIndex = 2
        Me.BtnF1.TabStop = False
        '
        'BtnF10
        '
        Me.BtnF10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnF10.Caption = "削除"
        Me.BtnF10.Location = New System.Drawing.Point(96, 476)
        Me.BtnF10.Name = "BtnF10"
        Me.BtnF10.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F10
        Me.BtnF10.Size = New System.Drawing.Size(80, 32)
        Me.BtnF10.TabIndex = 3
        Me.BtnF10.TabStop = False
        '
        'BtnF11
        '
        Me.BtnF11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnF11.Caption = "再表示"
        Me.BtnF11.Location = New System.Drawing.Point(180, 476)
        Me.BtnF11.Name = "BtnF11"
        Me.BtnF11.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F11
        Me.BtnF11.Size = New System.Drawing.Size(80, 32)
        Me.BtnF11.TabIndex = 4
        Me.BtnF11.TabStop = False
        '
        'BtnEnter
        '
        Me.BtnEnter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnEnter.Caption = "確定"
        Me.BtnEnter.Location = New System.Drawing.Point(606, 476)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.CTRLENTER
        Me.BtnEnter.Size = New System.Drawing.Size(80, 32)
        Me.BtnEnter.TabIndex = 5
        Me.BtnEnter.TabStop = False
        '
        'BtEsc
        '
        Me.BtEsc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtEsc.Caption = "閉じる"
        Me.BtEsc.Location = New System.Drawing.Point(690, 476)
        Me.BtEsc.Name = "BtEsc"
        Me.BtEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.Escape
        Me.BtEsc.Size = New System.Drawing.Size(80, 32)
        Me.BtEsc.TabIndex = 6
        Me.BtEsc.TabStop = False
        '
        'IP02Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 518)
        Me.Controls.Add(Me.BtEsc)
        Me.Controls.Add(Me.BtnEnter)
        Me.Controls.Add(Me.BtnF11)
        Me.Controls.Add(Me.BtnF10)
        Me.Controls.Add(Me.BtnF1)
        Me.Controls.Add(Me.TblJfkSelectList)
        Me.Controls.Add(Me.Label1)
        Me.MinimumSize = New System.Drawing.Size(640, 400)
        Me.Name = "IP02Form"
        Me.ShowIcon = False
        Me.Text = "重複仕訳一覧"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TblJfkSelectList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TmpTblJfkSelectList As Cylelix.BRA.Nichijou.Player.TmpTblJfkSelectList
    Friend WithEvents BtEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF1 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF10 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF11 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
End Class
End Namespace
