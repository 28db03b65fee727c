Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EA01Form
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TmpTblIndexSakuse = New Cylelix.BRA.Nichijou.Player.TmpTblIndexSakuse()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtSnsysk = New System.Windows.Forms.TextBox()
        Me.BtnSnsy = New System.Windows.Forms.Button()
        Me.TblTsyDataList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnSelectedAll = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnSelectedNone = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RdiAsking = New System.Windows.Forms.RadioButton()
        Me.RdiAllCopy = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtHozonSk = New System.Windows.Forms.TextBox()
        Me.BtnNewFld = New System.Windows.Forms.Button()
        Me.BtnJikkou = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnClose = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "検索するフォルダ："
        '
        'TxtSnsysk
        '
        Me.TxtSnsysk.ReadOnly = True
        Me.TxtSnsysk.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSnsysk.TabStop = False
        Me.TxtSnsysk.Location = New System.Drawing.Point(120, 12)
        Me.TxtSnsysk.Name = "TxtSnsysk"
        Me.TxtSnsysk.Size = New System.Drawing.Size(560, 19)
        Me.TxtSnsysk.TabIndex = 1
        '
        'BtnSnsy
        '
        Me.BtnSnsy.Location = New System.Drawing.Point(690, 10)
        Me.BtnSnsy.Name = "BtnSnsy"
        Me.BtnSnsy.Size = New System.Drawing.Size(90, 23)
        Me.BtnSnsy.TabIndex = 2
        Me.BtnSnsy.Text = "参照"
        Me.BtnSnsy.UseVisualStyleBackColor = True
        '
        'TblTsyDataList
        '
        Me.TblTsyDataList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TblTsyDataList.Location = New System.Drawing.Point(12, 40)
        Me.TblTsyDataList.Name = "TblTsyDataList"
        Me.TblTsyDataList.Size = New System.Drawing.Size(768, 300)
        Me.TblTsyDataList.TabIndex = 3
        Me.TblTsyDataList.Template = Me.TmpTblIndexSakuse
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BtnSelectedAll)
        Me.Panel1.Controls.Add(Me.BtnSelectedNone)
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Location = New System.Drawing.Point(12, 346)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 36)
        Me.Panel1.TabIndex = 4
        '
        'BtnSelectedAll
        '
        Me.BtnSelectedAll.Location = New System.Drawing.Point(0, 2)
        Me.BtnSelectedAll.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnSelectedAll.Name = "BtnSelectedAll"
        Me.BtnSelectedAll.Size = New System.Drawing.Size(90, 32)
        Me.BtnSelectedAll.TabIndex = 0
        Me.BtnSelectedAll.TabStop = False
        Me.BtnSelectedAll.Caption = "全選択"
        Me.BtnSelectedAll.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F9
        '
        'BtnSelectedNone
        '
        Me.BtnSelectedNone.Location = New System.Drawing.Point(96, 2)
        Me.BtnSelectedNone.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnSelectedNone.Name = "BtnSelectedNone"
        Me.BtnSelectedNone.Size = New System.Drawing.Size(90, 32)
        Me.BtnSelectedNone.TabIndex = 1
        Me.BtnSelectedNone.TabStop = False
        Me.BtnSelectedNone.Caption = "全解除"
        Me.BtnSelectedNone.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F10
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.TxtHozonSk)
        Me.Panel2.Controls.Add(Me.BtnNewFld)
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Location = New System.Drawing.Point(12, 386)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(768, 74)
        Me.Panel2.TabIndex = 5
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RdiAsking)
        Me.GroupBox1.Controls.Add(Me.RdiAllCopy)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(300, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.Text = "登録済みのデータがある場合"
        Me.GroupBox1.TabStop = False
        '
        'RdiAsking
        '
        Me.RdiAsking.Checked = True
        Me.RdiAsking.TabStop = True
        Me.RdiAsking.AutoSize = True
        Me.RdiAsking.Location = New System.Drawing.Point(12, 20)
        Me.RdiAsking.Name = "RdiAsking"
        Me.RdiAsking.Size = New System.Drawing.Size(48, 12)
        Me.RdiAsking.TabIndex = 0
        Me.RdiAsking.Text = "確認する"
        Me.RdiAsking.UseVisualStyleBackColor = True
        '
        'RdiAllCopy
        '
        Me.RdiAllCopy.AutoSize = True
        Me.RdiAllCopy.Location = New System.Drawing.Point(12, 44)
        Me.RdiAllCopy.Name = "RdiAllCopy"
        Me.RdiAllCopy.Size = New System.Drawing.Size(96, 12)
        Me.RdiAllCopy.TabIndex = 1
        Me.RdiAllCopy.Text = "すべて上書きする"
        Me.RdiAllCopy.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(312, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "保存先："
        '
        'TxtHozonSk
        '
        Me.TxtHozonSk.ReadOnly = True
        Me.TxtHozonSk.BackColor = System.Drawing.SystemColors.Window
        Me.TxtHozonSk.TabStop = False
        Me.TxtHozonSk.Location = New System.Drawing.Point(312, 28)
        Me.TxtHozonSk.Name = "TxtHozonSk"
        Me.TxtHozonSk.Size = New System.Drawing.Size(350, 19)
        Me.TxtHozonSk.TabIndex = 2
        '
        'BtnNewFld
        '
        Me.BtnNewFld.Location = New System.Drawing.Point(668, 26)
        Me.BtnNewFld.Name = "BtnNewFld"
        Me.BtnNewFld.Size = New System.Drawing.Size(100, 23)
        Me.BtnNewFld.TabIndex = 3
        Me.BtnNewFld.Text = "保存先の変更"
        Me.BtnNewFld.UseVisualStyleBackColor = True
        '
        'BtnJikkou
        '
        Me.BtnJikkou.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnJikkou.Location = New System.Drawing.Point(594, 468)
        Me.BtnJikkou.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnJikkou.Name = "BtnJikkou"
        Me.BtnJikkou.Size = New System.Drawing.Size(90, 32)
        Me.BtnJikkou.TabIndex = 6
        Me.BtnJikkou.TabStop = False
        Me.BtnJikkou.Caption = "実行"
        Me.BtnJikkou.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.CTRLENTER
        '
        'BtnClose
        '
        Me.BtnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnClose.Location = New System.Drawing.Point(690, 468)
        Me.BtnClose.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(90, 32)
        Me.BtnClose.TabIndex = 7
        Me.BtnClose.TabStop = False
        Me.BtnClose.Caption = "閉じる"
        Me.BtnClose.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Escape
        '
        'EA01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 510)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnJikkou)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TblTsyDataList)
        Me.Controls.Add(Me.BtnSnsy)
        Me.Controls.Add(Me.TxtSnsysk)
        Me.Controls.Add(Me.Label1)
        Me.Name = "EA01Form"
        Me.ShowIcon = False
        Me.Text = "一括ファイル検索"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnSnsy As System.Windows.Forms.Button
    Friend WithEvents TblTsyDataList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents TmpTblIndexSakuse As TmpTblIndexSakuse

    Friend WithEvents BtnClose As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnJikkou As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnSelectedAll As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnSelectedNone As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents Panel2 As Panel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RdiAsking As RadioButton
    Friend WithEvents RdiAllCopy As RadioButton
    Friend WithEvents Label3 As Label
    Friend WithEvents BtnNewFld As Button
    Friend WithEvents TxtSnsysk As TextBox
    Friend WithEvents TxtHozonSk As TextBox
End Class
End Namespace
