Option Strict On
Option Explicit On

Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IB01IFrom
    Inherits System.Windows.Forms.Form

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
        Me.BgwBatch = New System.ComponentModel.BackgroundWorker
        Me.PbrBatch = New System.Windows.Forms.ProgressBar
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'PbrBatch
        '
        Me.PbrBatch.Location = New System.Drawing.Point(15, 23)
        Me.PbrBatch.Name = "PbrBatch"
        Me.PbrBatch.Size = New System.Drawing.Size(236, 23)
        Me.PbrBatch.TabIndex = 0
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(96, 61)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 10
        Me.BtnCancel.Text = "キャンセル"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'IB01IFrom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(267, 107)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.PbrBatch)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "IB01IFrom"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "0%完了"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BgwBatch As System.ComponentModel.BackgroundWorker
    Friend WithEvents PbrBatch As System.Windows.Forms.ProgressBar
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
End Namespace
