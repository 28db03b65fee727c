Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Common.Player.UserContorl
Imports GrapeCity.Win.MultiRow

Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FH02Form
    Inherits BRABaseForm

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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtKwdMei As System.Windows.Forms.TextBox
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents BtnEnter As BRAButton
    Friend WithEvents BtnEsc As BRAButton
    Friend WithEvents TmpTblJriList1 As TmpTblJriList
    Friend WithEvents TblJriList As GcMultiRow

End Class
End Namespace
