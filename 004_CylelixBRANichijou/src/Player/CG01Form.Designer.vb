Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CG01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
        Me.CmbNjGtjHj = New System.Windows.Forms.ComboBox()
        Me.CmbKjNHj = New System.Windows.Forms.ComboBox()
        Me.CmbGtHj = New System.Windows.Forms.ComboBox()
        Me.TmpTblNjThhList = New Global.Cylelix.BRA.Nichijou.Player.TmpTblNjThhList()
        Me.TmpTblGjThhList = New Global.Cylelix.BRA.Nichijou.Player.TmpTblGjThhList()
        Me.TblNjGjThhList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.SuspendLayout()
        '
        'CmbNjGtjHj
        '
        Me.CmbNjGtjHj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbNjGtjHj.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbNjGtjHj.FormattingEnabled = True
        Me.CmbNjGtjHj.Location = New System.Drawing.Point(8, 48)
        Me.CmbNjGtjHj.Name = "CmbNjGtjHj"
        Me.CmbNjGtjHj.Size = New System.Drawing.Size(150, 21)
        Me.CmbNjGtjHj.TabIndex = 1
        '
        'CmbKjNHj
        '
        Me.CmbKjNHj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKjNHj.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbKjNHj.FormattingEnabled = True
        Me.CmbKjNHj.Location = New System.Drawing.Point(166, 48)
        Me.CmbKjNHj.Name = "CmbKjNHj"
        Me.CmbKjNHj.Size = New System.Drawing.Size(180, 21)
        Me.CmbKjNHj.TabIndex = 2
        '
        'CmbGtHj
        '
        Me.CmbGtHj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbGtHj.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbGtHj.FormattingEnabled = True
        Me.CmbGtHj.Location = New System.Drawing.Point(354, 48)
        Me.CmbGtHj.Name = "CmbGtHj"
        Me.CmbGtHj.Size = New System.Drawing.Size(100, 21)
        Me.CmbGtHj.TabIndex = 3
        '
        'TblNjGjThhList
        '
        Me.TblNjGjThhList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TblNjGjThhList.Location = New System.Drawing.Point(4, 76)
        Me.TblNjGjThhList.Name = "TblNjGjThhList"
        Me.TblNjGjThhList.Size = New System.Drawing.Size(784, 400)
        Me.TblNjGjThhList.TabIndex = 4
        Me.TblNjGjThhList.Template = Me.TmpTblNjThhList
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.Filter = "CSVファイル(*.csv)|*.csv"
        '
        'CG01Form
        '
        Me.ClientSize = New System.Drawing.Size(792, 518)
        Me.Controls.Add(Me.TblNjGjThhList)
        Me.Controls.Add(Me.CmbGtHj)
        Me.Controls.Add(Me.CmbKjNHj)
        Me.Controls.Add(Me.CmbNjGtjHj)
        Me.LblTitle.Text = "年次対比表"
        Me.Name = "CG01Form"
        Me.Text = "年次対比表"
        Me.Controls.SetChildIndex(Me.TblNjGjThhList, 0)
        Me.Controls.SetChildIndex(Me.CmbGtHj, 0)
        Me.Controls.SetChildIndex(Me.CmbKjNHj, 0)
        Me.Controls.SetChildIndex(Me.CmbNjGtjHj, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents CmbNjGtjHj As System.Windows.Forms.ComboBox
    Friend WithEvents CmbKjNHj As System.Windows.Forms.ComboBox
    Friend WithEvents CmbGtHj As System.Windows.Forms.ComboBox
    Friend WithEvents TblNjGjThhList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents TmpTblNjThhList As Global.Cylelix.BRA.Nichijou.Player.TmpTblNjThhList
    Friend WithEvents TmpTblGjThhList As Global.Cylelix.BRA.Nichijou.Player.TmpTblGjThhList
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
End Class
End Namespace
