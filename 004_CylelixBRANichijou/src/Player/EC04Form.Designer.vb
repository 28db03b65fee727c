Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EC04Form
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

    Friend WithEvents BtnClose As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnSakujyo As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents TmpTblBRADataHSList As Cylelix.BRA.Nichijou.Player.TmpTblBRADataHSList
    Public WithEvents TaiSyuDataList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents BtnF10 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF9 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
End Class
End Namespace
