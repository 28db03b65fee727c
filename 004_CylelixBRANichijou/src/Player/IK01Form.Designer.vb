Namespace Player
Partial Class IK01Form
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

    Protected WithEvents TblSwkjrList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbTrhkbr As System.Windows.Forms.ComboBox
    Friend WithEvents TmpTblSwkjrList1 As TmpTblSwkjrList
    Friend WithEvents BtnF1 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF2 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF7 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF9 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF10 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF12 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents RowEdit As Cylelix.BRA.Common.Player.UserContorl.RowEdit
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents BtnZeikuritsu As System.Windows.Forms.Button

    Private _khnjhTbl As Cylelix.BRA.Common.Common.T000_khnjh
    Private _knjkmkTbl As System.Collections.Generic.List(Of Cylelix.BRA.Common.Common.T002_knjkmk)
    Private _t006CodeRecordList As System.Collections.Generic.List(Of Cylelix.BRA.Common.Common.T006_cd)
    Private _snimtoGamenId As String
    Private _selectedSwkjrList As System.Collections.Generic.List(Of Cylelix.BRA.Common.Common.T003_swkjr)
    Private _kousinFlg As Boolean
    Private _swkjrList As System.Collections.Generic.List(Of Cylelix.BRA.Common.Common.T003_swkjr)
    Private _showSwkjrList As System.Collections.Generic.List(Of Cylelix.BRA.Common.Common.T003_swkjr)
    Private _knjkmkMstList As System.Collections.Generic.List(Of Cylelix.BRA.Nichijou.Common.KnjkmkMst)
    Private _copyRowClipboard As System.Collections.Generic.List(Of Object)
    Private _copyRowReadOnly As System.Collections.Generic.List(Of Boolean)
    Private _printSearchSwkKbn As Integer
    Private _selectedStr As String
    Private _keyWordSeted As Boolean
    Private _hiddenSwkjrList As System.Collections.Generic.List(Of Cylelix.BRA.Common.Common.T003_swkjr)
    Private _isKsonRowDeleted As Boolean
    Private _motoHjKmkCdKasei As Boolean
    Private _motoKoshinFlg As Boolean
    Private _motoZKbnKasei As Boolean
    Private _available税区分CodeCollection As Cylelix.BRA.Nichijou.Common.SortedZeikubunCodeCollection
End Class
End Namespace
