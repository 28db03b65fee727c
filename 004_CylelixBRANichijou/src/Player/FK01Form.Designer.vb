Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FK01Form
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
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtSntuKknEndD = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.TxtSntuKknEndM = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.TxtSntuKknEndY = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtSntuKknStrD = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.TxtSntuKknStrM = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.TxtSntuKknStrY = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblKsnSriswk = New System.Windows.Forms.Label()
        Me.CmbKsnSriswk = New System.Windows.Forms.ComboBox()
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(298, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(22, 15)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "～"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(470, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 15)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "日"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(420, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 15)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "月"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(369, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(22, 15)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "年"
        '
        'TxtSntuKknEndD
        '
        Me.TxtSntuKknEndD.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtSntuKknEndD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtSntuKknEndD.Location = New System.Drawing.Point(442, 23)
        Me.TxtSntuKknEndD.MaxLength = 2
        Me.TxtSntuKknEndD.MaxValue = New Decimal(New Integer() {31, 0, 0, 0})
        Me.TxtSntuKknEndD.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtSntuKknEndD.Name = "TxtSntuKknEndD"
        Me.TxtSntuKknEndD.ShortcutsEnabled = False
        Me.TxtSntuKknEndD.Size = New System.Drawing.Size(23, 22)
        Me.TxtSntuKknEndD.TabIndex = 6
        Me.TxtSntuKknEndD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtSntuKknEndM
        '
        Me.TxtSntuKknEndM.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtSntuKknEndM.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtSntuKknEndM.Location = New System.Drawing.Point(392, 23)
        Me.TxtSntuKknEndM.MaxLength = 2
        Me.TxtSntuKknEndM.MaxValue = New Decimal(New Integer() {12, 0, 0, 0})
        Me.TxtSntuKknEndM.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtSntuKknEndM.Name = "TxtSntuKknEndM"
        Me.TxtSntuKknEndM.ShortcutsEnabled = False
        Me.TxtSntuKknEndM.Size = New System.Drawing.Size(23, 22)
        Me.TxtSntuKknEndM.TabIndex = 5
        Me.TxtSntuKknEndM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtSntuKknEndY
        '
        Me.TxtSntuKknEndY.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtSntuKknEndY.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtSntuKknEndY.Location = New System.Drawing.Point(326, 23)
        Me.TxtSntuKknEndY.MaxLength = 4
        Me.TxtSntuKknEndY.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.TxtSntuKknEndY.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtSntuKknEndY.Name = "TxtSntuKknEndY"
        Me.TxtSntuKknEndY.ShortcutsEnabled = False
        Me.TxtSntuKknEndY.Size = New System.Drawing.Size(39, 22)
        Me.TxtSntuKknEndY.TabIndex = 4
        Me.TxtSntuKknEndY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(270, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 15)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "日"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(214, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 15)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "月"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(163, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 15)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "年"
        '
        'TxtSntuKknStrD
        '
        Me.TxtSntuKknStrD.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtSntuKknStrD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtSntuKknStrD.Location = New System.Drawing.Point(242, 23)
        Me.TxtSntuKknStrD.MaxLength = 2
        Me.TxtSntuKknStrD.MaxValue = New Decimal(New Integer() {31, 0, 0, 0})
        Me.TxtSntuKknStrD.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtSntuKknStrD.Name = "TxtSntuKknStrD"
        Me.TxtSntuKknStrD.ShortcutsEnabled = False
        Me.TxtSntuKknStrD.Size = New System.Drawing.Size(23, 22)
        Me.TxtSntuKknStrD.TabIndex = 3
        Me.TxtSntuKknStrD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtSntuKknStrM
        '
        Me.TxtSntuKknStrM.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtSntuKknStrM.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtSntuKknStrM.Location = New System.Drawing.Point(186, 23)
        Me.TxtSntuKknStrM.MaxLength = 2
        Me.TxtSntuKknStrM.MaxValue = New Decimal(New Integer() {12, 0, 0, 0})
        Me.TxtSntuKknStrM.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtSntuKknStrM.Name = "TxtSntuKknStrM"
        Me.TxtSntuKknStrM.ShortcutsEnabled = False
        Me.TxtSntuKknStrM.Size = New System.Drawing.Size(23, 22)
        Me.TxtSntuKknStrM.TabIndex = 2
        Me.TxtSntuKknStrM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtSntuKknStrY
        '
        Me.TxtSntuKknStrY.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtSntuKknStrY.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtSntuKknStrY.Location = New System.Drawing.Point(123, 23)
        Me.TxtSntuKknStrY.MaxLength = 4
        Me.TxtSntuKknStrY.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.TxtSntuKknStrY.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtSntuKknStrY.Name = "TxtSntuKknStrY"
        Me.TxtSntuKknStrY.ShortcutsEnabled = False
        Me.TxtSntuKknStrY.Size = New System.Drawing.Size(39, 22)
        Me.TxtSntuKknStrY.TabIndex = 1
        Me.TxtSntuKknStrY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 15)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "選　択　期　間："
        '
        'LblKsnSriswk
        '
        Me.LblKsnSriswk.AutoSize = True
        Me.LblKsnSriswk.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblKsnSriswk.Location = New System.Drawing.Point(12, 67)
        Me.LblKsnSriswk.Name = "LblKsnSriswk"
        Me.LblKsnSriswk.Size = New System.Drawing.Size(105, 15)
        Me.LblKsnSriswk.TabIndex = 30
        Me.LblKsnSriswk.Text = "決算整理仕訳："
        '
        'CmbKsnSriswk
        '
        Me.CmbKsnSriswk.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKsnSriswk.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbKsnSriswk.FormattingEnabled = True
        Me.CmbKsnSriswk.Items.AddRange(New Object() {"含む", "含まない", "のみ"})
        Me.CmbKsnSriswk.Location = New System.Drawing.Point(123, 67)
        Me.CmbKsnSriswk.Name = "CmbKsnSriswk"
        Me.CmbKsnSriswk.Size = New System.Drawing.Size(121, 23)
        Me.CmbKsnSriswk.TabIndex = 7
        '
        'BtnEnter
        '
        Me.BtnEnter.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnEnter.Caption = "確定"
        Me.BtnEnter.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEnter.Location = New System.Drawing.Point(387, 87)
        Me.BtnEnter.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.BtnEnter.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Convert
        Me.BtnEnter.Size = New System.Drawing.Size(55, 32)
        Me.BtnEnter.TabIndex = 20
        Me.BtnEnter.TabStop = False
        '
        'BtnEsc
        '
        Me.BtnEsc.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnEsc.Caption = "閉じる"
        Me.BtnEsc.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEsc.Location = New System.Drawing.Point(448, 87)
        Me.BtnEsc.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.BtnEsc.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEsc.Name = "BtnEsc"
        Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Cancel
        Me.BtnEsc.Size = New System.Drawing.Size(55, 32)
        Me.BtnEsc.TabIndex = 30
        Me.BtnEsc.TabStop = False
        '
        'FK01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(512, 131)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.BtnEnter)
        Me.Controls.Add(Me.CmbKsnSriswk)
        Me.Controls.Add(Me.LblKsnSriswk)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtSntuKknEndD)
        Me.Controls.Add(Me.TxtSntuKknEndM)
        Me.Controls.Add(Me.TxtSntuKknEndY)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtSntuKknStrD)
        Me.Controls.Add(Me.TxtSntuKknStrM)
        Me.Controls.Add(Me.TxtSntuKknStrY)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "FK01Form"
        Me.ShowIcon = False
        Me.Text = "期間選択"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtSntuKknEndD As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtSntuKknEndM As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtSntuKknEndY As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtSntuKknStrD As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtSntuKknStrM As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtSntuKknStrY As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblKsnSriswk As System.Windows.Forms.Label
    Friend WithEvents CmbKsnSriswk As System.Windows.Forms.ComboBox
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
End Class
End Namespace
