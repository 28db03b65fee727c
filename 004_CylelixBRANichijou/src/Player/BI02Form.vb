' Designer half of a partial Windows Forms class that derives from BRABusinessBaseForm. It
' declares the form's controls: several GcMultiRow grids, date text boxes, a panel with a label
' and two buttons, and menu navigation buttons. It also declares private fields that the other
' half of the class reads and writes. These fields keep cached table records, a menu state,
' running indexes and slip numbers, tax-category models and a summary string between event
' handlers of one form instance. Dispose releases the designer container before handing off to the
' base form.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports GrapeCity.Win.MultiRow
Imports GrapeCity.Win.MultiRow.Structures
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Common.ButtonType
Imports Cylelix.BRA.Nichijou.Common.FkjyshrSearch
Imports Cylelix.BRA.Nichijou.Common.Kanjo_Common
Imports Cylelix.BRA.Nichijou.Common.NCJConst
Imports Cylelix.BRA.Nichijou.Common.NyushoShukkinLib
Imports Cylelix.BRA.Common
Imports Cylelix.BRA.Common.Common
Imports System.Drawing
Imports System.Data.SqlClient
Imports Cylelix.BRA.Nichijou.SharedUtilities
Imports Cylelix.BRA.Nichijou.Common.ShiwakeSitei

Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BI02Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' This grid is Protected WithEvents, so a derived form can reach it and can attach its own
    ''' handlers with Handles clauses.
    ''' </summary>
    Protected WithEvents TblMenuNyryList As GrapeCity.Win.MultiRow.GcMultiRow
    ''' <summary>
    ''' These template instances use types from this project's Player namespace rather than types
    ''' from the GrapeCity library.
    ''' </summary>
    Friend WithEvents TmpTblMenuNyryList1 As Cylelix.BRA.Nichijou.Player.TmpTblMenuNyryList
    Friend WithEvents TmpTblMenuNyryCdList1 As Cylelix.BRA.Nichijou.Player.TmpTblMenuNyryCdList
    Protected WithEvents LblDnpyBng As System.Windows.Forms.Label
    ''' <summary>
    ''' The date is split into separate day, month and year text boxes, so any code that builds a
    ''' date must combine all three.
    ''' </summary>
    Protected WithEvents TxtDay As System.Windows.Forms.TextBox
    Protected WithEvents Label4 As System.Windows.Forms.Label
    Protected WithEvents TxtMonth As System.Windows.Forms.TextBox
    Protected WithEvents Label5 As System.Windows.Forms.Label
    Protected WithEvents TxtYear As System.Windows.Forms.TextBox
    Protected WithEvents Label6 As System.Windows.Forms.Label
    Protected WithEvents lblDate As System.Windows.Forms.Label
    ''' <summary>
    ''' This panel holds one label and two buttons, which lets the form show the confirmation in
    ''' place instead of opening a separate window.
    ''' </summary>
    Friend WithEvents PnlConfirm As System.Windows.Forms.Panel
    Friend WithEvents lblConfirm As System.Windows.Forms.Label
    Friend WithEvents BtnConfirmNo As System.Windows.Forms.Button
    Friend WithEvents BtnConfirmYes As System.Windows.Forms.Button
    Friend WithEvents PnlMenu As System.Windows.Forms.Panel
    Friend WithEvents GrpSummary As System.Windows.Forms.GroupBox
    Friend WithEvents TxtSummary As System.Windows.Forms.TextBox
    Friend WithEvents GrpMoney As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' TxtMoney uses the common library's NumberText rather than a plain TextBox.
    ''' </summary>
    Friend WithEvents TxtMoney As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents LblMenuBottom As System.Windows.Forms.Label
    Friend WithEvents GrpMenu As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These seven grids are Friend, so any code in the same assembly can reach them.
    ''' </summary>
    Friend WithEvents TblKsktzKbnList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents TblKrktzKbnList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents TblTrhkDtlHjKmkList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents TblTrhkDtlList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents TblTrhkHjKmkList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents TblTrhkNyList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents TblTrhkBrList As GrapeCity.Win.MultiRow.GcMultiRow
    ''' <summary>
    ''' The navigation buttons are Public, unlike most controls here, so code outside the assembly
    ''' can reach them.
    ''' </summary>
    Public WithEvents BtnMenuNext As System.Windows.Forms.Button
    Public WithEvents BtnMenuPrev As System.Windows.Forms.Button
    Friend WithEvents PnlDate As System.Windows.Forms.Panel
    Protected WithEvents TxtMenuDay As Cylelix.BRA.Nichijou.Common.NumberText
    Protected WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents LblMenuMiddle As System.Windows.Forms.Label
    Friend WithEvents LblMenuTop As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnZeikuritsu As System.Windows.Forms.Button

