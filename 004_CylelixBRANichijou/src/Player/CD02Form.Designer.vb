Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CD02Form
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.BtnStkk = New System.Windows.Forms.Button()
        Me.TxtStkk = New System.Windows.Forms.TextBox()
        Me.CmbKmkHjkmkHyoji = New System.Windows.Forms.ComboBox()
        Me.LblZeiritsuKubun = New System.Windows.Forms.Label()
        Me.CmbZeiritsuKubun = New System.Windows.Forms.ComboBox()
        Me.TabCtrlSekiTsKmk = New System.Windows.Forms.TabControl()
        Me.TabPageSekiKssKmk = New System.Windows.Forms.TabPage()
        Me.TabPageTsTshKmk = New System.Windows.Forms.TabPage()
        Me.TmpTblSekiKssKmkList = New Cylelix.BRA.Nichijou.Player.TmpTblSekiKssKmkList()
        Me.tblSonekiList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.tblTaisyakuList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.TabCtrlSekiTsKmk.SuspendLayout()
        Me.TabPageSekiKssKmk.SuspendLayout()
        Me.TabPageTsTshKmk.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnStkk
        '
        Me.BtnStkk.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnStkk.Location = New System.Drawing.Point(8, 48)
        Me.BtnStkk.Name = "BtnStkk"
        Me.BtnStkk.Size = New System.Drawing.Size(90, 22)
        Me.BtnStkk.TabIndex = 1
        Me.BtnStkk.TabStop = False
        Me.BtnStkk.Text = "集計期間"
        Me.BtnStkk.UseVisualStyleBackColor = True
        '
        'TxtStkk
        '
        Me.TxtStkk.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtStkk.BackColor = System.Drawing.SystemColors.Control
        Me.TxtStkk.Location = New System.Drawing.Point(102, 49)
        Me.TxtStkk.Name = "TxtStkk"
        Me.TxtStkk.ReadOnly = True
        Me.TxtStkk.Size = New System.Drawing.Size(220, 20)
        Me.TxtStkk.TabIndex = 2
        Me.TxtStkk.TabStop = False
        '
        'CmbKmkHjkmkHyoji
        '
        Me.CmbKmkHjkmkHyoji.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKmkHjkmkHyoji.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbKmkHjkmkHyoji.FormattingEnabled = True
        Me.CmbKmkHjkmkHyoji.Location = New System.Drawing.Point(330, 48)
        Me.CmbKmkHjkmkHyoji.Name = "CmbKmkHjkmkHyoji"
        Me.CmbKmkHjkmkHyoji.Size = New System.Drawing.Size(180, 21)
        Me.CmbKmkHjkmkHyoji.TabIndex = 3
        '
        'LblZeiritsuKubun
        '
        Me.LblZeiritsuKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblZeiritsuKubun.Location = New System.Drawing.Point(520, 48)
        Me.LblZeiritsuKubun.Name = "LblZeiritsuKubun"
        Me.LblZeiritsuKubun.Size = New System.Drawing.Size(70, 21)
        Me.LblZeiritsuKubun.TabIndex = 4
        Me.LblZeiritsuKubun.Text = "税率"
        Me.LblZeiritsuKubun.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbZeiritsuKubun
        '
        Me.CmbZeiritsuKubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbZeiritsuKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbZeiritsuKubun.FormattingEnabled = True
        Me.CmbZeiritsuKubun.Location = New System.Drawing.Point(594, 48)
        Me.CmbZeiritsuKubun.Name = "CmbZeiritsuKubun"
        Me.CmbZeiritsuKubun.Size = New System.Drawing.Size(180, 21)
        Me.CmbZeiritsuKubun.TabIndex = 5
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
        Me.TabCtrlSekiTsKmk.TabIndex = 6
        '
        'TabPageSekiKssKmk
        '
        Me.TabPageSekiKssKmk.Controls.Add(Me.tblSonekiList)
        Me.TabPageSekiKssKmk.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSekiKssKmk.Name = "TabPageSekiKssKmk"
        Me.TabPageSekiKssKmk.Size = New System.Drawing.Size(776, 374)
        Me.TabPageSekiKssKmk.TabIndex = 7
        Me.TabPageSekiKssKmk.Text = "損益科目"
        Me.TabPageSekiKssKmk.UseVisualStyleBackColor = True
        '
        'TabPageTsTshKmk
        '
        Me.TabPageTsTshKmk.Controls.Add(Me.tblTaisyakuList)
        Me.TabPageTsTshKmk.Location = New System.Drawing.Point(4, 22)
        Me.TabPageTsTshKmk.Name = "TabPageTsTshKmk"
        Me.TabPageTsTshKmk.Size = New System.Drawing.Size(776, 374)
        Me.TabPageTsTshKmk.TabIndex = 8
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
        Me.tblSonekiList.TabIndex = 9
        Me.tblSonekiList.Template = Me.TmpTblSekiKssKmkList
        '
        'tblTaisyakuList
        '
        Me.tblTaisyakuList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tblTaisyakuList.Location = New System.Drawing.Point(0, 0)
        Me.tblTaisyakuList.Name = "tblTaisyakuList"
        Me.tblTaisyakuList.Size = New System.Drawing.Size(776, 374)
        Me.tblTaisyakuList.TabIndex = 10
        Me.tblTaisyakuList.Template = Me.TmpTblSekiKssKmkList
        '
        'CD02Form
        '
        Me.ClientSize = New System.Drawing.Size(792, 518)
        Me.Controls.Add(Me.TabCtrlSekiTsKmk)
        Me.Controls.Add(Me.CmbZeiritsuKubun)
        Me.Controls.Add(Me.LblZeiritsuKubun)
        Me.Controls.Add(Me.CmbKmkHjkmkHyoji)
        Me.Controls.Add(Me.TxtStkk)
        Me.Controls.Add(Me.BtnStkk)
        Me.LblTitle.Text = "消費税等区分計算書"
        Me.Name = "CD02Form"
        Me.Text = "消費税等区分計算書"
        Me.Controls.SetChildIndex(Me.TabCtrlSekiTsKmk, 0)
        Me.Controls.SetChildIndex(Me.CmbZeiritsuKubun, 0)
        Me.Controls.SetChildIndex(Me.LblZeiritsuKubun, 0)
        Me.Controls.SetChildIndex(Me.CmbKmkHjkmkHyoji, 0)
        Me.Controls.SetChildIndex(Me.TxtStkk, 0)
        Me.Controls.SetChildIndex(Me.BtnStkk, 0)
        Me.TabPageTsTshKmk.ResumeLayout(False)
        Me.TabPageSekiKssKmk.ResumeLayout(False)
        Me.TabCtrlSekiTsKmk.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents CmbKmkHjkmkHyoji As System.Windows.Forms.ComboBox
    Friend WithEvents LblZeiritsuKubun As System.Windows.Forms.Label
    Friend WithEvents CmbZeiritsuKubun As System.Windows.Forms.ComboBox
    Friend WithEvents TabCtrlSekiTsKmk As System.Windows.Forms.TabControl
    Friend WithEvents TabPageSekiKssKmk As System.Windows.Forms.TabPage
    Friend WithEvents TabPageTsTshKmk As System.Windows.Forms.TabPage
    Friend WithEvents BtnStkk As System.Windows.Forms.Button
    Friend WithEvents TxtStkk As System.Windows.Forms.TextBox
    Friend WithEvents TmpTblSekiKssKmkList As Cylelix.BRA.Nichijou.Player.TmpTblSekiKssKmkList
    Friend WithEvents tblTaisyakuList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents tblSonekiList As GrapeCity.Win.MultiRow.GcMultiRow
End Class
End Namespace
