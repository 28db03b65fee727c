Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AB01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

    'Form overrides dispose to clean up the component list.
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
    
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CmbKmkMainCd As System.Windows.Forms.ComboBox
    Friend WithEvents TblKnjkmkList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnKmkSakusei As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnHjkmkSakusei As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnPrint As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnDelete As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnHenko As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnClose As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents TmpTblKnjkmkList1 As Cylelix.BRA.Nichijou.Player.TmpTblKnjkmkList
    Friend WithEvents BtnZeikuBatch As System.Windows.Forms.Button
    Friend WithEvents TmpTblKnjkmkList2 As Cylelix.BRA.Nichijou.Player.TmpTblKnjkmkList2
End Class
End Namespace
