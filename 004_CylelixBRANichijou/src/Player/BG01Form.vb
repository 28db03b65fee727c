' Holds the controls and state fields of a form built around the multi-row grid TblSkjmtList, and
' handles two of that grid's events. When a money cell starts editing, its commas are removed so
' the raw digits are edited. When a cell is entered, the F7, F8 and F9 buttons are enabled or
' disabled from the edit-mode combo, the row position or row tag, and the read-only flags, and
' combo cells show a drop-down button only when editable. Both handlers log start and end and pass
' exceptions to BRAExceptionHandler.
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Utility
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Dialog
Imports Cylelix.BRA.Nichijou.Common
Imports Hitachi.Cocktail.NXpand.Util


Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BG01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Protected WithEvents BtntsuKamoku As System.Windows.Forms.Button
    Friend WithEvents txtKmk As System.Windows.Forms.TextBox
    Protected WithEvents BtnMaeKamoku As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbHyojiJun As System.Windows.Forms.ComboBox
    Friend WithEvents CmbGekkeiHyoji As System.Windows.Forms.ComboBox
    Friend WithEvents CmbModeHenshu As System.Windows.Forms.ComboBox
    Friend WithEvents BtnSetteiKikan As System.Windows.Forms.Button
    Friend WithEvents TxtSetteiKikan As System.Windows.Forms.TextBox
    Friend WithEvents TmpTblSkjmtList As TmpTblSkjmtList
    Friend WithEvents TxtNyuryokuLock As System.Windows.Forms.TextBox
    Friend WithEvents RowEdit As Cylelix.BRA.Common.Player.UserContorl.RowEdit
    Friend WithEvents TblSkjmtList As GrapeCity.Win.MultiRow.GcMultiRow
    Protected WithEvents TxtHojoKamokuMode As System.Windows.Forms.TextBox
    Protected WithEvents BtnKamokuIchiran As System.Windows.Forms.Button
    Friend WithEvents BtnZeikuritsu As System.Windows.Forms.Button

    Private _keyWordSeted As Boolean

    Protected _gmhjMode As Integer
    Protected _gmhjJun As Integer
    Protected _stkkFrom As Date
    Protected _stkkTo As Date

    Protected _ksnFlg As Integer
    Protected _gekkeihyojiflg As Integer
    Protected _hojokmkMode As Integer
    Protected _titleKmk As T002_knjkmk
    Protected _titleKmkList As List(Of T002_knjkmk) 'T002科目のリスト

    Protected _khnjhTbl As T000_khnjh
    Protected _knjkmkList As List(Of T002_knjkmk)
    Protected _swkList As List(Of T001_swk)
    Protected _skjmtList As List(Of T001_swk)
    Protected _t006CodeRecordList As List(Of T006_cd)
    Private _fukugoCdList As List(Of T006_cd)
    ''' <summary>
    ''' CellEnter does no button toggling when this is 0.
    ''' </summary>
    Protected _lockMode As Integer
    Private _koshinFlg As Boolean
    ''' <summary>
    ''' In edit-mode index 0, only rows whose index is at least this value get F7/F8/F9 toggling in
    ''' CellEnter.
    ''' </summary>
    Private _torokukaishiGyo As Integer
    Private _knjkmkMstList As List(Of KnjkmkMst)

    Private _changedRow As List(Of Row)
    Protected _hasError As Boolean
    Private _needClear As Boolean
    Private _maxDenpy As Integer
    Private _copyRowClipboard As List(Of Object)
    Private _copyRowReadOnly As List(Of Boolean)
    Protected _canPaste As Boolean

    Private _selectedStr As String

    Protected _selectChanged As Boolean
    Protected _nchjCmmn As NichijouCommonPLayer

    ' 印刷関連
    Protected _printTitle As String
    Protected _gamenId As String

    'F11検索があったか？

    'クリック対象の科目を保持する
    Private _motoHjKmkCdKasei As Boolean
    Private _motoKoshinFlg As Boolean

    Private _motoZKbnKasei As Boolean

    Protected _available税区分CodeCollection As SortedZeikubunCodeCollection


    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private Sub TblSkjmtList_CellBeginEdit(ByVal sender As Object, ByVal e As CellBeginEditEventArgs) Handles TblSkjmtList.CellBeginEdit
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Uses CurrentRow, not a row index from e. After ConverNullToEmpty turns the value
            ' into a string, every comma is removed, so a cell showing 1,234,567 enters edit mode
            ' as 1234567.
            If e.CellName = "TbcKrktMoney" Then
                TblSkjmtList.CurrentRow.Cells("TbcKrktMoney").Value = ConverNullToEmpty(TblSkjmtList.CurrentRow.Cells("TbcKrktMoney").Value).Replace(",", "")
            ElseIf e.CellName = "TbcKsktMoney" Then
                TblSkjmtList.CurrentRow.Cells("TbcKsktMoney").Value = ConverNullToEmpty(TblSkjmtList.CurrentRow.Cells("TbcKsktMoney").Value).Replace(",", "")
            End If
        Catch ex As Exception
            ' Errors are logged with code ZZM499E and handed to the shared handler instead of
            ' propagating out of the grid event. Finally then logs the method end.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TblSkjmtList_CellEnter(ByVal sender As Object, ByVal e As CellEventArgs) Handles TblSkjmtList.CellEnter
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim tkyMei As String
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' An early Return still runs the Finally block, so the context menu is rebuilt and the
            ' end is logged even while loading.
            If _isLoad Then
                Return
            End If
            ' Returning when no row is selected keeps the SelectedRows(0) lookups below from
            ' failing on an empty selection.
            If _lockMode = 0 OrElse TblSkjmtList.SelectedRows.Count = 0 Then
                Return
            End If

            ' The toggling applies in three cases: mode index 0 on a row at or after
            ' _torokukaishiGyo; mode index 1 with no Swk in the row tag; or mode index 1 with
            ' Fti_jh_kbn not 2 or 4 and the row not read-only. The Nothing check comes first, so
            ' OrElse short-circuits before the Fti_jh_kbn reads. Example: mode 0, _torokukaishiGyo
            ' = 5, row 3 gives no toggling.
            If (CmbModeHenshu.SelectedIndex = 0 AndAlso TblSkjmtList.SelectedRows(0).Index >= _torokukaishiGyo) OrElse
                (CmbModeHenshu.SelectedIndex = 1 AndAlso DirectCast(TblSkjmtList.SelectedRows(0).Tag, MultiRowTagInfoSwkRow).Swk Is Nothing) OrElse
                (CmbModeHenshu.SelectedIndex = 1 AndAlso
                 Not (DirectCast(TblSkjmtList.SelectedRows(0).Tag, MultiRowTagInfoSwkRow).Swk.Fti_jh_kbn = 2) AndAlso
                 Not (DirectCast(TblSkjmtList.SelectedRows(0).Tag, MultiRowTagInfoSwkRow).Swk.Fti_jh_kbn = 4) AndAlso
                 Not TblSkjmtList.SelectedRows(0).ReadOnly) Then
                If e.CellName = "CmcKmkCd" OrElse e.CellName = "TbcHjKmkCd" Then
                    ' F7 is enabled only when the entered code cell is editable.
                    If Not TblSkjmtList.SelectedRows(0).Cells(e.CellName).ReadOnly Then
                        BtnF7.Enabled = True
                    Else
                        BtnF7.Enabled = False
                    End If
                    If e.CellName = "TbcHjKmkCd" Then
                        ' Captures the sub-code value as it stands on entering the cell, before
                        ' any edit.
                        _preHjCd = ConverNullToEmpty(TblSkjmtList.SelectedRows(0).Cells("TbcHjKmkCd").Value)
                    End If
                ElseIf e.CellName = "TbcTkyMei" Then
                    ' Uses the trimmed edited text, so a blank or spaces-only value disables F8.
                    tkyMei = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.SelectedRows(0).Cells("TbcTkyMei").EditedFormattedValue))
                    If "".Equals(tkyMei) Then
                        BtnF8.Enabled = False
                    Else
                        BtnF8.Enabled = True
                    End If
                    ' F9 depends only on the cell being editable, not on its content.
                    If TblSkjmtList.SelectedRows(0).Cells("TbcTkyMei").ReadOnly Then
                        BtnF9.Enabled = False
                    Else
                        BtnF9.Enabled = True
                    End If
                End If
            End If

            ' Runs for every row, outside the mode check above. It casts the current cell as a
            ' combo cell, so these four cell names must be combo cells.
            If e.CellName = "CmcKmkCd" OrElse e.CellName = "CmcZeiKbn" OrElse e.CellName = "CmcKrktZeiKbn" OrElse e.CellName = "CmcKsktZeiKbn" Then
                If Not TblSkjmtList.CurrentCell.ReadOnly Then
                    TblSkjmtList.CurrentComboBoxCell().ShowDropDownButton = CellButtonVisibility.ShowForCurrentCell
                Else
                    TblSkjmtList.CurrentComboBoxCell().ShowDropDownButton = CellButtonVisibility.NotShown
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' Runs after every cell entry, including early returns and errors, and rebuilds the
            ' context menu from RowEdit's option and enabled lists.
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, RowEdit.RowEditOptionsList, RowEdit.RowEditEnabledList, False)
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

End Class


End Namespace
