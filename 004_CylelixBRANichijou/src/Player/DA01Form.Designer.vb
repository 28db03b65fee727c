Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DA01Form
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
        Me.TmpTblDA01List1 = New Cylelix.BRA.Nichijou.Player.TmpTblDA01List()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblSnsysk = New System.Windows.Forms.TextBox()
        Me.TblNowSyDataList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblFileMei = New System.Windows.Forms.TextBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblHznsk = New System.Windows.Forms.TextBox()
        Me.BtnHenkou = New System.Windows.Forms.Button()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbDriveList = New System.Windows.Forms.ComboBox()
        Me.RadioRemovable = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboRemovableList = New System.Windows.Forms.ComboBox()
        Me.LblMyNumberRemarks = New System.Windows.Forms.Label()
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.LblSnsysk)
        Me.GroupBox1.Controls.Add(Me.TblNowSyDataList)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(736, 150)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.Text = "現在のデータ"
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "格納先："
        '
        'LblSnsysk
        '
        Me.LblSnsysk.ReadOnly = True
        Me.LblSnsysk.BackColor = System.Drawing.SystemColors.Window
        Me.LblSnsysk.TabStop = False
        Me.LblSnsysk.Location = New System.Drawing.Point(100, 20)
        Me.LblSnsysk.Name = "LblSnsysk"
        Me.LblSnsysk.Size = New System.Drawing.Size(620, 19)
        Me.LblSnsysk.TabIndex = 1
        '
        'TblNowSyDataList
        '
        Me.TblNowSyDataList.Location = New System.Drawing.Point(12, 48)
        Me.TblNowSyDataList.Name = "TblNowSyDataList"
        Me.TblNowSyDataList.Size = New System.Drawing.Size(712, 90)
        Me.TblNowSyDataList.TabIndex = 2
        Me.TblNowSyDataList.Template = Me.TmpTblDA01List1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.LblFileMei)
        Me.GroupBox2.Controls.Add(Me.RadioButton1)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.LblHznsk)
        Me.GroupBox2.Controls.Add(Me.BtnHenkou)
        Me.GroupBox2.Controls.Add(Me.RadioButton2)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.CmbDriveList)
        Me.GroupBox2.Controls.Add(Me.RadioRemovable)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.ComboRemovableList)
        Me.GroupBox2.Controls.Add(Me.LblMyNumberRemarks)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 166)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(736, 240)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.Text = "書き込み先"
        Me.GroupBox2.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "ファイル名："
        '
        'LblFileMei
        '
        Me.LblFileMei.ReadOnly = True
        Me.LblFileMei.BackColor = System.Drawing.SystemColors.Window
        Me.LblFileMei.TabStop = False
        Me.LblFileMei.Location = New System.Drawing.Point(100, 20)
        Me.LblFileMei.Name = "LblFileMei"
        Me.LblFileMei.Size = New System.Drawing.Size(400, 19)
        Me.LblFileMei.TabIndex = 1
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(12, 52)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(192, 12)
        Me.RadioButton1.TabIndex = 2
        Me.RadioButton1.Text = "ハードディスク（フォルダを選択）"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(32, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "保存先："
        '
        'LblHznsk
        '
        Me.LblHznsk.ReadOnly = True
        Me.LblHznsk.BackColor = System.Drawing.SystemColors.Window
        Me.LblHznsk.TabStop = False
        Me.LblHznsk.Location = New System.Drawing.Point(100, 74)
        Me.LblHznsk.Name = "LblHznsk"
        Me.LblHznsk.Size = New System.Drawing.Size(520, 19)
        Me.LblHznsk.TabIndex = 4
        '
        'BtnHenkou
        '
        Me.BtnHenkou.Location = New System.Drawing.Point(630, 72)
        Me.BtnHenkou.Name = "BtnHenkou"
        Me.BtnHenkou.Size = New System.Drawing.Size(90, 23)
        Me.BtnHenkou.TabIndex = 5
        Me.BtnHenkou.Text = "変更"
        Me.BtnHenkou.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(12, 106)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(156, 12)
        Me.RadioButton2.TabIndex = 6
        Me.RadioButton2.Text = "CDドライブ（一覧で選択）"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(32, 132)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "ドライブ："
        '
        'CmbDriveList
        '
        Me.CmbDriveList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDriveList.FormattingEnabled = True
        Me.CmbDriveList.Location = New System.Drawing.Point(100, 128)
        Me.CmbDriveList.Name = "CmbDriveList"
        Me.CmbDriveList.Size = New System.Drawing.Size(120, 19)
        Me.CmbDriveList.TabIndex = 8
        '
        'RadioRemovable
        '
        Me.RadioRemovable.AutoSize = True
        Me.RadioRemovable.Location = New System.Drawing.Point(12, 160)
        Me.RadioRemovable.Name = "RadioRemovable"
        Me.RadioRemovable.Size = New System.Drawing.Size(204, 12)
        Me.RadioRemovable.TabIndex = 9
        Me.RadioRemovable.Text = "リムーバブルディスク（一覧で選択）"
        Me.RadioRemovable.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(32, 186)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 12)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "ドライブ："
        '
        'ComboRemovableList
        '
        Me.ComboRemovableList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRemovableList.FormattingEnabled = True
        Me.ComboRemovableList.Location = New System.Drawing.Point(100, 182)
        Me.ComboRemovableList.Name = "ComboRemovableList"
        Me.ComboRemovableList.Size = New System.Drawing.Size(120, 19)
        Me.ComboRemovableList.TabIndex = 11
        '
        'LblMyNumberRemarks
        '
        Me.LblMyNumberRemarks.AutoSize = True
        Me.LblMyNumberRemarks.Location = New System.Drawing.Point(12, 214)
        Me.LblMyNumberRemarks.Name = "LblMyNumberRemarks"
        Me.LblMyNumberRemarks.Size = New System.Drawing.Size(552, 12)
        Me.LblMyNumberRemarks.TabIndex = 12
        Me.LblMyNumberRemarks.Text = "※バックアップにはマイナンバー（個人番号）が含まれることがあります。保管に注意してください。"
        '
        'BtnEnter
        '
        Me.BtnEnter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnEnter.Location = New System.Drawing.Point(562, 416)
        Me.BtnEnter.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.Size = New System.Drawing.Size(90, 32)
        Me.BtnEnter.TabIndex = 2
        Me.BtnEnter.TabStop = False
        Me.BtnEnter.Caption = "書込"
        Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.CTRLENTER
        '
        'BtnEsc
        '
        Me.BtnEsc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnEsc.Location = New System.Drawing.Point(658, 416)
        Me.BtnEsc.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnEsc.Name = "BtnEsc"
        Me.BtnEsc.Size = New System.Drawing.Size(90, 32)
        Me.BtnEsc.TabIndex = 3
        Me.BtnEsc.TabStop = False
        Me.BtnEsc.Caption = "閉じる"
        Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Escape
        '
        'DA01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 460)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.BtnEnter)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "DA01Form"
        Me.ShowIcon = False
        Me.Text = "データのバックアップ"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LblSnsysk As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Protected WithEvents TblNowSyDataList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents LblFileMei As System.Windows.Forms.TextBox
    Friend WithEvents LblHznsk As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnHenkou As System.Windows.Forms.Button
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents TmpTblDA01List1 As Cylelix.BRA.Nichijou.Player.TmpTblDA01List
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents CmbDriveList As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents LblMyNumberRemarks As System.Windows.Forms.Label
    Friend WithEvents RadioRemovable As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboRemovableList As System.Windows.Forms.ComboBox
End Class
End Namespace
