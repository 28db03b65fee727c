Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IB01DForm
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
        Me.TmpTblIB01DList1 = New Cylelix.BRA.Nichijou.Player.TmpTblIB01DList()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioReference = New System.Windows.Forms.RadioButton()
        Me.LblBrowse = New System.Windows.Forms.TextBox()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.ChkSubFolder = New System.Windows.Forms.CheckBox()
        Me.RadioRemovable = New System.Windows.Forms.RadioButton()
        Me.ComboRemovableList = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkTaishoNenOnly = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TblIB01DList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.LblAmount = New System.Windows.Forms.Label()
        Me.bgwFileSearch = New System.ComponentModel.BackgroundWorker()
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioReference)
        Me.GroupBox2.Controls.Add(Me.LblBrowse)
        Me.GroupBox2.Controls.Add(Me.BtnBrowse)
        Me.GroupBox2.Controls.Add(Me.ChkSubFolder)
        Me.GroupBox2.Controls.Add(Me.RadioRemovable)
        Me.GroupBox2.Controls.Add(Me.ComboRemovableList)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(784, 110)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.Text = "取込み元"
        Me.GroupBox2.TabStop = False
        '
        'RadioReference
        '
        Me.RadioReference.AutoSize = True
        Me.RadioReference.Location = New System.Drawing.Point(12, 22)
        Me.RadioReference.Name = "RadioReference"
        Me.RadioReference.Size = New System.Drawing.Size(95, 16)
        Me.RadioReference.TabIndex = 1
        Me.RadioReference.TabStop = True
        Me.RadioReference.Text = "フォルダ指定"
        Me.RadioReference.UseVisualStyleBackColor = True
        '
        'LblBrowse
        '
        Me.LblBrowse.Location = New System.Drawing.Point(116, 20)
        Me.LblBrowse.Name = "LblBrowse"
        Me.LblBrowse.Size = New System.Drawing.Size(560, 19)
        Me.LblBrowse.TabIndex = 2
        Me.LblBrowse.BackColor = System.Drawing.SystemColors.Window
        Me.LblBrowse.ReadOnly = True
        Me.LblBrowse.TabStop = False
        '
        'BtnBrowse
        '
        Me.BtnBrowse.Location = New System.Drawing.Point(684, 18)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(88, 23)
        Me.BtnBrowse.TabIndex = 3
        Me.BtnBrowse.Text = "参照"
        Me.BtnBrowse.UseVisualStyleBackColor = True
        '
        'ChkSubFolder
        '
        Me.ChkSubFolder.AutoSize = True
        Me.ChkSubFolder.Location = New System.Drawing.Point(116, 46)
        Me.ChkSubFolder.Name = "ChkSubFolder"
        Me.ChkSubFolder.Size = New System.Drawing.Size(168, 16)
        Me.ChkSubFolder.TabIndex = 4
        Me.ChkSubFolder.Text = "サブフォルダも対象にする"
        Me.ChkSubFolder.UseVisualStyleBackColor = True
        '
        'RadioRemovable
        '
        Me.RadioRemovable.AutoSize = True
        Me.RadioRemovable.Location = New System.Drawing.Point(12, 76)
        Me.RadioRemovable.Name = "RadioRemovable"
        Me.RadioRemovable.Size = New System.Drawing.Size(125, 16)
        Me.RadioRemovable.TabIndex = 5
        Me.RadioRemovable.TabStop = True
        Me.RadioRemovable.Text = "リムーバブルディスク"
        Me.RadioRemovable.UseVisualStyleBackColor = True
        '
        'ComboRemovableList
        '
        Me.ComboRemovableList.Location = New System.Drawing.Point(146, 74)
        Me.ComboRemovableList.Name = "ComboRemovableList"
        Me.ComboRemovableList.Size = New System.Drawing.Size(120, 20)
        Me.ComboRemovableList.TabIndex = 6
        Me.ComboRemovableList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRemovableList.Enabled = False
        Me.ComboRemovableList.FormattingEnabled = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(276, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = ""
        '
        'chkTaishoNenOnly
        '
        Me.chkTaishoNenOnly.AutoSize = True
        Me.chkTaishoNenOnly.Location = New System.Drawing.Point(12, 126)
        Me.chkTaishoNenOnly.Name = "chkTaishoNenOnly"
        Me.chkTaishoNenOnly.Size = New System.Drawing.Size(185, 16)
        Me.chkTaishoNenOnly.TabIndex = 8
        Me.chkTaishoNenOnly.Text = "で利用できる会計年のみ表示する"
        Me.chkTaishoNenOnly.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 148)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(257, 12)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "取込む（復元する）データを選択してください。"
        '
        'TblIB01DList
        '
        Me.TblIB01DList.Location = New System.Drawing.Point(12, 166)
        Me.TblIB01DList.Name = "TblIB01DList"
        Me.TblIB01DList.Size = New System.Drawing.Size(784, 330)
        Me.TblIB01DList.TabIndex = 10
        Me.TblIB01DList.Template = Me.TmpTblIB01DList1
        '
        'LblAmount
        '
        Me.LblAmount.AutoSize = True
        Me.LblAmount.Location = New System.Drawing.Point(12, 502)
        Me.LblAmount.Name = "LblAmount"
        Me.LblAmount.Size = New System.Drawing.Size(71, 12)
        Me.LblAmount.TabIndex = 11
        Me.LblAmount.Text = "0件のデータ"
        '
        'bgwFileSearch
        '
        Me.bgwFileSearch.WorkerSupportsCancellation = True
        '
        'BtnEnter
        '
        Me.BtnEnter.Caption = "取込み"
        Me.BtnEnter.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEnter.Location = New System.Drawing.Point(680, 522)
        Me.BtnEnter.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnEnter.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.RETURN
        Me.BtnEnter.Size = New System.Drawing.Size(55, 32)
        Me.BtnEnter.TabIndex = 110
        Me.BtnEnter.TabStop = False
        '
        'BtnEsc
        '
        Me.BtnEsc.Caption = "閉じる"
        Me.BtnEsc.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEsc.Location = New System.Drawing.Point(741, 522)
        Me.BtnEsc.MaximumSize = New System.Drawing.Size(0, 32)
        Me.BtnEsc.MinimumSize = New System.Drawing.Size(55, 32)
        Me.BtnEsc.Name = "BtnEsc"
        Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.ESC
        Me.BtnEsc.Size = New System.Drawing.Size(55, 32)
        Me.BtnEsc.TabIndex = 111
        Me.BtnEsc.TabStop = False
        '
        'IB01DForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(808, 566)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.BtnEnter)
        Me.Controls.Add(Me.LblAmount)
        Me.Controls.Add(Me.TblIB01DList)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkTaishoNenOnly)
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "IB01DForm"
        Me.ShowIcon = False
        Me.Text = "データの取込み・復元"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkSubFolder As System.Windows.Forms.CheckBox
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Protected WithEvents TblIB01DList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents LblBrowse As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents LblAmount As System.Windows.Forms.Label
    Friend WithEvents TmpTblIB01DList1 As Cylelix.BRA.Nichijou.Player.TmpTblIB01DList
    Friend WithEvents chkTaishoNenOnly As System.Windows.Forms.CheckBox
    Friend WithEvents bgwFileSearch As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboRemovableList As System.Windows.Forms.ComboBox
    Friend WithEvents RadioRemovable As System.Windows.Forms.RadioButton
    Friend WithEvents RadioReference As System.Windows.Forms.RadioButton
End Class
End Namespace
