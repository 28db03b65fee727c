Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IB01FForm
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

    Protected WithEvents TblIB01FList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF1 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents TmpTblIB01EList1 As Cylelix.BRA.Nichijou.Player.TmpTblIB01EList
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents CmbDispOrder As ComboBox
    Friend WithEvents BtnF10 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF9 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents LblAmount As Label
    Friend WithEvents BtnF11 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents LblLoading As Label
    Friend WithEvents BtnF3 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents CmbPublic As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents CmbAgriculture As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents CmbRealEstate As ComboBox
    Friend WithEvents Label3 As Label
End Class
End Namespace
