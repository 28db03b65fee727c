Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IB01HForm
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
        Me.TmpTblIB01HList1 = New Cylelix.BRA.Nichijou.Player.TmpTblIB01HList()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TblIB01HList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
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
        Me.GroupBox1.Size = New System.Drawing.Size(560, 50)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.Text = ""
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(413, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "同じ名前のデータが次の場所にあります。"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(413, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "上書きする場所を選ぶか、新しいフォルダを作成してください。"
        '
        'TblIB01HList
        '
        Me.TblIB01HList.Location = New System.Drawing.Point(12, 66)
        Me.TblIB01HList.Name = "TblIB01HList"
        Me.TblIB01HList.Size = New System.Drawing.Size(560, 220)
        Me.TblIB01HList.TabIndex = 3
        Me.TblIB01HList.Template = Me.TmpTblIB01HList1
        '
        'BtnEsc
        '
        Me.BtnEsc.Caption = "新規フォルダ"
        Me.BtnEsc.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEsc.Location = New System.Drawing.Point(12, 296)
        Me.BtnEsc.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnEsc.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEsc.Name = "BtnEsc"
        Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.ESC
        Me.BtnEsc.Size = New System.Drawing.Size(55, 32)
        Me.BtnEsc.TabIndex = 110
        Me.BtnEsc.TabStop = False
        '
        'BtnEnter
        '
        Me.BtnEnter.Caption = "確定"
        Me.BtnEnter.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEnter.Location = New System.Drawing.Point(456, 296)
        Me.BtnEnter.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnEnter.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.RETURN
        Me.BtnEnter.Size = New System.Drawing.Size(55, 32)
        Me.BtnEnter.TabIndex = 111
        Me.BtnEnter.TabStop = False
        '
        'BtnF12
        '
        Me.BtnF12.Caption = "中断"
        Me.BtnF12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnF12.Location = New System.Drawing.Point(517, 296)
        Me.BtnF12.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnF12.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnF12.Name = "BtnF12"
        Me.BtnF12.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.F12
        Me.BtnF12.Size = New System.Drawing.Size(55, 32)
        Me.BtnF12.TabIndex = 112
        Me.BtnF12.TabStop = False
        '
        'IB01HForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 340)
        Me.Controls.Add(Me.BtnF12)
        Me.Controls.Add(Me.BtnEnter)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.TblIB01HList)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "IB01HForm"
        Me.ShowIcon = False
        Me.Text = "データの保存場所"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Protected WithEvents TblIB01HList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents TmpTblIB01HList1 As Cylelix.BRA.Nichijou.Player.TmpTblIB01HList
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF12 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
End Class
End Namespace
