' Shows a searchable list of index records whose files exist on disk, and lets the user change
' each record's code and remark. On load, the last saved conditions are restored, the code lists
' are read from the session, and a first search runs through EC05FLayer. Only records whose file
' exists are kept, and the MultiRow grid is filled from them by DisplayIndexTblData. DoSearch
' copies the input controls into _gamenInfoList, searches again and saves the conditions, so the
' next load restores them. Editing a row ticks it, and BtnKoshin checks and writes each ticked
' record, mapping grid rows back to records through each row's Tag index.
Imports Hitachi.Cocktail.NXpand.Util
Imports System.IO.File
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports GrapeCity.Win.MultiRow

Namespace Player

    ''' <summary>
    ''' Form state lives in the private fields below and is shared by all the event handlers. The
    ''' grid rows, _taisyoDataList and _gamenInfoList must stay in step, because the update handler
    ''' reads records back by each row's Tag.
    ''' </summary>
    Public Class EC05Form
        ''' <summary>
        ''' One empty menu instance is assigned to every text editing control the grid shows.
        ''' Right-clicking a text cell therefore opens a menu with no items instead of the form's
        ''' menu.
        ''' </summary>
        Private ReadOnly _emptyContextMenu As New ContextMenuStrip()

#Region " Private Fields"

        ''' <summary>
        ''' The logger is named after the declaring type, found by reflection when the field is set.
        ''' Every method writes METHOD_START and METHOD_END through it.
        ''' </summary>
        Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

        ''' <summary>
        ''' Holds the current search conditions. It is replaced on each load and rewritten field by
        ''' field in DoSearch. DoSearch then assigns it to SearchCondition.EC05SearchCondition
        ''' before saving.
        ''' </summary>
        Private _gamenInfoList As Common.EC01List

        ''' <summary>
        ''' Holds only the searched records whose file exists on disk. Each visible grid row's Tag
        ''' holds its position in this list, so it must be rebuilt together with the grid.
        ''' </summary>
        Private _taisyoDataList As List(Of T500_idx)

        ''' <summary>
        ''' Data access for the index search, the creation count check and the two table updates.
        ''' </summary>
        Private _ec05Flayer As New EC05FLayer()

        ''' <summary>
        ''' Created in the Load handler and used by both Load and DoSearch to turn each record's
        ''' Trkm_mei into a folder path. DoSearch therefore relies on Load having run first.
        ''' </summary>
        Private _sdfComFLayer As SdfFileCommonFLayer

        ''' <summary>
        ''' Choices for the code combo cell in every row. It starts as an empty list and is replaced
        ''' only by a non-empty session list. DisplayIndexTblData uses its first item as each row's
        ''' default value.
        ''' </summary>
        Private _sskCdList As List(Of String)
#End Region

#Region " Private Method"

        ''' <summary>
        ''' フォームロード時の処理（初期検索付き）
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">イベントクラス</param>
        ''' <remarks></remarks>
        Private Sub EC05Form_Load(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles MyBase.Load

            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Dim strFilePath As String = ""
            Dim strMsg As String = ""
            Dim i As Integer
            Dim NichijouCommonPLayer As New NichijouCommonPLayer

            Try
                ' Every handler uses the same pattern: log start, do the work, route a
                ' BRASystemException to BRAExceptionHandler without an error log, log any other
                ' exception with ZZM499E before handing it over, and log the end in Finally.
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                ' BtnF3_Click calls this handler directly, so these three fields are recreated and
                ' the previous lists are dropped on every reload, not just on first display.
                _sdfComFLayer = New SdfFileCommonFLayer

                _taisyoDataList = New List(Of T500_idx)

                _sskCdList = New List(Of String)

                '検索条件
                'Common>抽出>検索条件
                'ログイン時または初回取得時、データを保存していない。人種機能内で再検索の際、直前に発行したデータを保存            
                Dim SearchCondition As SearchConditions = BRASearchCondition.GetSearchCondition()

                ' Three cases are handled here. With no saved conditions at all, or none for this
                ' screen, a fresh EC01List is used with FormLoadFlag True and the year filter on.
                ' Otherwise the screen's previous conditions are reused and FormLoadFlag is set
                ' False. The new SearchConditions created in the first case is not stored here.
                If SearchCondition Is Nothing Then
                    SearchCondition = New SearchConditions
                    _gamenInfoList = New EC01List()
                    _gamenInfoList.FormLoadFlag = True
                    _gamenInfoList.TaishoKaikNenOnly = True
                ElseIf SearchCondition.EC05SearchCondition Is Nothing Then
                    _gamenInfoList = New EC01List()
                    _gamenInfoList.FormLoadFlag = True
                    _gamenInfoList.TaishoKaikNenOnly = True
                Else
                    _gamenInfoList = SearchCondition.EC05SearchCondition
                    _gamenInfoList.FormLoadFlag = False
                End If

                ' TryCast gives Nothing when the attribute is missing or is not a List(Of String).
                ' In that case, and also for an empty list, _sskCdList keeps the empty list made
                ' above.
                Dim sskCdList As List(Of String) = TryCast(BRASession.GetAttribute("NCJ.IF_SskCdList"), List(Of String))

                If Not IsNothing(sskCdList) AndAlso sskCdList.Count <> 0 Then
                    _sskCdList = sskCdList
                End If

                '初期検索
                Dim indexList As List(Of T500_idx)
                indexList = New List(Of T500_idx)
                ' The first search runs with the restored or fresh conditions. The empty list
                ' created on the previous line is replaced by the search result straight away.
                indexList = _ec05Flayer.SearchIndexTblData(_gamenInfoList)

                Dim lngSearchNum As Integer
                ' The grid is cleared before the count check, so when CheckRecordNum rejects the
                ' result (zero hits or too many), the grid stays empty. CheckRecordNum shows its
                ' own message in that case.
                Me.TaiSyuDataList.Rows.Clear()
                If Me.CheckRecordNum(indexList) Then
                    lngSearchNum = 0
                    ' The full path is the folder resolved for Trkm_mei, a backslash, then
                    ' File_mei. For example, a resolved folder D:\data and File_mei f1 give
                    ' D:\data\f1. Records whose file is missing are dropped silently.
                    For i = lngSearchNum To indexList.Count - 1
                        strFilePath = _sdfComFLayer.GetMasterAbsolutePath(indexList.Item(i).Trkm_mei)
                        strMsg = indexList.Item(i).File_mei
                        strFilePath &= "\" & strMsg

                        If System.IO.File.Exists(strFilePath) Then
                            _taisyoDataList.Add(indexList.Item(i))
                        End If
                    Next

                    ' Every hit can point at a missing file. Then the same message as for zero
                    ' hits is shown and the grid stays empty.
                    If _taisyoDataList.Count = 0 Then
                        BRAMsgBox.Show(Me, "ECM008E")
                    Else
                        Me.TaiSyuDataList.Rows.Clear()
                        ' RowCount is set to the full list size before filling.
                        ' DisplayIndexTblData addresses rows by their position in _taisyoDataList,
                        ' and rows it hides still occupy their slot.
                        Me.TaiSyuDataList.RowCount = (_taisyoDataList.Count)
                        '対象データ一覧へ表示
                        Call Me.DisplayIndexTblData(_taisyoDataList)
                    End If
                End If

                ' Each saved text condition is put back into its box, and Nothing becomes empty
                ' text.
                If Not _gamenInfoList.KaikNen Is Nothing Then
                    Me.txtKaiknen.Text = _gamenInfoList.KaikNen
                Else
                    Me.txtKaiknen.Text = ""
                End If
                Me.txtKaiknen.Focus()

                If Not _gamenInfoList.JgynusiMei Is Nothing Then
                    Me.TxtJgynusiMei.Text = _gamenInfoList.JgynusiMei
                Else
                    Me.TxtJgynusiMei.Text = ""
                End If

                If Not _gamenInfoList.KainNoStart Is Nothing Then
                    Me.TxtKainNoStart.Text = _gamenInfoList.KainNoStart
                Else
                    Me.TxtKainNoStart.Text = ""
                End If

                If Not _gamenInfoList.KainNoEnd Is Nothing Then
                    Me.TxtKainNoEnd.Text = _gamenInfoList.KainNoEnd
                Else
                    Me.TxtKainNoEnd.Text = ""
                End If
                ' DoSearch stores the dates as text such as 2020/4/1 00:00:00. TryParse splits
                ' this into parts without leading zeros, so the month box shows 4. Text that
                ' cannot be parsed leaves all three boxes blank.
                Dim dateSis As DateTime
                If Not _gamenInfoList.SishKsnStartYMD Is Nothing _
                    AndAlso DateTime.TryParse(_gamenInfoList.SishKsnStartYMD, dateSis) Then
                    Me.TxtSishKsnStartYear.Text = dateSis.Year.ToString()
                    Me.TxtSishKsnStartMonth.Text = dateSis.Month.ToString()
                    Me.TxtSishKsnStartDay.Text = dateSis.Day.ToString()
                Else
                    Me.TxtSishKsnStartYear.Text = ""
                    Me.TxtSishKsnStartMonth.Text = ""
                    Me.TxtSishKsnStartDay.Text = ""
                End If


                ' The same split is done for the end date, reusing dateSis. The end value carries
                ' 23:59:59, which the split drops.
                If Not _gamenInfoList.SishKsnEndYMD Is Nothing _
                    AndAlso DateTime.TryParse(_gamenInfoList.SishKsnEndYMD, dateSis) Then
                    Me.TxtSishKsnEndYear.Text = dateSis.Year.ToString()
                    Me.TxtSishKsnEndMonth.Text = dateSis.Month.ToString()
                    Me.TxtSishKsnEndDay.Text = dateSis.Day.ToString()
                Else
                    Me.TxtSishKsnEndYear.Text = ""
                    Me.TxtSishKsnEndMonth.Text = ""
                    Me.TxtSishKsnEndDay.Text = ""
                End If


                ' The session list holds "code:name" entries, which fill both range combos. The
                ' saved code is matched against the part before the first colon.
                Dim sskCdListWithName As List(Of String) = TryCast(BRASession.GetAttribute("NCJ.IF_SskCdListWithName"), List(Of String))

                cmbSskCdFrom.Items.Clear()
                cmbSskCdFrom.Items.AddRange(sskCdListWithName.ToArray())
                ' The first item is selected by default. Then the entry whose text before the
                ' first colon, trimmed, equals SskCdStart is selected. For example, "0001 :A"
                ' yields 0001. When nothing matches, the first item stays selected.
                If Not _gamenInfoList.SskCdStart Is Nothing Then

                    cmbSskCdFrom.SelectedIndex = 0

                    For i = 0 To cmbSskCdFrom.Items.Count - 1
                        Dim strValue As String = cmbSskCdFrom.Items(i).ToString()
                        Dim strAry() As String = strValue.Split(New Char() {":"c})

                        If _gamenInfoList.SskCdStart.Equals(NXStringUtil.Trim(strAry(0))) Then
                            cmbSskCdFrom.SelectedIndex = i
                            Exit For
                        End If
                    Next
                Else
                    cmbSskCdFrom.SelectedIndex = 0
                End If

                ' Same restore for the upper end of the code range, matched against SskCdEnd.
                cmbSskCdTo.Items.Clear()
                cmbSskCdTo.Items.AddRange(sskCdListWithName.ToArray())
                If Not _gamenInfoList.SskCdEnd Is Nothing Then

                    cmbSskCdTo.SelectedIndex = 0

                    For i = 0 To cmbSskCdTo.Items.Count - 1
                        Dim strValue As String = cmbSskCdTo.Items(i).ToString()
                        Dim strAry() As String = strValue.Split(New Char() {":"c})

                        If _gamenInfoList.SskCdEnd.Equals(NXStringUtil.Trim(strAry(0))) Then
                            cmbSskCdTo.SelectedIndex = i
                            Exit For
                        End If
                    Next
                Else
                    cmbSskCdTo.SelectedIndex = 0
                End If

                ' DoSearch saves the join word with spaces around it, so the comparison is exact.
                ' " AND " selects AND, any other saved text selects OR, and Nothing selects AND.
                If Not _gamenInfoList.KensakuJyoken Is Nothing Then
                    If " AND ".Equals(_gamenInfoList.KensakuJyoken) Then
                        Me.RdiAndJyKenSearch.Checked = True
                    Else
                        Me.RdiOrJyKenSearch.Checked = True
                    End If
                Else
                    Me.RdiAndJyKenSearch.Checked = True
                End If

                'ボタン制御
                BtnSearch.Enabled = True                       '検索
                ' The update button is enabled here but turned off again at the end of this
                ' handler, after the grid has been filled.
                BtnKoshin.Enabled = True                       '更新
                BtnClose.Enabled = True                      ' 閉じる

                'チェックボックスを制御
                If _gamenInfoList.TaishoKaikNenOnly Is Nothing Then
                    ' TaishoKaikNenOnly is tested against Nothing, so it can be unset. Unset means
                    ' the checkbox starts ticked.
                    Me.chkTaishoNenOnly.Checked = True
                Else
                    Me.chkTaishoNenOnly.Checked = _gamenInfoList.TaishoKaikNenOnly
                End If

                '区検索コンボボックス設定
                NichijouCommon.CreatePathComboBox(Me, CmbPath)

                'コンボボックス設定
                If Not _gamenInfoList.TrkmMei Is Nothing Then

                    ' DoSearch stores the folder wrapped in backslashes, as in \abc\. Removing
                    ' them gives abc, which is compared with the combo items. When nothing
                    ' matches, index 0 stays selected.
                    Dim strFolderMei As String = _gamenInfoList.TrkmMei
                    strFolderMei = strFolderMei.Replace("\", "")

                    CmbPath.SelectedIndex = 0

                    For i = 0 To CmbPath.Items.Count - 1
                        If strFolderMei.Equals(CmbPath.Items.Item(i)) Then
                            CmbPath.SelectedIndex = i
                            Exit For
                        End If
                    Next
                Else
                    CmbPath.SelectedIndex = 0
                End If
                Me.txtKaiknen.Focus()

                ' Update stays disabled until an edit in the grid ticks a row (see the cell-edit
                ' handler).
                BtnKoshin.Enabled = False
                'ContextMenuの影響
                Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)

            Catch ex As Cylelix.BRA.Common.Common.BRASystemException
                BRAExceptionHandler.Execute(Me, ex)
            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub


        ''' <summary>
        ''' 検索ボタンを押下時の処理
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">イベントクラス</param>
        ''' <remarks></remarks>
        Private Sub BtnSearch_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles BtnSearch.Click

            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)
                ' The wait cursor is put back in Finally, so it never stays on after an error.
                Me.Cursor = Windows.Forms.Cursors.WaitCursor
                ' Moving focus to the button raises LostFocus on the input box the user just left.
                ' Its trimming and zero padding then finish before DoSearch reads the box. It also
                ' raises BtnSearch_GotFocus.
                Me.BtnSearch.Focus()
                '検索
                Me.DoSearch()
            Catch ex As Cylelix.BRA.Common.Common.BRASystemException
                BRAExceptionHandler.Execute(Me, ex)
            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                Me.Cursor = Windows.Forms.Cursors.Default
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub


        ''' <summary>
        ''' 更新ボタンを押下時の処理
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">イベントクラス</param>
        ''' <remarks></remarks>
        ''' <History>
        ''' </History>
        Private Sub BtnKoshin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKoshin.Click
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Dim lngSearchNum As Integer = 0
            Dim sskCd As String
            Dim bknm As String
            Dim strBkNm As String = ""
            Dim strSskCd As String = ""
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)
                Me.Cursor = Windows.Forms.Cursors.WaitCursor

                'Focusを更新ボタンに移行
                BtnKoshin.Focus()

                ' Focus is moved to the button first, then EndEdit commits any value still in the
                ' editor. Without this, the last edited cell's Value could still hold its old
                ' content when rows are read below.
                TaiSyuDataList.EndEdit()
                Dim updataList As List(Of T500_idx) = New List(Of T500_idx)
                Dim indexTbl As T500_idx
                Dim list As T500_idx


                ' Every grid row is scanned. Only rows whose CkcSelect checkbox is ticked are
                ' collected into updataList.
                For lngSearchNum = 0 To TaiSyuDataList.RowCount - 1
                    ' EditedFormattedValue reflects the checkbox state as currently shown, even if
                    ' the cell is still being edited. It is converted through its string form to a
                    ' Boolean.
                    If Convert.ToBoolean(TaiSyuDataList.Rows(lngSearchNum).Cells("CkcSelect").EditedFormattedValue.ToString()) Then
                        ' Tag holds the row's position in _taisyoDataList, set when the grid was
                        ' filled. Sorting moves rows, but each row still reaches the right record.
                        indexTbl = _taisyoDataList(CInt(TaiSyuDataList.Rows(lngSearchNum).Tag))
                        ' TryCast gives Nothing for an empty cell. Nothing is stored as is; any
                        ' text is stored trimmed.
                        sskCd = TryCast(TaiSyuDataList.Rows(lngSearchNum).Cells("CbcSskCd").Value, String)
                        bknm = TryCast(TaiSyuDataList.Rows(lngSearchNum).Cells("TxtBk").Value, String)

                        If sskCd IsNot Nothing Then
                            indexTbl.Ssk_cd = sskCd.Trim()
                        Else
                            indexTbl.Ssk_cd = Nothing
                        End If

                        If bknm IsNot Nothing Then
                            indexTbl.Bk_mei = bknm.Trim()
                        Else
                            indexTbl.Bk_mei = Nothing
                        End If
                        updataList.Add(indexTbl)
                    End If

                Next

                ' With no ticked rows, message ECM000E is shown and nothing is written.
                If updataList.Count = 0 Then
                    BRAMsgBox.Show(Me, "ECM000E")
                    Return
                End If

                For Each list In updataList

                    ' Records are checked and written one at a time: index table first, then base
                    ' table. If a later record fails CanUpdate, the earlier ones are already
                    ' written. The search then reruns to reload the grid and the success message
                    ' is skipped.
                    If Not Me.CanUpdate(list) Then
                        Me.BtnSearch_Click(Nothing, Nothing)
                        Return
                    End If
                    '見出しテーブル更新
                    _ec05Flayer.UpdateIndex(list)

                    '基本テーブル更新
                    _ec05Flayer.UpdateKhnjh(list)
                Next

                ' After all writes succeed, DoSearch reloads the grid from stored data, so it
                ' shows what was saved. All row ticks are gone afterwards.
                BRAMsgBox.Show(Me, "ECM014I")

                DoSearch()
                BtnKoshin.Enabled = False
                TxtJgynusiMei.Focus()
            Catch ex As Cylelix.BRA.Common.Common.BRASystemException
                BRAExceptionHandler.Execute(Me, ex)
            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                Me.Cursor = Windows.Forms.Cursors.Default
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub


        ''' <summary>
        ''' 閉じるボタンを押下時の処理
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">イベントクラス</param>
        ''' <remarks></remarks>
        Private Sub BtnClose_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) Handles BtnClose.Click

            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)
                '閉じるボタン押下時、Focusを閉じるボタンにする
                BtnClose.Focus()
                'フォームを閉じる
                Me.Close()
            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally

                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try

        End Sub

        ''' <summary>
        ''' 対象一覧のチェックボックスにチェック
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub TaiSyuDataList_CellEditedFormattedValueChanged(sender As Object, e As CellEditedFormattedValueChangedEventArgs) Handles TaiSyuDataList.CellEditedFormattedValueChanged
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                ' A change in any cell except index 0 ticks the current row's checkbox and enables
                ' update. The checkbox itself is disabled, so this handler is the only way a row
                ' gets selected.
                If e.CellIndex() <> 0 Then
                    CType(Me.TaiSyuDataList.CurrentRow, Section).Cells("CkcSelect").Value = True
                    Me.BtnKoshin.Enabled = True
                End If

            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

        ''' <summary>
        ''' セルイベント CellEnter
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub TaiSyuDataList_CellEnter(sender As Object, e As CellEventArgs) Handles TaiSyuDataList.CellEnter
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)
                ' The editor opens as soon as a cell is entered, so typing or opening a combo
                ' needs no extra click. The form's context menu is then rebuilt.
                Me.TaiSyuDataList.BeginEdit(True)
                'ContextMenuの影響
                Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

        ''' <summary>
        ''' 訂正戻り場所一覧テーブルの備考列を全選択する
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">イベントクラス</param>
        ''' <remarks></remarks>
        Private Sub TaiSyuDataList_CellLeave(sender As Object, e As CellEventArgs) Handles TaiSyuDataList.CellLeave

            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                '備考列のことを考えて
                If e.CellName.Equals("TxtBk") Then
                    ' Only when leaving the remark column is the edit committed first.
                    ' AdjustMultiRow therefore works on the final remark text.
                    TaiSyuDataList.EndEdit()

                    Call NichijouCommon.AdjustMultiRow(TaiSyuDataList)
                End If

            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try

        End Sub

        ''' <summary>
        ''' MultiRowのEditingControlの設定
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub TaiSyuDataList_EditingControlShowing(sender As Object, e As EditingControlShowingEventArgs) Handles TaiSyuDataList.EditingControlShowing

            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name

            ' Each TryCast gives Nothing when the shown editor is of the other kind. Only one of
            ' the two branches below can apply.
            Dim txProperty As TextBoxEditingControl = TryCast(e.Control, TextBoxEditingControl)
            Dim comboBox = TryCast(e.Control, ComboBoxEditingControl)

            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                '備考エリア以外はContextMenu非表示にする
                '理由はボタンと内容が合わないので
                If txProperty IsNot Nothing Then
                    ' Text editors get the shared empty menu instead of the form menu.
                    txProperty.ContextMenuStrip = _emptyContextMenu
                ElseIf TypeOf e.Control Is ComboBoxEditingControl Then

                    ' The grid can show the same combo editor many times. Removing the handler
                    ' before adding it keeps exactly one KeyDown subscription; without this, each
                    ' showing would add another call. Delegates to the same method on the same
                    ' instance compare equal, so RemoveHandler finds the earlier one.
                    RemoveHandler comboBox.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf Me.comboBoxEditingControl_KeyDown)
                    AddHandler comboBox.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf Me.comboBoxEditingControl_KeyDown)

                End If

            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try

        End Sub

        ''' <summary>
        ''' Only digits and Backspace reach the box; any other typed character is marked handled and
        ''' dropped. Char.IsDigit also accepts non-ASCII decimal digits such as full-width ones.
        ''' </summary>
        Private Sub TxtKainNoStart_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtKainNoStart.KeyPress
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Dim strReplaceValue As String = ""
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)
                If (Char.IsDigit(e.KeyChar) Or (e.KeyChar = ChrW(Keys.Back))) Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

        ''' <summary>
        ''' Same digit-only filter for the upper member number.
        ''' </summary>
        Private Sub TxtKainNoEnd_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtKainNoEnd.KeyPress
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Dim strReplaceValue As String = ""
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)
                If (Char.IsDigit(e.KeyChar) Or (e.KeyChar = ChrW(Keys.Back))) Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

        ''' <summary>
        ''' Same digit-only filter for the lower code box.
        ''' </summary>
        Private Sub TxtSskCdStart_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSskCdStart.KeyPress
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Dim strReplaceValue As String = ""
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)
                If (Char.IsDigit(e.KeyChar) Or (e.KeyChar = ChrW(Keys.Back))) Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

        ''' <summary>
        ''' Same digit-only filter for the upper code box.
        ''' </summary>
        Private Sub TxtSskCdEnd_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSskCdEnd.KeyPress
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Dim strReplaceValue As String = ""
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)
                If (Char.IsDigit(e.KeyChar) Or (e.KeyChar = ChrW(Keys.Back))) Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

        '''<summary>
        ''' 事業主名の最後のITEM値チェック&事業所名と区番号欄へフォーカス制御
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">イベントクラス</param>
        ''' <remarks></remarks>
        Private Sub TxtJgynusiMei_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtJgynusiMei.LostFocus

            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Dim strErrMsg As String = ""
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                ' The name is trimmed on leaving. BtnSearch_Click moves focus before searching, so
                ' DoSearch sees the trimmed text.
                Me.TxtJgynusiMei.Text = NXStringUtil.Trim(Me.TxtJgynusiMei.Text)

            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub
        ''' <summary>
        ''' 開始欄数文字列LostFocus時処理
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">イベントクラス</param>
        ''' <remarks>
        ''' <History>
        ''' </History>
        ''' </remarks>
        Private Sub TxtKainNoStart_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKainNoStart.LostFocus
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Dim strValue As String = ""
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                ' Blank input is left as it is. Other input is left-padded with zeros to eight
                ' characters, so 123 becomes 00000123. Text already eight or more characters long
                ' is unchanged.
                If String.IsNullOrEmpty(TxtKainNoStart.Text.Trim) Then
                Else
                    strValue = TxtKainNoStart.Text.Trim.PadLeft(8, "0"c)
                    TxtKainNoStart.Text = strValue
                End If

                Me.TxtKainNoStart.Text = NXStringUtil.Trim(Me.TxtKainNoStart.Text)
                ' The start value is copied to the end box, so a single number becomes a one-value
                ' range unless the end is edited afterwards. Setting Text raises TextChanged,
                ' which moves focus once the length reaches MaxLength.
                Me.TxtKainNoEnd.Text = Me.TxtKainNoStart.Text

            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

        ''' <summary>
        ''' 終了欄数文字列LostFocus時処理
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">イベントクラス</param>
        ''' <remarks></remarks>
        Private Sub TxtKainNoEnd_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKainNoEnd.LostFocus
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Dim strValue As String = ""
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)
                ' Same blank check and eight-character zero padding as the start box, without
                ' copying anything.
                If String.IsNullOrEmpty(TxtKainNoEnd.Text.Trim) Then
                Else
                    strValue = TxtKainNoEnd.Text.Trim.PadLeft(8, "0"c)
                    TxtKainNoEnd.Text = strValue
                End If

                Me.TxtKainNoEnd.Text = NXStringUtil.Trim(Me.TxtKainNoEnd.Text)

            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub


        ''' <summary>
        ''' Start-year box is trimmed on leaving. Any exception here is thrown on to the event
        ''' caller instead of going through BRAExceptionHandler.
        ''' </summary>
        Private Sub TxtSishKsnStartYear_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSishKsnStartYear.LostFocus
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                'スペースを取り除く
                Me.TxtSishKsnStartYear.Text = NXStringUtil.Trim(Me.TxtSishKsnStartYear.Text)

            Catch ex As System.Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

        Private Sub TxtSishKsnStartMonth_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSishKsnStartMonth.LostFocus
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                'スペースを取り除く
                Me.TxtSishKsnStartMonth.Text = NXStringUtil.Trim(Me.TxtSishKsnStartMonth.Text)

            Catch ex As System.Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

        Private Sub TxtSishKsnStartDay_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSishKsnStartDay.LostFocus
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                'スペースを取り除く
                Me.TxtSishKsnStartDay.Text = NXStringUtil.Trim(Me.TxtSishKsnStartDay.Text)
                ' Leaving the start day copies all three start parts into the end boxes, so one
                ' date becomes a one-day range. Each assignment raises that end box's TextChanged
                ' handler.
                Me.TxtSishKsnEndYear.Text = Me.TxtSishKsnStartYear.Text
                Me.TxtSishKsnEndMonth.Text = Me.TxtSishKsnStartMonth.Text
                Me.TxtSishKsnEndDay.Text = Me.TxtSishKsnStartDay.Text
            Catch ex As System.Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

        Private Sub TxtSishKsnEndYear_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSishKsnEndYear.LostFocus
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                'スペースを取り除く
                Me.TxtSishKsnEndYear.Text = NXStringUtil.Trim(Me.TxtSishKsnEndYear.Text)

            Catch ex As System.Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

        Private Sub TxtSishKsnEndMonth_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSishKsnEndMonth.LostFocus
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                'スペースを取り除く
                Me.TxtSishKsnEndMonth.Text = NXStringUtil.Trim(Me.TxtSishKsnEndMonth.Text)

            Catch ex As System.Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

        Private Sub TxtSishKsnEndDay_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSishKsnEndDay.LostFocus
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                'スペースを取り除く
                Me.TxtSishKsnEndDay.Text = NXStringUtil.Trim(Me.TxtSishKsnEndDay.Text)

            Catch ex As System.Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub
        ''' <summary>
        ''' 保険者コード開始欄LostFocus時処理
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">イベントクラス</param>
        ''' <remarks></remarks>
        Private Sub TxtSskCdStart_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSskCdStart.LostFocus
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Dim strValue As String = ""
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                If String.IsNullOrEmpty(TxtSskCdStart.Text.Trim) Then
                Else
                    ' Same padding rule: a non-blank code is left-padded with zeros to eight
                    ' characters, for example 45 becomes 00000045. The result is then copied to
                    ' the end box.
                    strValue = TxtSskCdStart.Text.Trim.PadLeft(8, "0"c)
                    TxtSskCdStart.Text = strValue
                End If

                Me.TxtSskCdStart.Text = NXStringUtil.Trim(Me.TxtSskCdStart.Text)
                Me.TxtSskCdEnd.Text = Me.TxtSskCdStart.Text

            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub
        ''' <summary>
        ''' 保険者コード終了欄LostFocus時処理
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">イベントクラス</param>
        ''' <remarks></remarks>
        Private Sub TxtSskCdEnd_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSskCdEnd.LostFocus
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Dim strValue As String = ""
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                If String.IsNullOrEmpty(TxtSskCdEnd.Text.Trim) Then
                Else
                    ' The upper code gets the same eight-character zero padding without copying.
                    strValue = TxtSskCdEnd.Text.Trim.PadLeft(8, "0"c)
                    TxtSskCdEnd.Text = strValue
                End If

                Me.TxtSskCdEnd.Text = NXStringUtil.Trim(Me.TxtSskCdEnd.Text)

            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub


        ''' <summary>
        ''' JgynusiMei入力文字数が最大長に達する場合、次の項目へフォーカスを移動する
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">イベントクラス</param>
        ''' <remarks></remarks>
        Private Sub TxtJgynusiMei_TextChanged(sender As Object, e As EventArgs) Handles TxtJgynusiMei.TextChanged
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)
                ' Each text box moves focus on when full. The order is txtKaiknen, name, member
                ' number start, member number end, start year, month, day, end year, month, day,
                ' then the code combo.
                If Me.TxtJgynusiMei.TextLength = Me.TxtJgynusiMei.MaxLength Then
                    Me.TxtKainNoStart.Focus()
                End If
            Catch ex As Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub


        ''' <summary>
        ''' KainNoStart入力文字数が最大長に達する場合、次の項目へフォーカスを移動する
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">イベントクラス</param>
        ''' <remarks></remarks>
        Private Sub TxtKainNoStart_TextChanged(sender As Object, e As EventArgs) Handles TxtKainNoStart.TextChanged
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)
                If Me.TxtKainNoStart.TextLength = Me.TxtKainNoStart.MaxLength Then
                    Me.TxtKainNoEnd.Focus()
                End If
            Catch ex As Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

        ''' <summary>
        ''' KainNoEnd入力文字数が最大長に達する場合、次の項目へフォーカスを移動する
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">イベントクラス</param>
        ''' <remarks></remarks>
        Private Sub TxtKainNoEnd_TextChanged(sender As Object, e As EventArgs) Handles TxtKainNoEnd.TextChanged
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)
                If Me.TxtKainNoEnd.TextLength = Me.TxtKainNoEnd.MaxLength Then
                    Me.TxtSishKsnStartYear.Focus()
                End If
            Catch ex As Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

        ''' <summary>
        ''' SishKsnStartYear入力文字数が最大長に達する場合、次の項目へフォーカスを移動する
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">イベントクラス</param>
        ''' <remarks></remarks>
        Private Sub TxtSishKsnStartYear_TextChanged(sender As Object, e As EventArgs) Handles TxtSishKsnStartYear.TextChanged
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)
                ' CovertYear's result is written back into the box, which raises TextChanged
                ' again. Setting Text to the same value raises no event, so the re-entry stops
                ' once CovertYear returns its input unchanged.
                Me.TxtSishKsnStartYear.Text = DateTimeCommon.CovertYear(TxtSishKsnStartYear.Text.ToString())
                If Me.TxtSishKsnStartYear.TextLength = Me.TxtSishKsnStartYear.MaxLength Then
                    Me.TxtSishKsnStartMonth.Focus()
                End If
            Catch ex As Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

        ''' <summary>
        ''' SishKsnStartMonth入力文字数が最大長に達する場合、次の項目へフォーカスを移動する
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">イベントクラス</param>
        ''' <remarks></remarks>
        Private Sub TxtSishKsnStartMonth_TextChanged(sender As Object, e As EventArgs) Handles TxtSishKsnStartMonth.TextChanged
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)
                ' Month box goes through the same CovertYear write-back before the full-length
                ' focus check.
                Me.TxtSishKsnStartMonth.Text = DateTimeCommon.CovertYear(TxtSishKsnStartMonth.Text.ToString())
                If Me.TxtSishKsnStartMonth.TextLength = Me.TxtSishKsnStartMonth.MaxLength Then
                    Me.TxtSishKsnStartDay.Focus()
                End If
            Catch ex As Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

        ''' <summary>
        ''' SishKsnStartDay入力文字数が最大長に達する場合、次の項目へフォーカスを移動する
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">イベントクラス</param>
        ''' <remarks></remarks>
        Private Sub TxtSishKsnStartDay_TextChanged(sender As Object, e As EventArgs) Handles TxtSishKsnStartDay.TextChanged
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)
                ' Day box gets the same write-back. When full, focus moves on to the end year.
                Me.TxtSishKsnStartDay.Text = DateTimeCommon.CovertYear(TxtSishKsnStartDay.Text.ToString())
                If Me.TxtSishKsnStartDay.TextLength = Me.TxtSishKsnStartDay.MaxLength Then
                    Me.TxtSishKsnEndYear.Focus()
                End If
            Catch ex As Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

        ''' <summary>
        ''' SishKsnEndYear入力文字数が最大長に達する場合、次の項目へフォーカスを移動する
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">イベントクラス</param>
        ''' <remarks></remarks>
        Private Sub TxtSishKsnEndYear_TextChanged(sender As Object, e As EventArgs) Handles TxtSishKsnEndYear.TextChanged
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                ' End year gets the same write-back and auto-advance.
                Me.TxtSishKsnEndYear.Text = DateTimeCommon.CovertYear(TxtSishKsnEndYear.Text.ToString())

                If Me.TxtSishKsnEndYear.TextLength = Me.TxtSishKsnEndYear.MaxLength Then
                    Me.TxtSishKsnEndMonth.Focus()
                End If
            Catch ex As Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

        ''' <summary>
        ''' SishKsnEndMonth入力文字数が最大長に達する場合、次の項目へフォーカスを移動する
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">イベントクラス</param>
        ''' <remarks></remarks>
        Private Sub TxtSishKsnEndMonth_TextChanged(sender As Object, e As EventArgs) Handles TxtSishKsnEndMonth.TextChanged
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                ' End month gets the same write-back and auto-advance.
                Me.TxtSishKsnEndMonth.Text = DateTimeCommon.CovertYear(TxtSishKsnEndMonth.Text.ToString())

                If Me.TxtSishKsnEndMonth.TextLength = Me.TxtSishKsnEndMonth.MaxLength Then
                    Me.TxtSishKsnEndDay.Focus()
                End If
            Catch ex As Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

        ''' <summary>
        ''' SishKsnEndDay入力文字数が最大長に達する場合、次の項目へフォーカスを移動する
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">イベントクラス</param>
        ''' <remarks></remarks>
        Private Sub TxtSishKsnEndDay_TextChanged(sender As Object, e As EventArgs) Handles TxtSishKsnEndDay.TextChanged
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                ' End day gets the same write-back. When full, focus leaves the date boxes for the
                ' code combo.
                Me.TxtSishKsnEndDay.Text = DateTimeCommon.CovertYear(TxtSishKsnEndDay.Text.ToString())

                If Me.TxtSishKsnEndDay.TextLength = Me.TxtSishKsnEndDay.MaxLength Then
                    cmbSskCdFrom.Focus()
                End If
            Catch ex As Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

        ''' <summary>
        ''' 保険者コード開始欄入力文字数が最大長に達する場合、次の項目へフォーカスを移動する
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">イベントクラス</param>
        ''' <remarks></remarks>
        Private Sub TxtSskCdStart_TextChanged(sender As Object, e As EventArgs) Handles TxtSskCdStart.TextChanged
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)
                ' Lower code box moves focus to the upper box once full.
                If Me.TxtSskCdStart.TextLength = Me.TxtSskCdStart.MaxLength Then
                    Me.TxtSskCdEnd.Focus()
                End If
            Catch ex As Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

        ''' <summary>
        ''' 保険者コード終了欄入力文字数が最大長に達する場合、次の項目へフォーカスを移動する
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">イベントクラス</param>
        ''' <remarks></remarks>
        Private Sub TxtSskCdEnd_TextChanged(sender As Object, e As EventArgs) Handles TxtSskCdEnd.TextChanged
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)
                ' Upper code box moves focus to the AND radio button once full.
                If Me.TxtSskCdEnd.TextLength = Me.TxtSskCdEnd.MaxLength Then
                    Me.RdiAndJyKenSearch.Focus()
                End If
            Catch ex As Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

        ''' <summary>
        ''' 検索結果の件数チェック
        ''' </summary>
        ''' <param name="indexList">検索したデータリスト</param>
        ''' <remarks></remarks>
        Private Function CheckRecordNum(ByVal indexList As List(Of T500_idx)) As Boolean
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Dim iLngCheckvalue As Integer = 0
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)
                ' A list of N records passes only when N is at least 1 and no greater than
                ' NCJ_MAX_REF_FILE_COUNT, so exactly the maximum is still accepted. A Nothing list
                ' throws and the exception is passed on to the caller.
                iLngCheckvalue = indexList.Count

                If iLngCheckvalue = 0 Then
                    BRAMsgBox.Show(Me, "ECM008E")
                    Me.txtKaiknen.Focus()
                    Return False
                End If

                ' Too many hits show ECM009E. On both failures focus returns to the year box and
                ' the caller skips display.
                If iLngCheckvalue > NCJConst.NCJ_MAX_REF_FILE_COUNT Then
                    BRAMsgBox.Show(Me, "ECM009E")
                    Me.txtKaiknen.Focus()
                    Return False
                End If

                Return True
            Catch ex As Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Function
        ''' <summary>
        ''' Checks the six date boxes and returns False after showing a message and focusing the
        ''' start year. DoSearch then clears all six boxes and skips the search.
        ''' </summary>
        Private Function CheckUpdateYMD() As Boolean
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            '最終更新年月日
            Dim updateStartYMStr, updateStartYStr, updateStartMStr, updateStartDStr As String
            Dim updateEndYMStr, updateEndYStr, updateEndMStr, updateEndDStr As String

            updateStartYStr = ""
            updateStartMStr = ""
            updateStartDStr = ""
            updateStartYMStr = ""
            updateEndYStr = ""
            updateEndMStr = ""
            updateEndDStr = ""
            updateEndYMStr = ""

            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)
                '開始年月日の入力チェック
                updateStartYStr = NXStringUtil.Trim(Me.TxtSishKsnStartYear.Text)
                updateStartMStr = NXStringUtil.Trim(Me.TxtSishKsnStartMonth.Text)
                updateStartDStr = NXStringUtil.Trim(Me.TxtSishKsnStartDay.Text)
                updateEndYStr = NXStringUtil.Trim(Me.TxtSishKsnEndYear.Text)
                updateEndMStr = NXStringUtil.Trim(Me.TxtSishKsnEndMonth.Text)
                updateEndDStr = NXStringUtil.Trim(Me.TxtSishKsnEndDay.Text)

                ' The three parts are joined only to test whether a side is blank. Parts are not
                ' padded, so 2020, 4, 1 joins to 202041.
                updateStartYMStr = String.Concat(updateStartYStr, updateStartMStr, updateStartDStr)
                updateEndYMStr = String.Concat(updateEndYStr, updateEndMStr, updateEndDStr)

                ' Both sides blank means no date condition, which is accepted.
                If "".Equals(updateStartYMStr) AndAlso "".Equals(updateEndYMStr) Then
                    Return True
                End If
                ' A non-blank side must name a real date; a side with only the year filled also
                ' goes to CheckDateExist with empty month and day.
                If "".Equals(updateStartYMStr) Then
                Else
                    If Not DateTimeUtils.CheckDateExist(updateStartYStr, updateStartMStr, updateStartDStr) Then
                        BRAMsgBox.Show(Me, "AZM010E", "最終更新開始年月日")
                        Me.TxtSishKsnStartYear.Focus()
                        Return False
                    End If
                End If
                If "".Equals(updateEndYMStr) Then
                Else
                    If Not DateTimeUtils.CheckDateExist(updateEndYStr, updateEndMStr, updateEndDStr) Then
                        BRAMsgBox.Show(Me, "AZM010E", "最終更新開始年月日")
                        Me.TxtSishKsnStartYear.Focus()
                        Return False
                    End If
                End If

                ' The order check runs only when both sides are filled. Both already passed
                ' CheckDateExist, so the Int32 conversions below work on validated parts.
                If "".Equals(updateStartYMStr) Then
                Else

                    If "".Equals(updateEndYMStr) Then
                    Else
                        Dim sDt As DateTime = New DateTime(Convert.ToInt32(updateStartYStr), Convert.ToInt32(updateStartMStr), Convert.ToInt32(updateStartDStr))
                        Dim eDt As DateTime = New DateTime(Convert.ToInt32(updateEndYStr), Convert.ToInt32(updateEndMStr), Convert.ToInt32(updateEndDStr))
                        ' A start later than the end is rejected with AZM016E. For example, start
                        ' 2020/4/10 and end 2020/4/1 fail, while equal dates pass.
                        If sDt > eDt Then
                            BRAMsgBox.Show(Me, "AZM016E", "最終更新開始年月日")
                            Me.TxtSishKsnStartYear.Focus()
                            Return False
                        End If
                    End If
                End If

                Return True
            Catch ex As Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Function

        ''' <summary>
        ''' チェックしたRowを一覧に表示する
        ''' </summary>
        ''' <param name="idxInfData">チェックしたRowは見出し情報のデータリスト</param>
        ''' <returns>チェックしたRowを一覧に表示する</returns>
        ''' <remarks></remarks>
        ''' <History>
        ''' </History>
        Private Function DisplayIndexTblData(ByVal idxInfData As List(Of T500_idx)) As Boolean

            'クラス内定数宣言
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name

            'キー比較用
            Dim sskCdList As List(Of String) = New List(Of String)
            ' keiCdList and sskCdList hold query results. Only their first element is shown in
            ' each row.
            Dim keiCdList As List(Of String) = New List(Of String)

            '見出し用キー情報
            Dim indexTbl As New T500_idx

            'RowLoop用
            Dim lngSearchNum As Integer = 0

            'Code情報用
            Dim strCodeKbn As List(Of T006_cd)

            '戻値用
            Dim rtn As Boolean

            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)
                ' The form is disabled while rows are filled, and DoEvents lets that state paint
                ' first. Finally re-enables it even when filling throws.
                Me.Enabled = False
                Application.DoEvents()

                'データ型宣言
                strCodeKbn = New List(Of T006_cd)

                '  Session から行政のCODEテーブル取得
                strCodeKbn = CType(BRASession.GetAttribute("NCJ.IF_CdTbl"), List(Of T006_cd))

                ' row counts only the rows that stay visible, so the number column runs without
                ' gaps. With four records where the second is hidden, the numbers are 1, blank, 2,
                ' 3.
                Dim row As Integer = -1

                For lngSearchNum = 0 To idxInfData.Count - 1
                    ' Each visible row's Tag is set to lngSearchNum, its position in idxInfData.
                    ' The grid was sized to this list, so the row and list indexes coincide.
                    indexTbl = idxInfData(lngSearchNum)

                    '読み込むデータ一覧の取得、表示条件のチェック
                    '開始開催年度の入力があり、その入力年度の前の開催年度のデータは、表示しない。
                    Dim TaishoKaikNenOnly As Boolean = True
                    ' When the year-only filter is on, a record whose Kaik_nend is below NCJ_NENDO
                    ' is hidden and gets no values or Tag. A record from year Y is hidden when
                    ' NCJ_NENDO is Y+1 and shown when it is Y.
                    If (_gamenInfoList.TaishoKaikNenOnly = TaishoKaikNenOnly _
                        AndAlso (indexTbl.Kaik_nend < CInt(Common.NCJConst.NCJ_NENDO))) Then
                        TaiSyuDataList.Rows(lngSearchNum).Visible = False
                        Continue For
                    Else
                        row = row + 1
                        '一覧のRow数を設定                
                        Me.TaiSyuDataList.Rows(lngSearchNum).Cells("LbcNo").Value = (row + 1)
                        ' The checkbox starts unticked and disabled. It is ticked only by the
                        ' cell-edit handler.
                        Me.TaiSyuDataList.Rows(lngSearchNum).Cells("CkcSelect").Value = False
                        Me.TaiSyuDataList.Rows(lngSearchNum).Cells("CkcSelect").Enabled = False
                        '一覧へ表示

                        '会員番号
                        Me.TaiSyuDataList.Rows(lngSearchNum).Cells("LbcKainNo").Value = indexTbl.Kain_no

                        '事業主名
                        Me.TaiSyuDataList.Rows(lngSearchNum).Cells("LbcJgynusiMei").Value = indexTbl.Jgynusi_mei

                        '保険者コード

                        Me.TaiSyuDataList.Rows(lngSearchNum).Cells("LbcSskCd").Visible = False
                        ' The read-only code label is hidden and the combo cell shown in its
                        ' place, so the code can be changed per row.
                        Me.TaiSyuDataList.Rows(lngSearchNum).Cells("CbcSskCd").Visible = True

                        ' Every combo cell shares _sskCdList as its source and starts on its first
                        ' item. An item equal to Ssk_cd is selected instead; a Nothing Ssk_cd
                        ' never matches.
                        CType(Me.TaiSyuDataList.Rows(lngSearchNum).Cells("CbcSskCd"), ComboBoxCell).DataSource = _sskCdList
                        CType(Me.TaiSyuDataList.Rows(lngSearchNum).Cells("CbcSskCd"), ComboBoxCell).Value = _sskCdList.Item(0)

                        For j As Integer = 0 To _sskCdList.Count - 1
                            If _sskCdList.Item(j).Equals(indexTbl.Ssk_cd) Then
                                CType(Me.TaiSyuDataList.Rows(lngSearchNum).Cells("CbcSskCd"), ComboBoxCell).Value = _sskCdList.Item(j)
                                Exit For
                            End If
                        Next

                        ' The drop-down width is the measured width of eight zero characters in
                        ' the form font. The Graphics object is released by Using.
                        Using g As System.Drawing.Graphics = Me.TaiSyuDataList.CreateGraphics()
                            CType(Me.TaiSyuDataList.Rows(lngSearchNum).Cells("CbcSskCd"), ComboBoxCell).DropDownWidth =
                            g.MeasureString("00000000", Me.Font).Width
                        End Using

                        '業種
                        sskCdList = (From T006 As T006_cd In strCodeKbn
                                     Where T006.Code_kbn = "001" AndAlso T006.In_cd.TrimEnd() = Convert.ToString(indexTbl.Gysh_kbn)
                                     Select T006.Out_cd).ToList()

                        ' The first Out_cd is shown from the code table entries with Code_kbn 001
                        ' whose trimmed In_cd equals Gysh_kbn as text.
                        Me.TaiSyuDataList.Rows(lngSearchNum).Cells("LbcGyosyu").Value = sskCdList(0)

                        '兼業区分
                        If indexTbl.Fdsnchntikng_flg AndAlso indexTbl.Nogykng_flg Then
                            keiCdList = (From T006 As T006_cd In strCodeKbn
                                         Where "003".Equals(T006.Code_kbn) AndAlso T006.In_cd.TrimEnd() = "3"
                                         Select T006.Out_cd).ToList()
                        ElseIf indexTbl.Fdsnchntikng_flg Then
                            keiCdList = (From T006 As T006_cd In strCodeKbn
                                         Where T006.Code_kbn = "003" AndAlso T006.In_cd.TrimEnd() = "1"
                                         Select T006.Out_cd).ToList()
                        ElseIf indexTbl.Nogykng_flg Then
                            keiCdList = (From T006 As T006_cd In strCodeKbn
                                         Where T006.Code_kbn = "003" AndAlso T006.In_cd.TrimEnd() = "2"
                                         Select T006.Out_cd).ToList()
                        Else
                            keiCdList = New List(Of String)
                            keiCdList.Add("")
                        End If

                        ' keiCdList comes from the flags above: both flags select In_cd 3 under
                        ' Code_kbn 003, only the first selects 1, only the second selects 2. With
                        ' neither flag, the list holds one empty text, so the cell shows blank.
                        Me.TaiSyuDataList.Rows(lngSearchNum).Cells("LbcKengyo").Value = keiCdList(0)

                        '備考
                        Me.TaiSyuDataList.Rows(lngSearchNum).Cells("TxtBk").Value = indexTbl.Bk_mei
                        ' The remark is the other editable cell in each row. Editing it, or the
                        ' code, ticks the row through the cell-edit handler.
                        Me.TaiSyuDataList.Rows(lngSearchNum).Cells("TxtBk").ReadOnly = False

                        '開催年度
                        Me.TaiSyuDataList.Rows(lngSearchNum).Cells("LbcKaikNend").Value = indexTbl.Kaik_nend

                        '最終更新年月日
                        Dim lngCreateFileDate As String = ""
                        ' Update_date is shown as yyyy/MM/dd HH:mm:ss. For example, 1 April 2020
                        ' at 9:05 shows as 2020/04/01 09:05:00.
                        lngCreateFileDate = NXDateFormat.Format("yyyy/MM/dd HH:mm:ss", Convert.ToDateTime(indexTbl.Update_date))
                        Me.TaiSyuDataList.Rows(lngSearchNum).Cells("LbcSishksnDate").Value = lngCreateFileDate

                        '最終伝票枚数
                        If indexTbl.Ssyswkdnpy_no Is Nothing Then
                            ' A missing value is shown as a hyphen rather than left blank.
                            Me.TaiSyuDataList.Rows(lngSearchNum).Cells("LbcSaisyuDenpyoBno").Value = "-"
                        Else
                            Me.TaiSyuDataList.Rows(lngSearchNum).Cells("LbcSaisyuDenpyoBno").Value = indexTbl.Ssyswkdnpy_no
                        End If

                        'Tag領域にリストのインデックスを設定
                        Me.TaiSyuDataList.Rows(lngSearchNum).Tag = lngSearchNum

                    End If

                Next
                NichijouCommon.AdjustMultiRow(Me.TaiSyuDataList)

                ' After the grid gets focus, CurrentCell is cleared so no cell starts selected.
                ' The sort header cell is then set to sort by the code combo column.
                Me.TaiSyuDataList.Focus()
                '一番目のCurrentCellの場所の情報があることによる、Currentcell ->Rows[0].Cells[0]の情報クリアする
                Me.TaiSyuDataList.CurrentCell = Nothing

                '並べ替えのためのパラメータを指定
                CType(Me.TaiSyuDataList.ColumnHeaders(0).Cells("ColumnHeaderCell11"), ColumnHeaderCell).SortCellName = "CbcSskCd"
                rtn = True
            Catch ex As Exception
                Throw ex
            Finally
                Me.Enabled = True
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try

            ' True is returned only when filling finished; on an exception the error is passed on
            ' and this line is not reached.
            Return rtn
        End Function

        ''' <summary>
        ''' Returns False with a message, and without writing, when a record must not be updated.
        ''' The Ht_flg check comes first, then the creation count comparison.
        ''' </summary>
        Private Function CanUpdate(ByVal indexTbl As T500_idx) As Boolean
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Dim sbErrStr As String = ""
            'ＤＢ更新用カウント、見出し件数、チェック用カウント
            Dim intCnt As Integer = 0
            Dim sakuseikensu As Integer = 0

            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                'アップロードファイルチェック
                If indexTbl.Ht_flg Then
                    ' A record with Ht_flg set is refused with ECM002E, naming its file.
                    BRAMsgBox.Show(Me, "ECM002E", indexTbl.File_mei)
                    Return False
                End If
                '作成件数を取得する
                intCnt = Convert.ToInt32(indexTbl.Ksn_cnt)
                ' The count is read again from the index table by file and folder, then compared
                ' with the Ksn_cnt loaded into the grid. For example, 5 loaded and 6 now means the
                ' data changed since the search, so ECM011E is shown.
                sakuseikensu = _ec05Flayer.SearchIdxTblKsnCnt(indexTbl.File_mei, indexTbl.Trkm_mei)
                If (sakuseikensu - intCnt) = 0 Then
                Else
                    BRAMsgBox.Show(Me, "ECM011E")
                    Return False
                End If

                Return True
            Catch ex As Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Function

        ''' <summary>
        ''' Added to each combo editor by the EditingControlShowing handler.
        ''' </summary>
        Private Sub comboBoxEditingControl_KeyDown(sender As Object, e As KeyEventArgs)
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Dim currentCell As Cell = Nothing
            Dim combo As ComboBoxEditingControl
            Dim header As String = Nothing
            Dim i As Integer = 0
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                currentCell = Me.TaiSyuDataList.CurrentCell

                ' The editor is looked up from the grid rather than from sender. Any other editor
                ' kind returns at once.
                If Me.TaiSyuDataList.EditingControl IsNot Nothing Then
                    combo = TryCast(Me.TaiSyuDataList.EditingControl, ComboBoxEditingControl)

                    If combo Is Nothing Then
                        Return
                    End If

                    ' Up or Down on a closed combo opens its list and marks the key handled, so it
                    ' does not change the selection. When the list is already open, the keys pass
                    ' through and move within it.
                    If e.KeyData = Keys.Down OrElse e.KeyData = Keys.Up Then
                        If combo.DroppedDown = False Then
                            combo.DroppedDown = True
                            e.Handled = True
                        End If
                    End If
                End If

            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

        ''' <summary>
        ''' ソートされた際のNo列のインデックスを修正する
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub TaiSyuDataList_Sorted(sender As Object, e As EventArgs) Handles TaiSyuDataList.Sorted
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)
                ' After a sort, every row's number is rewritten as its new position plus one,
                ' counting hidden rows as well.
                For Each Row As Row In Me.TaiSyuDataList.Rows
                    CType(Row, Section).Cells("LbcNo").Value = CType(Row, Section).Index + 1
                Next
            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub
        ''' <summary>
        ''' 日付文字列が選択状態になる
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">イベントクラス</param>
        ''' <remarks></remarks>
        ''' <History>
        ''' </History>
        Private Sub TxtDateSelectAll(sender As Object, e As System.EventArgs) Handles TxtSishKsnStartYear.GotFocus, _
            TxtSishKsnStartYear.Click, TxtSishKsnStartMonth.GotFocus, TxtSishKsnStartMonth.Click, TxtSishKsnStartDay.GotFocus, TxtSishKsnStartDay.Click, _
            TxtSishKsnEndYear.GotFocus, TxtSishKsnEndYear.Click, TxtSishKsnEndMonth.GotFocus, TxtSishKsnEndMonth.Click, TxtSishKsnEndDay.GotFocus, TxtSishKsnEndDay.Click
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                ' ActiveControl is used instead of sender. On GotFocus or Click, all text in the
                ' focused date box is selected, so typing replaces the whole part.
                If TypeOf Me.ActiveControl Is TextBox Then
                    TryCast(Me.ActiveControl, TextBox).SelectAll()
                End If
            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub
        ''' <summary>
        ''' 検索処理
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub DoSearch()
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Dim sbErrStr As String = ""
            Dim strFilePath As String = ""
            Dim strMsg As String = ""
            Dim updateStartYStr, updateStartYMStr, updateStartMStr, updateStartDStr As String
            Dim updateEndYStr, updateEndYMStr, updateEndMStr, updateEndDStr As String
            updateStartYStr = ""
            updateStartYMStr = ""
            updateStartMStr = ""
            updateStartDStr = ""
            updateEndYStr = ""
            updateEndYMStr = ""
            updateEndMStr = ""
            updateEndDStr = ""
            Dim lngSearchNum As Integer = 0
            Dim sqlStartDate As String = ""
            Dim sqlEndDate As String = ""
            Dim NichijouCommonPLayer As New NichijouCommonPLayer()
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)
                Me.Cursor = Windows.Forms.Cursors.WaitCursor

                'JgynusiMeiの2バイト文字チェック
                If NXStringUtil.Contain(Me.TxtJgynusiMei.Text, NXCharEnum.NOT_ZENKAKU) = True Then
                    ' Reached when the name contains any character outside the full-width set. The
                    ' method returns before searching and before saving conditions; Finally still
                    ' resets the cursor.
                    BRAMsgBox.Show(Me, "AZM022E")
                    Me.TxtJgynusiMei.Focus()
                    Return
                End If

                ' When the date check fails, all six date boxes are cleared and no search runs.
                ' The conditions saved below are then the previous ones, unchanged.
                If CheckUpdateYMD() Then

                    updateStartYStr = NXStringUtil.Trim(Me.TxtSishKsnStartYear.Text)
                    updateStartMStr = NXStringUtil.Trim(Me.TxtSishKsnStartMonth.Text)
                    updateStartDStr = NXStringUtil.Trim(Me.TxtSishKsnStartDay.Text)
                    updateEndYStr = NXStringUtil.Trim(Me.TxtSishKsnEndYear.Text)
                    updateEndMStr = NXStringUtil.Trim(Me.TxtSishKsnEndMonth.Text)
                    updateEndDStr = NXStringUtil.Trim(Me.TxtSishKsnEndDay.Text)

                    updateStartYMStr = String.Concat(updateStartYStr, updateStartMStr, updateStartMStr)
                    updateEndYMStr = String.Concat(updateEndYStr, updateEndMStr, updateEndDStr)

                    ' The start date becomes Y/M/D 00:00:00 and the end date Y/M/D 23:59:59, so
                    ' the end day is fully included. For example, 2020, 4, 30 gives 2020/4/30
                    ' 23:59:59. A blank side becomes empty text.
                    If "".Equals(updateStartYMStr) Then
                        sqlStartDate = ""
                    Else
                        sqlStartDate = String.Concat(updateStartYStr, "/", updateStartMStr, "/", updateStartDStr, " 00:00:00")
                    End If

                    If "".Equals(updateEndYMStr) Then
                        sqlEndDate = ""
                    Else
                        sqlEndDate = String.Concat(updateEndYStr, "/", updateEndMStr, "/", updateEndDStr, " 23:59:59")
                    End If

                    '検索条件
                    Me._gamenInfoList.KaikNen = NXStringUtil.Trim(txtKaiknen.Text)
                    ' Text conditions are stored trimmed, so values left only by typing spaces
                    ' become empty text.
                    Me._gamenInfoList.JgynusiMei = NXStringUtil.Trim(Me.TxtJgynusiMei.Text)
                    Me._gamenInfoList.KainNoStart = NXStringUtil.Trim(Me.TxtKainNoStart.Text)
                    Me._gamenInfoList.KainNoEnd = NXStringUtil.Trim(Me.TxtKainNoEnd.Text)
                    Me._gamenInfoList.SishKsnStartYMD = sqlStartDate
                    Me._gamenInfoList.SishKsnEndYMD = sqlEndDate
                    ' Each code is the text before the first colon of the selected combo item,
                    ' trimmed.
                    Dim AryStr() As String = Me.cmbSskCdFrom.SelectedItem.ToString().Split(New Char() {":"c})
                    Me._gamenInfoList.SskCdStart = NXStringUtil.Trim(NXStringUtil.Trim(AryStr(0)))
                    AryStr = Me.cmbSskCdTo.SelectedItem.ToString().Split(New Char() {":"c})
                    Me._gamenInfoList.SskCdEnd = NXStringUtil.Trim(NXStringUtil.Trim(AryStr(0)))
                    ' The item すべて means no folder condition (Nothing). Any other folder is stored
                    ' wrapped in backslashes, which the Load handler strips again.
                    If Me.CmbPath.SelectedItem.Equals("すべて") Then
                        Me._gamenInfoList.TrkmMei = Nothing
                    Else
                        Me._gamenInfoList.TrkmMei = "\" + Me.CmbPath.SelectedItem.ToString() + "\"
                    End If
                    ' The join word is stored with a space on each side; the Load handler compares
                    ' these exact strings.
                    If Me.RdiAndJyKenSearch.Checked Then
                        Me._gamenInfoList.KensakuJyoken = " AND "
                    Else
                        Me._gamenInfoList.KensakuJyoken = " OR "
                    End If

                    '条件指定フラグ
                    Me._gamenInfoList.TaishoKaikNenOnly = Me.chkTaishoNenOnly.Checked

                    '全部条件なしの場合、初回と判断
                    If "".Equals(Me._gamenInfoList.KaikNen) _
                    AndAlso "".Equals(sqlStartDate) _
                    AndAlso "".Equals(sqlEndDate) _
                    AndAlso "".Equals(Me._gamenInfoList.JgynusiMei) _
                    AndAlso "".Equals(Me._gamenInfoList.KainNoStart) _
                    AndAlso "".Equals(Me._gamenInfoList.KainNoEnd) _
                    AndAlso "".Equals(Me._gamenInfoList.SishKsnEndYMD) _
                    AndAlso "".Equals(Me._gamenInfoList.SskCdStart) _
                    AndAlso "".Equals(Me._gamenInfoList.SskCdEnd) _
                    AndAlso Me._gamenInfoList.TrkmMei Is Nothing Then
                        ' FormLoadFlag is True only when every text condition is empty and no
                        ' folder is chosen. The AND/OR choice and the year-only checkbox do not
                        ' affect it.
                        Me._gamenInfoList.FormLoadFlag = True
                    Else
                        Me._gamenInfoList.FormLoadFlag = False
                    End If
                    '検索
                    Dim indexList As New List(Of T500_idx)
                    Dim indexTbl As New T500_idx
                    ' The search uses the conditions just copied from the screen.
                    indexList = Me._ec05Flayer.SearchIndexTblData(Me._gamenInfoList)

                    '一覧クリア
                    Me.TaiSyuDataList.Rows.Clear()

                    ' The grid was cleared first, so a rejected count leaves it empty.
                    ' _taisyoDataList is replaced only after the check passes.
                    If Me.CheckRecordNum(indexList) Then
                        '検索データはnothingではない場合のみ、表示可能
                        _taisyoDataList = New List(Of T500_idx)
                        ' Same existence filter as in the Load handler: records whose file is
                        ' missing are dropped.
                        lngSearchNum = 0
                        For lngSearchNum = 0 To indexList.Count - 1
                            '見出しデータリスト
                            strFilePath = _sdfComFLayer.GetMasterAbsolutePath(indexList.Item(lngSearchNum).Trkm_mei)
                            strMsg = indexList.Item(lngSearchNum).File_mei
                            strFilePath &= "\" & strMsg

                            If System.IO.File.Exists(strFilePath) Then
                                _taisyoDataList.Add(indexList.Item(lngSearchNum))
                            End If
                        Next

                        ' When every hit has a missing file, ECM008E is shown and the grid stays
                        ' empty.
                        If _taisyoDataList.Count = 0 Then
                            BRAMsgBox.Show(Me, "ECM008E")
                        Else
                            Me.TaiSyuDataList.Rows.Clear()
                            Me.TaiSyuDataList.RowCount = (_taisyoDataList.Count)
                            '対象データ一覧へ表示
                            Call Me.DisplayIndexTblData(_taisyoDataList)
                        End If
                    End If
                Else
                    ' Clearing the boxes raises their TextChanged handlers, which run CovertYear
                    ' on the empty text.
                    Me.TxtSishKsnStartYear.Text = ""
                    Me.TxtSishKsnStartMonth.Text = ""
                    Me.TxtSishKsnStartDay.Text = ""
                    Me.TxtSishKsnEndYear.Text = ""
                    Me.TxtSishKsnEndMonth.Text = ""
                    Me.TxtSishKsnEndDay.Text = ""
                End If

                '検索条件を保存
                Dim SearchCondition As SearchConditions = BRASearchCondition.GetSearchCondition()
                ' Conditions are saved after both search and date failure, but not after the name
                ' check returns early.
                If SearchCondition Is Nothing Then
                    SearchCondition = New SearchConditions
                End If
                ' The form's current condition object is stored for this screen. The next Load
                ' handler restores these values with FormLoadFlag set False.
                SearchCondition.EC05SearchCondition = Me._gamenInfoList
                '検索条件 in Common
                BRASearchCondition.SetSearchCondition(SearchCondition)
            Catch ex As Cylelix.BRA.Common.Common.BRASystemException
                BRAExceptionHandler.Execute(Me, ex)
            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                Me.Cursor = Windows.Forms.Cursors.Default
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub
#End Region

#Region " its the original code of these forms "

        ''' <summary>
        ''' EC05Formコンストラクタ
        ''' </summary>
        ''' <remarks>
        ''' コンボボックスの初期値設定
        ''' </remarks>
        Public Sub New()

            ' この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()

            ' InitializeComponent() 呼び出しの後で初期化を追加します。
            ' マルチ行　初期化
            Me.InitializeMultiRow()

            ' Header に値を設定
            Me.chkTaishoNenOnly.Text = "ブルーリターンＡ 2019 " + Me.chkTaishoNenOnly.Text
        End Sub
        ''' <summary>
        ''' マルチ行　初期化
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub InitializeMultiRow()
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                ' TABキーを上書き                                                
                TaiSyuDataList.ShortcutKeyManager.Unregister(Windows.Forms.Keys.Tab)                                    '  TABキーをUNセレクトにする
                ' Tab and Enter are unregistered before being registered, so inside the grid each
                ' key calls only CustomNext.
                TaiSyuDataList.ShortcutKeyManager.Register(New CustomNext, Windows.Forms.Keys.Tab) ' 独自の関数を呼び出す  

                ' ENTERキーを上書き
                TaiSyuDataList.ShortcutKeyManager.Unregister(Windows.Forms.Keys.Enter)                                         '  ENTERキーをUNセレクトにする
                TaiSyuDataList.ShortcutKeyManager.Register(New CustomNext, Windows.Forms.Keys.Enter)          ' 独自の関数を呼び出す

            Catch ex As Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try

        End Sub
        ''' <summary>
        ''' 検索ボタン（ Focus ）が得られた場合
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub BtnSearch_GotFocus(sender As Object, e As EventArgs) Handles BtnSearch.GotFocus
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                ' 行がない場合はなにもしない
                If TaiSyuDataList.RowCount = 0 Then
                    ' With no rows there is no cell to select, so nothing is done.
                    Return
                End If
                ' Focusing the search button makes the first cell of the first row current.
                TaiSyuDataList.CurrentCell = TaiSyuDataList.Rows(0).Cells(0)
            Catch ex As Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub
        ''' <summary>
        ''' クリアボタン
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub BtnF4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnF4.Click

            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                ' Resets every input to its default without searching. The grid, the saved
                ' conditions and the update button are left as they are, and the folder combo is
                ' rebuilt.
                Me.txtKaiknen.Text = ""
                Me.txtKaiknen.Focus()
                Me.TxtJgynusiMei.Text = ""
                Me.TxtKainNoStart.Text = ""
                Me.TxtKainNoEnd.Text = ""
                Me.TxtSishKsnStartYear.Text = ""
                Me.TxtSishKsnStartMonth.Text = ""
                Me.TxtSishKsnStartDay.Text = ""
                Me.TxtSishKsnEndYear.Text = ""
                Me.TxtSishKsnEndMonth.Text = ""
                Me.TxtSishKsnEndDay.Text = ""

                cmbSskCdFrom.SelectedIndex = 0
                cmbSskCdTo.SelectedIndex = 0

                Me.RdiAndJyKenSearch.Checked = True

                'ボタン制御
                BtnSearch.Enabled = True                       '検索
                BtnClose.Enabled = True                      ' 閉じる
                'チェックボックスを制御
                Me.chkTaishoNenOnly.Checked = True
                '区検索コンボボックス設定
                NichijouCommon.CreatePathComboBox(Me, CmbPath)
            Catch ex As Cylelix.BRA.Common.Common.BRASystemException
                BRAExceptionHandler.Execute(Me, ex)
            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try

        End Sub

        ''' <summary>
        ''' リセットボタン
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">イベントクラス</param>
        ''' <remarks></remarks>
        Private Sub BtnF3_Click(sender As Object, e As EventArgs) Handles BtnF3.Click
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                '検索条件
                Dim SearchCondition As SearchConditions = BRASearchCondition.GetSearchCondition()
                ' Saved conditions are replaced with blank values, the AND join and the year-only
                ' filter on. TrkmMei is not assigned here.
                If SearchCondition Is Nothing Then
                    SearchCondition = New SearchConditions
                End If
                ' A new EC01List is created so the Load handler takes its third branch with these
                ' blank values.
                SearchCondition.EC05SearchCondition = New Common.EC01List()
                SearchCondition.EC05SearchCondition.KaikNen = ""
                SearchCondition.EC05SearchCondition.JgynusiMei = ""
                SearchCondition.EC05SearchCondition.KainNoStart = ""
                SearchCondition.EC05SearchCondition.KainNoEnd = ""
                SearchCondition.EC05SearchCondition.SishKsnStartYMD = ""
                SearchCondition.EC05SearchCondition.SishKsnEndYMD = ""
                SearchCondition.EC05SearchCondition.SskCdStart = ""
                SearchCondition.EC05SearchCondition.SskCdEnd = ""
                SearchCondition.EC05SearchCondition.KensakuJyoken = " AND "
                SearchCondition.EC05SearchCondition.TaishoKaikNenOnly = True
                '検索条件 in Common
                BRASearchCondition.SetSearchCondition(SearchCondition)
                ' The Load handler is run again directly. It recreates the lists, restores the
                ' blank conditions into the controls and repeats the first search.
                EC05Form_Load(sender, e)

            Catch ex As Cylelix.BRA.Common.Common.BRASystemException
                BRAExceptionHandler.Execute(Me, ex)
            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub
        Private Sub txtKaikNen_TextChanged(sender As Object, e As EventArgs) Handles txtKaiknen.TextChanged
            Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_START)

                ' When the year box is full, focus moves to the name box, which starts the focus
                ' chain described at the name box handler.
                If Me.txtKaiknen.TextLength = Me.txtKaiknen.MaxLength Then
                    Me.TxtJgynusiMei.Focus()
                End If
            Catch ex As Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(strMethodName, CommonConst.METHOD_END)
            End Try
        End Sub

#End Region

    End Class

End Namespace
