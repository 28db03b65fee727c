Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IP02Form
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

    Friend WithEvents TblJfkSelectList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TmpTblJfkSelectList As Cylelix.BRA.Nichijou.Player.TmpTblJfkSelectList
    Friend WithEvents BtEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF1 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF10 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF11 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
End Class
End Namespace
