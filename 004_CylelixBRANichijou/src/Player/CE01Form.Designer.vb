Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CE01Form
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
        Me.TmpTblSekssList = New Cylelix.BRA.Nichijou.Player.TmpTblSekssList()
        Me.TblSekssList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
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
        'TblSekssList
        '
        Me.TblSekssList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TblSekssList.Location = New System.Drawing.Point(4, 76)
        Me.TblSekssList.Name = "TblSekssList"
        Me.TblSekssList.Size = New System.Drawing.Size(784, 400)
        Me.TblSekssList.TabIndex = 4
        Me.TblSekssList.Template = Me.TmpTblSekssList
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.Filter = "CSVファイル(*.csv)|*.csv"
        '
        'CE01Form
        '
        Me.ClientSize = New System.Drawing.Size(792, 518)
        Me.Controls.Add(Me.TblSekssList)
        Me.Controls.Add(Me.CmbKmkHjkmkHyoji)
        Me.Controls.Add(Me.TxtStkk)
        Me.Controls.Add(Me.BtnStkk)
        Me.LblTitle.Text = "損益計算書"
        Me.Name = "CE01Form"
        Me.Text = "損益計算書"
        Me.Controls.SetChildIndex(Me.TblSekssList, 0)
        Me.Controls.SetChildIndex(Me.CmbKmkHjkmkHyoji, 0)
        Me.Controls.SetChildIndex(Me.TxtStkk, 0)
        Me.Controls.SetChildIndex(Me.BtnStkk, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents CmbKmkHjkmkHyoji As System.Windows.Forms.ComboBox
    Friend WithEvents TxtStkk As System.Windows.Forms.TextBox
    Friend WithEvents TblSekssList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents BtnStkk As System.Windows.Forms.Button
    Friend WithEvents TmpTblSekssList As Cylelix.BRA.Nichijou.Player.TmpTblSekssList
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
End Class
End Namespace
