' Handles an edit to a row's debit account-code combo in the TblSwkjrList MultiRow grid by filling
' or clearing the account name and sub-account cells, setting the tax-category combo and moving
' the cursor. Input that is blank, starts with half-width katakana, or is letters-and-digits but
' not a number is handed to KariKmkCheck2 through BeginInvoke. Otherwise a code picked from the
' combo is resolved through _knjkmkMstList, and a typed code is looked up in _knjkmkTbl. _khnjhTbl
' flags then decide whether the tax combo is editable and which item it shows.
Imports System.Text.RegularExpressions
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
    Partial Public Class IK01Form
        Inherits BRABaseForm

#Region "フィールド"

#End Region

#Region "private"

        ''' <summary>
        ''' MultiRow 科目コードコンボが変わった時イベントハンドラー
        ''' </summary>
        ''' <param name="rowIndex"></param>
        ''' <remarks></remarks>
        Private Sub CmcKrktCd_CellEditedFormattedValueChanged(ByVal rowIndex As Integer)
            'ログ出力開始
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' IndexOf returns -1 when the edited text is not one of the combo items. So index <>
            ' notFound means the value was picked from the list, and index = notFound means it was typed.
            Const notFound As Integer = -1
            ' Matches text made only of ASCII letters and digits. Together with IsNumeric below,
            ' it picks out codes such as "ab1", which go to the deferred check, while "101"
            ' carries on here.
            Dim rCn As New Regex("^[A-Za-z0-9]+$")
            ' Matches text whose first character falls in the half-width katakana block U+FF61 to
            ' U+FF9F, so such input also goes to the deferred check.
            Dim rK As New Regex("^[\uFF61-\uFF9F].*")
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                ' Flags the row as edited before any branch can return, so even input that is
                ' later cleared or deferred still counts as a change.
                CType(TblSwkjrList.Rows(rowIndex).Tag, MultiRowTagInfoSwkjr).IsChanged = True
                ' Reads EditedFormattedValue rather than Value because the combo has not committed
                ' yet. Null becomes an empty string, and surrounding spaces are trimmed.
                Dim logingCode As String = NXStringUtil.Trim(ConverNullToEmpty(TblSwkjrList.Rows(rowIndex).Cells("CmcKrktKmkCd").EditedFormattedValue))
                If logingCode = "" OrElse rK.IsMatch(logingCode) OrElse (rCn.IsMatch(logingCode) AndAlso Not IsNumeric(logingCode)) Then
                    ' BeginInvoke runs KariKmkCheck2 after this handler and the current grid event
                    ' have finished, rather than inside them.
                    Me.BeginInvoke(New KariKmkCheck(Sub() KariKmkCheck2(rowIndex)))
                    Return
                End If
                '科目コンボの「※入力する」を選択された場合
                'TblSwkjrListのCurrentRow位置知る必要はない、科目コンボを基づき修正
                Dim grCell = TryCast(TblSwkjrList.Rows(rowIndex).Cells("CmcKrktKmkCd"), ComboBoxCell)
                ' The position in the combo items is used directly as an index into _knjkmkMstList
                ' below. The two lists must therefore stay in the same order.
                Dim index = grCell.Items.IndexOf(grCell.EditedFormattedValue)
                Dim kmkMst As KnjkmkMst
                If index <> notFound Then
                    ' A code picked from the list fills all four cells from the master entry,
                    ' including its sub-account pair.
                    kmkMst = _knjkmkMstList.Item(index)
                    TblSwkjrList.Rows(rowIndex).Cells("CmcKrktKmkCd").Value = kmkMst.KjkmkCd
                    TblSwkjrList.Rows(rowIndex).Cells("LbcKrktKmkMei").Value = kmkMst.KjkmkMei
                    TblSwkjrList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").Value = kmkMst.HjkmkCd
                    TblSwkjrList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = kmkMst.HjkmkMei

                Else
                    'コンボボックスで選択しなかった場合、科目情報を検索し表示を行う
                    Dim Knjkmk As List(Of T002_knjkmk) = _knjkmkTbl.Where(Function(kmk) kmk.Kjkmk_cd.Equals(logingCode)).ToList
                    ' A typed code with no row in _knjkmkTbl wipes the row, resets the tax combo
                    ' to its first item and reopens editing. The cursor stays on the code cell for
                    ' another try.
                    If Knjkmk.Count = 0 Then
                        ' Editing is ended first so that the assignments to Value take effect
                        ' instead of being overwritten by the pending edit.
                        TblSwkjrList.EndEdit()
                        TblSwkjrList.Rows(rowIndex).Cells("CmcKrktKmkCd").Value = ""
                        TblSwkjrList.Rows(rowIndex).Cells("LbcKrktKmkMei").Value = ""
                        TblSwkjrList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").Value = ""
                        TblSwkjrList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = ""

                        TblSwkjrList.Rows(rowIndex).ComboBoxCell("CmcKrktZKbn").SelectComboItem(0)
                        TblSwkjrList.BeginEdit(False)

                        Return
                    ElseIf logingCode.Length = 3 Then
                        TblSwkjrList.EndEdit()
                        '科目コードが三個数字だったら、科目名を補完する
                        TblSwkjrList.Rows(rowIndex).Cells("CmcKrktKmkCd").Value = logingCode

                        TblSwkjrList.Rows(rowIndex).Cells("LbcKrktKmkMei").Value = Knjkmk(0).Kmk_mei
                        TblSwkjrList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").Value = ""
                        TblSwkjrList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = ""
                    Else
                        'それ以外の場合、科目名をクリアする
                        TblSwkjrList.Rows(rowIndex).Cells("LbcKrktKmkMei").Value = ""
                        'クリア時、子科目情報、控除税区分項目をクリアする
                        TblSwkjrList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").Value = ""
                        TblSwkjrList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = ""

                        TblSwkjrList.Rows(rowIndex).ComboBoxCell("CmcKrktZKbn").SelectComboItem(0)
                        TblSwkjrList.BeginEdit(False)
                        Return
                    End If

                End If
                ' Re-reads the committed Value so the checks below see the code that was actually
                ' stored, whichever branch set it.
                logingCode = NXStringUtil.Trim(ConverNullToEmpty(TblSwkjrList.Rows(rowIndex).Cells("CmcKrktKmkCd").Value))

                '科目コードが入力されている場合
                If Not "".Equals(logingCode) Then
                    Dim addCode As String = NXStringUtil.Trim(ConverNullToEmpty(TblSwkjrList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").Value))
                    Dim knjkmkM As T002_knjkmk
                    If Not "".Equals(addCode) Then
                        ' Both lookups take the first match and need at least one row to exist.
                        ' When a sub-account is set, the code and sub-code pair selects the row.
                        knjkmkM = _knjkmkTbl.Where(Function(data) data.Kjkmk_cd.Equals(logingCode) AndAlso data.Hj_kmk_cd.Equals(addCode)).ToList()(0)
                    Else
                        knjkmkM = _knjkmkTbl.Where(Function(data) data.Kjkmk_cd.Equals(logingCode)).ToList()(0)
                    End If
                    '子科目を使用する場合
                    If knjkmkM.Hj_kmk_umu_kbn = 1 OrElse Not NXStringUtil.Trim(knjkmkM.Hj_kmk_cd).Equals("") Then

                        TblSwkjrList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").ReadOnly = False
                        ' Editing is restarted only if the cursor is already on the sub-account
                        ' cell. This lets the newly unlocked cell accept input at once.
                        If TblSwkjrList.CurrentCell IsNot Nothing AndAlso TblSwkjrList.CurrentCell.Name = "TbcKrktHjKmkCd" Then
                            TblSwkjrList.BeginEdit(False)
                        End If
                    Else

                        TblSwkjrList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").ReadOnly = True

                    End If
                    '控除対象消費税額等設定がある場合
                    If _khnjhTbl.Tndshhiz_flg = True AndAlso _khnjhTbl.Tndshhiz_kbn = 1 Then
                        If knjkmkM.Shhz_kbn Is Nothing Then
                            TblSwkjrList.Rows(rowIndex).Cells("CmcKrktZKbn").ReadOnly = False
                            TblSwkjrList.Rows(rowIndex).ComboBoxCell("CmcKrktZKbn").SelectComboItem(0)
                        Else
                            TblSwkjrList.Rows(rowIndex).Cells("CmcKrktZKbn").ReadOnly = False
                            TblSwkjrList.Rows(rowIndex).ComboBoxCell("CmcKrktZKbn").SelectComboItem(Function(item As DisplayItem(Of ZeikubunCode)) item.Value?.IDNumber = knjkmkM.Shhz_kbn)
                        End If
                    ElseIf _khnjhTbl.Tndshhiz_flg = True AndAlso _khnjhTbl.Tndshhiz_kbn = 2 Then
                        'T002_Knjkmkテーブルより科目に対応する標準消費税区分を取得し、その値で「控除対象消費税額等設定」の項目を表示する
                        If knjkmkM.Knikz_flg = True Then
                            TblSwkjrList.Rows(rowIndex).Cells("CmcKrktZKbn").ReadOnly = False
                            ' The selection is made on TblSwkjrList.CurrentRow, not on the row at
                            ' rowIndex.
                            TblSwkjrList.CurrentRow.ComboBoxCell("CmcKrktZKbn").SelectComboItem(Function(item As DisplayItem(Of ZeikubunCode)) item.Value?.IDNumber = knjkmkM.Shhz_kbn)
                        Else
                            '控除税区分クリア
                            TblSwkjrList.Rows(rowIndex).ComboBoxCell("CmcKrktZKbn").SelectComboItem(0)
                            '控除税区分クリア
                            TblSwkjrList.Rows(rowIndex).Cells("CmcKrktZKbn").ReadOnly = True
                        End If
                    Else
                        '控除税区分クリア
                        TblSwkjrList.Rows(rowIndex).ComboBoxCell("CmcKrktZKbn").SelectComboItem(0)
                        TblSwkjrList.Rows(rowIndex).Cells("CmcKrktZKbn").ReadOnly = True
                    End If
                End If
                '科目コードが三個文字の場合
                If ((logingCode.Length = 3) AndAlso (index = notFound)) Then
                    TblSwkjrList.CurrentCellPosition = New CellPosition(TblSwkjrList.CurrentRow.Index, "TbcKrktHjKmkCd")
                    If TblSwkjrList.CurrentRow.Cells("TbcKrktHjKmkCd").ReadOnly Then
                        TblSwkjrList.CurrentCellPosition = New CellPosition(TblSwkjrList.CurrentRow.Index, "CmcKsktKmkCd")
                    End If
                    TblSwkjrList.BeginEdit(False)
                ElseIf ((index <> notFound)) Then
                    ' After a list pick, focus moves only while the combo editor is active and
                    ' closed. A different kind of editing control ends the handler here.
                    Dim cb As ComboBoxEditingControl
                    'MultiRowのEditingColumnはコンボボックスの場合
                    If getCurrentMultiRow.EditingControl IsNot Nothing Then
                        cb = TryCast(getCurrentMultiRow.EditingControl, ComboBoxEditingControl)
                        If cb Is Nothing Then
                            Return
                        End If
                        ' Focus moves only when the picked code is three characters long or empty.
                        ' If the sub-account cell is locked, a Tab keystroke is queued to skip
                        ' past it.
                        If (logingCode.Length = 3 OrElse "".Equals(logingCode)) AndAlso Not cb.DroppedDown() Then
                            TblSwkjrList.CurrentCellPosition = New CellPosition(TblSwkjrList.CurrentRow.Index, "TbcKrktHjKmkCd")
                            If TblSwkjrList.CurrentRow.Cells("TbcKrktHjKmkCd").ReadOnly Then
                                SendKeys.Send("{TAB}")
                            End If
                            TblSwkjrList.BeginEdit(False)
                        End If
                    End If
                End If
            Catch ex As InvalidOperationException
                ' If a grid operation above throws InvalidOperationException, the handler reopens
                ' editing and sends Tab so the user is not left stuck in the cell.
                TblSwkjrList.BeginEdit(False)
                SendKeys.Send("{TAB}")
            Catch
                ' Any other exception is rethrown unchanged. The Finally block still writes the
                ' end log.
                Throw
            Finally
                '終了ログ出力
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

#End Region


    End Class
End Namespace
