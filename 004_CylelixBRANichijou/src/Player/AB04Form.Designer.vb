Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AB04Form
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

    Friend WithEvents CmbZeikubun As System.Windows.Forms.ComboBox
    Friend WithEvents TblKnjkmkList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnSelectReset As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEntry As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnClose As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents LblCmbTitle As System.Windows.Forms.Label
    Friend WithEvents TmpTblKnjkmkZeikuList1 As Cylelix.BRA.Nichijou.Player.TmpTblKnjkmkZeikuList
    Friend WithEvents CmbKmkMainCd As System.Windows.Forms.ComboBox
End Class
End Namespace
