Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FG02Form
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

    Friend WithEvents CmbKmkKb As System.Windows.Forms.ComboBox
    Friend WithEvents TblKmkList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents TmpTblTkyList1 As TmpTblKmkList
    Friend WithEvents ChckFirt As System.Windows.Forms.CheckBox
    Friend WithEvents lblField As System.Windows.Forms.Label
    Friend WithEvents CmbHyjMode As System.Windows.Forms.ComboBox
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF9 As Cylelix.BRA.Common.Player.UserContorl.BRAButton

    ' テンプレート
    Friend WithEvents TmpTblKmkList1 As TmpTblKmkList
    Friend WithEvents lblField0 As System.Windows.Forms.Label
    Friend WithEvents LblKmkCd As System.Windows.Forms.Label
    Friend WithEvents LblHjKmkCd As System.Windows.Forms.Label
    Friend WithEvents TxtKmkCd As System.Windows.Forms.TextBox
    Friend WithEvents TxtHjKmkCd As System.Windows.Forms.TextBox
End Class
End Namespace
