Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BC01Form
    Inherits Cylelix.BRA.Nichijou.Player.BG01Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CmbHojoKamokuMode = New System.Windows.Forms.ComboBox()
        CType(Me.PibCircle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PibHito, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PibTitleR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PibTitleL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblKhJhD
        '
        Me.LblKhJhD.Location = New System.Drawing.Point(369, 23)
        '
        'LblKhJhU
        '
        Me.LblKhJhU.Location = New System.Drawing.Point(369, 11)
        '
        'PibHito
        '
        Me.PibHito.Location = New System.Drawing.Point(356, 13)
        '
        'CmbHojoKamokuMode
        '
        Me.CmbHojoKamokuMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbHojoKamokuMode.FormattingEnabled = True
        Me.CmbHojoKamokuMode.Location = New System.Drawing.Point(590, 49)
        Me.CmbHojoKamokuMode.Name = "CmbHojoKamokuMode"
        Me.CmbHojoKamokuMode.Size = New System.Drawing.Size(157, 20)
        Me.CmbHojoKamokuMode.TabIndex = 1009
        Me.CmbHojoKamokuMode.TabStop = False
        '
        'BC01Form
        '
        Me.ClientSize = New System.Drawing.Size(796, 533)
        Me.Controls.Add(Me.CmbHojoKamokuMode)
        Me.Name = "BC01Form"
        Me.Controls.SetChildIndex(Me.BtnKamokuIchiran, 0)
        Me.Controls.SetChildIndex(Me.TxtHojoKamokuMode, 0)
        Me.Controls.SetChildIndex(Me.CmbHojoKamokuMode, 0)
        Me.Controls.SetChildIndex(Me.BtnMaeKamoku, 0)
        Me.Controls.SetChildIndex(Me.BtntsuKamoku, 0)
        Me.Controls.SetChildIndex(Me.PibTitleR, 0)
        Me.Controls.SetChildIndex(Me.PibTitleL, 0)
        Me.Controls.SetChildIndex(Me.PibCircle, 0)
        Me.Controls.SetChildIndex(Me.LblTitle, 0)
        Me.Controls.SetChildIndex(Me.PibHito, 0)
        Me.Controls.SetChildIndex(Me.LblKhJhU, 0)
        Me.Controls.SetChildIndex(Me.LblKhJhD, 0)
        CType(Me.PibCircle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PibHito, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PibTitleR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PibTitleL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CmbHojoKamokuMode As System.Windows.Forms.ComboBox
End Class
End Namespace
