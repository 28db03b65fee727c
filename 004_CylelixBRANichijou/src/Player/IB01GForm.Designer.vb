Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IB01GForm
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkTaishoNenOnly = New System.Windows.Forms.CheckBox()
        Me.cmbSskCdTo = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbSskCdFrom = New System.Windows.Forms.ComboBox()
        Me.CmbPath = New System.Windows.Forms.ComboBox()
        Me.CmbData = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RdiOr = New System.Windows.Forms.RadioButton()
        Me.RdiAnd = New System.Windows.Forms.RadioButton()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtNoTo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtSskCdTo = New System.Windows.Forms.TextBox()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.TxtSskCdFrom = New System.Windows.Forms.TextBox()
        Me.TxtNoFrom = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtYear = New Cylelix.BRA.Nichijou.Common.NumberText()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF4 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkTaishoNenOnly)
        Me.Panel1.Controls.Add(Me.cmbSskCdTo)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.cmbSskCdFrom)
        Me.Panel1.Controls.Add(Me.CmbPath)
        Me.Panel1.Controls.Add(Me.CmbData)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.RdiOr)
        Me.Panel1.Controls.Add(Me.RdiAnd)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.TxtNoTo)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.TxtSskCdTo)
        Me.Panel1.Controls.Add(Me.TxtName)
        Me.Panel1.Controls.Add(Me.TxtSskCdFrom)
        Me.Panel1.Controls.Add(Me.TxtNoFrom)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.TxtYear)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(527, 254)
        Me.Panel1.TabIndex = 120
        '
        'chkTaishoNenOnly
        '
        Me.chkTaishoNenOnly.AutoSize = True
        Me.chkTaishoNenOnly.Checked = True
        Me.chkTaishoNenOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTaishoNenOnly.Enabled = False
        Me.chkTaishoNenOnly.Location = New System.Drawing.Point(10, 224)
        Me.chkTaishoNenOnly.Name = "chkTaishoNenOnly"
        Me.chkTaishoNenOnly.Size = New System.Drawing.Size(266, 19)
        Me.chkTaishoNenOnly.TabIndex = 160
        Me.chkTaishoNenOnly.Text = "で利用できる会計年のみ表示する"
        Me.chkTaishoNenOnly.UseVisualStyleBackColor = True
        '
        'cmbSskCdTo
        '
        Me.cmbSskCdTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSskCdTo.FormattingEnabled = True
        Me.cmbSskCdTo.Location = New System.Drawing.Point(338, 132)
        Me.cmbSskCdTo.Name = "cmbSskCdTo"
        Me.cmbSskCdTo.Size = New System.Drawing.Size(166, 23)
        Me.cmbSskCdTo.TabIndex = 70
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 163)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(119, 15)
        Me.Label8.TabIndex = 354
        Me.Label8.Text = "フ ォ ル ダ ："
        '
        'cmbSskCdFrom
        '
        Me.cmbSskCdFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSskCdFrom.FormattingEnabled = True
        Me.cmbSskCdFrom.Location = New System.Drawing.Point(132, 132)
        Me.cmbSskCdFrom.Name = "cmbSskCdFrom"
        Me.cmbSskCdFrom.Size = New System.Drawing.Size(166, 23)
        Me.cmbSskCdFrom.TabIndex = 60
        '
        'CmbPath
        '
        Me.CmbPath.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPath.FormattingEnabled = True
        Me.CmbPath.Items.AddRange(New Object() {"すべて"})
        Me.CmbPath.Location = New System.Drawing.Point(132, 160)
        Me.CmbPath.Name = "CmbPath"
        Me.CmbPath.Size = New System.Drawing.Size(166, 23)
        Me.CmbPath.TabIndex = 80
        '
        'CmbData
        '
        Me.CmbData.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbData.FormattingEnabled = True
        Me.CmbData.Location = New System.Drawing.Point(132, 100)
        Me.CmbData.Name = "CmbData"
        Me.CmbData.Size = New System.Drawing.Size(121, 23)
        Me.CmbData.TabIndex = 50
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 15)
        Me.Label1.TabIndex = 120
        Me.Label1.Text = "記帳データ  ："
        '
        'RdiOr
        '
        Me.RdiOr.AutoSize = True
        Me.RdiOr.Location = New System.Drawing.Point(196, 189)
        Me.RdiOr.Name = "RdiOr"
        Me.RdiOr.Size = New System.Drawing.Size(41, 19)
        Me.RdiOr.TabIndex = 150
        Me.RdiOr.Text = "OR"
        Me.RdiOr.UseVisualStyleBackColor = True
        '
        'RdiAnd
        '
        Me.RdiAnd.AutoSize = True
        Me.RdiAnd.Checked = True
        Me.RdiAnd.Location = New System.Drawing.Point(132, 189)
        Me.RdiAnd.Name = "RdiAnd"
        Me.RdiAnd.Size = New System.Drawing.Size(49, 19)
        Me.RdiAnd.TabIndex = 140
        Me.RdiAnd.TabStop = True
        Me.RdiAnd.Text = "AND"
        Me.RdiAnd.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(7, 191)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(119, 15)
        Me.Label15.TabIndex = 117
        Me.Label15.Text = "検索条件指定："
        '
        'TxtNoTo
        '
        Me.TxtNoTo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtNoTo.Location = New System.Drawing.Point(293, 39)
        Me.TxtNoTo.MaxLength = 8
        Me.TxtNoTo.Name = "TxtNoTo"
        Me.TxtNoTo.ShortcutsEnabled = False
        Me.TxtNoTo.Size = New System.Drawing.Size(134, 22)
        Me.TxtNoTo.TabIndex = 30
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 15)
        Me.Label2.TabIndex = 89
        Me.Label2.Text = "事 業 主 名 ："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 15)
        Me.Label3.TabIndex = 90
        Me.Label3.Text = "会 員 番 号 ："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(119, 15)
        Me.Label4.TabIndex = 91
        Me.Label4.Text = "対 象 年 度 ："
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(309, 135)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(23, 15)
        Me.Label14.TabIndex = 112
        Me.Label14.Text = "～"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(119, 15)
        Me.Label5.TabIndex = 92
        Me.Label5.Text = "組織コード  ："
        '
        'TxtSskCdTo
        '
        Me.TxtSskCdTo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtSskCdTo.Location = New System.Drawing.Point(338, 132)
        Me.TxtSskCdTo.MaxLength = 8
        Me.TxtSskCdTo.Name = "TxtSskCdTo"
        Me.TxtSskCdTo.ShortcutsEnabled = False
        Me.TxtSskCdTo.Size = New System.Drawing.Size(134, 22)
        Me.TxtSskCdTo.TabIndex = 130
        Me.TxtSskCdTo.Visible = False
        '
        'TxtName
        '
        Me.TxtName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtName.Location = New System.Drawing.Point(132, 10)
        Me.TxtName.MaxLength = 12
        Me.TxtName.Name = "TxtName"
        Me.TxtName.ShortcutsEnabled = False
        Me.TxtName.Size = New System.Drawing.Size(134, 22)
        Me.TxtName.TabIndex = 10
        '
        'TxtSskCdFrom
        '
        Me.TxtSskCdFrom.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtSskCdFrom.Location = New System.Drawing.Point(132, 132)
        Me.TxtSskCdFrom.MaxLength = 8
        Me.TxtSskCdFrom.Name = "TxtSskCdFrom"
        Me.TxtSskCdFrom.ShortcutsEnabled = False
        Me.TxtSskCdFrom.Size = New System.Drawing.Size(134, 22)
        Me.TxtSskCdFrom.TabIndex = 120
        Me.TxtSskCdFrom.Visible = False
        '
        'TxtNoFrom
        '
        Me.TxtNoFrom.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtNoFrom.Location = New System.Drawing.Point(132, 39)
        Me.TxtNoFrom.MaxLength = 8
        Me.TxtNoFrom.Name = "TxtNoFrom"
        Me.TxtNoFrom.ShortcutsEnabled = False
        Me.TxtNoFrom.Size = New System.Drawing.Size(134, 22)
        Me.TxtNoFrom.TabIndex = 20
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(268, 41)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 15)
        Me.Label6.TabIndex = 96
        Me.Label6.Text = "～"
        '
        'TxtYear
        '
        Me.TxtYear.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtYear.Location = New System.Drawing.Point(132, 70)
        Me.TxtYear.MaxLength = 4
        Me.TxtYear.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtYear.MinValue = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.ShortcutsEnabled = False
        Me.TxtYear.Size = New System.Drawing.Size(42, 22)
        Me.TxtYear.TabIndex = 40
        Me.TxtYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(175, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 15)
        Me.Label7.TabIndex = 100
        Me.Label7.Text = "年"
        '
        'BtnEsc
        '
        Me.BtnEsc.Caption = "閉じる"
        Me.BtnEsc.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEsc.Location = New System.Drawing.Point(484, 272)
        Me.BtnEsc.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnEsc.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEsc.Name = "BtnEsc"
        Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.ESC
        Me.BtnEsc.Size = New System.Drawing.Size(55, 32)
        Me.BtnEsc.TabIndex = 290
        Me.BtnEsc.TabStop = False
        '
        'BtnEnter
        '
        Me.BtnEnter.Caption = "確定"
        Me.BtnEnter.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEnter.Location = New System.Drawing.Point(423, 272)
        Me.BtnEnter.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnEnter.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.Enter
        Me.BtnEnter.Size = New System.Drawing.Size(55, 32)
        Me.BtnEnter.TabIndex = 280
        Me.BtnEnter.TabStop = False
        '
        'BtnF4
        '
        Me.BtnF4.Caption = "初期化"
        Me.BtnF4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnF4.Location = New System.Drawing.Point(195, 272)
        Me.BtnF4.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnF4.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnF4.Name = "BtnF4"
        Me.BtnF4.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F4
        Me.BtnF4.Size = New System.Drawing.Size(55, 32)
        Me.BtnF4.TabIndex = 295
        Me.BtnF4.TabStop = False
        '
        'IB01GForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(551, 311)
        Me.Controls.Add(Me.BtnF4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.BtnEnter)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "IB01GForm"
        Me.ShowIcon = False
        Me.Text = "検索条件"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RdiOr As System.Windows.Forms.RadioButton
    Friend WithEvents RdiAnd As System.Windows.Forms.RadioButton
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TxtNoTo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtSskCdTo As System.Windows.Forms.TextBox
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents TxtSskCdFrom As System.Windows.Forms.TextBox
    Friend WithEvents TxtNoFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtYear As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents CmbData As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CmbPath As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSskCdTo As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSskCdFrom As System.Windows.Forms.ComboBox
    Friend WithEvents chkTaishoNenOnly As System.Windows.Forms.CheckBox
    Friend WithEvents BtnF4 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
End Class
End Namespace
