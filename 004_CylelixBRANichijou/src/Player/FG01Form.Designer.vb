Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FG01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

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

    Friend WithEvents TblTkyList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents groupBoxKamoku As System.Windows.Forms.GroupBox
    Friend WithEvents RdiKskt As System.Windows.Forms.RadioButton
    Friend WithEvents RdiKrkt As System.Windows.Forms.RadioButton
    Friend WithEvents TmpTblTkyList1 As TmpTblTkyList
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents LblNo As Label
    Friend WithEvents NumTxtNo As TextBox
End Class
End Namespace
