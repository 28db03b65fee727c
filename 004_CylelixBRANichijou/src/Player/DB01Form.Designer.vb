Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DB01Form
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
        Me.TmpTblGnzyDataList1 = New Cylelix.BRA.Nichijou.Player.TmpTblGnzyDataList()
        Me.TmpTblKrksDataList1 = New Cylelix.BRA.Nichijou.Player.TmpTblKrksDataList()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LblGnzyDataSnsusk = New System.Windows.Forms.TextBox()
        Me.TblGnzyDataList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblKrkssk = New System.Windows.Forms.TextBox()
        Me.BtnHenkou = New System.Windows.Forms.Button()
        Me.TblKrksDataList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.ChkSyhdjNrbke = New System.Windows.Forms.CheckBox()
        Me.ChkChntiryoKrks = New System.Windows.Forms.CheckBox()
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(12, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(676, 70)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(252, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "現在のデータから翌年のデータを作成します。"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(456, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "科目・補助科目と期末の残高（翌年の開始残高）、事業情報、設定を引き継ぎます。"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "仕訳は引き継ぎません。"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(396, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "作成したデータは繰り越し先のフォルダに保存され、そのまま開きます。"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(460, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(12, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.LblGnzyDataSnsusk)
        Me.GroupBox1.Controls.Add(Me.TblGnzyDataList)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 86)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(676, 120)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.Text = "現在のデータ"
        Me.GroupBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 12)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "格納先："
        '
        'LblGnzyDataSnsusk
        '
        Me.LblGnzyDataSnsusk.ReadOnly = True
        Me.LblGnzyDataSnsusk.BackColor = System.Drawing.SystemColors.Window
        Me.LblGnzyDataSnsusk.TabStop = False
        Me.LblGnzyDataSnsusk.Location = New System.Drawing.Point(80, 20)
        Me.LblGnzyDataSnsusk.Name = "LblGnzyDataSnsusk"
        Me.LblGnzyDataSnsusk.Size = New System.Drawing.Size(580, 19)
        Me.LblGnzyDataSnsusk.TabIndex = 1
        '
        'TblGnzyDataList
        '
        Me.TblGnzyDataList.Location = New System.Drawing.Point(12, 48)
        Me.TblGnzyDataList.Name = "TblGnzyDataList"
        Me.TblGnzyDataList.Size = New System.Drawing.Size(648, 60)
        Me.TblGnzyDataList.TabIndex = 2
        Me.TblGnzyDataList.Template = Me.TmpTblGnzyDataList1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.LblKrkssk)
        Me.GroupBox2.Controls.Add(Me.BtnHenkou)
        Me.GroupBox2.Controls.Add(Me.TblKrksDataList)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 214)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(676, 120)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.Text = "繰り越し先"
        Me.GroupBox2.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 12)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "格納先："
        '
        'LblKrkssk
        '
        Me.LblKrkssk.ReadOnly = True
        Me.LblKrkssk.BackColor = System.Drawing.SystemColors.Window
        Me.LblKrkssk.TabStop = False
        Me.LblKrkssk.Location = New System.Drawing.Point(80, 20)
        Me.LblKrkssk.Name = "LblKrkssk"
        Me.LblKrkssk.Size = New System.Drawing.Size(484, 19)
        Me.LblKrkssk.TabIndex = 1
        '
        'BtnHenkou
        '
        Me.BtnHenkou.Location = New System.Drawing.Point(570, 18)
        Me.BtnHenkou.Name = "BtnHenkou"
        Me.BtnHenkou.Size = New System.Drawing.Size(90, 23)
        Me.BtnHenkou.TabIndex = 2
        Me.BtnHenkou.Text = "変更"
        Me.BtnHenkou.UseVisualStyleBackColor = True
        '
        'TblKrksDataList
        '
        Me.TblKrksDataList.Location = New System.Drawing.Point(12, 48)
        Me.TblKrksDataList.Name = "TblKrksDataList"
        Me.TblKrksDataList.Size = New System.Drawing.Size(648, 60)
        Me.TblKrksDataList.TabIndex = 3
        Me.TblKrksDataList.Template = Me.TmpTblKrksDataList1
        '
        'ChkSyhdjNrbke
        '
        Me.ChkSyhdjNrbke.AutoSize = True
        Me.ChkSyhdjNrbke.Location = New System.Drawing.Point(16, 344)
        Me.ChkSyhdjNrbke.Name = "ChkSyhdjNrbke"
        Me.ChkSyhdjNrbke.Size = New System.Drawing.Size(216, 12)
        Me.ChkSyhdjNrbke.TabIndex = 3
        Me.ChkSyhdjNrbke.Text = "科目の使用頻度順の並び替えを引き継ぐ"
        Me.ChkSyhdjNrbke.UseVisualStyleBackColor = True
        '
        'ChkChntiryoKrks
        '
        Me.ChkChntiryoKrks.AutoSize = True
        Me.ChkChntiryoKrks.Location = New System.Drawing.Point(16, 366)
        Me.ChkChntiryoKrks.Name = "ChkChntiryoKrks"
        Me.ChkChntiryoKrks.Size = New System.Drawing.Size(132, 12)
        Me.ChkChntiryoKrks.TabIndex = 4
        Me.ChkChntiryoKrks.Text = "賃貸料の内訳を繰り越す"
        Me.ChkChntiryoKrks.UseVisualStyleBackColor = True
        '
        'BtnEnter
        '
        Me.BtnEnter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnEnter.Location = New System.Drawing.Point(502, 396)
        Me.BtnEnter.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.Size = New System.Drawing.Size(90, 32)
        Me.BtnEnter.TabIndex = 5
        Me.BtnEnter.TabStop = False
        Me.BtnEnter.Caption = "実行"
        Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.CTRLENTER
        '
        'BtEsc
        '
        Me.BtEsc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtEsc.Location = New System.Drawing.Point(598, 396)
        Me.BtEsc.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtEsc.Name = "BtEsc"
        Me.BtEsc.Size = New System.Drawing.Size(90, 32)
        Me.BtEsc.TabIndex = 6
        Me.BtEsc.TabStop = False
        Me.BtEsc.Caption = "中断"
        Me.BtEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.Escape
        '
        'DB01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 440)
        Me.Controls.Add(Me.BtEsc)
        Me.Controls.Add(Me.BtnEnter)
        Me.Controls.Add(Me.ChkChntiryoKrks)
        Me.Controls.Add(Me.ChkSyhdjNrbke)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "DB01Form"
        Me.ShowIcon = False
        Me.Text = "翌年への繰り越し"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblGnzyDataSnsusk As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Protected WithEvents TblGnzyDataList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LblKrkssk As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Protected WithEvents TblKrksDataList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents ChkSyhdjNrbke As System.Windows.Forms.CheckBox
    Friend WithEvents BtEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnHenkou As System.Windows.Forms.Button
    Friend WithEvents TmpTblKrksDataList1 As Cylelix.BRA.Nichijou.Player.TmpTblKrksDataList
    Friend WithEvents TmpTblGnzyDataList1 As Cylelix.BRA.Nichijou.Player.TmpTblGnzyDataList
    Friend WithEvents ChkChntiryoKrks As System.Windows.Forms.CheckBox
End Class
End Namespace
