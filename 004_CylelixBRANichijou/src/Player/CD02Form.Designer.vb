Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CD02Form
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CmbKmkHjkmkHyoji As System.Windows.Forms.ComboBox
    Friend WithEvents LblZeiritsuKubun As System.Windows.Forms.Label
    Friend WithEvents CmbZeiritsuKubun As System.Windows.Forms.ComboBox
    Friend WithEvents TabCtrlSekiTsKmk As System.Windows.Forms.TabControl
    Friend WithEvents TabPageSekiKssKmk As System.Windows.Forms.TabPage
    Friend WithEvents TabPageTsTshKmk As System.Windows.Forms.TabPage
    Friend WithEvents BtnStkk As System.Windows.Forms.Button
    Friend WithEvents TxtStkk As System.Windows.Forms.TextBox
    Friend WithEvents TmpTblSekiKssKmkList As Cylelix.BRA.Nichijou.Player.TmpTblSekiKssKmkList
    Friend WithEvents tblTaisyakuList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents tblSonekiList As GrapeCity.Win.MultiRow.GcMultiRow
End Class
End Namespace
