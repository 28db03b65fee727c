Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IB01EForm
    Inherits Global.Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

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

    Protected WithEvents TblIB01EList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents BtnEsc As Global.Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEnter As Global.Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents TmpTblIB01EList1 As Nichijou.Player.TmpTblIB01EList
    Friend WithEvents BtnF10 As Global.Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF9 As Global.Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents LblAmount As System.Windows.Forms.Label
    Friend WithEvents BtnF11 As Global.Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents LblLoading As System.Windows.Forms.Label
    Friend WithEvents BtnF3 As Global.Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents chkDoNotOverride As System.Windows.Forms.CheckBox
    Friend WithEvents chkSecretFunction As System.Windows.Forms.CheckBox

End Class
End Namespace
