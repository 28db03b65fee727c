Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IB01DForm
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

    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkSubFolder As System.Windows.Forms.CheckBox
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Protected WithEvents TblIB01DList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents LblBrowse As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents LblAmount As System.Windows.Forms.Label
    Friend WithEvents TmpTblIB01DList1 As Cylelix.BRA.Nichijou.Player.TmpTblIB01DList
    Friend WithEvents chkTaishoNenOnly As System.Windows.Forms.CheckBox
    Friend WithEvents bgwFileSearch As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboRemovableList As System.Windows.Forms.ComboBox
    Friend WithEvents RadioRemovable As System.Windows.Forms.RadioButton
    Friend WithEvents RadioReference As System.Windows.Forms.RadioButton
End Class
End Namespace
