' Keeps the journal grid TblSkjmtList consistent after edits: it recalculates running balances,
' group subtotals and footer totals, and it checks date parts and keyword subject entries. The two
' Leave handlers make debit and credit exclusive on a row, then call ResetKngkGoukei before
' ResetKngk. ResetKngk reads each row's Tag RowKbn to tell detail rows from group total rows, and
' it reads _titleKmk.Fsk_kbn to choose whether debits raise or lower the balance. Amounts are
' stored in cells as formatted text, so every read strips commas and turns null or empty into 0.
' CellValueChanged does nothing while _isLoad is set.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util
Imports System.Text.RegularExpressions

Namespace Player
    Partial Public Class BG01Form
        Inherits BRABusinessBaseForm

        '共通クラス

        'キーワード科目選択ダイアログ表示フラグ

        'キーワード科目セット成功フラグ

        '月計表示ボタンフラグ（0:表示、1:非表示）

        '月計表示オプションフラグ（0:ON、1:OFF）

        '科目マスタをクラス変数として保持

        '科目マスタリストをクラス変数として保持

        '初期表示済みフラグ

        '仕訳 Common

        '*****************************************************************************
        ' クラス名      金額項目を再集計する
        ' 機能概要      摘要項目が変更されたときに再集計する
        '*****************************************************************************
        Private Sub ResetKngk(ByVal rowIndex As Integer)
            ' The method name is captured once so that the END log in Finally is written even when
            ' an exception is thrown.
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' Despite the int prefix these are Decimal accumulators; they are reset to 0 after
            ' each group total row is written.
            Dim intKrktTotal As Decimal = 0         ' 借方合計金額
            Dim intKsktTotal As Decimal = 0         ' 貸方合計金額
            Dim intZndk As Decimal = 0             '前残高


            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' The starting balance comes from setSshkzndk for the title subject; the second
                ' loop replaces it when row 0 is not a detail row.
                intZndk = setSshkzndk(_titleKmk)

                ' Group subtotal rows are filled only when _gekkeihyojiflg is 0. Detail amounts
                ' add up until a group total row is reached, are written there, then restart.
                ' Example: debit rows of 1,000 and 2,500 followed by a total row give 3,500 on
                ' that row, and the next group starts from 0.
                If _gekkeihyojiflg = 0 Then

                    For i As Integer = 0 To TblSkjmtList.RowCount - 1

                        ' Every row's Tag must be a MultiRowTagInfoSwkRow, because DirectCast is
                        ' used with no type check.
                        If DirectCast(TblSkjmtList.Rows(i).Tag, MultiRowTagInfoSwkRow).RowKbn = CommonConst.Group_Goukei_ROW_FLG Then
                            ' This is the same number format pattern used for every amount this
                            ' file writes back to the grid.
                            TblSkjmtList.Rows(i).Cells("TbcKrktMoney").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+--,.\,.", intKrktTotal)         '借方金額集計用
                            TblSkjmtList.Rows(i).Cells("TbcKsktMoney").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+--,.\,.", intKsktTotal)         '貸方金額集計用
                            intKrktTotal = 0
                            intKsktTotal = 0
                        ElseIf DirectCast(TblSkjmtList.Rows(i).Tag, MultiRowTagInfoSwkRow).RowKbn = CommonConst.Scroll_Disply_ROW_FLG Then
                            ' Commas are removed before conversion because the cell holds the
                            ' formatted string written earlier.
                            intKrktTotal = intKrktTotal + _nchjCmmn.ConverNullEmptyToZero(NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(i).Cells("TbcKrktMoney").Value).Replace(",", "")))
                            intKsktTotal = intKsktTotal + _nchjCmmn.ConverNullEmptyToZero(NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(i).Cells("TbcKsktMoney").Value).Replace(",", "")))

                        End If

                    Next
                End If

                ' The second pass carries a running balance down the rows. Only detail rows change
                ' it or receive it, so group total rows keep their values and the balance carries
                ' across them.
                For i As Integer = 0 To TblSkjmtList.RowCount - 1
                    ' A non-detail first row provides the seed balance from its own balance cell.
                    ' A detail row at index 0 starts from the setSshkzndk value instead.
                    If i = 0 AndAlso DirectCast(TblSkjmtList.Rows(i).Tag, MultiRowTagInfoSwkRow).RowKbn <> CommonConst.Scroll_Disply_ROW_FLG Then
                        '初期状態は残高の最終のデータの残高を代入
                        intZndk = _nchjCmmn.ConverNullEmptyToZero(ConverNullToEmpty(TblSkjmtList.Rows(i).Cells("LbcSshkZndk").Value).Replace(",", ""))
                    ElseIf DirectCast(TblSkjmtList.Rows(i).Tag, MultiRowTagInfoSwkRow).RowKbn = CommonConst.Scroll_Disply_ROW_FLG Then
                        '貸借区分

                        If _titleKmk.Fsk_kbn = 1 Then
                            '資産の場合

                            If _nchjCmmn.ConverNullEmptyToZero(NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(i).Cells("TbcKrktMoney").Value).Replace(",", ""))) > 0 Then
                                '前残高 ＋ 借方 - 貸方
                                intZndk = intZndk + _nchjCmmn.ConverNullEmptyToZero(NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(i).Cells("TbcKrktMoney").Value).Replace(",", "")))
                            Else
                                '前残高 ＋ 借方 - 貸方
                                intZndk = intZndk - _nchjCmmn.ConverNullEmptyToZero(NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(i).Cells("TbcKsktMoney").Value).Replace(",", "")))
                            End If

                        Else
                            ' 負債の場合
                            If _nchjCmmn.ConverNullEmptyToZero(NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(i).Cells("TbcKrktMoney").Value).Replace(",", ""))) > 0 Then
                                ' 前残高 ＋ 貸方 - 借方
                                intZndk = intZndk - _nchjCmmn.ConverNullEmptyToZero(NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(i).Cells("TbcKrktMoney").Value).Replace(",", "")))
                            Else
                                ' Liability subject: the debit branch above subtracts and this
                                ' credit branch adds. Example: 10,000 with a debit of 3,000 gives
                                ' 7,000, and a following credit of 500 gives 7,500.
                                intZndk = intZndk + _nchjCmmn.ConverNullEmptyToZero(NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(i).Cells("TbcKsktMoney").Value).Replace(",", "")))

                            End If

                        End If

                        ' The balance is written back formatted so that the next read can strip
                        ' commas in the same way.
                        TblSkjmtList.Rows(i).Cells("LbcSshkZndk").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+--,.\,.", intZndk)
                    End If
                Next

            Catch
                ' The exception is rethrown unchanged to the Leave handler; Finally still logs
                ' END.
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub


        '*****************************************************************************
        ' クラス名      月計金額項目を再集計する
        ' 機能概要      摘要項目が変更されたときに合計を再集計する
        '*****************************************************************************
        Private Sub ResetKngkGoukei()
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim intKrktTotal As Decimal = 0         ' 借方合計金額
            Dim intKsktTotal As Decimal = 0         ' 貸方合計金額

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                For i As Integer = 0 To TblSkjmtList.RowCount - 1

                    ' Footer totals count both plain detail rows and Scoll_Disply_Drity_Row_FLG
                    ' rows. ResetKngk uses only Scroll_Disply_ROW_FLG rows.
                    If DirectCast(TblSkjmtList.Rows(i).Tag, MultiRowTagInfoSwkRow).RowKbn = CommonConst.Scroll_Disply_ROW_FLG OrElse DirectCast(TblSkjmtList.Rows(i).Tag, MultiRowTagInfoSwkRow).RowKbn = CommonConst.Scoll_Disply_Drity_Row_FLG Then
                        intKrktTotal = intKrktTotal + _nchjCmmn.ConverNullEmptyToZero(NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(i).Cells("TbcKrktMoney").Value).Replace(",", "")))
                        intKsktTotal = intKsktTotal + _nchjCmmn.ConverNullEmptyToZero(NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(i).Cells("TbcKsktMoney").Value).Replace(",", "")))
                    End If

                Next

                '貸借金額計セット
                TblSkjmtList.ColumnFooters.First.Cells("LbcTotalKrktMoney").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+--,.\,.", intKrktTotal)
                ' Totals go to the first column footer, so the grid must define at least one
                ' footer.
                TblSkjmtList.ColumnFooters.First.Cells("LbcTotalKsktMoney").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+--,.\,.", intKsktTotal)


            Catch
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub


        '*****************************************************************************
        ' クラス名    　　借方金額のリーブイベントハンドラ
        ' 機能概要　　　　摘要項目の金額が変更されたときに
        '             　　関連する金額の再集計を行う
        ' 備考    　　
        '*****************************************************************************
        Private Sub TbcKrktKngk_Leave(ByVal rowIndex As Integer)
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' A row whose LbcFkgKbn shows any text is left as it is: no clearing, no locking
                ' and no recalculation.
                If Not "".Equals(ConverNullToEmpty(TblSkjmtList.Rows(rowIndex).Cells("LbcFkgKbn").EditedFormattedValue)) Then
                    Return
                End If

                Dim KrktMny As Decimal = _nchjCmmn.ConverNullEmptyToZero(NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(rowIndex).Cells("TbcKrktMoney").Value).Replace(",", "")))
                ' A debit and a credit cannot both be on one row. Entering a debit blanks the
                ' credit, sets the credit tax combo to its first item and locks it.
                If Not ConverNullToEmpty(TblSkjmtList.Rows(rowIndex).Cells("TbcKrktMoney").Value).Equals("") Then

                    '貸方金額と貸方消費税区分を空値に初期化
                    TblSkjmtList.Rows(rowIndex).Cells("TbcKsktMoney").Value = ""
                    TblSkjmtList.Rows(rowIndex).ComboBoxCell("CmcKsktZeiKbn").SelectComboItem(0)

                    '貸方消費税区分を入力不可に変更
                    TblSkjmtList.Rows(rowIndex).Cells("CmcKsktZeiKbn").ReadOnly = True

                    ' 借方消費税区分がデフォルト値のとき、科目マスタ項目から設定
                    Dim CmcKrktZeiKbnCell As DisplayItem(Of ZeikubunCode) = TryCast(TblSkjmtList.Rows(rowIndex).Cells("CmcKrktZeiKbn").Value, DisplayItem(Of ZeikubunCode))
                    ' The debit tax category is preset from the title subject only when the combo
                    ' is empty, so a category the user already chose is kept.
                    If CmcKrktZeiKbnCell.IsEmpty() = True Then
                        PresetZKbn(_titleKmk, rowIndex, "CmcKrktZeiKbn")
                    End If

                Else

                    ' When the debit is blanked, its own tax category goes back to the first item
                    ' and is locked, so a tax category cannot exist without an amount.
                    TblSkjmtList.Rows(rowIndex).ComboBoxCell("CmcKrktZeiKbn").SelectComboItem(0)
                    '区分を入力不可に変更
                    TblSkjmtList.Rows(rowIndex).Cells("CmcKrktZeiKbn").ReadOnly = True

                End If

                ' Both _gmhjMode branches run the same calls in the same order: footer totals
                ' first, then row balances and subtotals.
                If _gmhjMode = 0 Then
                    '月計表示ボタンＯＮ時
                    ResetKngkGoukei()
                    ResetKngk(rowIndex)

                Else
                    ResetKngkGoukei()
                    ResetKngk(rowIndex)

                End If

            Catch
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub


        '*****************************************************************************
        ' クラス名    　　貸方金額のリーブイベントハンドラ
        ' 機能概要　　　　摘要項目の金額が変更されたときに
        '             　　関連する金額の再集計を行う
        ' 備考    　　
        '*****************************************************************************
        Private Sub TbcKsktKngk_Leave(ByVal rowIndex As Integer)
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' The guard and the flow mirror the debit handler, with the debit and credit roles
                ' swapped.
                If Not "".Equals(ConverNullToEmpty(TblSkjmtList.Rows(rowIndex).Cells("LbcFkgKbn").EditedFormattedValue)) Then
                    Return
                End If

                ' Entering a credit blanks the debit amount, sets the debit tax combo to its first
                ' item and locks it.
                If Not ConverNullToEmpty(TblSkjmtList.Rows(rowIndex).Cells("TbcKsktMoney").Value).Equals("") Then

                    '借方金額と借方消費税区分を空値に初期化
                    TblSkjmtList.Rows(rowIndex).Cells("TbcKrktMoney").Value = ""
                    TblSkjmtList.Rows(rowIndex).ComboBoxCell("CmcKrktZeiKbn").SelectComboItem(0)

                    '借方消費税区分を入力不可に変更
                    TblSkjmtList.Rows(rowIndex).Cells("CmcKrktZeiKbn").ReadOnly = True

                    Dim currerntCell As DisplayItem(Of ZeikubunCode) = TryCast(TblSkjmtList.Rows(rowIndex).Cells("CmcKsktZeiKbn").Value, DisplayItem(Of ZeikubunCode))
                    ' The credit tax category is preset from the title subject only if the user
                    ' has not already picked one.
                    If currerntCell.IsEmpty() = True Then
                        PresetZKbn(_titleKmk, rowIndex, "CmcKsktZeiKbn")
                    End If
                Else

                    ' A blank credit resets its tax category and locks it.
                    TblSkjmtList.Rows(rowIndex).ComboBoxCell("CmcKsktZeiKbn").SelectComboItem(0)
                    '消費税区分を入力不可に変更
                    TblSkjmtList.Rows(rowIndex).Cells("CmcKsktZeiKbn").ReadOnly = True
                End If

                ' The same recalculation order is used as in the debit handler.
                If _gmhjMode = 0 Then
                    '月計表示ボタンＯＮ時
                    ResetKngkGoukei()
                    ResetKngk(rowIndex)

                Else
                    ResetKngkGoukei()
                    ResetKngk(rowIndex)

                End If

            Catch
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub


        '*****************************************************************************
        ' クラス名    　　データグリッド　セル内容確定時のイベントハンドラ
        ' 機能概要　　　　伝票日付の入力チェック、および科目のキーワード検索を行う
        ' 備考    　　
        '*****************************************************************************
        Private Sub TblSkjmtList_CellValueChanged(ByVal sender As Object, ByVal e As CellEventArgs) Handles TblSkjmtList.CellValueChanged
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' halfRegex only checks the first character for halfwidth katakana. alnumRegex
            ' requires the whole string to be ASCII letters and digits.
            Dim halfRegex As New Regex("^[\uFF61-\uFF9F].*") '先頭が半角カナのみにマッチ
            Dim alnumRegex As New Regex("^[A-Za-z0-9]+$") 'すべて半角英数字にマッチ
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' Values set while the grid is being populated are ignored, so loading triggers no
                ' validation or dialogs.
                If _isLoad Then
                    Exit Sub
                End If
                If e.CellName = "TbcDenpdateYear" Then
                    '年月日の年を入力したら
                    Dim DenpDateY As String = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(e.RowIndex).Cells("TbcDenpdateYear").EditedFormattedValue))
                    ' A blank or non-numeric year is cleared. EndEdit before SetValue lets the
                    ' value be replaced outside the editor, and BeginEdit puts the user back into
                    ' editing.
                    If "".Equals(DenpDateY) OrElse IsNumeric(DenpDateY) = False Then
                        TblSkjmtList.EndEdit()
                        TblSkjmtList.SetValue(e.RowIndex, "TbcDenpdateYear", "")
                        TblSkjmtList.BeginEdit(False)
                    End If
                    Exit Sub
                ElseIf e.CellName = "TbcDenpdateMonth" Then
                    '年月日の月を入力したら
                    Dim DenpDateM As String = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(e.RowIndex).Cells("TbcDenpdateMonth").EditedFormattedValue))
                    ' OrElse short-circuits, so CInt only runs on numeric text. A valid month is
                    ' normalised through CInt, so "03" is stored as "3"; "13" or "ab" is cleared.
                    If "".Equals(DenpDateM) OrElse IsNumeric(DenpDateM) = False OrElse CInt(DenpDateM) < 1 OrElse CInt(DenpDateM) > 12 Then
                        TblSkjmtList.EndEdit()
                        TblSkjmtList.SetValue(e.RowIndex, "TbcDenpdateMonth", "")
                        TblSkjmtList.BeginEdit(False)
                    Else
                        TblSkjmtList.EndEdit()
                        TblSkjmtList.SetValue(e.RowIndex, "TbcDenpdateMonth", CInt(DenpDateM).ToString())
                        TblSkjmtList.BeginEdit(False)
                    End If
                    Exit Sub
                ElseIf e.CellName = "TbcDenpdateDay" Then
                    '年月日の日を入力したら
                    Dim DenpDateD As String = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(e.RowIndex).Cells("TbcDenpdateDay").EditedFormattedValue))
                    ' The day is checked only against 1–31, not against the month, so 31 is
                    ' accepted for any month.
                    If "".Equals(DenpDateD) OrElse IsNumeric(DenpDateD) = False OrElse CInt(DenpDateD) < 1 OrElse CInt(DenpDateD) > 31 Then
                        TblSkjmtList.EndEdit()
                        TblSkjmtList.SetValue(e.RowIndex, "TbcDenpdateDay", "")
                        TblSkjmtList.BeginEdit(False)
                    Else
                        TblSkjmtList.EndEdit()
                        TblSkjmtList.SetValue(e.RowIndex, "TbcDenpdateDay", CInt(DenpDateD).ToString())
                        TblSkjmtList.BeginEdit(False)
                    End If
                    Exit Sub
                ElseIf e.CellName = "TbcTkyMei" Then
                    '摘要が入力されたら

                    Dim tkyMei As String = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.SelectedRows(0).Cells("TbcTkyMei").EditedFormattedValue))

                    BtnF9.Enabled = True
                    Exit Sub
                ElseIf e.CellName = "CmcKmkCd" Then
                    '科目が入力されたら
                    Dim inputValue As String = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.SelectedRows(0).Cells("CmcKmkCd").EditedFormattedValue))

                    ' The keyword dialog opens when the input starts with halfwidth kana, or when
                    ' it is letters and digits but not purely numeric. For example, "ABC" or "A1"
                    ' opens it, while "101" is treated as a subject code and skipped.
                    If halfRegex.IsMatch(inputValue) OrElse (alnumRegex.IsMatch(inputValue) AndAlso IsNumeric(inputValue) = False) Then
                        'キーワードダイアログ表示
                        Dim keyWordKmkDialog As New KeyWordKmkDialogForm
                        keyWordKmkDialog.InputValue = inputValue
                        keyWordKmkDialog.KnjKmkList = _knjkmkList
                        keyWordKmkDialog.ShowDialog()
                        ' On a selection, the code, name and Hj code/name go into the selected row
                        ' and _keyWordSeted is set. On cancel, the code cell is blanked and
                        ' _keyWordKmkFlg is set.
                        If keyWordKmkDialog.SelectedKnjKmkInfo IsNot Nothing Then
                            TblSkjmtList.EndEdit()
                            _keyWordSeted = True
                            TblSkjmtList.SelectedRows(0).Cells("CmcKmkCd").Value = keyWordKmkDialog.SelectedKnjKmkInfo.KnjKmkCd
                            TblSkjmtList.SelectedRows(0).Cells("LbcKmkMei").Value = keyWordKmkDialog.SelectedKnjKmkInfo.KnjKmkMei
                            TblSkjmtList.SelectedRows(0).Cells("TbcHjKmkCd").Value = keyWordKmkDialog.SelectedKnjKmkInfo.HjkmkCd
                            TblSkjmtList.SelectedRows(0).Cells("LbcHjKmkMei").Value = keyWordKmkDialog.SelectedKnjKmkInfo.HjkmkMei
                            TblSkjmtList.BeginEdit(False)
                        Else
                            TblSkjmtList.EndEdit()
                            TblSkjmtList.SelectedRows(0).Cells("CmcKmkCd").Value = ""
                            _keyWordKmkFlg = True
                            TblSkjmtList.BeginEdit(False)
                        End If
                        ' Both outcomes run the subject follow-up handler for the selected row, so
                        ' name lookups happen after the code is replaced or cleared.
                        Call CmcKmkCd_CellEditedFormattedValueChanged(TblSkjmtList.SelectedRows(0).Index)
                    End If

                End If

            Catch ex As Exception
                ' Unlike the other methods in this file, this handler does not rethrow. It logs
                ' the error with code ZZM499E and passes it to BRAExceptionHandler with this form.
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

    End Class
End Namespace