#Region "メンバー変数"
    ''' <summary>
    ''' _khnjhTbl and _nyryklockTbl each hold a single record, while the others are lists. All of
    ''' them stay Nothing until they are assigned.
    ''' </summary>
    Private _khnjhTbl As T000_khnjh
    Private _knjkmkTbl As List(Of T002_knjkmk)
    Private _mnnyrykTbl As List(Of T005_mnnyryk)
    Private _nyryklockTbl As T009_nyryklock
    Private _t006CodeRecordList As List(Of T006_cd)

    Private _state As NCJ_MENU_STATE
    '登録時に作成中の仕訳データのレコードインデックス
    Private _trhkBrIndex As Integer
    '登録時に作成中の仕訳伝票番号
    Private _trhkBrNo As Integer
    '登録時に作成中の入金伝票番号
    Private _trhkNyIndex As Integer
    ''' <summary>
    ''' Like the other Integer counters here, this defaults to 0 until it is assigned.
    ''' </summary>
    Private _trhkNyNo As Integer
    '登録時に作成中の入金集計データのレコードインデックス
    Private _trhkHjkmkIndex As Integer
    '登録時に作成中の入金集計科目コード
    Private _trhkHjkmkCd As String
    '登録時に作成中の差引データのレコードインデックス
    Private _trhkDtlIndex As Integer
    '登録時に作成中の差引伝票番号
    Private _trhkDtlNo As Integer
    '登録時に作成中の差引集計テーブルのレコードインデックス
    Private _trhkDtlHjkmkIndex As Integer
    '登録時に作成中の差引集計科目コード
    Private _trhkDtlHjkmkCd As String

    ''' <summary>
    ''' The debit side and the credit side each keep their own tax-category model.
    ''' </summary>
    Private _karikataZeikubunCode As ZeikubunListSpreadModel
    Private _kashikataZeikubunCode As ZeikubunListSpreadModel

    Private _summary As String

    '初期表示時に作成したグループのID格納変数

#End Region
    ''' <summary>
    ''' その他コードグループから集計科目として取得する科目コードの区分
    ''' </summary>
    ''' <remarks>0:科目コード ,1:科目枝番</remarks>
    Private _krktKmkCdKbn, _ksktKmkCdKbn As Integer
    ''' <summary>
    ''' その他コードグループから各科目の借方科目、貸方科目を取得するための科目コードの区分を取得したリスト
    ''' </summary>
    ''' <remarks>0:科目コード ,1:科目枝番</remarks>
    Private _krksKmkKbn As Integer
    ''' <summary>
    ''' 初期表示時にフォーカスを与えるコントロール
    ''' </summary>
    Private _focus As Control

    ''' <summary>
    ''' Because this is an IEnumerable, enumerating it again re-runs any deferred query behind it.
    ''' </summary>
    Private _available税区分CodeCollection As IEnumerable(Of ZeikubunCode)

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the components
        ' throws.
        Try
            ' When disposing is False the call comes from the finalizer path, so the managed
            ' container is left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
