Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AB04Form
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
        Me.LblCmbTitle = New System.Windows.Forms.Label()
        Me.CmbZeikubun = New System.Windows.Forms.ComboBox()
        Me.CmbKmkMainCd = New System.Windows.Forms.ComboBox()
        Me.TmpTblKnjkmkZeikuList1 = New Cylelix.BRA.Nichijou.Player.TmpTblKnjkmkZeikuList()
        Me.TblKnjkmkList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnSelectReset = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEntry = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnClose = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblCmbTitle
        '
        Me.LblCmbTitle.AutoSize = True
        Me.LblCmbTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblCmbTitle.Location = New System.Drawing.Point(230, 16)
        Me.LblCmbTitle.Name = "LblCmbTitle"
        Me.LblCmbTitle.Size = New System.Drawing.Size(199, 15)
        Me.LblCmbTitle.TabIndex = 1
        Me.LblCmbTitle.Text = "チェックした科目の税区分："
        '
        'CmbZeikubun
        '
        Me.CmbZeikubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbZeikubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbZeikubun.FormattingEnabled = True
        Me.CmbZeikubun.Location = New System.Drawing.Point(435, 12)
        Me.CmbZeikubun.Name = "CmbZeikubun"
        Me.CmbZeikubun.Size = New System.Drawing.Size(200, 23)
        Me.CmbZeikubun.TabIndex = 2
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
        Me.TblKnjkmkList.TabIndex = 3
        Me.TblKnjkmkList.Template = Me.TmpTblKnjkmkZeikuList1
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.BtnSelectReset)
        Me.Panel1.Controls.Add(Me.BtnEntry)
        Me.Panel1.Controls.Add(Me.BtnClose)
        Me.Panel1.Location = New System.Drawing.Point(0, 472)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(792, 46)
        Me.Panel1.TabIndex = 4
        '
        'BtnSelectReset
        '
        Me.BtnSelectReset.Caption = "選択解除"
        Me.BtnSelectReset.Location = New System.Drawing.Point(12, 7)
        Me.BtnSelectReset.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnSelectReset.Name = "BtnSelectReset"
        Me.BtnSelectReset.Size = New System.Drawing.Size(90, 32)
        Me.BtnSelectReset.TabIndex = 0
        Me.BtnSelectReset.TabStop = False
        '
        'BtnEntry
        '
        Me.BtnEntry.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnEntry.Caption = "登録"
        Me.BtnEntry.Location = New System.Drawing.Point(594, 7)
        Me.BtnEntry.MinimumSize = New System.Drawing.Size(90, 32)
        Me.BtnEntry.Name = "BtnEntry"
        Me.BtnEntry.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton.ShortcutKeyEnum.InsertKey
        Me.BtnEntry.Size = New System.Drawing.Size(90, 32)
        Me.BtnEntry.TabIndex = 1
        Me.BtnEntry.TabStop = False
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
        Me.BtnClose.TabIndex = 2
        Me.BtnClose.TabStop = False
        '
        'AB04Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 518)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TblKnjkmkList)
        Me.Controls.Add(Me.CmbZeikubun)
        Me.Controls.Add(Me.LblCmbTitle)
        Me.Controls.Add(Me.CmbKmkMainCd)
        Me.MinimumSize = New System.Drawing.Size(640, 400)
        Me.Name = "AB04Form"
        Me.ShowIcon = False
        Me.Text = "税区分一括設定"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CmbZeikubun As System.Windows.Forms.ComboBox
    Friend WithEvents TblKnjkmkList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnSelectReset As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEntry As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnClose As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents LblCmbTitle As System.Windows.Forms.Label
    Friend WithEvents TmpTblKnjkmkZeikuList1 As Cylelix.BRA.Nichijou.Player.TmpTblKnjkmkZeikuList
    Friend WithEvents CmbKmkMainCd As System.Windows.Forms.ComboBox
End Class
End Namespace
