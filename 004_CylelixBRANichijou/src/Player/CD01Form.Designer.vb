Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CD01Form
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtStkkkToDay = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.TxtStkkkToMonth = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.TxtStkkkToYear = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtStkkkFromDay = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.TxtStkkkFromMonth = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.TxtStkkkFromYear = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ChkHjkmkSyuturyoku = New System.Windows.Forms.CheckBox()
        Me.BtnConfirm = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnClose = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TxtStkkkToDay)
        Me.GroupBox1.Controls.Add(Me.TxtStkkkToMonth)
        Me.GroupBox1.Controls.Add(Me.TxtStkkkToYear)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TxtStkkkFromDay)
        Me.GroupBox1.Controls.Add(Me.TxtStkkkFromMonth)
        Me.GroupBox1.Controls.Add(Me.TxtStkkkFromYear)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(458, 48)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(258, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(22, 15)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "～"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(430, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 15)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "日"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(380, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 15)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "月"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(329, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(22, 15)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "年"
        '
        'TxtStkkkToDay
        '
        Me.TxtStkkkToDay.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtStkkkToDay.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtStkkkToDay.Location = New System.Drawing.Point(402, 15)
        Me.TxtStkkkToDay.MaxLength = 2
        Me.TxtStkkkToDay.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtStkkkToDay.MinValue = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.TxtStkkkToDay.Name = "TxtStkkkToDay"
        Me.TxtStkkkToDay.ShortcutsEnabled = False
        Me.TxtStkkkToDay.Size = New System.Drawing.Size(22, 22)
        Me.TxtStkkkToDay.TabIndex = 12
        Me.TxtStkkkToDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtStkkkToMonth
        '
        Me.TxtStkkkToMonth.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtStkkkToMonth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtStkkkToMonth.Location = New System.Drawing.Point(352, 15)
        Me.TxtStkkkToMonth.MaxLength = 2
        Me.TxtStkkkToMonth.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtStkkkToMonth.MinValue = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.TxtStkkkToMonth.Name = "TxtStkkkToMonth"
        Me.TxtStkkkToMonth.ShortcutsEnabled = False
        Me.TxtStkkkToMonth.Size = New System.Drawing.Size(22, 22)
        Me.TxtStkkkToMonth.TabIndex = 11
        Me.TxtStkkkToMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtStkkkToYear
        '
        Me.TxtStkkkToYear.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtStkkkToYear.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtStkkkToYear.Location = New System.Drawing.Point(286, 15)
        Me.TxtStkkkToYear.MaxLength = 4
        Me.TxtStkkkToYear.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtStkkkToYear.MinValue = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.TxtStkkkToYear.Name = "TxtStkkkToYear"
        Me.TxtStkkkToYear.ShortcutsEnabled = False
        Me.TxtStkkkToYear.Size = New System.Drawing.Size(37, 22)
        Me.TxtStkkkToYear.TabIndex = 9
        Me.TxtStkkkToYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(230, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 15)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "日"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(174, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 15)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "月"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(123, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "年"
        '
        'TxtStkkkFromDay
        '
        Me.TxtStkkkFromDay.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtStkkkFromDay.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtStkkkFromDay.Location = New System.Drawing.Point(202, 15)
        Me.TxtStkkkFromDay.MaxLength = 2
        Me.TxtStkkkFromDay.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtStkkkFromDay.MinValue = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.TxtStkkkFromDay.Name = "TxtStkkkFromDay"
        Me.TxtStkkkFromDay.ShortcutsEnabled = False
        Me.TxtStkkkFromDay.Size = New System.Drawing.Size(22, 22)
        Me.TxtStkkkFromDay.TabIndex = 4
        Me.TxtStkkkFromDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtStkkkFromMonth
        '
        Me.TxtStkkkFromMonth.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtStkkkFromMonth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtStkkkFromMonth.Location = New System.Drawing.Point(146, 15)
        Me.TxtStkkkFromMonth.MaxLength = 2
        Me.TxtStkkkFromMonth.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtStkkkFromMonth.MinValue = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.TxtStkkkFromMonth.Name = "TxtStkkkFromMonth"
        Me.TxtStkkkFromMonth.ShortcutsEnabled = False
        Me.TxtStkkkFromMonth.Size = New System.Drawing.Size(22, 22)
        Me.TxtStkkkFromMonth.TabIndex = 2
        Me.TxtStkkkFromMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtStkkkFromYear
        '
        Me.TxtStkkkFromYear.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtStkkkFromYear.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtStkkkFromYear.Location = New System.Drawing.Point(83, 15)
        Me.TxtStkkkFromYear.MaxLength = 4
        Me.TxtStkkkFromYear.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtStkkkFromYear.MinValue = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.TxtStkkkFromYear.Name = "TxtStkkkFromYear"
        Me.TxtStkkkFromYear.ShortcutsEnabled = False
        Me.TxtStkkkFromYear.Size = New System.Drawing.Size(37, 22)
        Me.TxtStkkkFromYear.TabIndex = 1
        Me.TxtStkkkFromYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "選択期間："
        '
        'ChkHjkmkSyuturyoku
        '
        Me.ChkHjkmkSyuturyoku.AutoSize = True
        Me.ChkHjkmkSyuturyoku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChkHjkmkSyuturyoku.Location = New System.Drawing.Point(12, 66)
        Me.ChkHjkmkSyuturyoku.Name = "ChkHjkmkSyuturyoku"
        Me.ChkHjkmkSyuturyoku.Size = New System.Drawing.Size(116, 19)
        Me.ChkHjkmkSyuturyoku.TabIndex = 1
        Me.ChkHjkmkSyuturyoku.Text = "補助科目出力"
        Me.ChkHjkmkSyuturyoku.UseVisualStyleBackColor = True
        '
        'BtnConfirm
        '
        Me.BtnConfirm.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnConfirm.Caption = "確定"
        Me.BtnConfirm.Location = New System.Drawing.Point(354, 78)
        Me.BtnConfirm.Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.BtnConfirm.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnConfirm.Name = "BtnConfirm"
        Me.BtnConfirm.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Enter
        Me.BtnConfirm.Size = New System.Drawing.Size(55, 32)
        Me.BtnConfirm.TabIndex = 70
        Me.BtnConfirm.TabStop = False
        '
        'BtnClose
        '
        Me.BtnClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnClose.Caption = "閉じる"
        Me.BtnClose.Location = New System.Drawing.Point(420, 78)
        Me.BtnClose.Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.BtnClose.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Escape
        Me.BtnClose.Size = New System.Drawing.Size(55, 32)
        Me.BtnClose.TabIndex = 71
        Me.BtnClose.TabStop = False
        '
        'CD01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 119)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnConfirm)
        Me.Controls.Add(Me.ChkHjkmkSyuturyoku)
        Me.Controls.Add(Me.GroupBox1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.MaximumSize = New System.Drawing.Size(490, 170)
        Me.Name = "CD01Form"
        Me.ShowIcon = False
        Me.Text = "消費税等区分計算書"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ChkHjkmkSyuturyoku As System.Windows.Forms.CheckBox
    Friend WithEvents BtnConfirm As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnClose As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents TxtStkkkFromDay As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtStkkkFromMonth As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtStkkkFromYear As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtStkkkToDay As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtStkkkToMonth As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtStkkkToYear As Cylelix.BRA.Nichijou.Common.NumberText
End Class
End Namespace
