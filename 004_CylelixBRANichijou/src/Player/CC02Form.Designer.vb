Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CC02Form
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
        Me.LblStkkk = New System.Windows.Forms.TextBox()
        Me.CmbHjkmkHyoji = New System.Windows.Forms.ComboBox()
        Me.TmpTblGtbtZndkList = New Cylelix.BRA.Nichijou.Player.TmpTblGtbtZndkList()
        Me.TblGtbtZndkList = New GrapeCity.Win.MultiRow.GcMultiRow()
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
        Me.BtnStkkk.Text = "集計日付"
        Me.BtnStkkk.UseVisualStyleBackColor = True
        '
        'LblStkkk
        '
        Me.LblStkkk.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblStkkk.BackColor = System.Drawing.SystemColors.Control
        Me.LblStkkk.Location = New System.Drawing.Point(102, 49)
        Me.LblStkkk.Name = "LblStkkk"
        Me.LblStkkk.ReadOnly = True
        Me.LblStkkk.Size = New System.Drawing.Size(180, 20)
        Me.LblStkkk.TabIndex = 2
        Me.LblStkkk.TabStop = False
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
        'TblGtbtZndkList
        '
        Me.TblGtbtZndkList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TblGtbtZndkList.Location = New System.Drawing.Point(4, 76)
        Me.TblGtbtZndkList.Name = "TblGtbtZndkList"
        Me.TblGtbtZndkList.Size = New System.Drawing.Size(784, 400)
        Me.TblGtbtZndkList.TabIndex = 4
        Me.TblGtbtZndkList.Template = Me.TmpTblGtbtZndkList
        '
        'CC02Form
        '
        Me.ClientSize = New System.Drawing.Size(792, 518)
        Me.Controls.Add(Me.TblGtbtZndkList)
        Me.Controls.Add(Me.CmbHjkmkHyoji)
        Me.Controls.Add(Me.LblStkkk)
        Me.Controls.Add(Me.BtnStkkk)
        Me.LblTitle.Text = "月別合計残高試算表"
        Me.Name = "CC02Form"
        Me.Text = "月別合計残高試算表"
        Me.Controls.SetChildIndex(Me.TblGtbtZndkList, 0)
        Me.Controls.SetChildIndex(Me.CmbHjkmkHyoji, 0)
        Me.Controls.SetChildIndex(Me.LblStkkk, 0)
        Me.Controls.SetChildIndex(Me.BtnStkkk, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents CmbHjkmkHyoji As System.Windows.Forms.ComboBox
    Friend WithEvents TblGtbtZndkList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents TmpTblGtbtZndkList As Cylelix.BRA.Nichijou.Player.TmpTblGtbtZndkList
    Friend WithEvents BtnStkkk As System.Windows.Forms.Button
    Friend WithEvents LblStkkk As System.Windows.Forms.TextBox
End Class
End Namespace
