Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CA02Form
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
        Me.BtnStkk = New System.Windows.Forms.Button()
        Me.LblStkk = New System.Windows.Forms.TextBox()
        Me.CmbHjkmkHyoji = New System.Windows.Forms.ComboBox()
        Me.TmpTblZndkList = New Cylelix.BRA.Nichijou.Player.TmpTblZndkList()
        Me.TblZndkList = New GrapeCity.Win.MultiRow.GcMultiRow()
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
        Me.BtnStkk.Text = "集計日付"
        Me.BtnStkk.UseVisualStyleBackColor = True
        '
        'LblStkk
        '
        Me.LblStkk.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblStkk.BackColor = System.Drawing.SystemColors.Control
        Me.LblStkk.Location = New System.Drawing.Point(102, 49)
        Me.LblStkk.Name = "LblStkk"
        Me.LblStkk.ReadOnly = True
        Me.LblStkk.Size = New System.Drawing.Size(180, 20)
        Me.LblStkk.TabIndex = 2
        Me.LblStkk.TabStop = False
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
        'TblZndkList
        '
        Me.TblZndkList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TblZndkList.Location = New System.Drawing.Point(4, 76)
        Me.TblZndkList.Name = "TblZndkList"
        Me.TblZndkList.Size = New System.Drawing.Size(784, 400)
        Me.TblZndkList.TabIndex = 4
        Me.TblZndkList.Template = Me.TmpTblZndkList
        '
        'CA02Form
        '
        Me.ClientSize = New System.Drawing.Size(792, 518)
        Me.Controls.Add(Me.TblZndkList)
        Me.Controls.Add(Me.CmbHjkmkHyoji)
        Me.Controls.Add(Me.LblStkk)
        Me.Controls.Add(Me.BtnStkk)
        Me.LblTitle.Text = "合計残高試算表"
        Me.Name = "CA02Form"
        Me.Text = "合計残高試算表"
        Me.Controls.SetChildIndex(Me.TblZndkList, 0)
        Me.Controls.SetChildIndex(Me.CmbHjkmkHyoji, 0)
        Me.Controls.SetChildIndex(Me.LblStkk, 0)
        Me.Controls.SetChildIndex(Me.BtnStkk, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents CmbHjkmkHyoji As ComboBox
    Friend WithEvents BtnStkk As Button
    Friend WithEvents LblStkk As TextBox
    Friend WithEvents TblZndkList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents TmpTblZndkList As TmpTblZndkList
End Class
End Namespace
