' Runs a grid-based entry screen on top of the business base form, with a GcMultiRow list, mode
' and order combo boxes, amount totals and form-level state fields. The two grid handlers prepare
' cells before the user edits them. CellBeginEdit strips comma separators from the two money
' cells. CellEnter records the entered money value, switches the F7, F8 and F9 buttons according
' to the edit mode and the row, and sets the drop-down button of combo cells. Both depend on state
' that other code sets: _isLoad, _lockMode, _torokukaishiGyo and the CmbModeHenshu selection.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Linq
Imports GrapeCity.Win.MultiRow
Imports BRAC = Cylelix.BRA.Common
Imports BRAA = Cylelix.BRA.Common.Average
Imports BRAP = Cylelix.BRA.Common.Player
Imports BRANCM = Cylelix.BRA.Nichijou.Common
Imports BRAKC = BRKSCommon.Common

Imports Hitachi.Cocktail.NXpand.Util
Imports Hitachi.Cocktail.NXpand.Farm.Kernel.Runtime
Imports Hitachi.Cocktail.NXpand.Farm.Kernel

Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BB01Form
    Inherits BRAP.BaseForm.BRABusinessBaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base class is disposed even if disposing the components
        ' throws.
        Try
            ' Owned components are released only on an explicit Dispose call (disposing True), not
            ' on the finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents is needed for the Handles clauses below to attach to this grid's events.
    ''' </summary>
    Friend WithEvents TblSwkList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents CmbHyojiJun As System.Windows.Forms.ComboBox
    Friend WithEvents CmbModeHenshu As System.Windows.Forms.ComboBox
    Friend WithEvents BtnSetteiKikan As System.Windows.Forms.Button
    Friend WithEvents TxtNyuryokuLock As System.Windows.Forms.TextBox
    Friend WithEvents TmpTblSwkList As Cylelix.BRA.Nichijou.Player.TmpTblSwkList
    Friend WithEvents RowEdit As Cylelix.BRA.Common.Player.UserContorl.RowEdit
    Friend WithEvents TxtSetteiKikan As System.Windows.Forms.TextBox
    Friend WithEvents TxtKsktKngk As System.Windows.Forms.TextBox
    Friend WithEvents TxtKrktKngk As System.Windows.Forms.TextBox
    Friend WithEvents LblKsktKngk As System.Windows.Forms.Label
    Friend WithEvents LblKrktKngk As System.Windows.Forms.Label
    Friend WithEvents BtnZeikuritsu As System.Windows.Forms.Button

    '**--ロガー

    '** キーワード韻目フラグ

    '** 表示順用変数
    Private _gmhjMode As Integer
    Private _gmhjJun As Integer

    '** 表示はじめフラグ

    '** 検索期間
    Private _stkkFrom As Date
    Private _stkkTo As Date

    '** コピー種類
    Private _ksnFlg As Integer

    '** コピー元判別フラグ

    '**-- 経費支出区分マスタデータテーブル
    Private _khnjhTbl As BRAC.Common.T000_khnjh

    '**-- 勘定科目データセットリスト
    Private _knjkmkList As List(Of BRAC.Common.T002_knjkmk)

    '**-- 経費仕訳データセットリスト
    Private _swkList As List(Of BRAC.Common.T001_swk)

    '**-- 分類コードテーブル
    Private _t006CodeRecordList As List(Of BRAC.Common.T006_cd)

    '**-- 複合コードテーブル
    Private _fukugoCdList As List(Of BRAC.Common.T006_cd)

    '**-- LockMode 0:変更なし 1:未ロックを取得する 2:既にロックされていたら例外
    Private _lockMode as Integer

    '**--[更新フラグ]
    Private _koshinFlg As Boolean

    '**--Modeが[新規]から[修正]になった場合の新規入力最初の行index
    Private _torokukaishiGyo As Integer

    '** 勘定科目マスターリスト
    Private _knjkmkMstList As List(Of BRANCM.KnjkmkMst)

    '** データバインドをしたときにTrueにする

    '** CellValueChangedハンドラで変更された行
    Private _changedRow As List(Of GrapeCity.Win.MultiRow.Row)

    '** 表示モード区分選択直前の表示モード区分値
    Private _preModeHenshu As Integer

    '** 表示順選択直前の表示順用変数
    Private _preHyojiJun As Integer

    Private _hasError As Boolean
    Private _gamenLoad As Boolean


    ''' <summary>イベントを抑止するためのフラグ。選択が変わった場合にTrue。</summary>
    Private _selectionChangeCommitted As Boolean

    Private _needClear As Boolean

    Private _newRowCount As Integer

    Private _copyRowClipboard As List(Of Object)
    Private _copyRowReadOnly As List(Of Boolean)
    Private _canPaste As Boolean

    Private _selectedStr As String

    Private _keyWordSeted As Boolean

    Private _krktKngkGk As Decimal
    Private _ksktKngkGk As Decimal

    ''' <summary>
    ''' Holds the amount a money cell had when it was entered, without separators, and 0 when the
    ''' cell was blank.
    ''' </summary>
    Private _preKngk As Decimal

    Private _selectChanged As Boolean

    '** F11でキャンセルしたか

    '** 科目コードを退避

    '** [補助科目]コードを退避
    'V2.0.0追加
    '** [補助科目]コードを退避(貸借各)
    Private _motoHjKmkCdKasei As Boolean
    'V2.0.0追加
    '** [補助科目]名前を退避

    Private _motoZeiKbnKasei As Boolean

    Private _motoKoshinFlg As Boolean

    '** RowEditクラスで連続貼付けのチェックボックスがチェック済か

    ' 2011/11/04 【DK】不具合No.12(コンボボックスでマウスダブルクリック) START
    ' **** コンボボックスにコンボボックスのレコードがマウスによりダブルクリックされた場合に選択状態とする
    ' 2011/11/04 【DK】不具合No.12(コンボボックスでマウスダブルクリック) END


    ' 2012/06/11 障害No.376 START
    ' 2012/06/11 障害No.376 END

