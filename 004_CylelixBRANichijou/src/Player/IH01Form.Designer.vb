Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IH01Form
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
        Me.LblKaikkknstrYear = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtKaikkknstrMonth = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.TxtKaikkknstrDay = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.TxtKaikkknendMonth = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.TxtKaikkknendDay = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblKaikkknendYear = New System.Windows.Forms.Label()
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.LblComment = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "会計期間："
        '
        'LblKaikkknstrYear
        '
        Me.LblKaikkknstrYear.AutoSize = True
        Me.LblKaikkknstrYear.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblKaikkknstrYear.Location = New System.Drawing.Point(96, 24)
        Me.LblKaikkknstrYear.Name = "LblKaikkknstrYear"
        Me.LblKaikkknstrYear.Size = New System.Drawing.Size(55, 15)
        Me.LblKaikkknstrYear.TabIndex = 1
        Me.LblKaikkknstrYear.Text = "2011年"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(174, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "月"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(219, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 15)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "日"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(244, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 15)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "～"
        '
        'TxtKaikkknstrMonth
        '
        Me.TxtKaikkknstrMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKaikkknstrMonth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKaikkknstrMonth.Location = New System.Drawing.Point(149, 19)
        Me.TxtKaikkknstrMonth.MaxLength = 2
        Me.TxtKaikkknstrMonth.MaxValue = New Decimal(New Integer() {12, 0, 0, 0})
        Me.TxtKaikkknstrMonth.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtKaikkknstrMonth.Name = "TxtKaikkknstrMonth"
        Me.TxtKaikkknstrMonth.ShortcutsEnabled = False
        Me.TxtKaikkknstrMonth.Size = New System.Drawing.Size(26, 22)
        Me.TxtKaikkknstrMonth.TabIndex = 1
        Me.TxtKaikkknstrMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtKaikkknstrDay
        '
        Me.TxtKaikkknstrDay.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKaikkknstrDay.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKaikkknstrDay.Location = New System.Drawing.Point(195, 19)
        Me.TxtKaikkknstrDay.MaxLength = 2
        Me.TxtKaikkknstrDay.MaxValue = New Decimal(New Integer() {31, 0, 0, 0})
        Me.TxtKaikkknstrDay.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtKaikkknstrDay.Name = "TxtKaikkknstrDay"
        Me.TxtKaikkknstrDay.ShortcutsEnabled = False
        Me.TxtKaikkknstrDay.Size = New System.Drawing.Size(26, 22)
        Me.TxtKaikkknstrDay.TabIndex = 2
        Me.TxtKaikkknstrDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtKaikkknendMonth
        '
        Me.TxtKaikkknendMonth.BackColor = System.Drawing.Color.LightGray
        Me.TxtKaikkknendMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKaikkknendMonth.Location = New System.Drawing.Point(325, 19)
        Me.TxtKaikkknendMonth.MaxLength = 2
        Me.TxtKaikkknendMonth.MaxValue = New Decimal(New Integer() {12, 0, 0, 0})
        Me.TxtKaikkknendMonth.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtKaikkknendMonth.Name = "TxtKaikkknendMonth"
        Me.TxtKaikkknendMonth.ShortcutsEnabled = False
        Me.TxtKaikkknendMonth.Size = New System.Drawing.Size(26, 22)
        Me.TxtKaikkknendMonth.TabIndex = 3
        Me.TxtKaikkknendMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtKaikkknendDay
        '
        Me.TxtKaikkknendDay.BackColor = System.Drawing.Color.LightGray
        Me.TxtKaikkknendDay.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKaikkknendDay.Location = New System.Drawing.Point(370, 19)
        Me.TxtKaikkknendDay.MaxLength = 2
        Me.TxtKaikkknendDay.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.TxtKaikkknendDay.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.TxtKaikkknendDay.Name = "TxtKaikkknendDay"
        Me.TxtKaikkknendDay.ShortcutsEnabled = False
        Me.TxtKaikkknendDay.Size = New System.Drawing.Size(26, 22)
        Me.TxtKaikkknendDay.TabIndex = 4
        Me.TxtKaikkknendDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(394, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 15)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "日"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(349, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 15)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "月"
        '
        'LblKaikkknendYear
        '
        Me.LblKaikkknendYear.AutoSize = True
        Me.LblKaikkknendYear.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblKaikkknendYear.Location = New System.Drawing.Point(273, 24)
        Me.LblKaikkknendYear.Name = "LblKaikkknendYear"
        Me.LblKaikkknendYear.Size = New System.Drawing.Size(55, 15)
        Me.LblKaikkknendYear.TabIndex = 7
        Me.LblKaikkknendYear.Text = "2011年"
        '
        'BtnEnter
        '
        Me.BtnEnter.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnEnter.Caption = "確定"
        Me.BtnEnter.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEnter.Location = New System.Drawing.Point(384, 82)
        Me.BtnEnter.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.BtnEnter.MaximumSize = New System.Drawing.Size(55, 32)
        Me.BtnEnter.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.ShortcutKey = Global.Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Enter
        Me.BtnEnter.Size = New System.Drawing.Size(55, 32)
        Me.BtnEnter.TabIndex = 5
        Me.BtnEnter.TabStop = False
        '
        'BtnEsc
        '
        Me.BtnEsc.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnEsc.Caption = "メニューへ"
        Me.BtnEsc.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEsc.Location = New System.Drawing.Point(444, 82)
        Me.BtnEsc.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.BtnEsc.MaximumSize = New System.Drawing.Size(55, 32)
        Me.BtnEsc.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEsc.Name = "BtnEsc"
        Me.BtnEsc.ShortcutKey = Global.Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Esc
        Me.BtnEsc.Size = New System.Drawing.Size(55, 32)
        Me.BtnEsc.TabIndex = 6
        Me.BtnEsc.TabStop = False
        '
        'LblComment
        '
        Me.LblComment.AutoSize = True
        Me.LblComment.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblComment.Location = New System.Drawing.Point(12, 56)
        Me.LblComment.Name = "LblComment"
        Me.LblComment.Size = New System.Drawing.Size(0, 15)
        Me.LblComment.TabIndex = 72
        '
        'IH01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(515, 126)
        Me.Controls.Add(Me.LblComment)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.BtnEnter)
        Me.Controls.Add(Me.TxtKaikkknendMonth)
        Me.Controls.Add(Me.TxtKaikkknendDay)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LblKaikkknendYear)
        Me.Controls.Add(Me.TxtKaikkknstrDay)
        Me.Controls.Add(Me.TxtKaikkknstrMonth)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblKaikkknstrYear)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "IH01Form"
        Me.ShowIcon = False
        Me.Text = "会計期間の設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblKaikkknstrYear As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtKaikkknstrMonth As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtKaikkknstrDay As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtKaikkknendMonth As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtKaikkknendDay As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LblKaikkknendYear As System.Windows.Forms.Label
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents LblComment As System.Windows.Forms.Label
End Class
End Namespace
