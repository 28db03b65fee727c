' Handles editing events on the TblNyrykJrList MultiRow grid. When one of the two account-code
' combo cells (CmcKrktKmkCd, CmcKsktKmkCd) changes, the typed text is resolved in one of three
' ways: a keyword search deferred with BeginInvoke, a combo item mapped through _knjkmkMstList, or
' a match against _knjkmkTbl. The resolved values fill the code cell and its name label, and focus
' is then moved on. Edits to the name cells CmcTrhkBrMei and CmcTrhkNyMei rebuild the item lists
' of the dependent combos from _mnnyrykTbl. After each edit, the row Tag's IsChanged flag,
' _isKousin and BtnEnter are recomputed; CellEnter and CellLeave handle button state and write
' back the final code.
Imports System.Text
Imports Hitachi.Cocktail.NXpand.Util

Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Player.UserContorl
Imports System.Text.RegularExpressions

Namespace Player

    Partial Public Class IM01Form
        Inherits BRABaseForm

        ''' <summary>
        ''' Runs on every edited-value change of a grid cell, so it fires per keystroke or selection
        ''' while a cell is being edited. Several branches leave early with Exit Sub, and those
        ''' exits skip the IsChanged and BtnEnter update at the end of the method.
        ''' </summary>
        Private Sub TblNyrykJrList_CellEditedFormattedValueChanged(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellEditedFormattedValueChangedEventArgs) Handles TblNyrykJrList.CellEditedFormattedValueChanged

            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            'コンボボックス編集項目変更前
            Dim cmb As Cylelix.BRA.Nichijou.Common.KnjkmkMst
            ' Matches text whose first character is in the half-width katakana block
            ' U+FF61–U+FF9F; anything may follow, so "ｱ1" also matches.
            Dim _reg_fld As New System.Text.RegularExpressions.Regex("^[\uFF61-\uFF9F].*") '半角カタカナ判定Reg 
            ' Matches only when the whole string is half-width ASCII letters and digits, such as
            ' "AB1" or "123".
            Dim _reg_fld2 As New System.Text.RegularExpressions.Regex("^[a-zA-Z0-9]+$") '半角英数判定Reg 

            ' Stays -1 unless the edited text equals one of the combo's items; the focus-moving
            ' logic further down branches on it.
            Dim ColIdx As Integer = -1
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                _keyWordSeted = False
                If e.CellName = "CmcKrktKmkCd" Then
                    ' The edited (not yet committed) text, with Nothing turned into "" and
                    ' surrounding spaces trimmed.
                    Dim str As String = NXStringUtil.Trim(ConverNullToEmpty(TblNyrykJrList.Rows(e.RowIndex).Cells("CmcKrktKmkCd").EditedFormattedValue))
                    If Not str = "" Then
                        ' Routes keyword input to BeginNyuryokuByKeyWord: "ｱｲ" goes there through
                        ' this regex, "AB1" through the next one, while "123" is numeric and falls
                        ' through to the combo and code lookup. BeginInvoke runs the handler after
                        ' this event has returned rather than inside the grid's edit notification.
                        If _reg_fld.IsMatch(str) Then
                            Me.BeginInvoke(
                                Sub()
                                    BeginNyuryokuByKeyWord(str)
                                End Sub)
                            Exit Sub
                        ElseIf _reg_fld2.IsMatch(str) AndAlso Not IsNumeric(str) Then
                            '完全に数字だけでは無い場合
                            Me.BeginInvoke(
                                Sub()
                                    BeginNyuryokuByKeyWord(str)
                                End Sub)
                            Exit Sub
                        End If
                        ' IndexOf compares the edited display text with the combo items. The
                        ' resulting index is used directly on _knjkmkMstList, so the combo's items
                        ' must stay in the same order as that list.
                        Dim cell As GrapeCity.Win.MultiRow.ComboBoxCell = TryCast(TblNyrykJrList.Rows(e.RowIndex).Cells("CmcKrktKmkCd"), ComboBoxCell)
                        ColIdx = cell.Items.IndexOf(cell.EditedFormattedValue)
                        If Not ColIdx = -1 Then
                            ' A matched item replaces the cell value with the master's code and
                            ' shows the master's name in the label cell.
                            cmb = Me._knjkmkMstList(ColIdx)
                            'formatのaddEditingControlShowingメソッドに記載
                            TblNyrykJrList.Rows(e.RowIndex).Cells("CmcKrktKmkCd").Value = cmb.KjkmkCd
                            TblNyrykJrList.Rows(e.RowIndex).Cells("LbcKrktKmkMei").Value = cmb.KjkmkMei
                        Else
                            'キーワード入力時
                            Dim query As List(Of T002_knjkmk) =
                                (From data In _knjkmkTbl
                                Where (data.Kmk_cd_kana Like "*" & str & "*")).ToList
                            '入力したキーワードが見つからなかった場合
                            If query.Count = 0 Then
                                ' No _knjkmkTbl row has a Kmk_cd_kana containing str, because the
                                ' Like pattern "*" & str & "*" is a substring match. The edit is
                                ' ended before the values are cleared so the editor does not write
                                ' its text back, and then editing is reopened in the same cell.
                                TblNyrykJrList.EndEdit()
                                TblNyrykJrList.Rows(e.RowIndex).Cells("CmcKrktKmkCd").Value = ""
                                TblNyrykJrList.Rows(e.RowIndex).Cells("LbcKrktKmkMei").Value = ""
                                TblNyrykJrList.BeginEdit(False)
                                Exit Sub
                            End If
                            '入力したキーワードが見つかってた場合
                            If str.Length = 3 Then
                                ' Exactly three characters counts as a finished code. For example,
                                ' "101" with at least one kana match stores "101" and shows the
                                ' Kmk_mei of the first matching row. The match is on Kmk_cd_kana
                                ' containing the text, not equality with a code.
                                TblNyrykJrList.EndEdit()
                                TblNyrykJrList.Rows(e.RowIndex).Cells("CmcKrktKmkCd").Value = str
                                TblNyrykJrList.Rows(e.RowIndex).Cells("LbcKrktKmkMei").Value = query(0).Kmk_mei
                            Else
                                ' Any other length that still matches is treated as partial input:
                                ' the name is cleared and the user keeps typing in the cell.
                                TblNyrykJrList.Rows(e.RowIndex).Cells("LbcKrktKmkMei").Value = ""
                                TblNyrykJrList.BeginEdit(False)
                                Exit Sub
                            End If
                        End If
                    End If
                    ' Re-reads the committed Value, not the edited text, to decide whether to move
                    ' focus; after the branches above, it holds either the master code or the
                    ' three-character input.
                    str = NXStringUtil.Trim(ConverNullToEmpty(TblNyrykJrList.Rows(e.RowIndex).Cells("CmcKrktKmkCd").Value))
                    ' A three-character code typed without a combo match advances to the next cell
                    ' by sending TAB, then reopens editing wherever focus lands.
                    If str.Length = 3 AndAlso ColIdx = -1 Then
                        TblNyrykJrList.BeginEdit(False)
                        System.Windows.Forms.SendKeys.Send("{TAB}")
                        TblNyrykJrList.BeginEdit(False)
                    ElseIf ColIdx <> -1 AndAlso MyBase.getCurrentMultiRow().EditingControl IsNot Nothing Then
                        ' The current editing control is expected to be the combo editor. If it is
                        ' not, nothing more is done, including the flag update below.
                        Dim tb As GrapeCity.Win.MultiRow.ComboBoxEditingControl = TryCast(MyBase.getCurrentMultiRow.EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
                        If tb Is Nothing Then Exit Sub
                        If str.Length = 3 OrElse "".Equals(str) Then
                            ' While the drop-down list is open the user is still choosing, so
                            ' focus is only moved once the list is closed.
                            If tb.DroppedDown Then
                            Else
                                System.Windows.Forms.SendKeys.Send("{TAB}")
                                TblNyrykJrList.BeginEdit(False)
                            End If
                        End If
                    End If
                End If
                ' Same resolution as for CmcKrktKmkCd, using BeginNyuryokuByKeywordForCmcKsktKmkCd
                ' for keywords, with extra handling when the edited row is the grid's last row.
                If e.CellName = "CmcKsktKmkCd" Then
                    Dim str As String = NXStringUtil.Trim(ConverNullToEmpty(TblNyrykJrList.Rows(e.RowIndex).Cells("CmcKsktKmkCd").EditedFormattedValue))
                    If Not str = "" Then
                        If _reg_fld.IsMatch(str) Then
                            Me.BeginInvoke(
                                Sub()
                                    BeginNyuryokuByKeywordForCmcKsktKmkCd(str)
                                End Sub)
                            Exit Sub
                        ElseIf _reg_fld2.IsMatch(str) AndAlso Not IsNumeric(str) Then
                            '完全に数字だけでは無い場合
                            Me.BeginInvoke(
                                Sub()
                                    BeginNyuryokuByKeywordForCmcKsktKmkCd(str)
                                End Sub)
                            Exit Sub
                        End If
                        Dim cell As GrapeCity.Win.MultiRow.ComboBoxCell = TryCast(TblNyrykJrList.Rows(e.RowIndex).Cells("CmcKsktKmkCd"), ComboBoxCell)
                        ColIdx = cell.Items.IndexOf(cell.EditedFormattedValue)
                        If Not ColIdx = -1 Then
                            cmb = Me._knjkmkMstList(ColIdx)
                            'formatのaddEditingControlShowingメソッドに記載
                            If e.RowIndex = TblNyrykJrList.RowCount - 1 AndAlso MyBase.getCurrentMultiRow().EditingControl IsNot Nothing Then
                                Dim edt As GrapeCity.Win.MultiRow.ComboBoxEditingControl = TryCast(MyBase.getCurrentMultiRow.EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
                                If Not edt Is Nothing AndAlso Not edt.DroppedDown Then
                                    TblNyrykJrList.EndEdit()
                                End If
                            End If
                            TblNyrykJrList.Rows(e.RowIndex).Cells("CmcKsktKmkCd").Value = cmb.KjkmkCd
                            TblNyrykJrList.Rows(e.RowIndex).Cells("LbcKsktKmkMei").Value = cmb.KjkmkMei
                        Else
                            'キーワード入力時
                            Dim query As List(Of T002_knjkmk) =
                                (From data In _knjkmkTbl
                                Where (data.Kmk_cd_kana Like "*" & str & "*")).ToList
                            '入力したキーワードが見つからなかった場合
                            If query.Count = 0 Then
                                TblNyrykJrList.EndEdit()
                                TblNyrykJrList.Rows(e.RowIndex).Cells("CmcKsktKmkCd").Value = ""
                                TblNyrykJrList.Rows(e.RowIndex).Cells("LbcKsktKmkMei").Value = ""
                                TblNyrykJrList.BeginEdit(False)
                                Exit Sub
                            End If
                            '入力したキーワードが見つかってた場合
                            If str.Length = 3 Then
                                TblNyrykJrList.EndEdit()
                                TblNyrykJrList.Rows(e.RowIndex).Cells("CmcKsktKmkCd").Value = str
                                TblNyrykJrList.Rows(e.RowIndex).Cells("LbcKsktKmkMei").Value = query(0).Kmk_mei
                                ' After a three-character code is filled in, focus is moved with
                                ' MoveToNextCell, but only while the current cell is still this
                                ' code cell, so focus that has already moved is not pushed
                                ' further.
                                If TblNyrykJrList.CurrentCell IsNot Nothing AndAlso
                                    TblNyrykJrList.CurrentCell.CellIndex = TblNyrykJrList.CurrentRow.Cells("CmcKsktKmkCd").CellIndex Then
                                    GrapeCity.Win.MultiRow.SelectionActions.MoveToNextCell.Execute(Me.getCurrentMultiRow)
                                End If
                                TblNyrykJrList.BeginEdit(False)
                            Else
                                TblNyrykJrList.Rows(e.RowIndex).Cells("LbcKsktKmkMei").Value = ""
                                TblNyrykJrList.BeginEdit(False)
                                Exit Sub
                            End If
                        End If
                    End If
                    str = NXStringUtil.Trim(ConverNullToEmpty(TblNyrykJrList.Rows(e.RowIndex).Cells("CmcKsktKmkCd").Value))
                    ' Unlike the CmcKrktKmkCd branch, no TAB is sent on the last row, so focus
                    ' stays in the cell there.
                    If str.Length = 3 AndAlso ColIdx = -1 Then
                        TblNyrykJrList.BeginEdit(False)
                        If e.RowIndex = TblNyrykJrList.RowCount - 1 Then
                        Else
                            System.Windows.Forms.SendKeys.Send("{TAB}")
                        End If
                        TblNyrykJrList.BeginEdit(False)
                    ElseIf ColIdx <> -1 AndAlso MyBase.getCurrentMultiRow().EditingControl IsNot Nothing Then
                        Dim tb As GrapeCity.Win.MultiRow.ComboBoxEditingControl = TryCast(MyBase.getCurrentMultiRow.EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
                        If tb Is Nothing Then Exit Sub
                        If str.Length = 3 OrElse "".Equals(str) Then
                            If tb.DroppedDown Then
                            Else
                                ' Same rule as above for a combo selection: the last row keeps
                                ' focus, other rows move on with TAB.
                                If e.RowIndex = TblNyrykJrList.RowCount - 1 Then
                                Else
                                    System.Windows.Forms.SendKeys.Send("{TAB}")
                                End If
                                TblNyrykJrList.BeginEdit(False)
                            End If
                        End If
                    End If
                End If
                ' A change to CmcTrhkBrMei rebuilds the CmcTrhkNyMei choices. The list holds the
                ' distinct TrhkNyMei of the _mnnyrykTbl rows that FindTrhkNy accepts for the
                ' current name, sorted by SybtBunrui, KmkCd and TrhkBrNo, and it is also kept in
                ' _trhkNyList.
                If e.CellName = "CmcTrhkBrMei" Then
                    Dim structForFunc As New TorihikisakiBrMeiForFuncd
                    '取引先名にあらかじめあったデータを取得
                    structForFunc.trhkBrMei = ConverNullToEmpty(TblNyrykJrList.Rows(e.RowIndex).Cells("CmcTrhkBrMei").EditedFormattedValue)
                    '取引先名のリストをDBから取ってきて、かぶりのあるデータを除いてコンボボックスのアイテムに入れる
                    _trhkNyList = (From data In _mnnyrykTbl
                              Where FindTrhkNy(data, structForFunc) = True
                              Order By data.SybtBunrui, data.KmkCd, data.TrhkBrNo) _
                                    .Select(Function(data) data.TrhkNyMei).Distinct.ToList
                    ' The items are cleared before the rebuilt list is added, so entries from an
                    ' earlier name do not remain.
                    DirectCast(TblNyrykJrList.Rows(e.RowIndex).Cells("CmcTrhkNyMei"), ComboBoxCell).Items.Clear()
                    For i = 0 To _trhkNyList.Count - 1
                        DirectCast(TblNyrykJrList.Rows(e.RowIndex).Cells("CmcTrhkNyMei"), ComboBoxCell).Items.Add(_trhkNyList(i))
                    Next i
                ElseIf e.CellName = "CmcTrhkNyMei" Then
                    ' A change to CmcTrhkNyMei uses both name cells to filter _mnnyrykTbl through
                    ' FindTrhkDtl, then loads the distinct TrhkDtlMei values into the
                    ' CmcTrhkDtlMei combo and _trhkDtlList.
                    Dim structForFunc As New TorihikisakiNyMeiForFuncd
                    '取引先名にあらかじめあったデータを取得
                    structForFunc.trhkBrMei = ConverNullToEmpty(TblNyrykJrList.Rows(e.RowIndex).Cells("CmcTrhkBrMei").EditedFormattedValue)
                    structForFunc.trhkNyMei = ConverNullToEmpty(TblNyrykJrList.Rows(e.RowIndex).Cells("CmcTrhkNyMei").EditedFormattedValue)
                    '取引先詳細書きのリストをDBから取ってきて、かぶりのあるデータを除いてコンボボックスのアイテムに入れる
                    _trhkDtlList = (From data In _mnnyrykTbl
                              Where FindTrhkDtl(data, structForFunc) = True
                              Order By data.SybtBunrui, data.KmkCd, data.TrhkBrNo, data.TrhkNyNo) _
                                    .Select(Function(data) data.TrhkDtlMei).Distinct.ToList
                    DirectCast(TblNyrykJrList.Rows(e.RowIndex).Cells("CmcTrhkDtlMei"), ComboBoxCell).Items.Clear()
                    For i = 0 To _trhkDtlList.Count - 1
                        DirectCast(TblNyrykJrList.Rows(e.RowIndex).Cells("CmcTrhkDtlMei"), ComboBoxCell).Items.Add(_trhkDtlList(i))
                    Next i
                End If

                ' Every row's Tag must be a MultiRowTagInfoMnnyryk, otherwise DirectCast throws
                ' and the catch block handles it. An edit on a row that is not a new line always
                ' marks the row changed and enables BtnEnter; the exit skips the full-grid scan.
                If DirectCast(TblNyrykJrList.Rows(e.RowIndex).Tag, MultiRowTagInfoMnnyryk).IsNewLine = False Then
                    BtnEnter.Enabled = True
                    _isKousin = True
                    DirectCast(TblNyrykJrList.Rows(e.RowIndex).Tag, MultiRowTagInfoMnnyryk).IsChanged = True 'デリート用のフラグを立てる
                    Exit Sub
                Else
                    ' On a new line that is the last row, IsChanged is set only when one of the
                    ' two code cells or the two name cells is non-empty. Blanking all four cells
                    ' again resets the flag, so an untouched entry row does not count as a change.
                    If e.RowIndex = TblNyrykJrList.RowCount - 1 Then 'データがある行を編集する場合
                        If ConverNullToEmpty(Me.TblNyrykJrList.Rows(e.RowIndex).Cells("CmcKsktKmkCd").EditedFormattedValue) = "" AndAlso ConverNullToEmpty(Me.TblNyrykJrList.Rows(e.RowIndex).Cells("CmcKrktKmkCd").EditedFormattedValue) = "" AndAlso ConverNullToEmpty(Me.TblNyrykJrList.Rows(e.RowIndex).Cells("CmcTrhkBrMei").EditedFormattedValue) = "" AndAlso ConverNullToEmpty(Me.TblNyrykJrList.Rows(e.RowIndex).Cells("CmcTrhkNyMei").EditedFormattedValue) = "" Then '初期値と同じ場合
                            DirectCast(TblNyrykJrList.Rows(e.RowIndex).Tag, MultiRowTagInfoMnnyryk).IsChanged = False 'デリート用のフラグを立てる
                        Else
                            DirectCast(TblNyrykJrList.Rows(e.RowIndex).Tag, MultiRowTagInfoMnnyryk).IsChanged = True 'デリート用のフラグを立てる
                        End If
                    Else
                        ' A new line that is not the last row counts as changed after any edit.
                        DirectCast(TblNyrykJrList.Rows(e.RowIndex).Tag, MultiRowTagInfoMnnyryk).IsChanged = True 'デリート用のフラグを立てる
                    End If
                End If

                ' Decides BtnEnter and _isKousin from all rows: the first row with IsChanged set,
                ' or a pending _isKsonRowDeleted, enables both and stops the scan. If no row
                ' qualifies, both end up False. With zero rows the loop does not run and the
                ' previous state is kept.
                For i = 0 To TblNyrykJrList.RowCount - 1
                    If DirectCast(TblNyrykJrList.Rows(i).Tag, MultiRowTagInfoMnnyryk).IsChanged OrElse _isKsonRowDeleted Then
                        BtnEnter.Enabled = True
                        _isKousin = True
                        Exit For
                    Else
                        BtnEnter.Enabled = False
                        _isKousin = False
                    End If
                Next

            Catch ex As Exception
                ' Errors are logged with the ZZM499E code and passed to BRAExceptionHandler; they
                ' are not rethrown to the grid.
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' Nothing becomes ""; any other value is converted with CType to String and then trimmed,
        ''' so a numeric cell value such as 5 yields "5". Every call writes start and end info logs,
        ''' and this runs several times per edit.
        ''' </summary>
        Private Function ConverNullToEmpty(ByVal objectString As Object) As String
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                If objectString Is Nothing Then
                    Return ""
                Else
                    Return NXStringUtil.Trim(CType(objectString, String))
                End If

            Catch ex As Exception
                ' Conversion failures are passed on to the caller, whose own catch block logs
                ' them.
                Throw ex

            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Function

        Private Sub TblNyrykJrList_CellEnter(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblNyrykJrList.CellEnter
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' F7 is enabled only while one of the two account-code cells is current and
                ' disabled in every other cell.
                If e.CellName = "CmcKrktKmkCd" OrElse e.CellName = "CmcKsktKmkCd" Then
                    '契約者（借）、契約者（貸）カラムの場合だけ

                    'F7（日付複写）ボタン     活性
                    BtnF7.Enabled = True
                Else
                    BtnF7.Enabled = False
                End If
                '右クリックところでのショートカットメニューの設定
                Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)


            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub

        ''' <summary>
        ''' CellLeave
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub TblNyrykJrList_CellLeave(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblNyrykJrList.CellLeave
            ' When focus leaves an account-code cell, the committed Value is replaced with the
            ' master code, so the display text of a combo selection does not stay in the cell.
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' Works on SelectedRows(0), not on e.RowIndex, so nothing is done when no row is
                ' selected.
                If TblNyrykJrList.SelectedRows.Count < 1 Then Exit Sub

                ' The edit is ended first so EditedFormattedValue holds the final text of the cell
                ' being left.
                TblNyrykJrList.EndEdit()

                If e.CellName = "CmcKrktKmkCd" Then

                    '借方科目コンボの値を格納
                    Dim CmcKrktKmkCd As ComboBoxCell = TryCast(TblNyrykJrList.SelectedRows(0).Cells("CmcKrktKmkCd"), ComboBoxCell)
                    If CmcKrktKmkCd.EditedFormattedValue Is Nothing Then Exit Sub
                    Dim tmpInex3 As Integer = -1

                    ' Same index mapping as in the edit handler: the combo item's position selects
                    ' the entry in _knjkmkMstList. Text that matches no item is left as it is.
                    tmpInex3 = CmcKrktKmkCd.Items.IndexOf(CmcKrktKmkCd.EditedFormattedValue)
                    If Not tmpInex3 = -1 Then
                        'formatのaddEditingControlShowingメソッドに記載
                        Dim cmbb As KnjkmkMst = _knjkmkMstList(tmpInex3)
                        TblNyrykJrList.SelectedRows(0).Cells("CmcKrktKmkCd").Value = cmbb.KjkmkCd
                    End If

                ElseIf e.CellName = "CmcKsktKmkCd" Then
                    Dim CmcKsktKmkCd As ComboBoxCell = TryCast(TblNyrykJrList.SelectedRows(0).Cells("CmcKsktKmkCd"), ComboBoxCell)
                    ' An empty credit-code cell leaves nothing to map, so the method returns here.
                    If CmcKsktKmkCd.EditedFormattedValue Is Nothing Then Exit Sub
                    Dim tmpInex2 As Integer = -1
                    tmpInex2 = CmcKsktKmkCd.Items.IndexOf(CmcKsktKmkCd.EditedFormattedValue)
                    If Not tmpInex2 = -1 Then

                        ' The matched entry's KjkmkCd becomes the cell value; the label cell is
                        ' not touched here.
                        Dim cmbc As KnjkmkMst = _knjkmkMstList(tmpInex2)
                        TblNyrykJrList.SelectedRows(0).Cells("CmcKsktKmkCd").Value = cmbc.KjkmkCd
                    End If

                End If

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try


        End Sub

    End Class

End Namespace
