Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EA01Form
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnSnsy As System.Windows.Forms.Button
    Friend WithEvents TblTsyDataList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents TmpTblIndexSakuse As TmpTblIndexSakuse

    Friend WithEvents BtnClose As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnJikkou As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnSelectedAll As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnSelectedNone As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents Panel2 As Panel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RdiAsking As RadioButton
    Friend WithEvents RdiAllCopy As RadioButton
    Friend WithEvents Label3 As Label
    Friend WithEvents BtnNewFld As Button
    Friend WithEvents TxtSnsysk As TextBox
    Friend WithEvents TxtHozonSk As TextBox
End Class
End Namespace
