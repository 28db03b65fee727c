Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EC03Form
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

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtJgynusiMei As System.Windows.Forms.TextBox
    Friend WithEvents TxtKainNoStart As System.Windows.Forms.TextBox
    Friend WithEvents TxtKainNoEnd As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtSishKsnStartYear As System.Windows.Forms.TextBox
    Friend WithEvents TxtSishKsnStartMonth As System.Windows.Forms.TextBox
    Friend WithEvents TxtSishKsnStartDay As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtSishKsnEndDay As System.Windows.Forms.TextBox
    Friend WithEvents TxtSishKsnEndMonth As System.Windows.Forms.TextBox
    Friend WithEvents TxtSishKsnEndYear As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtSskCdEnd As System.Windows.Forms.TextBox
    Friend WithEvents TxtSskCdStart As System.Windows.Forms.TextBox
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents BtnClose As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnSakujyo As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents TmpTblBRADataHSList As Cylelix.BRA.Nichijou.Player.TmpTblBRADataHSList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RdiOrJyKenSearch As System.Windows.Forms.RadioButton
    Friend WithEvents RdiAndJyKenSearch As System.Windows.Forms.RadioButton
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents TaiSyuDataList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents BtnF3 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF10 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF9 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbPath As System.Windows.Forms.ComboBox
    Friend WithEvents chkTaishoNenOnly As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbSskCdTo As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSskCdFrom As System.Windows.Forms.ComboBox
    Friend WithEvents BtnF4 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents txtKaiknen As Cylelix.BRA.Nichijou.Common.NumberText
End Class
End Namespace
