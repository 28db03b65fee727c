Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IN01Form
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnSwkSksi = New System.Windows.Forms.Button()
        Me.TblKjAnbnHrList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.TmpTblKjAnbnHrList1 = New Cylelix.BRA.Nichijou.Player.TmpTblKjAnbnHrList()
        Me.BtnF1 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF7 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF10 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.RowEdit = New Cylelix.BRA.Common.Player.UserContorl.RowEdit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(400, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "家事按分する科目と按分の方法・割合を設定してください。"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(400, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "「仕訳作成」で家事按分の決算整理仕訳を作成します。"
        '
        'BtnSwkSksi
        '
        Me.BtnSwkSksi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSwkSksi.Location = New System.Drawing.Point(680, 12)
        Me.BtnSwkSksi.Name = "BtnSwkSksi"
        Me.BtnSwkSksi.Size = New System.Drawing.Size(100, 28)
        Me.BtnSwkSksi.TabIndex = 2
        Me.BtnSwkSksi.TabStop = False
        Me.BtnSwkSksi.Text = "仕訳作成"
        Me.BtnSwkSksi.UseVisualStyleBackColor = True
        '
        'TblKjAnbnHrList
        '
        Me.TblKjAnbnHrList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TblKjAnbnHrList.Location = New System.Drawing.Point(12, 48)
        Me.TblKjAnbnHrList.Name = "TblKjAnbnHrList"
        Me.TblKjAnbnHrList.Size = New System.Drawing.Size(768, 416)
        Me.TblKjAnbnHrList.TabIndex = 3
        Me.TblKjAnbnHrList.Template = Me.TmpTblKjAnbnHrList1
        '
        'BtnF1
        '
        Me.BtnF1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnF1.Caption = "印刷"
        Me.BtnF1.Location = New System.Drawing.Point(12, 476)
        Me.BtnF1.Name = "BtnF1"
        Me.BtnF1.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F1
        Me.BtnF1.Size = New System.Drawing.Size(80, 32)
        Me.BtnF1.TabIndex = 4
        Me.BtnF1.TabStop = False
        '
        'BtnF7
        '
        Me.BtnF7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnF7.Caption = "科目参照"
        Me.BtnF7.Location = New System.Drawing.Point(96, 476)
        Me.BtnF7.Name = "BtnF7"
        Me.BtnF7.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F7
        Me.BtnF7.Size = New System.Drawing.Size(80, 32)
        Me.BtnF7.TabIndex = 5
        Me.BtnF7.TabStop = False
        '
        'BtnF10
        '
        Me.BtnF10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnF10.Caption = "行編集"
        Me.BtnF10.Location = New System.Drawing.Point(180, 476)
        Me.BtnF10.Name = "BtnF10"
        Me.BtnF10.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F10
        Me.BtnF10.Size = New System.Drawing.Size(80, 32)
        Me.BtnF10.TabIndex = 6
        Me.BtnF10.TabStop = False
        '
        'BtnEnter
        '
        Me.BtnEnter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnEnter.Caption = "確定"
        Me.BtnEnter.Location = New System.Drawing.Point(606, 476)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.CTRLENTER
        Me.BtnEnter.Size = New System.Drawing.Size(80, 32)
        Me.BtnEnter.TabIndex = 7
        Me.BtnEnter.TabStop = False
        '
        'BtnEsc
        '
        Me.BtnEsc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnEsc.Caption = "閉じる"
        Me.BtnEsc.Location = New System.Drawing.Point(690, 476)
        Me.BtnEsc.Name = "BtnEsc"
        Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.Escape
        Me.BtnEsc.Size = New System.Drawing.Size(80, 32)
        Me.BtnEsc.TabIndex = 8
        Me.BtnEsc.TabStop = False
        '
        'RowEdit
        '
        Me.RowEdit.Location = New System.Drawing.Point(560, 300)
        Me.RowEdit.Name = "RowEdit"
        Me.RowEdit.TabIndex = 9
        Me.RowEdit.Visible = False
        '
        'IN01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 518)
        Me.Controls.Add(Me.RowEdit)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.BtnEnter)
        Me.Controls.Add(Me.BtnF10)
        Me.Controls.Add(Me.BtnF7)
        Me.Controls.Add(Me.BtnF1)
        Me.Controls.Add(Me.TblKjAnbnHrList)
        Me.Controls.Add(Me.BtnSwkSksi)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.MinimumSize = New System.Drawing.Size(640, 400)
        Me.Name = "IN01Form"
        Me.ShowIcon = False
        Me.Text = "家事按分の設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Protected WithEvents TblKjAnbnHrList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents BtnSwkSksi As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnF1 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF7 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF10 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents TmpTblKjAnbnHrList1 As Cylelix.BRA.Nichijou.Player.TmpTblKjAnbnHrList
    Friend WithEvents RowEdit As Cylelix.BRA.Common.Player.UserContorl.RowEdit
End Class
End Namespace
