Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IN01Form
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Protected WithEvents TblKjAnbnHrList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents BtnSwkSksi As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnF1 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF7 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF10 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents TmpTblKjAnbnHrList1 As Cylelix.BRA.Nichijou.Player.TmpTblKjAnbnHrList
    Friend WithEvents RowEdit As Cylelix.BRA.Common.Player.UserContorl.RowEdit
End Class
End Namespace
