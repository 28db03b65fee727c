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

    Friend WithEvents CmbKmkHjkmkHyoji As System.Windows.Forms.ComboBox
    Friend WithEvents TxtStkk As System.Windows.Forms.TextBox
    Friend WithEvents TblSekssList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents BtnStkk As System.Windows.Forms.Button
    Friend WithEvents TmpTblSekssList As Cylelix.BRA.Nichijou.Player.TmpTblSekssList
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
End Class
End Namespace
