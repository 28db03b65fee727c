' Keeps a MultiRow grid of journal lines in step with what the user types and adds. When a cell is
' left, amounts are checked and reformatted, the chosen account text is swapped for its code, and
' sub-account codes are looked up to fill the name and preset the tax category. When a row is
' about to be added, RowsAdding decides whether it may be, and RowsAdded fills it through
' CreateNewLine and then limits how many new rows one batch may hold. All handlers return at once
' while _isLoad is set. They share _torokukaishiGyo, the index of the first row open for new
' input, and rely on _knjkmkMstList keeping the same order as the account combo items.
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Player

Namespace Player
Partial Public Class BG01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

#Region "明細"

    ''' <summary>
    ''' セル離脱時に入力値の整形と関連項目の更新を行う
    ''' </summary>
    Private Sub TblSkjmtList_CellLeave(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblSkjmtList.CellLeave
        Dim cmeth As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Any exception is logged under ZZM499E and passed to BRAExceptionHandler instead of
        ' escaping the grid event. The Finally block writes METHOD_END even on the early Returns
        ' below.
        Try
            _logger.WriteInfoLog(cmeth, "METHOD_START", Nothing, Nothing)

            Dim strketa As String

            'ロード中(編集中でないとき)
            If _isLoad Then
                Return
            End If

            '画面編集ロック中ならはじく
            If _lockMode = 0 OrElse TblSkjmtList.SelectedRows.Count = 0 Then
                ' Cell leaves are ignored when _lockMode is 0 or no row is selected, because the
                ' code below reads SelectedRows.Item(0).
                Return
            End If

            '編集中コントロールの編集を終了して内部保持されている値を確定する。
            '修正時チェック等で編集中の値が使用されることがある。
            TblSkjmtList.EndEdit()

            'ボタン制御
            Dim flag As Boolean? = (CmbModeHenshu.SelectedIndex = 0 AndAlso TblSkjmtList.SelectedRows.Item(0).Index >= _torokukaishiGyo) OrElse
                                   (CmbModeHenshu.SelectedIndex = 1 AndAlso DirectCast(TblSkjmtList.SelectedRows.Item(0).Tag, MultiRowTagInfoSwkRow).Swk Is Nothing) OrElse
                                   (CmbModeHenshu.SelectedIndex = 1 AndAlso
                                    Not (DirectCast(TblSkjmtList.SelectedRows.Item(0).Tag, MultiRowTagInfoSwkRow).Swk.Fti_jh_kbn = 2) AndAlso
                                    Not (DirectCast(TblSkjmtList.SelectedRows.Item(0).Tag, MultiRowTagInfoSwkRow).Swk.Fti_jh_kbn = 4) AndAlso
                                    TblSkjmtList.SelectedRows.Item(0).ReadOnly = False)

            ' flag is true in three cases: mode index 0 on a row at or after _torokukaishiGyo,
            ' mode index 1 on a row whose Tag has no Swk, or mode index 1 on an editable row whose
            ' Swk.Fti_jh_kbn is neither 2 nor 4. Because OrElse stops early, the third case only
            ' reads Swk when Swk is not Nothing.
            If flag Then
                If e.CellName = "CmcKmkCd" OrElse e.CellName = "TbcHjKmkCd" Then
                    Me.BtnF7.Enabled = False
                End If
                If e.CellName = "TbcTkyMei" Then
                    Me.BtnF8.Enabled = False
                    Me.BtnF9.Enabled = False
                    ' The displayed text, with a null read as empty, is trimmed and written back
                    ' as the cell value.
                    Me.TblSkjmtList.CurrentRow.Cells("TbcTkyMei").Value = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(Me.TblSkjmtList.CurrentRow.Cells("TbcTkyMei").EditedFormattedValue))
                End If
            End If

            If e.CellName = "TbcKrktMoney" Then
                '修正時で預り入力項目がロックされていた場合はチェック処理行わない
                '貸方借方
                If Me.TblSkjmtList.CurrentRow.Cells("TbcKrktMoney").ReadOnly Then
                    Return
                End If

                ' EditedFormattedValue gives the text as shown in the cell, which may differ from
                ' the stored Value.
                strketa = CStr(Me.TblSkjmtList.CurrentRow.Cells("TbcKrktMoney").EditedFormattedValue)

                ' Text that is not numeric clears the cell but stays in strketa, so the formatting
                ' step below is skipped for it. For example "abc" gives an empty cell.
                If Not IsNumeric(strketa) Then
                    Me.TblSkjmtList.CurrentRow.Cells("TbcKrktMoney").Value = ""
                Else
                    ' A negative amount such as "-5" passes IsNumeric but fails here. The cell is
                    ' cleared and strketa is blanked so that no formatting follows.
                    If CLng(strketa) < 0 Then
                        Me.TblSkjmtList.CurrentRow.Cells("TbcKrktMoney").Value = ""
                        strketa = ""
                    End If
                End If

                If Not "".Equals(strketa) AndAlso
                   IsNumeric(strketa) AndAlso
                   IsNumeric(strketa) Then
                    ' Only a non-negative numeric entry reaches this point. It is reformatted with
                    ' the digit-grouping pattern from the cell's current edited value.
                    Me.TblSkjmtList.CurrentRow.Cells("TbcKrktMoney").Value = Hitachi.Cocktail.NXpand.Util.NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", CDec(Me.TblSkjmtList.CurrentRow.Cells("TbcKrktMoney").EditedFormattedValue))
                End If

                ' The related leave handling runs for this row whether the amount was kept,
                ' reformatted or cleared.
                Call TbcKrktKngk_Leave(e.RowIndex)
            ElseIf e.CellName = "TbcKsktMoney" Then
                '修正時で預り入力項目がロックされていた場合はチェック処理行わない
                If Me.TblSkjmtList.CurrentRow.Cells("TbcKsktMoney").ReadOnly Then
                    ' A read-only amount cell skips both the checks and TbcKsktKngk_Leave.
                    Return
                End If

                strketa = CStr(Me.TblSkjmtList.CurrentRow.Cells("TbcKsktMoney").EditedFormattedValue)

                ' This uses the same rules as the other amount cell: non-numeric text clears the
                ' cell, and a negative value clears it and blanks strketa.
                If Not IsNumeric(strketa) Then
                    Me.TblSkjmtList.CurrentRow.Cells("TbcKsktMoney").Value = ""
                Else
                    If CLng(strketa) < 0 Then
                        Me.TblSkjmtList.CurrentRow.Cells("TbcKsktMoney").Value = ""
                        strketa = ""
                    End If
                End If

                If Not "".Equals(strketa) AndAlso
                   IsNumeric(strketa) Then

                    ' The edit is committed before formatting so that EditedFormattedValue holds
                    ' the final text.
                    Me.TblSkjmtList.EndEdit()
                    'onCellLeaveでは基のデータ値がセットされるため、formatで修正
                    If IsNumeric(strketa) Then
                        Me.TblSkjmtList.CurrentRow.Cells("TbcKsktMoney").Value = Hitachi.Cocktail.NXpand.Util.NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", CDec(Me.TblSkjmtList.CurrentRow.Cells("TbcKsktMoney").EditedFormattedValue))
                    End If

                End If

                ' As with the other amount, the related leave handling runs for every outcome
                ' above.
                Call TbcKsktKngk_Leave(e.RowIndex)
            ElseIf e.CellName = "CmcKmkCd" Then
                ' The combo shows display text, but the stored value must be the account code.
                Dim cmcKmk = TryCast(Me.TblSkjmtList.SelectedRows.Item(0).Cells("CmcKmkCd"), GrapeCity.Win.MultiRow.ComboBoxCell)
                If cmcKmk.EditedFormattedValue IsNot Nothing Then
                    Dim idx As Integer = -1

                    ' The position of the shown text among the combo items is used as an index
                    ' into _knjkmkMstList. This works because CreateNewLine adds one item per list
                    ' entry in the same order.
                    idx = cmcKmk.Items.IndexOf(cmcKmk.EditedFormattedValue)
                    ' If the text matches no item, the cell value is left unchanged.
                    If idx <> -1 Then
                        Dim knjkmk As KnjkmkMst = _knjkmkMstList(idx)
                        Me.TblSkjmtList.SelectedRows.Item(0).Cells("CmcKmkCd").Value = knjkmk.KjkmkCd
                    End If
                End If
            ElseIf e.CellName = "TbcHjKmkCd" Then
                With Me.TblSkjmtList
                    ' The typed code is captured before the cell is blanked, because the cell gets
                    ' a value back only when a match is found.
                    Dim Code As String = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(.CurrentRow.Cells("TbcHjKmkCd").EditedFormattedValue))

                    '名称を一旦クリアする
                    .CurrentRow.Cells("TbcHjKmkCd").Value = ""

                    ' The sub-account search is limited to the account code already stored in
                    ' CmcKmkCd.
                    Dim Kmk_cd As String = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(.CurrentRow.Cells("CmcKmkCd").Value))
                    Dim fndKnjkmk As Cylelix.BRA.Common.Common.T002_knjkmk = Nothing

                    If Not (String.IsNullOrEmpty(Code)) Then

                        ' Short codes are zero-padded to three characters, so "5" becomes "005".
                        ' Longer input is not cut.
                        Code = Code.PadLeft(3, "0"c)
                        ' The query matches the account code and the typed sub-account code, so
                        ' only a sub-account of this account is accepted, with its own name.
                        Dim zwklmsts = (From knjk As Cylelix.BRA.Common.Common.T002_knjkmk In _knjkmkList
                                       Where knjk.Kmk_cd = Kmk_cd AndAlso knjk.Hj_kmk_cd = Code AndAlso knjk.Kmj_kbn = 0 AndAlso knjk.Kjo_kmk_cd = KNJO_KMK_KBN_SHOKI
                                       Select knjk).ToList()

                        ' Only the first match is used. It sets the padded code and the name
                        ' label.
                        If zwklmsts.Count > 0 Then
                            fndKnjkmk = zwklmsts(0)
                            .CurrentRow.Cells("TbcHjKmkCd").Value = Code
                            .CurrentRow.Cells("LbcHjKmkMei").Value = fndKnjkmk.Kmk_mei
                        End If

                    End If
                    ' If the code was empty or matched nothing, any entry for the same account is
                    ' taken so that a tax preset can still be chosen.
                    If IsNothing(fndKnjkmk) Then
                        fndKnjkmk = (From knjk As Cylelix.BRA.Common.Common.T002_knjkmk In _knjkmkList
                                       Where knjk.Kmk_cd = Kmk_cd).FirstOrDefault
                    End If
                    If Not IsNothing(fndKnjkmk) Then
                        ' The compare uses the padded code, or an empty string when nothing was
                        ' typed. The tax category and the slip number are refreshed only when it
                        ' differs from _preHjCd.
                        If Not _preHjCd.Equals(Code) Then
                            'コードが変わっていたら
                            Call PresetZKbn(fndKnjkmk, .CurrentRow.Index, "CmcZeiKbn")
                            ' This runs after PresetZKbn, so the slip-number update sees the
                            ' preset tax category.
                            CellUpdateDenpyoNo()
                        End If
                    End If
                End With

            End If

        Catch ex As Exception
            _logger.WriteErrorLog(cmeth, ex, "ZZM499E", Nothing)
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(cmeth, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

#End Region


#Region "Grid"

    ''' <summary>
    ''' 新規行追加の可否を判定する
    ''' </summary>
    Private Sub TblSkjmtList_RowsAdding(ByVal sender As System.Object,
                    ByVal e As GrapeCity.Win.MultiRow.RowsAddingEventArgs) Handles TblSkjmtList.RowsAdding

        Dim cmeth As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' validErr is set from the check at the row-adding step, where True allows the add.
        Dim validErr As Boolean = False

        'マルチロウに行が追加された際に、自動追加された行を仕訳リストから削除するかの判定する場合に使う

        Dim addRowCount As Integer = 0

        ' The session flag NCJ.IF_RowAdded is reset to False first, so every cancel or early
        ' return leaves it False. It becomes True only when all checks pass.
        Try
            _logger.WriteInfoLog(cmeth, "METHOD_START", Nothing, Nothing)
            'セッション保持変数の中身を消す
            BRASession.SetAttribute("NCJ.IF_RowAdded", False)

            'ロード中(編集中でないとき)
            If _isLoad Then
                Return
            End If

            '追加する行数
            addRowCount = _skjmtList.Count - _torokukaishiGyo + 1 + 1

            '修正モードで編集中以外は行挿入を禁止
            If _gmhjMode = 0 AndAlso _lockMode <> 0 Then
                ' New rows are allowed only when _gmhjMode is 0 and _lockMode is not 0.
                ' addRowCount is _skjmtList.Count minus _torokukaishiGyo plus 2. For example, with
                ' Count 50 and _torokukaishiGyo 45 it is 7. Then Dnpysiban_no 32700 plus
                ' Dnpysiban_jnd_no 30 plus 7 gives 32737, which is over 32734, so the add is
                ' cancelled.
                If _khnjhTbl.Dnpysiban_no.Value + _khnjhTbl.Dnpysiban_jnd_no.Value + addRowCount > 32734 Then
                    e.Cancel = True
                    Return
                End If

                ' The current row is checked as both the start and the end of the range. A False
                ' result cancels the add.
                validErr = CheckOnBtnTorokuSakujoToroku(Me.TblSkjmtList.CurrentRow.Index, Me.TblSkjmtList.CurrentRow.Index, True)
                If Not validErr Then
                    e.Cancel = True
                    Return
                End If

                BRASession.SetAttribute("NCJ.IF_RowAdded", True)

            Else
                ' Every other mode combination rejects the new row.
                e.Cancel = True
                Return
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(cmeth, ex, "ZZM499E", Nothing)
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(cmeth, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 新規行追加時に証憑コード等を挿入する
    ''' </summary>
    Private Sub TblSkjmtList_RowsAdded(ByVal sender As System.Object,
                    ByVal e As GrapeCity.Win.MultiRow.RowsAddedEventArgs) Handles TblSkjmtList.RowsAdded

        Dim cmeth As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(cmeth, "METHOD_START", Nothing, Nothing)

            'ロード中(編集中でないとき)
            If _isLoad Then
                Return
            End If
            ' The new row is initialized before slip numbers are reassigned. CreateNewLine also
            ' calls ResetDnpyNo itself.
            Me.CreateNewLine(_khnjhTbl, Me.TblSkjmtList.Rows(e.RowIndex))

            '伝票No該当行へ挿入
            ResetDnpyNo()

            '一度に表示できる量
            Dim maxDefaultRowCount As Integer = 40

            '追加した行数をカウント
            Dim count = 0
            ' count is the number of rows after the first input row, excluding one row. For
            ' example, RowCount 86 with _torokukaishiGyo 45 gives 40, which triggers the prompt.
            count = Me.TblSkjmtList.RowCount - 1 - _torokukaishiGyo

            ' The prompt appears only when count equals 40 exactly, not for every row above it.
            If ((Me.TblSkjmtList.RowCount > 1) AndAlso (count > 0) AndAlso (count = maxDefaultRowCount)) Then

                Dim anserMsg As System.Windows.Forms.DialogResult = Cylelix.BRA.Common.Common.BRAMsgBox.Show(Me, "BAM020I", New String() {})
                If anserMsg = System.Windows.Forms.DialogResult.Yes Then
                    ' Yes runs the Enter button handler. If BtnEnter is still enabled afterwards,
                    ' the newest last row is removed.
                    Call BG01Form_ClickBtnEnter(Nothing, Nothing)
                    If Me.BtnEnter.Enabled = True Then
                        Me.TblSkjmtList.Rows.Remove(Me.TblSkjmtList.RowCount - 1, 1)
                    End If
                Else
                    ' No commits any edit and then removes the current row, undoing the add.
                    Me.TblSkjmtList.EndEdit()
                    Me.TblSkjmtList.Rows.Remove(Me.TblSkjmtList.CurrentRow)
                End If
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(cmeth, ex, "ZZM499E", Nothing)
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(cmeth, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 一行追加した際の初期設定
    ''' </summary>
    ''' <param name="khnjhTbl">事業所マスタ</param>
    ''' <param name="row">追加した行</param>
    Private Sub CreateNewLine(ByVal khnjhTbl As Cylelix.BRA.Common.Common.T000_khnjh, ByRef row As GrapeCity.Win.MultiRow.Row)

        Dim cmeth As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim commonFLayer As Flayer.NichijouCommonFLayer
        Dim tagSwkRow As MultiRowTagInfoSwkRow
        Dim playerCommon As NichijouCommonPLayer
        Dim allzkb As List(Of Cylelix.BRA.Common.Player.DisplayItem(Of ZeikubunCode))
        Dim swk As Cylelix.BRA.Common.Common.T001_swk

        Try
            _logger.WriteInfoLog(cmeth, "METHOD_START", Nothing, Nothing)

            commonFLayer = New Flayer.NichijouCommonFLayer()


            ' Every row made here gets a tag with a non-null Swk. For these rows the "Swk Is
            ' Nothing" case in CellLeave is therefore false.
            tagSwkRow = New MultiRowTagInfoSwkRow
            tagSwkRow.RowKbn = 1
            tagSwkRow.IsChanged = False
            tagSwkRow.Swk = New Cylelix.BRA.Common.Common.T001_swk()
            row.Tag = tagSwkRow

            '前回入力された仕訳データの取得
            swk = commonFLayer.GetLastSwkData("BG01")

            ' The date source depends on the row. The first new row with no previous entry uses
            ' the date on khnjhTbl. The first new row after a previous entry uses that entry's
            ' date. Any later row copies the row above it, at RowCount - 2. The year is stored as
            ' the last two digits of its four-digit text.
            If swk Is Nothing AndAlso _torokukaishiGyo = Me.TblSkjmtList.RowCount - 1 Then
                '登録済みデータが1件も無い場合
                row.Cells("TbcDenpdateYear").Value = ConverNullToEmpty(khnjhTbl.Kaiszndksete_date.Value.Year).Substring(2, 2)
                row.Cells("TbcDenpdateMonth").Value = khnjhTbl.Kaiszndksete_date.Value.Month
                row.Cells("TbcDenpdateDay").Value = khnjhTbl.Kaiszndksete_date.Value.Day
            ElseIf _torokukaishiGyo = Me.TblSkjmtList.RowCount - 1 Then
                '登録済みの下に入力を始める場合

                '直前のデータの日付がセットされる
                row.Cells("TbcDenpdateYear").Value = ConverNullToEmpty(swk.Denp_date.Year).Substring(2, 2)
                row.Cells("TbcDenpdateMonth").Value = swk.Denp_date.Month
                row.Cells("TbcDenpdateDay").Value = swk.Denp_date.Day
            Else


                '以下前行から日付をセット
                row.Cells("TbcDenpdateYear").Value = Me.TblSkjmtList.Rows(Me.TblSkjmtList.RowCount - 2).Cells("TbcDenpdateYear").Value
                row.Cells("TbcDenpdateMonth").Value = Me.TblSkjmtList.Rows(Me.TblSkjmtList.RowCount - 2).Cells("TbcDenpdateMonth").Value
                row.Cells("TbcDenpdateDay").Value = Me.TblSkjmtList.Rows(Me.TblSkjmtList.RowCount - 2).Cells("TbcDenpdateDay").Value
            End If

            '伝票No該当行へ挿入
            ResetDnpyNo()

            row.Cells("TbcKrktMoney").Value = ""

            Dim knjkmk As KnjkmkMst
            ' Items are added in _knjkmkMstList order, which the index lookup in CellLeave depends
            ' on.
            For i As Integer = 0 To _knjkmkMstList.Count - 1

                knjkmk = _knjkmkMstList.Item(i)

                DirectCast(row.Cells("CmcKmkCd"), GrapeCity.Win.MultiRow.ComboBoxCell).Items.Add(knjkmk.DisplayMember)

            Next
            row.Cells("CmcKmkCd").Value = ""
            row.Cells("TbcHjKmkCd").Value = ""
            ' The sub-account code starts read-only.
            row.Cells("TbcHjKmkCd").ReadOnly = True
            row.Cells("LbcKmkMei").Value = ""
            row.Cells("LbcHjKmkMei").Value = ""

            playerCommon = New NichijouCommonPLayer()
            ' The tax-category list includes a blank entry. Index 0 is selected for all three
            ' combos, which are then locked.
            allzkb = playerCommon.Create税区分ComboBoxListWithBlank(_available税区分CodeCollection)

            For Each zkb As Cylelix.BRA.Common.Player.DisplayItem(Of ZeikubunCode) In allzkb
                row.ComboBoxCell("CmcZeiKbn").Items.Add(zkb)
                row.ComboBoxCell("CmcKrktZeiKbn").Items.Add(zkb)
                row.ComboBoxCell("CmcKsktZeiKbn").Items.Add(zkb)
            Next
            row.ComboBoxCell("CmcZeiKbn").SelectComboItem(0)
            row.ComboBoxCell("CmcKrktZeiKbn").SelectComboItem(0)
            row.ComboBoxCell("CmcKsktZeiKbn").SelectComboItem(0)
            row.Cells("CmcZeiKbn").ReadOnly = True
            row.Cells("CmcKrktZeiKbn").ReadOnly = True
            row.Cells("CmcKsktZeiKbn").ReadOnly = True

            row.Cells("TbcTkyMei").Value = ""
            row.Cells("TbcTkyMei").Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.TopLeft
            row.Cells("TbcKsktMoney").Value = ""
            row.Cells("LbcFkgKbn").Value = ""
            row.Cells("LbcSshkZndk").Value = ""

            ' The row is made editable and selected, because CellLeave reads SelectedRows.Item(0).
            row.ReadOnly = False
            row.Selectable = True
            row.Selected = True

        Catch ex As Exception
            ' The error is rethrown unchanged, so the caller's handler logs it and shows it.
            Throw
        Finally
            _logger.WriteInfoLog(cmeth, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub
#End Region

End Class
End Namespace
