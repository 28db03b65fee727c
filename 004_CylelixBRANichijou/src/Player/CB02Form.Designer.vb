Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CB02Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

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
        Me.BtnStkkk = New System.Windows.Forms.Button()
        Me.TxtStkk = New System.Windows.Forms.TextBox()
        Me.CmbHjkmkHyoji = New System.Windows.Forms.ComboBox()
        Me.TabCtrlSekiTsKmk = New System.Windows.Forms.TabControl()
        Me.TabPageSekiKssKmk = New System.Windows.Forms.TabPage()
        Me.TabPageTsTshKmk = New System.Windows.Forms.TabPage()
        Me.TmpTblGtbtSykeList = New Cylelix.BRA.Nichijou.Player.TmpTblGtbtSykeList()
        Me.tblSonekiList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.tblTaisyakuList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.TabCtrlSekiTsKmk.SuspendLayout()
        Me.TabPageSekiKssKmk.SuspendLayout()
        Me.TabPageTsTshKmk.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnStkkk
        '
        Me.BtnStkkk.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnStkkk.Location = New System.Drawing.Point(8, 48)
        Me.BtnStkkk.Name = "BtnStkkk"
        Me.BtnStkkk.Size = New System.Drawing.Size(90, 22)
        Me.BtnStkkk.TabIndex = 1
        Me.BtnStkkk.TabStop = False
        Me.BtnStkkk.Text = "集計期間"
        Me.BtnStkkk.UseVisualStyleBackColor = True
        '
        'TxtStkk
        '
        Me.TxtStkk.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtStkk.BackColor = System.Drawing.SystemColors.Control
        Me.TxtStkk.Location = New System.Drawing.Point(102, 49)
        Me.TxtStkk.Name = "TxtStkk"
        Me.TxtStkk.ReadOnly = True
        Me.TxtStkk.Size = New System.Drawing.Size(180, 20)
        Me.TxtStkk.TabIndex = 2
        Me.TxtStkk.TabStop = False
        '
        'CmbHjkmkHyoji
        '
        Me.CmbHjkmkHyoji.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbHjkmkHyoji.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbHjkmkHyoji.FormattingEnabled = True
        Me.CmbHjkmkHyoji.Location = New System.Drawing.Point(290, 48)
        Me.CmbHjkmkHyoji.Name = "CmbHjkmkHyoji"
        Me.CmbHjkmkHyoji.Size = New System.Drawing.Size(180, 21)
        Me.CmbHjkmkHyoji.TabIndex = 3
        '
        'TabCtrlSekiTsKmk
        '
        Me.TabCtrlSekiTsKmk.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabCtrlSekiTsKmk.Controls.Add(Me.TabPageSekiKssKmk)
        Me.TabCtrlSekiTsKmk.Controls.Add(Me.TabPageTsTshKmk)
        Me.TabCtrlSekiTsKmk.Location = New System.Drawing.Point(4, 76)
        Me.TabCtrlSekiTsKmk.Name = "TabCtrlSekiTsKmk"
        Me.TabCtrlSekiTsKmk.SelectedIndex = 0
        Me.TabCtrlSekiTsKmk.Size = New System.Drawing.Size(784, 400)
        Me.TabCtrlSekiTsKmk.TabIndex = 4
        '
        'TabPageSekiKssKmk
        '
        Me.TabPageSekiKssKmk.Controls.Add(Me.tblSonekiList)
        Me.TabPageSekiKssKmk.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSekiKssKmk.Name = "TabPageSekiKssKmk"
        Me.TabPageSekiKssKmk.Size = New System.Drawing.Size(776, 374)
        Me.TabPageSekiKssKmk.TabIndex = 5
        Me.TabPageSekiKssKmk.Text = "損益科目"
        Me.TabPageSekiKssKmk.UseVisualStyleBackColor = True
        '
        'TabPageTsTshKmk
        '
        Me.TabPageTsTshKmk.Controls.Add(Me.tblTaisyakuList)
        Me.TabPageTsTshKmk.Location = New System.Drawing.Point(4, 22)
        Me.TabPageTsTshKmk.Name = "TabPageTsTshKmk"
        Me.TabPageTsTshKmk.Size = New System.Drawing.Size(776, 374)
        Me.TabPageTsTshKmk.TabIndex = 6
        Me.TabPageTsTshKmk.Text = "貸借科目"
        Me.TabPageTsTshKmk.UseVisualStyleBackColor = True
        '
        'tblSonekiList
        '
        Me.tblSonekiList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tblSonekiList.Location = New System.Drawing.Point(0, 0)
        Me.tblSonekiList.Name = "tblSonekiList"
        Me.tblSonekiList.Size = New System.Drawing.Size(776, 374)
        Me.tblSonekiList.TabIndex = 7
        Me.tblSonekiList.Template = Me.TmpTblGtbtSykeList
        '
        'tblTaisyakuList
        '
        Me.tblTaisyakuList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tblTaisyakuList.Location = New System.Drawing.Point(0, 0)
        Me.tblTaisyakuList.Name = "tblTaisyakuList"
        Me.tblTaisyakuList.Size = New System.Drawing.Size(776, 374)
        Me.tblTaisyakuList.TabIndex = 8
        Me.tblTaisyakuList.Template = Me.TmpTblGtbtSykeList
        '
        'CB02Form
        '
        Me.ClientSize = New System.Drawing.Size(792, 518)
        Me.Controls.Add(Me.TabCtrlSekiTsKmk)
        Me.Controls.Add(Me.CmbHjkmkHyoji)
        Me.Controls.Add(Me.TxtStkk)
        Me.Controls.Add(Me.BtnStkkk)
        Me.LblTitle.Text = "月別総括集計表"
        Me.Name = "CB02Form"
        Me.Text = "月別総括集計表"
        Me.Controls.SetChildIndex(Me.TabCtrlSekiTsKmk, 0)
        Me.Controls.SetChildIndex(Me.CmbHjkmkHyoji, 0)
        Me.Controls.SetChildIndex(Me.TxtStkk, 0)
        Me.Controls.SetChildIndex(Me.BtnStkkk, 0)
        Me.TabPageTsTshKmk.ResumeLayout(False)
        Me.TabPageSekiKssKmk.ResumeLayout(False)
        Me.TabCtrlSekiTsKmk.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents CmbHjkmkHyoji As System.Windows.Forms.ComboBox
    Friend WithEvents tblSonekiList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents tblTaisyakuList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents TmpTblGtbtSykeList As Cylelix.BRA.Nichijou.Player.TmpTblGtbtSykeList
    Friend WithEvents BtnStkkk As System.Windows.Forms.Button
    Friend WithEvents TabCtrlSekiTsKmk As System.Windows.Forms.TabControl
    Friend WithEvents TabPageSekiKssKmk As System.Windows.Forms.TabPage
    Friend WithEvents TabPageTsTshKmk As System.Windows.Forms.TabPage
    Friend WithEvents TxtStkk As System.Windows.Forms.TextBox
End Class
End Namespace
