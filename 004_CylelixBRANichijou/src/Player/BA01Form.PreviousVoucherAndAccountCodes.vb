' Handles two kinds of input on the voucher entry form: stepping back to the previous voucher, and
' reacting when a debit or credit account code cell in the multirow grid has been edited. The back
' button lowers the shared voucher index by one, filters the session's journal rows down to that
' voucher, stores them under a session key and reruns the form's load handler. Each code-edit
' handler resolves the typed text against the account master, either by matching a combo item or
' by looking the code up in the session's account table. It then fills the name and sub-account
' cells, unlocks the sub-account cell when the account calls for one, refreshes the tax division
' and moves focus onward. The two handlers share the _needClear, _isLoad and _keyWordSeted flags
' with the rest of the form.
Imports System.Text.RegularExpressions
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.BRACommon
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Hitachi.Cocktail.NXpand.Util
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.NXMessage

Namespace Player
Partial Public Class BA01Form
    Inherits BRA.Common.Player.BaseForm.BRABaseForm

    '単一の発生日伝票モードかどうか

    Private Sub BtnBefore_Click(sender As Object, e As EventArgs) Handles BtnBefore.Click

        ' The reflected method name tags the start, error and end log entries written by this
        ' handler.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim commonPLayer As New NichijouCommonPLayer
        Try

            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            ' _needLoad is held False only while CheckOnChanged runs, and _hasCanceled and
            ' _hasError are read straight after it to decide whether the move goes ahead.
            _needLoad = False

            CheckOnChanged()

            _needLoad = True
            ' A cancel flag is reset before returning so that it does not block the next
            ' navigation; an error flag leaves the form on the current voucher and stays set.
            If _hasCanceled Then
                _hasCanceled = False
                Return
            End If
            If _hasError Then Return
            ' Moving back always leaves a voucher after the new position, so the next button is
            ' enabled before the index changes.
            BtnNext.Enabled = True

            ' Example: an index of 2 becomes 1, which selects _dnpymainnoList(1) in the filter
            ' below.
            _dnpymainnoIndex = _dnpymainnoIndex - 1

            BRASession.RemoveAttribute("NCJ.IF_BA01SwkList")
            Dim swkTbls As List(Of T001_swk) = CType(BRASession.GetAttribute("NCJ.IF_SwkTbl"), List(Of T001_swk))
            ' Without the full journal table in the session the handler ends without reloading,
            ' although the index has already been lowered and the per-voucher key removed.
            If swkTbls Is Nothing Then
                Exit Sub
            End If
            ' This guards the index against the voucher list. When it is out of range, the
            ' per-voucher session key stays removed and swkTbls still holds every stored row.
            If Me._dnpymainnoIndex >= 0 AndAlso Me._dnpymainnoIndex < _dnpymainnoList.Count Then

                ' Keeps only the rows of the selected voucher number whose Kizu_flg is 0, sorted
                ' by voucher number and then Gyono, so the load sees the lines in row order.
                swkTbls = (From swkTbl As T001_swk
                                     In swkTbls
                                     Where swkTbl.Dnpymainno = _
                                     _dnpymainnoList(_dnpymainnoIndex) _
                                     And swkTbl.Kizu_flg = 0
                                     Order By swkTbl.Dnpymainno, swkTbl.Gyono) _
                                     .ToList()

                BRASession.SetAttribute("NCJ.IF_BA01SwkList", swkTbls)
                ' _flgNew is cleared only when a stored voucher was actually selected by the index
                ' check.
                _flgNew = False
            End If
            'コントロール設定
            If _dnpymainnoIndex <= 0 Then
                ' Index 0 is the first voucher in the list, so there is nothing earlier to step
                ' back to.
                BtnBefore.Enabled = False
            End If
            If Not swkTbls Is Nothing AndAlso swkTbls.Count <> 0 Then
                '内容の更新ができるよう設定
                TxtYear.Enabled = True
                ' The date boxes are enabled only when rows were found; otherwise they keep their
                ' current state.
                TxtMonth.Enabled = True
                TxtDay.Enabled = True
            End If
            ' The mode is decided from the first row alone, which after the sort is the lowest
            ' Gyono of the voucher; Fti_jh_kbn 1 or 3 selects single-date mode and any other value
            ' clears it.
            If swkTbls(0).Fti_jh_kbn = 1 _
             OrElse swkTbls(0).Fti_jh_kbn = 3 Then
                '本処理
                '通常伝票または連想仕訳の場合は単一の発生日伝票モードに変更する
                _isSingle = True
            Else
                '社内版他
                '通常伝票、連想仕訳以外の場合はモードの変更はしない
                Me._isSingle = False
            End If
            ' 前ページ
            BA01Form_Load(sender, e)

        Catch ex As Exception
            ' Errors are logged with message id ZZM499E and handed to the form's exception
            ' handler, so they do not escape the click event.
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally

            ' Runs on every path, including the early returns for cancel, error and a missing
            ' session table.
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>貸方科目コード編集後フォーマット済み値変更時処理</summary>
    ''' <remarks>貸方科目コードが編集されたときに、科目マスタから科目名と
    ''' 消費税区分に起因する情報を取得する(科目変更あり)</remarks>
    ''' <param name="rowIndex">行インデックス</param>
    Private Sub CmcKsktCd_CellEditedFormattedValueChanged(ByVal rowIndex As Integer)

        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Holds the position of the typed text among the combo items, or -1 when there is none; it
        ' selects both the master row and the focus move at the end.
        Dim beforeComboIndex As Integer = -1

        ' rgx matches text that begins with a half-width katakana character (U+FF61 to U+FF9F);
        ' numReg matches text made only of ASCII letters and digits.
        Dim rgx As New Regex("^[\uFF61-\uFF9F].*")
        Dim numReg As New Regex("^[A-Za-z0-9]+$")

        ' Built with the Enter key and the current year, month and day text, and executed later to
        ' move focus off the code cell.
        Dim customNext As New BA01CustomNext(Keys.Enter, Me.TxtYear.Text, Me.TxtMonth.Text, Me.TxtDay.Text)
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            ' Only the three-character lookup branch sets this back to False during this method.
            _needClear = True

            ' The session's account table is used for the code lookup, while _knjkmkTbl is used
            ' for the sub-account check further down.
            Dim knjkmkList As List(Of T002_knjkmk) = CType(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))

            ' EditedFormattedValue gives what is being typed in the cell rather than its committed
            ' Value; null becomes empty and the result is trimmed.
            Dim value_Renamed = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(rowIndex) _
                .Cells("CmcKashikataCode").EditedFormattedValue))

            If _isLoad = False Then
                'クリアして
                TblFrkeDnpyNyryList.Rows(rowIndex).ComboBoxCell("CmcKashikatazeikubun").SelectComboItem(0)
            End If
            '編集不可にして
            TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKashikatahojokamokuCode").ReadOnly = True
            ' Both cells start locked; the sub-account cell is unlocked again only for an account
            ' whose Hj_kmk_umu_kbn is 1.
            TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKashikatazeikubun").ReadOnly = True

            ' Text that starts with half-width kana, or is alphanumeric but not numeric such as
            ' "A1", stops processing here, while "101" passes on to the lookup.
            If rgx.IsMatch(value_Renamed) OrElse (numReg.IsMatch(value_Renamed) AndAlso Not IsNumeric(value_Renamed)) Then
                Me.BeginInvoke(
                    Sub()
                    End Sub)
                Return
            End If


            Dim cb = TryCast(TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKashikataCode"), ComboBoxCell)

            If value_Renamed.Equals("") Then
                beforeComboIndex = -1
            Else
                ' The combo item index is reused directly as an index into _knjkmkMstList, so the
                ' combo items and that list must be in the same order.
                beforeComboIndex = cb.Items.IndexOf(cb.EditedFormattedValue)
            End If


            If beforeComboIndex <> -1 Then
                '科目比較一致時
                Dim knjkmkMst = _knjkmkMstList(beforeComboIndex)

                ' On a combo match the code, name, sub-account code and sub-account name all come
                ' from the same master row.
                TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKashikataCode").Value = knjkmkMst.KjkmkCd
                TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKashikataName").Value = knjkmkMst.KjkmkMei
                TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKashikatahojokamokuCode").Value = knjkmkMst.HjkmkCd
                TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKashikatahojokamokuName").Value = knjkmkMst.HjkmkMei

            Else

                '一致科目すべて取得
                Dim countKnjkmkCdList = (From knjkmkTblCount As T002_knjkmk In knjkmkList _
                            Where knjkmkTblCount.Kmk_cd = value_Renamed).ToList()

                ' An unknown code clears the code, name and sub-account cells, resets the tax
                ' combo to its first item and puts the grid back into editing.
                If countKnjkmkCdList.Count = 0 Then
                    TblFrkeDnpyNyryList.EndEdit()
                    TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKashikataCode").Value = ""
                    TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKashikataName").Value = ""
                    TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKashikatahojokamokuCode").Value = ""
                    TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKashikatahojokamokuName").Value = ""

                    'コンボボックスの選択をクリア
                    TblFrkeDnpyNyryList.Rows(rowIndex).ComboBoxCell("CmcKashikatazeikubun").SelectComboItem(0)

                    '編集可
                    TblFrkeDnpyNyryList.BeginEdit(False)
                    Return

                ElseIf value_Renamed.Length = 3 Then
                    'あいまい検索
                    TblFrkeDnpyNyryList.EndEdit()
                    ' Example: typing "101" when the account table holds Kmk_cd "101" writes "101"
                    ' back with the first matching row's Kmk_mei as the name.
                    TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKashikataCode").Value = value_Renamed
                    TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKashikataName").Value = countKnjkmkCdList(0).Kmk_mei

                    ' The sub-account and tax division are cleared only when _keyWordSeted is
                    ' False, so values set through a keyword are kept.
                    If Not _keyWordSeted Then
                        'キーワード設定で呼ばれる可能性がない場合
                        TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKashikatahojokamokuCode").Value = ""
                        TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKashikatahojokamokuName").Value = ""
                        TblFrkeDnpyNyryList.Rows(rowIndex).ComboBoxCell("CmcKashikatazeikubun").SelectComboItem(0)
                    End If

                    ' Clearing _needClear records that this edit was resolved by the
                    ' three-character lookup.
                    _needClear = False

                Else
                    '3桁未満
                    If _needClear Then
                        'コード手入力時の請求者消費税区分クリア要求がある場合
                        TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKashikataName").Value = ""
                        TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKashikatahojokamokuCode").Value = ""
                        TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKashikatahojokamokuName").Value = ""
                        'コンボボックスの選択をクリア
                        TblFrkeDnpyNyryList.Rows(rowIndex).ComboBoxCell("CmcKashikatazeikubun").SelectComboItem(0)

                        '編集可
                        TblFrkeDnpyNyryList.BeginEdit(False)
                        ' This branch covers codes found in the table whose length is not 3; with
                        ' _needClear set, the name, sub-account and tax cells are cleared and the
                        ' method returns before the master check.
                        Return

                    Else
                        '編集可
                        TblFrkeDnpyNyryList.BeginEdit(False)

                    End If
                End If
            End If

            ' The committed Value is read again because the branches above may have rewritten or
            ' cleared it; an empty value skips the sub-account and tax steps.
            value_Renamed = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(rowIndex) _
                                            .Cells("CmcKashikataCode").Value))

            If "".Equals(value_Renamed) = False Then
                ' Takes the first row of _knjkmkTbl whose Kmk_cd equals the resolved code.
                Dim knjkmkAccMst = (From knjkmkTbl As T002_knjkmk In Me._knjkmkTbl _
                                               Where knjkmkTbl.Kmk_cd = value_Renamed).ToList()(0)

                If knjkmkAccMst.Hj_kmk_umu_kbn = 1 Then
                    '編集可
                    TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKashikatahojokamokuCode").ReadOnly = False

                    ' Editing starts only if focus is already on the sub-account cell; otherwise
                    ' the cell is just unlocked.
                    If TblFrkeDnpyNyryList.CurrentCell.Name = "TbcKashikatahojokamokuCode" Then
                        TblFrkeDnpyNyryList.BeginEdit(False)
                    End If

                End If

                ' Refreshes the credit tax division for this row once the account is known.
                SetKsktZeiKbn(rowIndex)

            End If

            LabelUpdateDenpyoNo()

            ' A three-character code resolved by lookup, not by combo match, runs customNext to
            ' move on as Enter would and starts editing the new cell.
            If value_Renamed.Length = 3 AndAlso beforeComboIndex = -1 Then
                '科目比較一致時
                customNext.Execute(TblFrkeDnpyNyryList)
                TblFrkeDnpyNyryList.BeginEdit(False)

            ElseIf beforeComboIndex <> -1 AndAlso getCurrentMultiRow.EditingControl IsNot Nothing Then
                'ComboBoxのタブを抑制している場合

                Dim cbe = TryCast(getCurrentMultiRow.EditingControl, ComboBoxEditingControl)

                ' On the combo-match path focus moves only when the editing control is a combo
                ' box, the code is empty or three characters long, and its list is closed, so an
                ' open dropdown keeps focus.
                If cbe Is Nothing Then
                    Exit Sub
                End If
                If value_Renamed.Length <> 3 AndAlso value_Renamed.Equals("") = False Then
                    Exit Sub
                End If
                If cbe.DroppedDown = False Then
                    customNext.Execute(TblFrkeDnpyNyryList)
                    TblFrkeDnpyNyryList.BeginEdit(False)
                End If
            End If

        Catch ex As Exception
            ' Rethrows to the caller unchanged; the end log in Finally is still written.
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

#Disable Warning BC42105 ' 関数が値を返さないうちに制御が関数から戻りました
#Disable Warning BC42106 ' Function '' が値を返さないうちに制御が関数から戻りました
    ''' <summary>借方科目コード編集後フォーマット済み値変更時処理</summary>
    ''' <remarks>借方科目コードが編集されたときに、科目マスタから科目名と
    ''' 消費税区分に起因する情報を取得する(科目変更あり)</remarks>
    ''' <param name="rowIndex">行インデックス</param>
    Private Sub CmcKrktCd_CellEditedFormattedValueChanged(ByVal rowIndex As Integer)

        ' Mirrors the credit handler on the debit cells; the differences are where focus goes
        ' after the lookup and the handling of InvalidOperationException.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim beforeComboIndex As Integer = -1

        Dim rgx As New Regex("^[\uFF61-\uFF9F].*")
        Dim numReg As New Regex("^[A-Za-z0-9]+$")

        Dim customNext As New BA01CustomNext(Keys.Enter, Me.TxtYear.Text, Me.TxtMonth.Text, Me.TxtDay.Text)
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            _needClear = True

            Dim knjkmkList As List(Of T002_knjkmk) = CType(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))

            Dim value_Renamed = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(rowIndex) _
                .Cells("CmcKarikataCode").EditedFormattedValue))

            If _isLoad = False Then
                'クリアして
                TblFrkeDnpyNyryList.Rows(rowIndex).ComboBoxCell("CmcKarikatazeikubun").SelectComboItem(0)
            End If
            '編集不可にして
            TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKarikatahojokamokuCode").ReadOnly = True
            TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKarikatazeikubun").ReadOnly = True

            If rgx.IsMatch(value_Renamed) OrElse (numReg.IsMatch(value_Renamed) AndAlso Not IsNumeric(value_Renamed)) Then
                Me.BeginInvoke(
                    Sub()
                    End Sub)
                Return
            End If

            Dim cb = TryCast(TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKarikataCode"), ComboBoxCell)

            If value_Renamed.Equals("") Then
                beforeComboIndex = -1
            Else
                ' As on the credit side, this index is reused into _knjkmkMstList, so both lists
                ' must share the same order.
                beforeComboIndex = cb.Items.IndexOf(cb.EditedFormattedValue)
            End If

            If beforeComboIndex <> -1 Then
                '科目比較一致時
                Dim knjkmkMst = _knjkmkMstList(beforeComboIndex)

                TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKarikataCode").Value = knjkmkMst.KjkmkCd
                TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKarikatakamokuName").Value = knjkmkMst.KjkmkMei
                TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKarikatahojokamokuCode").Value = knjkmkMst.HjkmkCd
                TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKarikatahojokamokuName").Value = knjkmkMst.HjkmkMei

            Else

                '一致科目すべて取得
                Dim countKnjkmkCdList = (From knjkmkTblCount As T002_knjkmk In knjkmkList _
                            Where knjkmkTblCount.Kmk_cd = value_Renamed).ToList()

                If countKnjkmkCdList.Count = 0 Then
                    TblFrkeDnpyNyryList.EndEdit()
                    TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKarikataCode").Value = ""
                    TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKarikatakamokuName").Value = ""
                    TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKarikatahojokamokuCode").Value = ""
                    TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKarikatahojokamokuName").Value = ""

                    'コンボボックスの選択をクリア
                    TblFrkeDnpyNyryList.Rows(rowIndex).ComboBoxCell("CmcKarikatazeikubun").SelectComboItem(0)

                    '編集可
                    TblFrkeDnpyNyryList.BeginEdit(False)
                    Return
                ElseIf value_Renamed.Length = 3 Then
                    'あいまい検索
                    TblFrkeDnpyNyryList.EndEdit()
                    TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKarikataCode").Value = value_Renamed
                    ' The name comes from the first matching row of the session's account table,
                    ' as on the credit side.
                    TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKarikatakamokuName").Value = countKnjkmkCdList(0).Kmk_mei
                    If Not _keyWordSeted Then
                        TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKarikatahojokamokuCode").Value = ""
                        TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKarikatahojokamokuName").Value = ""

                        'コンボボックスの選択をクリア
                        TblFrkeDnpyNyryList.Rows(rowIndex).ComboBoxCell("CmcKarikatazeikubun").SelectComboItem(0)
                    End If

                    _needClear = False
                Else
                    '3桁未満
                    If _needClear Then
                        TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKarikatakamokuName").Value = ""
                        TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKarikatahojokamokuCode").Value = ""
                        TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKarikatahojokamokuName").Value = ""
                        'コンボボックスの選択をクリア
                        TblFrkeDnpyNyryList.Rows(rowIndex).ComboBoxCell("CmcKarikatazeikubun").SelectComboItem(0)

                        '編集可
                        TblFrkeDnpyNyryList.BeginEdit(False)
                        Return
                    Else
                        '編集可
                        TblFrkeDnpyNyryList.BeginEdit(False)
                    End If
                End If
            End If

            value_Renamed = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(rowIndex) _
                                                    .Cells("CmcKarikataCode").Value))

            If "".Equals(value_Renamed) = False Then
                Dim knjkmkAccMst = (From knjkmkTbl As T002_knjkmk In Me._knjkmkTbl _
                                       Where knjkmkTbl.Kmk_cd = value_Renamed).ToList()(0)

                If knjkmkAccMst.Hj_kmk_umu_kbn = 1 Then
                    '編集可
                    TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKarikatahojokamokuCode").ReadOnly = False

                    If TblFrkeDnpyNyryList.CurrentCell.Name = "TbcKarikatahojokamokuCode" Then
                        TblFrkeDnpyNyryList.BeginEdit(False)
                    End If

                End If

                ' Refreshes the debit tax division for this row once the account is known.
                SetKrktZeiKbn(rowIndex)

            End If

            LabelUpdateDenpyoNo()

            ' After a three-character lookup focus goes to the debit sub-account cell; when that
            ' cell is still locked because the account has no sub-account, focus jumps to the
            ' credit code cell instead.
            If value_Renamed.Length = 3 AndAlso beforeComboIndex = -1 Then
                '科目比較一致時

                '補助科目固定パターン
                TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(TblFrkeDnpyNyryList.CurrentRow.Index, "TbcKarikatahojokamokuCode")

                If TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKarikatahojokamokuCode").ReadOnly Then
                    TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(TblFrkeDnpyNyryList.CurrentRow.Index, "CmcKashikataCode")
                End If

                TblFrkeDnpyNyryList.BeginEdit(False)


            ElseIf beforeComboIndex <> -1 AndAlso getCurrentMultiRow.EditingControl IsNot Nothing Then
                'ComboBoxのタブを抑制している場合

                Dim cbe = TryCast(getCurrentMultiRow.EditingControl, ComboBoxEditingControl)

                If cbe Is Nothing Then
                    Exit Sub
                End If
                If value_Renamed.Length <> 3 AndAlso value_Renamed.Equals("") = False Then
                    Exit Sub
                End If
                If cbe.DroppedDown = False Then

                    '補助科目固定パターン
                    TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(TblFrkeDnpyNyryList.CurrentRow.Index, "TbcKarikatahojokamokuCode")

                    If TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKarikatahojokamokuCode").ReadOnly Then
                        ' A locked sub-account cell is stepped over with a Tab key press rather
                        ' than by setting the position directly.
                        SendKeys.Send("{TAB}")
                    End If

                    TblFrkeDnpyNyryList.BeginEdit(False)

                End If
            End If

        Catch ex As InvalidOperationException
            ' An InvalidOperationException is absorbed by putting the grid back into editing and
            ' leaving; any other exception is rethrown.
            TblFrkeDnpyNyryList.BeginEdit(False)
            Exit Sub
        Catch ex As Exception
            Throw

        Finally
            ' Written on every exit, including the early returns and the absorbed exception.
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub
#Enable Warning BC42105 ' 関数が値を返さないうちに制御が関数から戻りました
#Enable Warning BC42106 ' Function '' が値を返さないうちに制御が関数から戻りました

End Class
End Namespace
