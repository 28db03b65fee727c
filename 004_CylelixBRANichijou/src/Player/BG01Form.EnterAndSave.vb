' Handles editing and saving of the journal grid TblSkjmtList. Each cell edit goes through the
' CellEditedFormattedValueChanged handler, which renumbers slips after date edits, switches F8 and
' Enter on or off, and keeps each row tag's IsChanged flag and the session flag NCJ.IF_KoshinFlg
' in step. Pressing Enter validates the grid according to _gmhjMode (0 register/copy, 1 modify,
' any other value delete), copies the changed rows into _changedRow, turns each into a T001_swk,
' and inserts or updates them through NichijouCommonFLayer. It then refreshes the session swap
' table and reloads the form. The period button writes new period dates to the session, opens
' FK01Form, and reloads only when the dialog leaves a selection in the session.
Imports Cylelix.BRA.Common.Player.BaseForm
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common

Imports Cylelix.BRA.Nichijou.Flayer
Imports System.Text
Imports System.Text.RegularExpressions
Imports Hitachi.Cocktail


Namespace Player

#Region "日常勘定メニュー"
    ''' <summary>
    ''' BG01Form
    ''' </summary>
    ''' <remarks></remarks>
    Partial Public Class BG01Form
        Inherits BRABusinessBaseForm

#Region "変数"

