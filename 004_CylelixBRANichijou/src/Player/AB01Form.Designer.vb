Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AB01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

    'Form overrides dispose to clean up the component list.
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
    
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.CmbKmkMainCd = New System.Windows.Forms.ComboBox()
        Me.TmpTblKnjkmkList1 = New Cylelix.BRA.Nichijou.Player.TmpTblKnjkmkList()
        Me.TmpTblKnjkmkList2 = New Cylelix.BRA.Nichijou.Player.TmpTblKnjkmkList2()
        Me.TblKnjkmkList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnKmkSakusei = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnHjkmkSakusei = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnHenko = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnDelete = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnPrint = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnClose = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnZeikuBatch = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmbKmkMainCd
        '
        Me.CmbKmkMainCd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKmkMainCd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbKmkMainCd.FormattingEnabled = True
        Me.CmbKmkMainCd.Location = New System.Drawing.Point(12, 12)
        Me.CmbKmkMainCd.Name = "CmbKmkMainCd"
        Me.CmbKmkMainCd.Size = New System.Drawing.Size(200, 23)
        Me.CmbKmkMainCd.TabIndex = 0
        '
        'TblKnjkmkList
        '
        Me.TblKnjkmkList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TblKnjkmkList.Location = New System.Drawing.Point(12, 44)
        Me.TblKnjkmkList.Name = "TblKnjkmkList"
        Me.TblKnjkmkList.Size = New System.Drawing.Size(768, 420)
        Me.TblKnjkmkList.TabIndex = 1
        Me.TblKnjkmkList.Template = Me.TmpTblKnjkmkList1
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.BtnKmkSakusei)
        Me.Panel1.Controls.Add(Me.BtnHjkmkSakusei)
        Me.Panel1.Controls.Add(Me.BtnHenko)
        Me.Panel1.Controls.Add(Me.BtnDelete)
        Me.Panel1.Controls.Add(Me.BtnPrint)
        Me.Panel1.Controls.Add(Me.BtnClose)
        Me.Panel1.Location = New System.Drawing.Point(0, 472)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(792, 46)
        Me.Panel1.TabIndex = 2
        '
        'BtnKmkSakusei
        '
        Me.BtnKmkSakusei.Caption = "科目作成"
        Me.BtnKmkSakusei.Location = New System.Drawing.Point(12, 7)
        Me.BtnKmkSakusei.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnKmkSakusei.Name = "BtnKmkSakusei"
        Me.BtnKmkSakusei.Size = New System.Drawing.Size(90, 32)
        Me.BtnKmkSakusei.TabIndex = 0
        Me.BtnKmkSakusei.TabStop = False
        '
        'BtnHjkmkSakusei
        '
        Me.BtnHjkmkSakusei.Caption = "補助科目作成"
        Me.BtnHjkmkSakusei.Location = New System.Drawing.Point(108, 7)
        Me.BtnHjkmkSakusei.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnHjkmkSakusei.Name = "BtnHjkmkSakusei"
        Me.BtnHjkmkSakusei.Size = New System.Drawing.Size(90, 32)
        Me.BtnHjkmkSakusei.TabIndex = 1
        Me.BtnHjkmkSakusei.TabStop = False
        '
        'BtnHenko
        '
        Me.BtnHenko.Caption = "編集"
        Me.BtnHenko.Location = New System.Drawing.Point(204, 7)
        Me.BtnHenko.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnHenko.Name = "BtnHenko"
        Me.BtnHenko.Size = New System.Drawing.Size(90, 32)
        Me.BtnHenko.TabIndex = 2
        Me.BtnHenko.TabStop = False
        '
        'BtnDelete
        '
        Me.BtnDelete.Caption = "削除"
        Me.BtnDelete.Location = New System.Drawing.Point(300, 7)
        Me.BtnDelete.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(90, 32)
        Me.BtnDelete.TabIndex = 3
        Me.BtnDelete.TabStop = False
        Me.BtnDelete.Visible = False
        '
        'BtnPrint
        '
        Me.BtnPrint.Caption = "印刷"
        Me.BtnPrint.Location = New System.Drawing.Point(396, 7)
        Me.BtnPrint.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(90, 32)
        Me.BtnPrint.TabIndex = 4
        Me.BtnPrint.TabStop = False
        '
        'BtnClose
        '
        Me.BtnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnClose.Caption = "閉じる"
        Me.BtnClose.Location = New System.Drawing.Point(690, 7)
        Me.BtnClose.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.CloseKey
        Me.BtnClose.Size = New System.Drawing.Size(90, 32)
        Me.BtnClose.TabIndex = 5
        Me.BtnClose.TabStop = False
        '
        'BtnZeikuBatch
        '
        Me.BtnZeikuBatch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnZeikuBatch.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnZeikuBatch.Location = New System.Drawing.Point(640, 10)
        Me.BtnZeikuBatch.Name = "BtnZeikuBatch"
        Me.BtnZeikuBatch.Size = New System.Drawing.Size(140, 27)
        Me.BtnZeikuBatch.TabIndex = 3
        Me.BtnZeikuBatch.Text = "税区分一括設定"
        Me.BtnZeikuBatch.UseVisualStyleBackColor = True
        Me.BtnZeikuBatch.Visible = False
        '
        'AB01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 518)
        Me.Controls.Add(Me.BtnZeikuBatch)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TblKnjkmkList)
        Me.Controls.Add(Me.CmbKmkMainCd)
        Me.MinimumSize = New System.Drawing.Size(640, 400)
        Me.Name = "AB01Form"
        Me.ShowIcon = False
        Me.Text = "科目マスタメンテナンス"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CmbKmkMainCd As System.Windows.Forms.ComboBox
    Friend WithEvents TblKnjkmkList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnKmkSakusei As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnHjkmkSakusei As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnPrint As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnDelete As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnHenko As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnClose As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents TmpTblKnjkmkList1 As Cylelix.BRA.Nichijou.Player.TmpTblKnjkmkList
    Friend WithEvents BtnZeikuBatch As System.Windows.Forms.Button
    Friend WithEvents TmpTblKnjkmkList2 As Cylelix.BRA.Nichijou.Player.TmpTblKnjkmkList2
End Class
End Namespace
