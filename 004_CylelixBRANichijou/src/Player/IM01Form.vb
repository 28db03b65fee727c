' Code-behind for a form that, on load, reads the contract-year record from the shared session and
' uses its business-type code and three flags to fetch the controlled-account list. It then hands
' off to the form's initialization routine. The private fields below hold the lists and flags that
' the rest of the form shares. Every load failure is routed to the common exception handler, and
' both entry and exit are logged.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Common


Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class IM01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

    '入力情報取込

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base class Dispose still runs even if disposing the component
        ' container throws.
        Try
            ' The container is disposed only on an explicit Dispose call, and only when the
            ' designer created it, since it may be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Protected WithEvents TblNyrykJrList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents TmpTblNyrykJrList1 As Cylelix.BRA.Nichijou.Player.TmpTblNyrykJrList
    Friend WithEvents BtnF1 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF2 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF7 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF9 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF10 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents RowEdit As Cylelix.BRA.Common.Player.UserContorl.RowEdit

#Region "変数"

    '=============================================
    '契約年度テーブル
    '=============================================
    Private _khnjhTbl As T000_khnjh

    ' 制御科目テーブル
    Private _knjkmkTbl As List(Of T002_knjkmk)

    '総勘定入力データテーブル
    Private _mnnyrykTbl As List(Of T005_mnnyryk)

    '総勘定入力データ退避テーブル
    Private _mnnyrykSaiBanTbl As List(Of T005_mnnyryk)

    '更新したかを制御する変数
    Private _isKousin As Boolean

    Private _trhkBrList As List(Of String)      '取引区分関連_トリガー
    Private _trhkNyList As List(Of String)      '取引区分関連_内容 

    '振り替え伝票内訳入力画面
    Private _trhkDtlList As List(Of String)

    '科目追加用
    Private _kmkList As List(Of T002_knjkmk)

    '【20140314】摘要・相手科目に値を再設定する処理を追加 mantis#1904-start
    Private _knjkmkMstList As List(Of Common.KnjkmkMst)
    '【20140314】摘要・相手科目に値を再設定する処理を追加 mantis#1904-end

    ' 日常 審査モード開始__20210729: 発生日の値についてコピー＆貼付ができるように対応 Start
    ' 総勘定入力情報クリップボード
    Private _copyRowClipboard As List(Of Object)
    ' 日常 審査モード開始__20220302:コピー＆貼付の発生日を入出金日付のロジックでチェック Start
    ' コピー行を読み込み専用にするかのフラグ
    Private _copyRowReadOnly As List(Of Boolean)
    ' 日常 審査モード開始__20220302 End
    ' 日常 審査モード開始__20210729 End

    ' 日常 審査モード開始__20201127: 科目入力項目ダイアログ_設定ボタン押下後にログインエラー発生 Start
    Private _selectedStr As String
    ' 日常 審査モード開始__20201127 End

    Private _canPaste As Boolean
    Private _keyWordSeted As Boolean

    '総勘定科目マスタ用
    Private _hiddenMnnyrykList As List(Of T005_mnnyryk)

    '総勘定入力画面得の行変更があったかどうかの判定用(行追加、行削除、でリストが更新された場合には、再度リストを再設定するため、逆に変更なしでタブ変更をしても処理をスルーできる)

    ' 操作行
    'V2.9.0：add：start
    Private _isKsonRowDeleted As Boolean
    'V2.9.0：add：end

    '総勘定科目マスタから摘要を取得する場合の変更前の各項目値保持用(科目、補助科目、取引区分)
    Private _motoHjKmkCdKasei As Boolean
    Private _motoKoshinFlg As Boolean
    Private _motoZKbnKasei As Boolean

#End Region

    Private Sub IM01Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim commonFLayer As NichijouCommonFLayer
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' If the session attribute is missing, _khnjhTbl becomes Nothing and the member access
            ' on the next line throws, which falls through to the general Catch.
            _khnjhTbl = CType(Common.BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            commonFLayer = New NichijouCommonFLayer()
            ' The business-type code and the three flags are converted with CByte and CBool. A
            ' value that cannot be converted throws InvalidCastException and is handled by the
            ' general Catch.
            _knjkmkTbl = commonFLayer.SearchKnjkmkList(CByte(_khnjhTbl.Gysh_kbn), CBool(_khnjhTbl.Fdsnchntikng_flg), CBool(_khnjhTbl.Nogykng_flg), CBool(_khnjhTbl.Szgenkaksn_flg), "IM01")
            ' InitForm is reached only after both tables have loaded, so a failure in either
            ' lookup skips initialization entirely.
            InitForm()
        Catch ex As BRASystemException
            ' Application exceptions of type BRASystemException go straight to the handler, while
            ' any other exception is first written to the error log with its message code.
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' Runs on every path, success or failure, so each METHOD_START logged above is paired
            ' with a METHOD_END.
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

End Class
End Namespace
