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

    Friend WithEvents CmbNjGtjHj As System.Windows.Forms.ComboBox
    Friend WithEvents CmbKjNHj As System.Windows.Forms.ComboBox
    Friend WithEvents CmbGtHj As System.Windows.Forms.ComboBox
    Friend WithEvents TblNjGjThhList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents TmpTblNjThhList As Global.Cylelix.BRA.Nichijou.Player.TmpTblNjThhList
    Friend WithEvents TmpTblGjThhList As Global.Cylelix.BRA.Nichijou.Player.TmpTblGjThhList
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
End Class
End Namespace
