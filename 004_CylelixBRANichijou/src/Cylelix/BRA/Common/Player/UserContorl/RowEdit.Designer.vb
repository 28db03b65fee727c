Namespace Global.Cylelix.BRA.Common.Player.UserContorl
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Class RowEdit
        Inherits System.Windows.Forms.UserControl

        'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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

        'Windows フォーム デザイナで必要です。
        Private components As System.ComponentModel.IContainer

        'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
        'Windows フォーム デザイナを使用して変更できます。
        'コード エディタを使って変更しないでください。
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.PnlRowEdit = New System.Windows.Forms.FlowLayoutPanel()
            Me.BtnClose = New System.Windows.Forms.Button()
            Me.SuspendLayout()
            '
            'PnlRowEdit
            '
            Me.PnlRowEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.PnlRowEdit.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
            Me.PnlRowEdit.Location = New System.Drawing.Point(0, 0)
            Me.PnlRowEdit.Name = "PnlRowEdit"
            Me.PnlRowEdit.Padding = New System.Windows.Forms.Padding(0)
            Me.PnlRowEdit.Size = New System.Drawing.Size(102, 142)
            Me.PnlRowEdit.TabIndex = 0
            Me.PnlRowEdit.WrapContents = False
            '
            'BtnClose
            '
            Me.BtnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.BtnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.BtnClose.Font = New System.Drawing.Font("MS UI Gothic", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.BtnClose.Location = New System.Drawing.Point(102, 0)
            Me.BtnClose.Name = "BtnClose"
            Me.BtnClose.Size = New System.Drawing.Size(18, 18)
            Me.BtnClose.TabIndex = 1
            Me.BtnClose.TabStop = False
            Me.BtnClose.Text = "×"
            Me.BtnClose.UseVisualStyleBackColor = True
            '
            'RowEdit
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(230, Byte), Integer))
            Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Controls.Add(Me.BtnClose)
            Me.Controls.Add(Me.PnlRowEdit)
            Me.Name = "RowEdit"
            Me.Size = New System.Drawing.Size(122, 144)
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents PnlRowEdit As System.Windows.Forms.FlowLayoutPanel
        Friend WithEvents BtnClose As System.Windows.Forms.Button
    End Class
End Namespace
