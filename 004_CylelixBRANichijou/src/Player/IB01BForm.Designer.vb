Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IB01BForm
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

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

    Protected WithEvents TblIB01BList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF11 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnNext As System.Windows.Forms.Button
    Friend WithEvents LblAmount As System.Windows.Forms.Label
    Friend WithEvents TmpTblIB01BList1 As TmpTblIB01BList
    Friend WithEvents BtnEnd As System.Windows.Forms.Button
    Friend WithEvents BtnF3 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents LblLoading As System.Windows.Forms.Label
End Class
End Namespace
