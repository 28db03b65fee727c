' Recalculates the balance totals of the AC01Form grid each time a balance cell in TblKshznList
' changes. The handler first commits the edit and puts the caret back in the editing text box,
' using key state that other handlers in the form capture. It then compares the new cell amount
' with the amount held in the row's MultiRowTagInfo tag to get the size of the change. That change
' goes into the debit or credit total label and into subtotals through setShoukeiPlus and
' setShoukeiMinus, and, when _kszdkDateSameFlag is set, into the row at _motoirekin_index. The tag
' is then updated, parent rows get the sum of their sub rows, the difference label is recomputed,
' and BtnTrk is enabled.
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
Partial Public Class AC01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm
#Region "イベント"
#Region "セルが編集されたときに発生します"
    ''' <summary>
    ''' The handler runs on every change of the edited formatted value, so it updates totals by the
    ''' difference from the amount kept in the row tag rather than re-summing the whole grid.
    ''' </summary>
    Private Sub TblKshznList_CellEditedFormattedValueChanged(sender As Object, e As CellEventArgs) Handles TblKshznList.CellEditedFormattedValueChanged

        ' Becomes True once a sub row matching the edited row's codes is found; only then is the
        ' parent row's balance overwritten with keisanSagaku.
        Dim result_kmk_Temp As Boolean
        Dim myMustKmknm As List(Of T002_knjkmk)
        Dim ifMyMustKmknm As List(Of T002_knjkmk)
        ' Running sum of matching sub row balances. It is reset to zero before the row scan, so a
        ' parent row receives only the total found during this event.
        Dim keisanSagaku As Decimal
        Dim i As Integer
        Dim iKmk As T002_knjkmk
        ' Holds the size of the change as a non-negative amount; the branch taken decides whether
        ' it is added or subtracted.
        Dim iAfterChangeVal As Decimal
        Dim i_Krkt_Ori As Decimal
        Dim i_Kskt_Ori As Decimal

        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            'commit
            Me.TblKshznList.EndEdit()

            '残高の編集
            Dim bufZankin As String = ConverNullToEmpty(Me.TblKshznList.Rows(e.RowIndex).Cells("TbcZanko").EditedFormattedValue)
            ' EditedFormattedValue gives the text as typed, including a lone minus sign, which the
            ' later check turns into zero.
            bufZankin = NXStringUtil.Trim(bufZankin)
            ' Editing is reopened right after the commit so the user can keep typing.
            ' BeginEdit(False) does not select the text, so the caret position is restored by hand
            ' below.
            Me.TblKshznList.BeginEdit(False)


            '2014/5/19 ADD START "マイナス直後に入力されると””になっていた"
            Dim mytext As TextBoxEditingControl = TryCast(getCurrentMultiRow.EditingControl, TextBoxEditingControl)
            ' _motoStrLen, _selectedStr, _selectionStartPos and _backKeyFlg are captured before
            ' the keystroke, and comparing the old and new text lengths shows what kind of key was
            ' pressed. Example: text of length 5 with the caret at 2 grows to length 6 after a
            ' digit is typed, so the caret goes to 3.
            If _keyDownFlg = True Then

                '   If DEL, BackSpace key UP case
                If mytext.TextLength >= _motoStrLen Then
                    ' The text kept or grew in length, so a character was inserted and the caret
                    ' moves one past the saved start.
                    mytext.SelectionStart = _selectionStartPos + 1
                Else

                    '  If selection string not BLANK
                    If Me._selectedStr.Length <> 0 Then


                        ' If the length fell by exactly the selection's size, the selection was
                        ' deleted and the caret stays at its start. Any other length means a typed
                        ' character replaced the selection, so the caret goes one further.
                        ' Example: length 7 with 3 characters selected becoming 4 is a plain
                        ' delete.
                        If mytext.TextLength = _motoStrLen - _selectedStr.Length Then
                            mytext.SelectionStart = _selectionStartPos
                        Else
                            mytext.SelectionStart = _selectionStartPos + 1
                        End If
                    Else 'If not selection
                        ' With no selection and shorter text, Backspace removed the character
                        ' before the caret, so the caret moves back one; Delete removed the
                        ' character after it, so the caret stays put.
                        If Me._backKeyFlg = True Then

                            mytext.SelectionStart = _selectionStartPos - 1
                        Else
                            mytext.SelectionStart = _selectionStartPos
                        End If
                    End If
                End If
                ' Cleared so that a later change event without a new key press falls to the plain
                ' restore below.
                _keyDownFlg = False
            Else
                mytext.SelectionStart = _selectionStartPos
            End If

            '2014/5/19 ADD E N D "マイナス直後に入力されると””になっていた"

            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

                ' All balance recalculation runs only while _first_load_flag is True. Otherwise
                ' only the edit flag and button state below are updated.
                If _first_load_flag Then ' If building rows
                    '残高Cellが空白の場合、０を設定する
                    If e.RowIndex <> -1 AndAlso (Me.TblKshznList.Rows(e.RowIndex).Cells("TbcZanko").Value Is Nothing Or String.Equals(CStr(Me.TblKshznList.Rows(e.RowIndex).Cells("TbcZanko").Value), "")) Then
                        ' An empty balance is stored as "0" so the parsing below finds a number
                        ' for the edited row.
                        Me.TblKshznList.Rows(e.RowIndex).Cells("TbcZanko").Value = "0"
                    End If

                    If e.RowIndex <> -1 Then
                        '編集された行の情報を退避

                        Dim myEditRowInfo As MultiRowTagInfo
                        ' The tag's CurrentKmk amount is the amount before this edit. It is
                        ' compared with the new cell value and overwritten with it once the change
                        ' has been applied.
                        myEditRowInfo = CType(Me.TblKshznList.Rows(e.RowIndex).Tag, MultiRowTagInfo)

                        '全行の情報を取得
                        Dim myAllRowInfo As New List(Of MultiRowTagInfo)
                        Dim myRowInfo As New MultiRowTagInfo

                        Dim jj As Integer
                        ' Snapshot of every row's tag, indexed in step with the grid rows, used to
                        ' find rows that share the edited row's account codes.
                        For jj = 0 To Me.TblKshznList.RowCount - 1
                            myRowInfo = CType(Me.TblKshznList.Rows(jj).Tag, MultiRowTagInfo)
                            myAllRowInfo.Add(myRowInfo)
                        Next

                        ' A lone minus typed at the start of an entry is not yet a number, so the
                        ' cell is held at "0" until digits follow.
                        If String.Equals(bufZankin, "-") Then '入力項目がマイナスの場合
                            Me.TblKshznList.Rows(e.RowIndex).Cells("TbcZanko").Value = "0"
                        End If

                        ''正-IF_KnjkmkTbl
                        myMustKmknm = CType(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))

                        ifMyMustKmknm = New List(Of T002_knjkmk)
                        keisanSagaku = 0
                        result_kmk_Temp = False
                        ' Builds one amount entry per row from the current cell text with commas
                        ' removed. Only the debit or credit field is filled, chosen by the edited
                        ' row's Fsk_kbn, so entry e.RowIndex holds the edited row's new amount.
                        ' Example: cell "1,500" becomes 1500.
                        For i = 0 To Me.TblKshznList.Rows.Count - 1
                            iKmk = New T002_knjkmk
                            '変更前の金額を取得
                            If myEditRowInfo.CurrentKmk.Fsk_kbn = C_FSK_KBN_KARIKATA Then
                                If Object.Equals(Me.TblKshznList.Rows(i).Cells("TbcZanko").Value, "") Then
                                    iKmk.Krkt_kaiszndk_kngk = 0
                                Else
                                    iKmk.Krkt_kaiszndk_kngk = CDec(CStr(Me.TblKshznList.Rows(i).Cells("TbcZanko").Value).Replace(",", ""))
                                End If
                            ElseIf myEditRowInfo.CurrentKmk.Fsk_kbn = C_FSK_KBN_KASHIKATA Then
                                If Object.Equals(Me.TblKshznList.Rows(i).Cells("TbcZanko").Value, "") Then
                                    iKmk.Kskt_kaiszndk_kngk = 0
                                Else
                                    iKmk.Kskt_kaiszndk_kngk = CDec(CStr(Me.TblKshznList.Rows(i).Cells("TbcZanko").Value).Replace(",", ""))
                                End If
                            End If

                            ifMyMustKmknm.Add(iKmk)
                        Next


                        ''編集行の金額取得
                        '借方の残高を入力するの場合
                        If myEditRowInfo.CurrentKmk.Fsk_kbn = C_FSK_KBN_KARIKATA And myEditRowInfo.CurrentKmk.Hj_kmk_umu_kbn <> 1 Then

                            '変化量+-計算
                            If (myEditRowInfo.CurrentKmk.Krkt_kaiszndk_kngk > ifMyMustKmknm.Item(e.RowIndex).Krkt_kaiszndk_kngk) Then
                                '加算額
                                iAfterChangeVal = CType(myEditRowInfo.CurrentKmk.Krkt_kaiszndk_kngk - ifMyMustKmknm.Item(e.RowIndex).Krkt_kaiszndk_kngk, Decimal)
                                ' Decrease on a debit row, where the stored amount exceeds the new
                                ' one. Example: stored 1000 and new 700 give 300, so a debit total
                                ' of 5,000 becomes 4,700. The label text is read back by removing
                                ' commas and turning △ into a minus before the change is applied.
                                LblKariKokei.Text = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", CDec(LblKariKokei.Text.Replace(",", "").Replace("△", "-")) - iAfterChangeVal)

                                '継続繰越残高計算してください
                                setShoukeiMinus(myEditRowInfo.CurrentKmk.Kmk_main_cd, iAfterChangeVal)

                                ' With _kszdkDateSameFlag set, the same change is mirrored as a
                                ' credit on the row at _motoirekin_index. Its tag amount, its
                                ' displayed cell, the "003" subtotal and the credit total all fall
                                ' by the same amount, so both sides move together.
                                If (_kszdkDateSameFlag) Then
                                    i_Krkt_Ori = _
                                        CType(Me.TblKshznList.Rows(_motoirekin_index).Tag,  _
                                        MultiRowTagInfo).CurrentKmk.Kskt_kaiszndk_kngk
                                    CType(Me.TblKshznList.Rows(_motoirekin_index).Tag,  _
                                          MultiRowTagInfo).CurrentKmk.Kskt_kaiszndk_kngk = i_Krkt_Ori - _
                                        iAfterChangeVal

                                    Dim val_2 As Decimal = i_Krkt_Ori - iAfterChangeVal
                                    Me.TblKshznList.Rows(_motoirekin_index).Cells("TbcZanko").Value = _
                                        NXNumberFormat.Format("-###,###,###,###,##0", "+--,.\,.", val_2)

                                    setShoukeiMinus("003", iAfterChangeVal)

                                    ''貸方増加項目計
                                    LblKasiKokei.Text = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", CDec(LblKasiKokei.Text.Replace(",", "").Replace("△", "-")) - iAfterChangeVal)

                                End If
                                ' The new amount is written back to the tag so the next edit
                                ' measures its change from here; without this, later edits would
                                ' count the same change again.
                                myEditRowInfo.CurrentKmk.Krkt_kaiszndk_kngk = ifMyMustKmknm.Item(e.RowIndex).Krkt_kaiszndk_kngk
                                '減算額
                            ElseIf (myEditRowInfo.CurrentKmk.Krkt_kaiszndk_kngk < ifMyMustKmknm.Item(e.RowIndex).Krkt_kaiszndk_kngk) Then
                                ' Increase on a debit row: the mirror of the branch above, with
                                ' every adjustment added instead of subtracted. Example: stored
                                ' 700 and new 1000 add 300. When the amounts are equal, neither
                                ' branch runs.
                                iAfterChangeVal = CType(ifMyMustKmknm.Item(e.RowIndex).Krkt_kaiszndk_kngk - myEditRowInfo.CurrentKmk.Krkt_kaiszndk_kngk, Decimal)

                                LblKariKokei.Text = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", CDec(LblKariKokei.Text.Replace(",", "").Replace("△", "-")) + iAfterChangeVal)

                                '継続繰越残高計算してください
                                setShoukeiPlus(myEditRowInfo.CurrentKmk.Kmk_main_cd, iAfterChangeVal)

                                If (_kszdkDateSameFlag) Then
                                    i_Krkt_Ori = CType(Me.TblKshznList.Rows(_motoirekin_index).Tag, MultiRowTagInfo).CurrentKmk.Kskt_kaiszndk_kngk
                                    CType(Me.TblKshznList.Rows(_motoirekin_index).Tag, MultiRowTagInfo).CurrentKmk.Kskt_kaiszndk_kngk = i_Krkt_Ori + iAfterChangeVal
                                    Dim val_1 As Decimal = (i_Krkt_Ori + iAfterChangeVal)
                                    Me.TblKshznList.Rows(_motoirekin_index).Cells("TbcZanko").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+--,.\,.", val_1)
                                    setShoukeiPlus("003", iAfterChangeVal)
                                    LblKasiKokei.Text = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", CDec(LblKasiKokei.Text.Replace(",", "").Replace("△", "-")) + iAfterChangeVal)
                                End If
                                myEditRowInfo.CurrentKmk.Krkt_kaiszndk_kngk = ifMyMustKmknm.Item(e.RowIndex).Krkt_kaiszndk_kngk
                            End If

                            '編集された項目と同じ勘定科目,保険注記がなぁい、補助区分が計算する場合セット　
                            For i = 0 To Me.TblKshznList.RowCount - 1

                                ' Sums the balances of sub rows that share both account codes with
                                ' the edited row, have a sub code other than three spaces, have
                                ' Hj_kmk_umu_kbn 2 and are on the debit side. Cell text is parsed
                                ' with commas removed and △ read as a minus. Example: sub rows of
                                ' 200 and 300 give 500.
                                If (myAllRowInfo.Item(i).CurrentKmk.Kmk_cd = myEditRowInfo.CurrentKmk.Kmk_cd And myAllRowInfo.Item(i).CurrentKmk.Kmk_main_cd = myEditRowInfo.CurrentKmk.Kmk_main_cd _
                                    And Not String.Equals(myAllRowInfo.Item(i).CurrentKmk.Hj_kmk_cd, "   ") _
                                     And myAllRowInfo.Item(i).CurrentKmk.Hj_kmk_umu_kbn = 2 _
                                     And myAllRowInfo.Item(i).CurrentKmk.Fsk_kbn = C_FSK_KBN_KARIKATA) Then
                                    keisanSagaku = keisanSagaku + CType(CStr(Me.TblKshznList.Rows(i).Cells("TbcZanko").Value).Replace(",", "").Replace("△", "-"), Decimal)
                                    result_kmk_Temp = True
                                End If
                            Next
                            'ある場合、補助項目の残高変化加減派、補助項目金額をセットしてください
                            For i = 0 To Me.TblKshznList.RowCount - 1
                                ''補助項目がある場合

                                If (myAllRowInfo.Item(i).CurrentKmk.Kmk_cd = myEditRowInfo.CurrentKmk.Kmk_cd And myAllRowInfo.Item(i).CurrentKmk.Kmk_main_cd = myEditRowInfo.CurrentKmk.Kmk_main_cd _
                                     And myAllRowInfo.Item(i).CurrentKmk.Hj_kmk_umu_kbn = 1) Then

                                    ' Rows with Hj_kmk_umu_kbn 1 for the same codes take the sub
                                    ' row total, but only when a sub row was found, so a parent
                                    ' without sub rows keeps its value. The outer branch excludes
                                    ' kbn 1, so editing a parent row never starts this
                                    ' recalculation.
                                    If (result_kmk_Temp = True) Then
                                        Me.TblKshznList.Rows(i).Cells("TbcZanko").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+--,.\,.", keisanSagaku)
                                    End If
                                End If
                            Next
                        ElseIf myEditRowInfo.CurrentKmk.Fsk_kbn = C_FSK_KBN_KASHIKATA And myEditRowInfo.CurrentKmk.Hj_kmk_umu_kbn <> 1 Then
                            '貸方の残高を入力するの場合

                            '金額と繰越残高の変化ある場合、計算する
                            If (myEditRowInfo.CurrentKmk.Kskt_kaiszndk_kngk > ifMyMustKmknm.Item(e.RowIndex).Kskt_kaiszndk_kngk) Then
                                '加算額
                                iAfterChangeVal = CType(myEditRowInfo.CurrentKmk.Kskt_kaiszndk_kngk - ifMyMustKmknm.Item(e.RowIndex).Kskt_kaiszndk_kngk, Decimal)
                                ' Credit decrease with _kszdkDateSameFlag set: the change moves to
                                ' the row at _motoirekin_index as an increase, the "003" subtotal
                                ' rises, and the edited row's subtotal falls. iAfterChangeVal is
                                ' then zeroed, so the credit total label below is left as it was.
                                ' Example: stored 800 and new 500 move 300 across without changing
                                ' the credit total.
                                If (_kszdkDateSameFlag) Then

                                    i_Kskt_Ori = CType(Me.TblKshznList.Rows(_motoirekin_index).Tag, MultiRowTagInfo).CurrentKmk.Kskt_kaiszndk_kngk

                                    CType(Me.TblKshznList.Rows(_motoirekin_index).Tag, MultiRowTagInfo).CurrentKmk.Kskt_kaiszndk_kngk = i_Kskt_Ori + iAfterChangeVal

                                    Dim val_4 As Decimal = (i_Kskt_Ori + iAfterChangeVal)
                                    Me.TblKshznList.Rows(_motoirekin_index).Cells("TbcZanko").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+--,.\,.", val_4)
                                    setShoukeiPlus("003", iAfterChangeVal)
                                    setShoukeiMinus(myEditRowInfo.CurrentKmk.Kmk_main_cd, iAfterChangeVal)
                                    iAfterChangeVal = 0
                                Else
                                    ' Without the flag, only the edited row's subtotal falls, and
                                    ' the credit total below drops by the full change.
                                    setShoukeiMinus(myEditRowInfo.CurrentKmk.Kmk_main_cd, iAfterChangeVal)
                                End If

                                LblKasiKokei.Text = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", CDec(LblKasiKokei.Text.Replace(",", "").Replace("△", "-")) - iAfterChangeVal)

                                myEditRowInfo.CurrentKmk.Kskt_kaiszndk_kngk = ifMyMustKmknm.Item(e.RowIndex).Kskt_kaiszndk_kngk
                            ElseIf (myEditRowInfo.CurrentKmk.Kskt_kaiszndk_kngk < ifMyMustKmknm.Item(e.RowIndex).Kskt_kaiszndk_kngk) Then
                                '減算額
                                iAfterChangeVal = CType(ifMyMustKmknm.Item(e.RowIndex).Kskt_kaiszndk_kngk - myEditRowInfo.CurrentKmk.Kskt_kaiszndk_kngk, Decimal)

                                ' Credit increase: the mirror of the decrease branch. When the
                                ' flag is set, the row at _motoirekin_index is lowered by the
                                ' change and the credit total stays unchanged.
                                If (_kszdkDateSameFlag) Then

                                    i_Kskt_Ori = CType(Me.TblKshznList.Rows(_motoirekin_index).Tag, MultiRowTagInfo).CurrentKmk.Kskt_kaiszndk_kngk

                                    CType(Me.TblKshznList.Rows(_motoirekin_index).Tag, MultiRowTagInfo).CurrentKmk.Kskt_kaiszndk_kngk = i_Kskt_Ori - iAfterChangeVal

                                    Dim val_3 As Decimal = (i_Kskt_Ori - iAfterChangeVal)
                                    Me.TblKshznList.Rows(_motoirekin_index).Cells("TbcZanko").Value = _
                                        NXNumberFormat.Format("-###,###,###,###,##0", "+--,.\,.", val_3)
                                    setShoukeiMinus("003", iAfterChangeVal)
                                    setShoukeiPlus(myEditRowInfo.CurrentKmk.Kmk_main_cd, iAfterChangeVal)
                                    iAfterChangeVal = 0
                                Else
                                    ' Without the flag, the edited row's subtotal rises and the
                                    ' credit total below grows by the change.
                                    setShoukeiPlus(myEditRowInfo.CurrentKmk.Kmk_main_cd, iAfterChangeVal)
                                End If

                                LblKasiKokei.Text = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", CDec(LblKasiKokei.Text.Replace(",", "").Replace("△", "-")) + iAfterChangeVal)
                                myEditRowInfo.CurrentKmk.Kskt_kaiszndk_kngk = ifMyMustKmknm.Item(e.RowIndex).Kskt_kaiszndk_kngk
                            End If

                            '編集された項目と同じ勘定科目,保険注記がなぁい、補助区分が計算する場合セット　
                            For i = 0 To Me.TblKshznList.RowCount - 1

                                ' Same sub row sum as on the debit side, limited to credit rows.
                                ' keisanSagaku and result_kmk_Temp were reset before the branch,
                                ' so only the edited row's side contributes.
                                If (myAllRowInfo.Item(i).CurrentKmk.Kmk_cd = myEditRowInfo.CurrentKmk.Kmk_cd And myAllRowInfo.Item(i).CurrentKmk.Kmk_main_cd = myEditRowInfo.CurrentKmk.Kmk_main_cd _
                                    And Not String.Equals(myAllRowInfo.Item(i).CurrentKmk.Hj_kmk_cd, "   ") _
                                     And myAllRowInfo.Item(i).CurrentKmk.Hj_kmk_umu_kbn = 2 _
                                     And myAllRowInfo.Item(i).CurrentKmk.Fsk_kbn = C_FSK_KBN_KASHIKATA) Then
                                    keisanSagaku = keisanSagaku + CType(CStr(Me.TblKshznList.Rows(i).Cells("TbcZanko").Value).Replace(",", "").Replace("△", "-"), Decimal)
                                    result_kmk_Temp = True
                                End If
                            Next
                            'ある場合、補助項目の残高変化加減派、補助項目金額をセットしてください
                            For i = 0 To Me.TblKshznList.RowCount - 1
                                ''補助項目がある場合
                                If (myAllRowInfo.Item(i).CurrentKmk.Kmk_cd = myEditRowInfo.CurrentKmk.Kmk_cd And myAllRowInfo.Item(i).CurrentKmk.Kmk_main_cd = myEditRowInfo.CurrentKmk.Kmk_main_cd _
                                     And myAllRowInfo.Item(i).CurrentKmk.Hj_kmk_umu_kbn = 1) Then
                                    If (result_kmk_Temp = True) Then
                                        Me.TblKshznList.Rows(i).Cells("TbcZanko").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+--,.\,.", keisanSagaku)
                                    End If
                                End If
                            Next
                        End If
                    End If

                    '貸借差額
                    Me.LblSagaku.Text = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", Math.Abs(CType(Me.LblKasiKokei.Text.Replace(",", "").Replace("△", "-"), Decimal) - CType(Me.LblKariKokei.Text.Replace(",", "").Replace("△", "-"), Decimal)))
                End If

                '債権追加フラグの設定
                _edit_Flag = True
                ' Runs even when _first_load_flag is False, so any balance edit that gets this far
                ' marks the form as edited and enables BtnTrk.
                BtnTrk.Enabled = True

            Catch ex As Exception
                ' Recalculation errors are logged with code "ZZM499E" and handed to
                ' BRAExceptionHandler, so they are reported rather than leaving the event handler.
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
            End Try
        Catch ex As Exception
            ' The outer handler covers the commit and caret steps that run before the inner Try; a
            ' failure there skips the whole recalculation.
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region
#End Region
End Class
End Namespace
