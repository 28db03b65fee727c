Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DD01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

    'フォームがコンポーネントの一覧をクリーンアップするのに使用します。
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


    Friend WithEvents TmpTblSwkSysSkjList1 As Cylelix.BRA.Nichijou.Player.TmpTblSwkSysSkjList
    Friend WithEvents BtnHyjKk As System.Windows.Forms.Button
    Friend WithEvents TxtHyjKk As System.Windows.Forms.TextBox
    Friend WithEvents TblSwkSysSkjList As GrapeCity.Win.MultiRow.GcMultiRow
End Class
End Namespace
