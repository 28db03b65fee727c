Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CB02Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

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

    Friend WithEvents CmbHjkmkHyoji As System.Windows.Forms.ComboBox
    Friend WithEvents tblSonekiList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents tblTaisyakuList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents TmpTblGtbtSykeList As Cylelix.BRA.Nichijou.Player.TmpTblGtbtSykeList
    Friend WithEvents BtnStkkk As System.Windows.Forms.Button
    Friend WithEvents TabCtrlSekiTsKmk As System.Windows.Forms.TabControl
    Friend WithEvents TabPageSekiKssKmk As System.Windows.Forms.TabPage
    Friend WithEvents TabPageTsTshKmk As System.Windows.Forms.TabPage
    Friend WithEvents TxtStkk As System.Windows.Forms.TextBox
End Class
End Namespace
