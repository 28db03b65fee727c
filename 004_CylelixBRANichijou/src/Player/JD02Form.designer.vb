Imports GrapeCity.Win.MultiRow

Namespace Player
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class JD02Form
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

        Protected WithEvents TblJD02SwkList As GcMultiRow
        Friend WithEvents TmpTblJD02SwkList1 As TmpTblJD02SwkList
        Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
        Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
        Friend WithEvents BtnF9 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    End Class
End Namespace