#End Region

        ''' <summary>
        ''' TblSkjmtListのCellEditedFormattedValueChangedイベント
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub TblSkjmtList_CellEditedFormattedValueChanged(ByVal sender As System.Object, _
                                                                 ByVal e As GrapeCity.Win.MultiRow.CellEditedFormattedValueChangedEventArgs) _
            Handles TblSkjmtList.CellEditedFormattedValueChanged

            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                ' ログの開始
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' Cleared on every edit notification, before the early return below, so even a
                ' notification that is swallowed resets it.
                _keyWordSeted = False

                ' A mouse-made combo selection consumes one notification. The flag is cleared and
                ' nothing else runs, so neither slip numbering nor the Enter state is recomputed
                ' for that change.
                If (_comboMouseSelected = True) Then
                    _comboMouseSelected = False
                    Return
                End If

                ' Any of the three date cells triggers slip-number reassignment. BeginEdit(False)
                ' then puts the current cell back into edit mode without selecting its text.
                If e.CellName = "TbcDenpdateYear" Then
                    SetDnpyNo()
                    TblSkjmtList.BeginEdit(False)
                ElseIf e.CellName = "TbcDenpdateMonth" Then
                    SetDnpyNo()
                    TblSkjmtList.BeginEdit(False)
                ElseIf e.CellName = "TbcDenpdateDay" Then
                    SetDnpyNo()
                    TblSkjmtList.BeginEdit(False)
                ElseIf e.CellName = "CmcKmkCd" Then
                    CmcKmkCd_CellEditedFormattedValueChanged(e.RowIndex)
                ElseIf e.CellName = "TbcHjKmkCd" Then
                    TbcHjkmkCd_CellEditedFormattedValueChanged(e.RowIndex)
                ElseIf (e.CellName = "TbcTkyMei") Then
                    ' The summary cell drives F8. Trimmed text that is empty, including a Nothing
                    ' value turned into empty by ConverNullToEmpty, disables the button.
                    Dim jknrHan As String = NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty( _
                                                                          TblSkjmtList.Rows(e.RowIndex).Cells("TbcTkyMei").EditedFormattedValue))
                    If ("".Equals(jknrHan)) Then
                        BtnF8.Enabled = False
                    Else
                        BtnF8.Enabled = True
                    End If
                ElseIf (e.CellName = "CmcKsktZeiKbn" OrElse e.CellName = "CmcKrktZeiKbn" OrElse _
                   e.CellName = "CmcZeiKbn") Then
                    ' The tax-category combos reuse the combo selection handler with Nothing for
                    ' both arguments, so that handler has to work without a sender or event args.
                    comboBoxEditingControl_SelectionChangeCommitted(Nothing, Nothing)
                End If


                'BtnEnter Enabled in some of special cases
                If (_gmhjMode = 0) Then '登録（複写）

                    ' A row counts as untouched when every cell other than the slip number,
                    ' LbcSshkZndk and the three date cells is blank after trimming. A row holding
                    ' only a date and a number therefore still counts as empty.
                    Dim isFirstChangeRow As Boolean = True
                    ' This reads SelectedRows(0), not e.RowIndex, so a selected row must exist.
                    ' With none, the index throws and the catch block below reports it.
                    For cellc As Integer = 0 To TblSkjmtList.SelectedRows(0).Cells.Count - 1 Step 1
                        If (TblSkjmtList.SelectedRows(0).Cells(cellc).Name = "TbcDenpNo") Then Continue For
                        If (TblSkjmtList.SelectedRows(0).Cells(cellc).Name = "LbcSshkZndk") Then Continue For
                        If (TblSkjmtList.SelectedRows(0).Cells(cellc).Name = "TbcDenpdateYear") Then Continue For
                        If (TblSkjmtList.SelectedRows(0).Cells(cellc).Name = "TbcDenpdateMonth") Then Continue For
                        If (TblSkjmtList.SelectedRows(0).Cells(cellc).Name = "TbcDenpdateDay") Then Continue For

                        If Not ("".Equals(NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty( _
                                      TblSkjmtList.SelectedRows(0).Cells(cellc).EditedFormattedValue)))) Then
                            isFirstChangeRow = False
                            Exit For
                        End If
                    Next

                    ' An emptied row stays flagged when any later row is flagged. Example: rows
                    ' 0–4, current row 2 now blank, row 4 IsChanged True gives row 2 IsChanged
                    ' True; with no later flagged row it becomes False.
                    If (isFirstChangeRow = True) Then
                        CType(TblSkjmtList.SelectedRows(0).Tag, MultiRowTagInfoSwkRow).IsChanged = False
                        For rowi1 As Integer = TblSkjmtList.CurrentRow.Index + 1 To TblSkjmtList.RowCount - 1 Step 1
                            If (CType(TblSkjmtList.Rows(rowi1).Tag, MultiRowTagInfoSwkRow).IsChanged = True) Then
                                CType(TblSkjmtList.SelectedRows(0).Tag, MultiRowTagInfoSwkRow).IsChanged = True
                                Exit For
                            End If
                        Next
                    Else
                        CType(TblSkjmtList.SelectedRows(0).Tag, MultiRowTagInfoSwkRow).IsChanged = True
                    End If

                    ' Counts flagged rows across the whole grid, so one changed row anywhere keeps
                    ' Enter enabled. Every row's Tag must be a MultiRowTagInfoSwkRow, or the CType
                    ' throws.
                    Dim chgCnt As Integer = (From row As Row _
                                                                 In TblSkjmtList.Rows _
                                                                 Where CType(CType(row, Section).Tag, MultiRowTagInfoSwkRow).IsChanged = True) _
                                                                  .ToList() _
                                                                  .Count()

                    If (chgCnt > 0) Then
                        BtnEnter.Enabled = True
                        BRASession.SetAttribute("NCJ.IF_KoshinFlg", True)
                    Else
                        BtnEnter.Enabled = False
                        BRASession.SetAttribute("NCJ.IF_KoshinFlg", False)
                    End If

                Else
                    ' In modify and delete modes any edit enables Enter and marks the edited row,
                    ' found by e.RowIndex, as changed.
                    BtnEnter.Enabled = True
                    CType(TblSkjmtList.Rows(e.RowIndex).Tag, MultiRowTagInfoSwkRow).IsChanged = True
                    BRASession.SetAttribute("NCJ.IF_KoshinFlg", True)
                End If


            Catch ex As Exception
                ' Errors are logged and shown here rather than passed to the grid.
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)

            Finally

                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' 伝票日付（年・月・日）が入力された場合、伝票番号を再設定する
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetDnpyNo()
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim selDate As Date = New Date()
            Dim selDay As String

            Try
                ' ログの開始
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' Each date part is trimmed. An empty year, month or day leaves without touching
                ' numbering, so only a fully entered date goes further.
                Dim selYear As String = NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.SelectedRows(0).Cells("TbcDenpdateYear").EditedFormattedValue))
                If (("".Equals(selYear))) Then Exit Sub

                Dim selMonth As String = NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.SelectedRows(0).Cells("TbcDenpdateMonth").EditedFormattedValue))
                If (("".Equals(selMonth))) Then Exit Sub

                selDay = NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.SelectedRows(0).Cells("TbcDenpdateDay").EditedFormattedValue))
                If (("".Equals(selDay))) Then Exit Sub

                ' A day past the month's end, for example, fails CheckDateExist and also leaves
                ' silently.
                If (Not DateTimeUtils.CheckDateExist(selYear, selMonth, selDay)) Then
                    Exit Sub
                End If

                Dim txtKkn As StringBuilder = New StringBuilder()
                txtKkn.Append(selYear)
                txtKkn.Append("/")
                txtKkn.Append(selMonth)
                txtKkn.Append("/")
                txtKkn.Append(selDay)

                selDate = Date.Parse(txtKkn.ToString())

                ' Slip numbers are reassigned only in register/copy mode. In the other modes a
                ' date edit leaves the numbers as they are.
                If (_gmhjMode = 0) Then '登録（複写）

                    ResetDnpyNo()
                End If

            Catch ex As Exception
                ' Rethrown so the calling edit handler logs and shows the error.
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub


        ''' <summary>
        ''' BtnSetteiKikan_クリックイベント
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub BtnSetteiKikan_Click(ByVal sender As System.Object, _
                                                   ByVal e As System.EventArgs) _
            Handles BtnSetteiKikan.Click

            ' ログの開始
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_START, Nothing, Nothing)

            Try
                ' Cleared first so that any reload triggered below can raise it again and stop the
                ' period change at the check further down.
                _hasError = False

                ' When the change confirmation returns No, the form is reloaded before going on. A
                ' pending cancel flag is then consumed and reset, and the click ends.
                If (HenkoKakunin() = Windows.Forms.DialogResult.No) Then
                    BG01Form_Load(Nothing, Nothing)
                End If

                If (_hasCanceled = True) Then
                    _hasCanceled = False
                    Exit Sub
                End If


                If (_hasError = True) Then Exit Sub

                ' TxtSetteiKikan must hold two dates split by "～": the text before it becomes the
                ' start and the text after it the end. Without "～", IndexOf gives -1, Substring(0,
                ' -1) throws, and the catch block reports it.
                Dim kkn_sprtr_idx As Integer = TxtSetteiKikan.Text.IndexOf("～")
                BRASession.SetAttribute("NCJ.IF_SetKknStrDate", Date.Parse(TxtSetteiKikan.Text.Substring(0, kkn_sprtr_idx)))
                BRASession.SetAttribute("NCJ.IF_SetKknEndDate", Date.Parse(TxtSetteiKikan.Text.Substring(kkn_sprtr_idx + 1)))
                BRASession.SetAttribute("NCJ.NCJ_IF_GymKbn", LogConstBRA.GYM_KBN_02)

                'swkTblに初期値を設定する
                Dim swkIdx As Integer? = Nothing
                ' Keeps the current selection so it can be put back if the dialog returns with the
                ' session entry empty.
                swkIdx = BRASession.GetAttribute("NCJ.IF_SelKsnSriswk")


                Dim sikNikbetuFrm As New FK01Form
                ' FK01Form is modal and passes its result back only through the session attributes
                ' read below.
                sikNikbetuFrm.ShowDialog()

                ' Nothing after the dialog means no selection was made: the previous value is
                ' restored and the form is left as it is.
                If (BRASession.GetAttribute("NCJ.IF_SelKsnSriswk") Is Nothing) Then
                    BRASession.SetAttribute("NCJ.IF_SelKsnSriswk", swkIdx)
                    Exit Sub
                Else
                    ' The period is read back from the session because the dialog may have changed
                    ' it.
                    _stkkFrom = CType(BRASession.GetAttribute("NCJ.IF_SetKknStrDate"), Date)
                    _stkkTo = CType(BRASession.GetAttribute("NCJ.IF_SetKknEndDate"), Date)
                    BRASession.RemoveAttribute("NCJ.IF_SkjmtHenshumotoFlg")
                    ' The range ends at the day before the new start, so a period starting on day
                    ' 10 of a month fetches data through day 9.
                    _nchjCmmn.GetSwkKikan(Me, _gamenId, _khnjhTbl.Kaiszndksete_date, _stkkFrom.AddDays(-1), Me._ksnFlg)

                    ' The reload runs with the initial-display flag off and the F11 search flag
                    ' cleared in both the field and the session.
                    BRASession.SetAttribute("NCJ.IF_ShokiHyoji", False)

                    _F11KensakuFlg = False
                    BRASession.SetAttribute("NCJ.IF_F11_KENSAKU_FLG", _F11KensakuFlg)
                    BG01Form_Load(Nothing, Nothing)
                End If


            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_END, Nothing, Nothing)
            End Try
        End Sub


        ''' <summary>
        ''' Click EnterBtn
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub BG01Form_ClickBtnEnter1(ByVal sender As Object, _
                                            ByVal e As System.EventArgs) _
         Handles Me.ClickBtnEnter

            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                ' ログの開始
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' Set before the shared routine so that it reloads the form after a save.
                ' Validation failures also leave it True.
                _gamenLoaded = True
                BG01Form_ClickBtnEnter(sender, e)

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub

        ''' <summary>
        ''' BG01Form_ClickBtnEnter
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub BG01Form_ClickBtnEnter(ByVal sender As Object, _
                                           ByVal e As System.EventArgs)

            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                ' ログの開始
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' With the caret in the summary cell, the pending text is committed by hand. Both
                ' grid handlers are detached so that neither fires while focus leaves and the
                ' value is written back.
                If (TblSkjmtList.CurrentCell.Name = "TbcTkyMei") Then
                    RemoveHandler TblSkjmtList.CellEditedFormattedValueChanged, _
                      New EventHandler(Of CellEditedFormattedValueChangedEventArgs)(AddressOf TblSkjmtList_CellEditedFormattedValueChanged)

                    RemoveHandler TblSkjmtList.CellValueChanged, _
                        New EventHandler(Of CellEventArgs)(AddressOf TblSkjmtList_CellValueChanged)

                    ' Captured before focus moves, because leaving the grid ends editing, then
                    ' written to Value.
                    Dim tkyCellColumn As Object = TblSkjmtList.CurrentCell.EditedFormattedValue
                    BtnEnter.Focus()
                    TblSkjmtList.CurrentCell.Value = tkyCellColumn
                    ' Removing once more before each AddHandler leaves exactly one subscription
                    ' per handler, whether or not the earlier removals succeeded.
                    RemoveHandler TblSkjmtList.CellEditedFormattedValueChanged, _
                      New EventHandler(Of CellEditedFormattedValueChangedEventArgs)(AddressOf TblSkjmtList_CellEditedFormattedValueChanged)
                    AddHandler TblSkjmtList.CellEditedFormattedValueChanged, _
               New EventHandler(Of CellEditedFormattedValueChangedEventArgs)(AddressOf TblSkjmtList_CellEditedFormattedValueChanged)
                    RemoveHandler TblSkjmtList.CellValueChanged, _
                        New EventHandler(Of CellEventArgs)(AddressOf TblSkjmtList_CellValueChanged)
                    AddHandler TblSkjmtList.CellValueChanged, _
                        New EventHandler(Of CellEventArgs)(AddressOf TblSkjmtList_CellValueChanged)
                Else
                    BtnEnter.Focus()
                End If


                ' Validation spans every row, 0 to RowCount − 1. The current row index is saved so
                ' the cursor can be placed back after the reload.
                Dim chck_start_idx As Integer = 0
                Dim chck_end_idx As Integer = TblSkjmtList.RowCount - 1
                Dim currentRowIndex As Integer = TblSkjmtList.CurrentRow.Index

                Dim isValid As Boolean

                If (_gmhjMode = 0) Then '登録（複写）


                    isValid = CheckOnBtnTorokuSakujoToroku(chck_start_idx, chck_end_idx, False)

                    'check the error
                    If (isValid = False) Then
                        ' A failed check stops the save before any data is written and records the
                        ' error.
                        _hasError = True
                        _gamenLoaded = True
                        Exit Sub
                    End If


                    ' The changed-row snapshot is taken only after validation passes.
                    ' TorokuSakujoTorokuMode reads this field.
                    _changedRow = (From row As Row In TblSkjmtList.Rows
                                               Where CType(CType(row, Section).Tag, MultiRowTagInfoSwkRow).IsChanged = True).ToList()

                    TorokuSakujoTorokuMode() '登録モード

                ElseIf (_gmhjMode = 1) Then '修正

                    ' Modify mode runs the common checks and then the modify-specific checks, and
                    ' both must pass before saving.
                    isValid = CheckOnBtnTorokuSakujoKyotsu(chck_start_idx, chck_end_idx, False)

                    'check the error
                    If (isValid = False) Then
                        _hasError = True
                        _gamenLoaded = True
                        Exit Sub
                    End If


                    isValid = CheckOnBtnTorokuSakujoShusei(chck_start_idx, chck_end_idx)

                    'check the error
                    If (isValid = False) Then
                        _hasError = True
                        _gamenLoaded = True
                        Exit Sub
                    End If


                    _changedRow = (From row As Row In TblSkjmtList.Rows
                           Where CType(CType(row, Section).Tag, MultiRowTagInfoSwkRow).IsChanged = True).ToList()

                    TorokuSakujoShuseiMode() '修正モード
                    ' Remembers the selected row's slip number after the update.
                    _preSelectDenpNo = TblSkjmtList.SelectedRows(0).Cells("TbcDenpNo").EditedFormattedValue
                Else '削除モード

                    ' Any mode other than 0 or 1 is delete. Answering No to AZM019I leaves without
                    ' changing anything.
                    Dim confirmResult As Windows.Forms.DialogResult = BRAMsgBox.Show(Me, "AZM019I", New String() {})

                    If (confirmResult = Windows.Forms.DialogResult.No) Then
                        Exit Sub
                    End If

                    TorokuSakujoSakujoMode() '削除モード
                End If

                ' After a successful save the error flag is cleared, the session swap table is
                ' refreshed, and the form is reloaded while _gamenLoaded is True.
                _hasError = False
                BRASession.SetAttribute("NCJ.IF_ShokiHyoji", False)
                GetSbrkmzmSwk()

                If (_gamenLoaded = True) Then
                    BG01Form_Load(Nothing, Nothing)
                End If


                ' In register/copy mode the cursor is not put back after the reload.
                If (_gmhjMode = 0) Then Exit Sub

                ' Limits the index to the new row count: 10 rows with the cursor on 9 becoming 8
                ' rows moves it to 7.
                If (TblSkjmtList.RowCount <= currentRowIndex) Then
                    currentRowIndex = TblSkjmtList.RowCount - 1
                End If

                ' When the landing row cannot be selected, the loop walks upward to the nearest
                ' row that can; if none is found, the index is unchanged.
                If (currentRowIndex > 0 AndAlso TblSkjmtList.Rows(currentRowIndex).Selectable = False) Then
                    For rowi As Integer = currentRowIndex - 1 To 0 Step -1
                        If (TblSkjmtList.Rows(rowi).Selectable = True) Then
                            currentRowIndex = rowi
                            Exit For
                        End If
                    Next
                End If

                ' Row 0 is never set again here. For any later row the cursor goes to its month
                ' cell.
                If (currentRowIndex > 0) Then
                    TblSkjmtList.CurrentCellPosition = New CellPosition(currentRowIndex, "TbcDenpdateMonth")
                End If

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)

            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub


        ''' <summary>
        ''' スワップテーブルをBRASessionに格納する
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub GetSbrkmzmSwk()

            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                ' Runs only while NCJ.IF_SkjmtHenshumotoFlg is present. The period button removes
                ' that flag, so after a period change this refresh is skipped.
                If (BRASession.GetAttribute("NCJ.IF_SkjmtHenshumotoFlg") IsNot Nothing) Then
                    Dim selFb01List As FB01List = CType(BRASession.GetAttribute("NCJ.IF_FB01List"), FB01List)

                    Dim swkFLayer As New FB01FLayer
                    ' Loads every journal entry between _khnjhTbl.Kaiszndksete_date and
                    ' Kaikkknend_date for the session's FB01List. The list is kept in _swkList and
                    ' also stored in the session.
                    Me._swkList = swkFLayer.SearchAllSwkDateList(selFb01List, Convert.ToDateTime(_khnjhTbl.Kaiszndksete_date), Convert.ToDateTime(_khnjhTbl.Kaikkknend_date), Me._khnjhTbl)

                    BRASession.SetAttribute("NCJ.IF_SbrkmzmSwkTbl", Me._swkList)
                End If

            Catch ex As Exception
                ' Errors are reported here and not rethrown, so the Enter routine still goes on to
                ' reload the form.
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' Swk　Updateを行う
        ''' </summary>
        ''' <param name="currentRow">変更対象行.</param>
        ''' <param name="swk">日常処理スワップテーブル.</param>
        ''' <remarks></remarks>
        Private Sub HenshuFromRowToSwkToroku(ByVal currentRow As Row, ByRef swk As T001_swk)

            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try

                ' The shared row-to-record mapping runs first. The two fields below then stamp
                ' every new record with TORIKESHIFLG_YES and a count of INT_0, overriding what the
                ' mapping set.
                HenshuFromRowToSwkCommon(currentRow, swk)

                swk.Fti_jh_kbn = LogConstBRA.TORIKESHIFLG_YES
                swk.Shse_cnt = LogConstBRA.INT_0


            Catch ex As Exception
                ' Logged, then rethrown through the register routine to the Enter handler's catch
                ' block.
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                Throw

            Finally
                _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_END, Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' ＊・軽の削除
        ''' </summary>
        ''' <param name="objectString"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function SakujoHosiKeigen(ByVal objectString As String) As String

            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' Removes every '*' and '軽' character anywhere in the string, so "軽*8%" becomes
                ' "8%".
                Return Regex.Replace(objectString, _
                                    String.Format("[{0}|{1}]", "*", "軽"), _
                                    "")

            Catch ex As Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Function


        ''' <summary>
        ''' 登録(複写)モード
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub TorokuSakujoTorokuMode()

            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                ' ログの開始
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                Dim chgrow As Row

                Dim swkList As New List(Of T001_swk)
                Dim swk As T001_swk

                ' Builds one new T001_swk per changed row, in grid order. All of them are inserted
                ' in a single InsertSwk call; with no changed rows an empty list is passed.
                For chgi As Integer = 0 To _changedRow.Count - 1 Step 1

                    chgrow = _changedRow(chgi)
                    swk = New T001_swk()
                    HenshuFromRowToSwkToroku(chgrow, swk) 'Swk_Tourokuが更新します

                    swkList.Add(swk)
                Next

                Dim fLayer As NichijouCommonFLayer = New NichijouCommonFLayer()
                fLayer.InsertSwk(Me._khnjhTbl, swkList)

            Catch ex As Exception
                ' Rethrown so the Enter handler logs and shows the failure.
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' 修正モード
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub TorokuSakujoShuseiMode()

            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                ' ログの開始
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                Dim chgrow As Row

                Dim swkList As New List(Of T001_swk)
                Dim swk As T001_swk

                For chgi As Integer = 0 To _changedRow.Count - 1 Step 1

                    chgrow = _changedRow(chgi)
                    swk = New T001_swk()

                    ' Same mapping as register mode, but the two values that mode stamps are
                    ' instead taken from the row's tag record.
                    HenshuFromRowToSwkCommon(chgrow, swk)

                    '元の仕訳データの値を引き継ぐ
                    swk.Fti_jh_kbn = (CType(CType(chgrow, Section).Tag, MultiRowTagInfoSwkRow)).Swk.Fti_jh_kbn
                    swk.Shse_cnt = (CType(CType(chgrow, Section).Tag, MultiRowTagInfoSwkRow)).Swk.Shse_cnt

                    swkList.Add(swk)
                Next

                Dim fLayer As NichijouCommonFLayer = New NichijouCommonFLayer()

                ' All changed rows are written in one UpdateSwk call keyed by _khnjhTbl.
                fLayer.UpdateSwk(Me._khnjhTbl, swkList)

            Catch ex As Exception
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

    End Class
#End Region
End Namespace
