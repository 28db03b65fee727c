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

    Friend WithEvents CmbHjkmkHyoji As System.Windows.Forms.ComboBox
    Friend WithEvents TblGtbtZndkList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents TmpTblGtbtZndkList As Cylelix.BRA.Nichijou.Player.TmpTblGtbtZndkList
    Friend WithEvents BtnStkkk As System.Windows.Forms.Button
    Friend WithEvents LblStkkk As System.Windows.Forms.TextBox
End Class
End Namespace
