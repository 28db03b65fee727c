Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DD01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

    'フォームがコンポーネントの一覧をクリーンアップするのに使用します。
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
        Me.TmpTblSwkSysSkjList1 = New Cylelix.BRA.Nichijou.Player.TmpTblSwkSysSkjList()
        Me.BtnHyjKk = New System.Windows.Forms.Button()
        Me.TxtHyjKk = New System.Windows.Forms.TextBox()
        Me.TblSwkSysSkjList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.SuspendLayout()
        '
        'BtnHyjKk
        '
        Me.BtnHyjKk.Location = New System.Drawing.Point(12, 46)
        Me.BtnHyjKk.Name = "BtnHyjKk"
        Me.BtnHyjKk.Size = New System.Drawing.Size(90, 23)
        Me.BtnHyjKk.TabIndex = 0
        Me.BtnHyjKk.Text = "表示期間"
        Me.BtnHyjKk.UseVisualStyleBackColor = True
        '
        'TxtHyjKk
        '
        Me.TxtHyjKk.ReadOnly = True
        Me.TxtHyjKk.BackColor = System.Drawing.SystemColors.Window
        Me.TxtHyjKk.TabStop = False
        Me.TxtHyjKk.Location = New System.Drawing.Point(108, 47)
        Me.TxtHyjKk.Name = "TxtHyjKk"
        Me.TxtHyjKk.Size = New System.Drawing.Size(300, 19)
        Me.TxtHyjKk.TabIndex = 1
        '
        'TblSwkSysSkjList
        '
        Me.TblSwkSysSkjList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TblSwkSysSkjList.Location = New System.Drawing.Point(12, 74)
        Me.TblSwkSysSkjList.Name = "TblSwkSysSkjList"
        Me.TblSwkSysSkjList.Size = New System.Drawing.Size(1000, 520)
        Me.TblSwkSysSkjList.TabIndex = 2
        Me.TblSwkSysSkjList.Template = Me.TmpTblSwkSysSkjList1
        '
        'DD01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 660)
        Me.Controls.Add(Me.TblSwkSysSkjList)
        Me.Controls.Add(Me.TxtHyjKk)
        Me.Controls.Add(Me.BtnHyjKk)
        Me.Name = "DD01Form"
        Me.ShowIcon = False
        Me.Text = "システム設定仕訳一覧"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub



    Friend WithEvents TmpTblSwkSysSkjList1 As Cylelix.BRA.Nichijou.Player.TmpTblSwkSysSkjList
    Friend WithEvents BtnHyjKk As System.Windows.Forms.Button
    Friend WithEvents TxtHyjKk As System.Windows.Forms.TextBox
    Friend WithEvents TblSwkSysSkjList As GrapeCity.Win.MultiRow.GcMultiRow
End Class
End Namespace