#Region "プロパティ"
    ''' <summary>契約情報の消費税区分コード</summary>
    Private Property available税区分CodeCollection As BRANCM.SortedZeikubunCodeCollection

#End Region

#Region "変数"
#End Region

    ''' <summary>
    ''' Runs just before a cell's editor opens, so the user edits raw digits: "1,234,500" becomes
    ''' "1234500". Cells other than the two money cells are left unchanged.
    ''' </summary>
    Private Sub TblSwkList_CellBeginEdit(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellBeginEditEventArgs) Handles TblSwkList.CellBeginEdit
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            If e.CellName = "TbcKrktMoney" Then
                ' The cell is found through CurrentRow, not through the event's row index, and the
                ' cleaned string is written back as the cell value.
                TblSwkList.CurrentRow.Cells("TbcKrktMoney").Value = ConverNullToEmpty(TblSwkList.CurrentRow.Cells("TbcKrktMoney").Value).Replace(",", "")
            ElseIf e.CellName = "TbcKsktMoney" Then
                TblSwkList.CurrentRow.Cells("TbcKsktMoney").Value = ConverNullToEmpty(TblSwkList.CurrentRow.Cells("TbcKsktMoney").Value).Replace(",", "")
            End If
        Catch ex As Exception
            ' Any failure is logged under ZZM499E and handed to the shared exception handler, so
            ' the grid event does not throw.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAP.BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs each time a cell gains focus. It enables the function keys that apply to that cell and
    ''' records the values that later checks need.
    ''' </summary>
    Private Sub TblSwkList_CellEnter(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblSwkList.CellEnter
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            Dim kngkStr As String
            Dim tkyMei As String
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' The early exits below still pass through Finally, so the context menu is rebuilt
            ' even when nothing else runs.
            If _isLoad Then
                Exit Sub
            End If
            ' With lock mode 0, button switching and amount capture are skipped completely.
            If _lockMode = 0 Then
                Exit Sub
            End If

            ' Buttons are switched only for rows that may be edited. In mode index 0 that means
            ' rows at or after _torokukaishiGyo: with _torokukaishiGyo 5, row 3 is skipped and row
            ' 7 qualifies. In mode index 1 it means rows whose tag Fti_jh_kbn is not 2 or 4, or is
            ' Nothing. SelectedRows(0) needs a selected row, and in mode 1 the Tag must cast to
            ' MultiRowTagInfoSwk; otherwise the exception lands in the Catch.
            If (CmbModeHenshu.SelectedIndex = 0 AndAlso TblSwkList.SelectedRows(0).Index >= _torokukaishiGyo) _
                OrElse (CmbModeHenshu.SelectedIndex = 1 _
                        AndAlso Not CType(TblSwkList.SelectedRows(0).Tag, BRANCM.MultiRowTagInfoSwk).Swk.Fti_jh_kbn = 2 _
                        AndAlso Not CType(TblSwkList.SelectedRows(0).Tag, BRANCM.MultiRowTagInfoSwk).Swk.Fti_jh_kbn = 4) _
                OrElse (CmbModeHenshu.SelectedIndex = 1 _
                        AndAlso CType(CType(TblSwkList.SelectedRows(0).Tag, BRANCM.MultiRowTagInfoSwk).Swk.Fti_jh_kbn, Integer?) Is Nothing) Then
                ' The account and sub-account code cells enable F7. The two sub-account cells also
                ' save their code as it stood on entry into _preHjKrCd or _preHjKsCd.
                If e.CellName = "CmcKrktKmkCd" OrElse e.CellName = "CmcKsktKmkCd" OrElse e.CellName = "TbcKsktHjKmkCd" OrElse e.CellName = "TbcKrktHjKmkCd" Then
                    BtnF7.Enabled = True
                    If e.CellName = "TbcKrktHjKmkCd" Then
                        _preHjKrCd = ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("TbcKrktHjKmkCd").Value)
                    ElseIf e.CellName = "TbcKsktHjKmkCd" Then
                        _preHjKsCd = ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("TbcKsktHjKmkCd").Value)
                    End If
                ElseIf e.CellName = "TbcTkyMei" Then
                    ' EditedFormattedValue is used, so text still being typed counts. F8 is
                    ' enabled only when the trimmed summary is not empty, and F9 is always enabled
                    ' on this cell.
                    tkyMei = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("TbcTkyMei").EditedFormattedValue))
                    If "".Equals(tkyMei) Then
                        BtnF8.Enabled = False
                    Else
                        BtnF8.Enabled = True
                    End If
                    BtnF9.Enabled = True
                End If
            End If

            ' The prior amount is parsed after removing commas, so "12,000" gives 12000 and a
            ' blank cell gives 0. Non-numeric text makes CDec throw, which ends in the Catch.
            If e.CellName = "TbcKrktMoney" Then
                kngkStr = ConverNullToEmpty(TblSwkList.CurrentRow.Cells("TbcKrktMoney").Value).Replace(",", "")
                If "".Equals(kngkStr) Then
                    _preKngk = 0
                Else
                    _preKngk = CDec(kngkStr)
                End If
            ElseIf e.CellName = "TbcKsktMoney" Then
                kngkStr = ConverNullToEmpty(TblSwkList.CurrentRow.Cells("TbcKsktMoney").Value).Replace(",", "")
                If "".Equals(kngkStr) Then
                    _preKngk = 0
                Else
                    _preKngk = CDec(kngkStr)
                End If
            ElseIf e.CellName = "CmcKrktKmkCd" OrElse e.CellName = "CmcKsktKmkCd" OrElse e.CellName = "CmcKrktZeiKbn" OrElse e.CellName = "CmcKsktZeiKbn" Then
                ' Editable combo cells get one drop-down visibility value and read-only ones get
                ' another. This runs for every edit mode, not only for the rows filtered above.
                If Not TblSwkList.CurrentCell.ReadOnly Then
                    BRAP.MultiRowExtensions.CurrentComboBoxCell(TblSwkList).ShowDropDownButton = CType(2, GrapeCity.Win.MultiRow.CellButtonVisibility)
                Else
                    BRAP.MultiRowExtensions.CurrentComboBoxCell(TblSwkList).ShowDropDownButton = CType(1, GrapeCity.Win.MultiRow.CellButtonVisibility)
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAP.BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' The context menu is rebuilt from RowEdit's option and enabled lists on every cell
            ' entry, including after early exits and errors.
            Me.ContextMenuStrip = BRAP.BRACommonPlayer.GetContextMenu(Me, RowEdit.RowEditOptionsList, RowEdit.RowEditEnabledList, False)
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

End Class
End Namespace
