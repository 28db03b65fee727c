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

    Friend WithEvents CmbHjkmkHyoji As ComboBox
    Friend WithEvents BtnStkk As Button
    Friend WithEvents LblStkk As TextBox
    Friend WithEvents TblZndkList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents TmpTblZndkList As TmpTblZndkList
End Class
End Namespace
