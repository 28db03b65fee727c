' Drives a grid screen that lists index records, lets the user tick rows, prints the ticked ones
' through two dialogs, and exports every row to CSV. The search condition (`_ib01List`) is kept
' both in a field and in the session attribute "NCJ.IF_IB01List", and the called dialogs read and
' write that attribute. `UpdateForm` rebuilds the grid from that condition. It then calls
' `SetDataCount` and `SetBtnF9F10Enabled`, in that order, so the button states set last win.
' Printing passes a list of selected rows to the print dialog through the session and reads it
' back afterwards to mark each row as done or as failed.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.BRKSCommon

Namespace Player
    Public Class IB01FForm
        Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm
        ''' <summary>
        ''' One shared empty menu, assigned to every text-box editing control so editing cells shows
        ''' no default right-click menu.
        ''' </summary>
        Private ReadOnly _emptyContextMenu As New ContextMenuStrip()

#Region "定数"
        Private Const CON_PGID As String = "IB01F"
#End Region

#Region "変数"
        ''' <summary>
        ''' The logger is named after the declaring class, found by reflection, so every log line
        ''' carries this form's class name.
        ''' </summary>
        Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
        Private _fLayer As IB01FLayer = New IB01FLayer(CON_PGID)
        Private _sdfComFLayer As SdfFileCommonFLayer = New SdfFileCommonFLayer()
        ''' <summary>
        ''' Read from the session on each `UpdateForm` and handed to `SetRow` for every row; it is
        ''' not set anywhere else here.
        ''' </summary>
        Private _idxTblUsing As T500_idx
        ''' <summary>
        ''' The current search condition; every assignment is mirrored into the session attribute
        ''' "NCJ.IF_IB01List" so the dialogs see the same object.
        ''' </summary>
        Private _ib01List As IB01List
        ''' <summary>
        ''' Kept only to pass to the print dialog created in `BtnF1_Click`.
        ''' </summary>
        Private ReadOnly _braApp As IBRAApplication
#End Region

#Region "コンストラクタ"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New(ByVal braApp As IBRAApplication)
            ' この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()
            ' InitializeComponent() 呼び出しの後で初期化を追加します。
            Call InitializeMultiRow()

            ' The grid is set up before the application reference is stored, so
            ' `InitializeMultiRow` must not use `_braApp`.
            _braApp = braApp
        End Sub
#End Region

#Region "メソッド"

        ''' <summary>
        ''' マルチロー初期化
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub InitializeMultiRow()
            Dim thisMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim customNext As CustomNext

            Try
                _logger.WriteInfoLog(thisMethod, "METHOD_START", Nothing, Nothing)

                '次行へ（タブ）
                customNext = New CustomNext()
                ' Removing the existing Tab binding first makes `CustomNext` replace the default
                ' action rather than sit alongside it.
                TblIB01FList.ShortcutKeyManager.Unregister(Keys.Tab)
                TblIB01FList.ShortcutKeyManager.Register(customNext, Keys.Tab)

                '次行へ（Enterキー)
                customNext = New CustomNext()
                ' Enter gets the same treatment as Tab. `OnKeyUp` relies on this, because the
                ' Enter it sends when a cell is full then moves on like a typed Enter.
                TblIB01FList.ShortcutKeyManager.Unregister(Keys.Enter)
                TblIB01FList.ShortcutKeyManager.Register(customNext, Keys.Enter)

            Catch ex As Exception

                ' Rethrows after nothing is handled; only the Finally log runs on failure.
                Throw ex

            Finally
                _logger.WriteInfoLog(thisMethod, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' 画面更新
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub UpdateForm()
            Dim thisMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(thisMethod, "METHOD_START", Nothing, Nothing)

                ' `DoEvents` right after setting the label lets the "processing" text paint before
                ' the search below blocks the UI thread.
                LblLoading.Text = "処理中です．．．"
                Application.DoEvents()

                ' Both values must already be in the session; `Load`, `F3` and `F11` each store
                ' "NCJ.IF_IB01List" before calling this method.
                _idxTblUsing = DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)
                _ib01List = DirectCast(BRASession.GetAttribute("NCJ.IF_IB01List"), IB01List)

                'テーブル初期化
                Dim lst As List(Of T500_idx) = _sdfComFLayer.SearchT500IdxAll(CON_PGID)
                ' The full, unfiltered list is kept in the session under "NCJ.IF_IdxTblAll", and
                ' only the filtered result is shown.
                BRASession.SetAttribute("NCJ.IF_IdxTblAll", lst)

                ' 更新モードのフィルタリング
                Dim updReturnSearchResult As List(Of T500_idx) = _fLayer.FilterDataForUpdateMode(_ib01List, lst)

                ' 本画面にてSDFファイル一覧の検索処理を行う
                '検索した会計SDFファイル一覧を反映する
                'テーブル全クリア
                TblIB01FList.Rows.Clear()
                '追加
                For rCount As Integer = 0 To updReturnSearchResult.Count - 1
                    ' The check is rCount + 1, so rows fill up to the limit exactly. With a limit
                    ' of 3 and 5 results, rows 0 to 2 are added and the fourth shows the message
                    ' once and stops the loop.
                    If rCount + 1 > NCJConst.NCJ_MAX_REF_FILE_COUNT Then
                        'データが10000件を超えていた場合
                        Call BRAMsgBox.Show(Me, "IBM000I")
                        Exit For
                    Else
                        'データ追加
                        TblIB01FList.Rows.Add()
                        ' The row number passed is one-based (rCount 0 is shown as 1); the folder
                        ' cell gets an absolute path built from `Trkm_mei`.
                        Call _fLayer.SetRow(TblIB01FList.Rows(rCount), updReturnSearchResult(rCount), _idxTblUsing, rCount + 1,
                                            updReturnSearchResult(rCount).Update_date, updReturnSearchResult(rCount).File_mei,
                                            _sdfComFLayer.GetMasterAbsolutePath(updReturnSearchResult(rCount).Trkm_mei), updReturnSearchResult(rCount).Kaik_nend)
                    End If
                Next

                'セパレータの再設定
                Call NichijouCommon.AdjustMultiRow(TblIB01FList)

                'カウントセット
                Call SetDataCount()
                'ファンクションの制御
                Call SetBtnF9F10Enabled()
                ' `SetDataCount` may already have rebuilt the grid through a nested `UpdateForm`,
                ' so this and the steps above can run twice in one call.
                TblIB01FList.Focus()

            Catch ex As Exception
                Throw
            Finally
                ' Clearing in Finally ensures the loading text never stays on screen after an
                ' exception.
                LblLoading.Text = String.Empty
                _logger.WriteInfoLog(thisMethod, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' データ件数セット
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetDataCount()
            Dim thisMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(thisMethod, "METHOD_START", Nothing, Nothing)

                ' Uses the grid's row count, not the search result count, so a truncated list
                ' reports only the rows actually added.
                Me.LblAmount.Text = CStr(TblIB01FList.RowCount) & "件のデータ"
                BtnF9.Enabled = False


                ' The flag is False after `Load` or `F11` and True once the empty-result reset
                ' below has run, so the reset happens at most once per search.
                Dim searchFlg As Boolean = DirectCast(BRASession.GetAttribute("NCJ.IF_IB01F_SEARCH_FLG"), Boolean)
                ' Example: a search returns nothing and the flag is False. The message shows, the
                ' condition is reset to its initial state, the flag is set to True and the grid is
                ' rebuilt. If that is empty too, the flag now skips this block and recursion
                ' stops.
                If TblIB01FList.RowCount = 0 AndAlso Not searchFlg Then
                    'データが存在しない場合
                    Call BRAMsgBox.Show(Me, "IBM011E")
                    _ib01List = _fLayer.InitIB01List
                    BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)
                    BRASession.SetAttribute("NCJ.IF_IB01F_SEARCH_FLG", True)
                    Call UpdateForm()
                End If

                ' These settings are provisional; `UpdateForm` calls `SetBtnF9F10Enabled` right
                ' after this method, which decides `F9` and `F10` again.
                BtnEnter.Enabled = True
                BtnF10.Enabled = True


            Catch ex As Exception
                Throw
            Finally
                _logger.WriteInfoLog(thisMethod, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' コンボボックスの初期化
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub InitComboBox(ByVal comboBoxControl As ComboBox)
            Dim thisMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(thisMethod, "METHOD_START", Nothing, Nothing)
                'コンボボックスの初期化
                comboBoxControl.Items.Clear()
                ' Index 0 is "○" and index 1 is "×". The print check compares the selected text
                ' with "×", so these literals must stay in step with `BtnF1_Click`.
                comboBoxControl.Items.Add("○")
                comboBoxControl.Items.Add("×")
                comboBoxControl.SelectedIndex = 0

            Catch ex As Exception

                Throw

            Finally

                _logger.WriteInfoLog(thisMethod, "METHOD_END", Nothing, Nothing)

            End Try

        End Sub
#End Region

#Region "画面イベント、他"

        ''' <summary>
        ''' Sets Select-all (`F9`) and Clear-all (`F10`) from the tick boxes and rebuilds the form's
        ''' right-click menu.
        ''' </summary>
        Private Sub SetBtnF9F10Enabled()
            Dim thisMethod As String =
                    System.Reflection.MethodBase.GetCurrentMethod().Name

            Dim checkedFlg As Boolean = False
            Dim uncheckedFlg As Boolean = False
            Try
                _logger.WriteInfoLog(thisMethod, "METHOD_START", Nothing, Nothing)

                For Each tblRow As Row In TblIB01FList.Rows
                    Dim selCell As Cell = tblRow.Cells("CkcSelect")
                    ' Disabled tick boxes are ignored. Example: one enabled ticked row, one
                    ' enabled unticked row and one disabled row enable both buttons. An empty grid
                    ' leaves both flags False and disables both.
                    If selCell.Enabled Then
                        ' `CType` turns a Nothing cell value into False, so a never-touched box
                        ' counts as unticked.
                        If CType(selCell.Value, Boolean) Then
                            checkedFlg = True
                        Else
                            uncheckedFlg = True
                        End If
                    End If
                Next

                If uncheckedFlg Then
                    BtnF9.Enabled = True
                Else
                    BtnF9.Enabled = False
                End If

                If checkedFlg Then
                    BtnF10.Enabled = True
                Else
                    BtnF10.Enabled = False
                End If

                ' The menu is rebuilt after each state change, so any button-dependent items in
                ' the shared menu track the new state.
                Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)

            Catch ex As Exception

                Throw

            Finally

                _logger.WriteInfoLog(thisMethod, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub

        ''' <summary>
        ''' CsvFileに書き込む文字列を変換
        ''' </summary>
        ''' <param name="cellValue">セルVal</param>
        ''' <returns>変換後文字列</returns>
        ''' <remarks></remarks>
        Private Function GetStr(ByVal cellValue As Object) As String
            ' Nothing becomes an empty field, so missing cells still keep the column count in each
            ' CSV line.
            If cellValue Is Nothing Then
                Return ""
            Else
                Dim str As String = cellValue.ToString
                ' Only values holding a comma, quote, CR or LF are quoted, and inner quotes are
                ' doubled. Example: a"b becomes "a""b", and x,y becomes "x,y", while abc stays as
                ' is.
                If str.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
                    Return """" & str.Replace("""", """""") & """"
                End If
                Return str
            End If
        End Function
#End Region

#Region "イベント"
        ''' <summary>
        ''' クリアボタン
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub BtnF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnF3.Click
            Dim thisMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(thisMethod, "METHOD_START", Nothing, Nothing)

                ' Clear resets the condition in three places: the field, the session and the saved
                ' search condition. A later `F11` therefore starts from the initial state.
                _ib01List = _fLayer.InitIB01List()
                BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)
                Dim cond As SearchConditions = BRASearchCondition.GetSearchCondition()
                ' No saved condition yet means a new one is created, so the reset is still stored.
                If cond Is Nothing Then
                    cond = New SearchConditions()
                End If
                cond.IB01FSearchCondition = _ib01List
                BRASearchCondition.SetSearchCondition(cond)
                Call UpdateForm()
            Catch ex As Exception
                ' Errors are logged and handed to the shared handler rather than rethrown, because
                ' this is a UI event with no caller to catch them.
                _logger.WriteErrorLog(thisMethod, ex, "ZZM499E", Nothing)

                BRAExceptionHandler.Execute(Me, ex)

            Finally
                _logger.WriteInfoLog(thisMethod, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        '''印刷ボタン
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub BtnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnF1.Click
            Dim thisMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            ' Collects one entry per ticked row. The entry keeps the grid index, so results coming
            ' back from the print dialog can be written onto the right row.
            Dim ib01FList As List(Of IB01BatchList) = New List(Of IB01BatchList)
            Dim onlyPrinted_count As Integer = 0
            Dim errCount As Integer = 0
            Dim errMsgCancelled As Boolean = False
            Try
                _logger.WriteInfoLog(thisMethod, "METHOD_START", Nothing, Nothing)

                BtnF1.Focus()
                For Each tblRow As Row In TblIB01FList.Rows
                    Dim Ib01Row As Row = tblRow

                    ' `CType` maps a Nothing value to False, so unticked and never-touched rows
                    ' are both skipped.
                    If CType(Ib01Row.Cells("CkcSelect").Value, Boolean) Then
                        Dim ib01B As IB01BatchList = New IB01BatchList()
                        ib01B.RowIndex() = Ib01Row.Index
                        ib01B.FileNm = Ib01Row.Cells("LbcFileMei").Value.ToString
                        ib01B.AbsolutePath = Ib01Row.Cells("LbcTrkmMei").Value.ToString
                        ' The remarks cell may be Nothing when never edited, so it is normalised
                        ' to an empty string.
                        If Ib01Row.Cells("TbcBkMei").Value Is Nothing Then
                            ib01B.BkMei = ""
                        Else
                            ib01B.BkMei = Ib01Row.Cells("TbcBkMei").Value.ToString
                        End If
                        ib01B.PswdFlg = CType(Ib01Row.Cells("LbcPswdFlg").Value, Boolean)
                        ib01B.HtFlg = CType(Ib01Row.Cells("LbcHtFlg").Value, Boolean)
                        ' Each entry starts marked as failed. A row is treated as succeeded only
                        ' if the list read back after printing has this flag cleared.
                        ib01B.HasErrFlg = True
                        ib01FList.Add(ib01B)
                    End If
                Next

                ' The two checks below stop before any session value is written or any dialog is
                ' opened.
                If ib01FList.Count = 0 Then
                    'チェックをしていない場合、エラーメッセージを表示して処理を中断する。
                    Call BRAMsgBox.Show(Me, "IBM013E")
                    Exit Sub

                ElseIf CmbPublic.SelectedItem.ToString = "×" _
                    AndAlso CmbRealEstate.SelectedItem.ToString = "×" _
                    AndAlso CmbAgriculture.SelectedItem.ToString = "×" Then
                    '並び順コンボボックスに×が選択されていた場合、エラーメッセージを表示して処理を中断する。
                    Call BRAMsgBox.Show(Me, "IBM014E")
                    ' Reached when all three target combos are "×", meaning no category is chosen
                    ' for printing.
                    Exit Sub

                Else
                    'BRKSの手動入力設定
                    BRKSCommon.Common.BRASession.SetAttribute("KSC.IF_HYJSIGY", 2)
                    ' The print-instruction dialog reads these session values, including this
                    ' form's ID as the screen it was called from.
                    BRKSCommon.Common.BRASession.SetAttribute("NCJ.IF_KZ12SenimotoGamen", CON_PGID)

                    '印刷指示画面を表示する。
                    Dim kZ12Dialog As BRKSCommon.Player.KZ12Form = New BRKSCommon.Player.KZ12Form()
                    kZ12Dialog.ShowDialog()
                    kZ12Dialog.Dispose()

                    ' Only a processing code of "3" (print chosen) continues; any other value,
                    ' including Nothing from a cancelled dialog, ends the click with no changes.
                    Select Case DirectCast(BRKSCommon.Common.BRASession.GetAttribute("KSC.IF_PRINT_SHORI_KBN"), String)
                        Case "3"
                            '印刷指示画面で印刷を選択されていた場合
                        Case Else
                            Exit Sub
                    End Select

                End If

                '会計データを取得する
                BRASession.SetAttribute("NCJ.IF_GamenID", CON_PGID)
                ' Passes the selected rows to the print dialog through the session; it reads them
                ' from there.
                BRASession.SetAttribute("NCJ.IF_IB01BatchList", ib01FList)
                _ib01List.PrintTargetPublic = CmbPublic.SelectedItem.ToString
                _ib01List.PrintTargetRealEstate = CmbRealEstate.SelectedItem.ToString
                _ib01List.PrintTargetAgriculture = CmbAgriculture.SelectedItem.ToString
                'KSCのページ表示
                BRKSCommon.Common.BRASession.SetAttribute("KSC.IF_LIST_SORT_IDX", CStr(CmbDispOrder.SelectedIndex))
                ' The chosen combo texts and the sort index (0 to 2, the order entries added in
                ' `Load`) are stored before the dialog is shown.
                BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)
                Dim ib01IDialog As IB01IFrom = New IB01IFrom(_braApp)
                ib01IDialog.ShowDialog()
                ib01IDialog.Dispose()

                ' Clears the print settings left by the two dialogs so the next print starts from
                ' defaults.
                BRKSCommon.Common.BRASession.RemoveAttribute("KSC.IF_PRINTER")
                BRKSCommon.Common.BRASession.RemoveAttribute("KSC.IF_PRINT_ALL")
                BRKSCommon.Common.BRASession.RemoveAttribute("KSC.IF_PRINT_PAGE_STI")
                BRKSCommon.Common.BRASession.RemoveAttribute("KSC.IF_PAGE_START")
                BRKSCommon.Common.BRASession.RemoveAttribute("KSC.IF_PAGE_END")
                BRKSCommon.Common.BRASession.RemoveAttribute("KSC.IF_PRINT_DATE_FLG")
                BRKSCommon.Common.BRASession.RemoveAttribute("KSC.IF_PRINT_DATE_YEAR")
                BRKSCommon.Common.BRASession.RemoveAttribute("KSC.IF_PRINT_DATE_MONTH")
                BRKSCommon.Common.BRASession.RemoveAttribute("KSC.IF_PRINT_DATE_DAY")
                BRKSCommon.Common.BRASession.RemoveAttribute("KSC.IF_PRINT_JGYNSHMEI_FLG")
                BRKSCommon.Common.BRASession.RemoveAttribute("KSC.IF_PRINT_KIIN_FLG")
                BRKSCommon.Common.BRASession.RemoveAttribute("KSC.IF_PRINT_SHORI_KBN")
                BRKSCommon.Common.BRASession.RemoveAttribute("KSC.IF_LIST_SORT_IDX")

                ' Reads the list back from the session, because the print dialog may have replaced
                ' or updated its entries.
                ib01FList = DirectCast(BRASession.GetAttribute("NCJ.IF_IB01BatchList"), List(Of IB01BatchList))
                For Each ib0Batch As IB01BatchList In ib01FList
                    If Not ib0Batch.HasErrFlg Then
                        ' `RowIndex` was taken before the dialogs opened. It still points at the
                        ' same row only while the grid is not re-sorted or rebuilt in between.
                        Dim selCell As Cell = TblIB01FList.Rows(ib0Batch.RowIndex).Cells("CkcSelect")
                        selCell.Value = False
                        ' A succeeded row is unticked and its status is set to "済"; failed rows
                        ' stay ticked so they can be retried.
                        TblIB01FList.Rows(ib0Batch.RowIndex).Cells("LbcStatus").Value = "済"
                        If ib0Batch.HasPrinted Then
                            onlyPrinted_count = onlyPrinted_count + 1
                        End If
                    Else
                        ' An error with no ErrMsgID is counted without a message. Choosing Cancel
                        ' stops further error messages, while every remaining row is still
                        ' marked and counted.
                        If Not errMsgCancelled AndAlso ib0Batch.ErrMsgID IsNot Nothing AndAlso BRAMsgBox.Show(Me, ib0Batch.ErrMsgID, ib0Batch.ErrMsgStr) = DialogResult.Cancel Then
                            errMsgCancelled = True
                        End If
                        errCount = errCount + 1
                    End If
                Next
                ' Removed so a stale list cannot be picked up by a later print.
                BRASession.RemoveAttribute("NCJ.IF_IB01BatchList")

                Dim buf = BRAUserXml.GetUserXml()
                ' Clears the saved open path in the user settings and writes them back.
                buf.SdffileOpenPath = String.Empty
                BRAUserXml.SetUserXml(buf)

                ' The summary parts are the total, the `HasPrinted` count, the rest and the
                ' errors. Example: 5 rows, 2 with `HasPrinted` and 1 error give {5, 2, 2, 1}.
                Dim msgCount() As String = {ib01FList.Count.ToString, onlyPrinted_count.ToString, CStr(ib01FList.Count - onlyPrinted_count - errCount), errCount.ToString()}
                Call BRAMsgBox.Show(Me, "IBM017I", msgCount)
                ' Button states are recomputed because succeeded rows were just unticked.
                Call SetBtnF9F10Enabled()

            Catch ex As Exception
                _logger.WriteErrorLog(thisMethod, ex, "ZZM499E", Nothing)

                BRAExceptionHandler.Execute(Me, ex)

            Finally
                _logger.WriteInfoLog(thisMethod, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' 全選択ボタン
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub BtnF9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnF9.Click
            Dim thisMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(thisMethod, "METHOD_START", Nothing, Nothing)

                BtnF9.Focus()
                For Each tblRow As Row In TblIB01FList.Rows
                    Dim selCell As Cell = tblRow.Cells("CkcSelect")
                    ' Only enabled tick boxes are set, matching `SetBtnF9F10Enabled`, which counts
                    ' only enabled boxes.
                    If selCell.Enabled Then
                        selCell.Value = True
                    End If
                Next
                Call SetBtnF9F10Enabled()

            Catch ex As Exception
                _logger.WriteErrorLog(thisMethod, ex, "ZZM499E", Nothing)

                BRAExceptionHandler.Execute(Me, ex)

            Finally
                _logger.WriteInfoLog(thisMethod, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' 全解除ボタン
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub BtnF10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnF10.Click
            Dim thisMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(thisMethod, "METHOD_START", Nothing, Nothing)

                BtnF10.Focus()
                For Each tblRow As Row In TblIB01FList.Rows
                    ' Unlike Select-all, this unticks every box, disabled ones included.
                    tblRow.Cells("CkcSelect").Value = False
                Next
                Call SetBtnF9F10Enabled()

            Catch ex As Exception
                _logger.WriteErrorLog(thisMethod, ex, "ZZM499E", Nothing)

                BRAExceptionHandler.Execute(Me, ex)

            Finally
                _logger.WriteInfoLog(thisMethod, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' 一覧詳細ボタン
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub BtnF11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnF11.Click
            Dim thisMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' The detail dialog is created before the Try, so it exists even if the code below
            ' fails.
            Dim ICID03GForm = New IB01GForm
            Try
                _logger.WriteInfoLog(thisMethod, "METHOD_START", Nothing, Nothing)

                ' Resetting the flag lets `SetDataCount` show the no-data reset again for the new
                ' search.
                BRASession.SetAttribute("NCJ.IF_IB01F_SEARCH_FLG", False)

                BtnF11.Focus()
                '会計の検索条件を退避中のデータから取得する。
                Dim cond As SearchConditions = BRASearchCondition.GetSearchCondition()
                ' When no saved condition exists, a new one is made and the current `_ib01List` is
                ' kept as is.
                If cond Is Nothing Then
                    cond = New SearchConditions
                Else
                    If cond.IB01FSearchCondition Is Nothing Then
                        '検索条件から取得する場合、初期条件からの抽出データは発生しない
                        _ib01List = _fLayer.InitIB01List()
                    Else
                        _ib01List = cond.IB01FSearchCondition
                    End If
                End If
                ' The detail dialog edits the condition through this session attribute, so it must
                ' be set before `ShowDialog`.
                BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)

                ' Loads the full index list into the shared code list before the dialog opens.
                NichijouCommon.SetSskCdList(_sdfComFLayer.SearchT500IdxAll(CON_PGID))
                Call ICID03GForm.ShowDialog()
                ICID03GForm.Dispose()

                ' The condition is read back from the session after the dialog closes and saved,
                ' whether or not the user confirmed.
                _ib01List = DirectCast(BRASession.GetAttribute("NCJ.IF_IB01List"), IB01List)
                cond.IB01FSearchCondition = _ib01List
                BRASearchCondition.SetSearchCondition(cond)

                ' The grid is rebuilt only when the dialog reports that its search button was
                ' clicked; otherwise the current rows stay.
                If _ib01List.ClickBtnFlg Then
                    Call UpdateForm()
                End If

            Catch ex As BRASystemException
                ' System exceptions go straight to the handler without an error-log entry; all
                ' others are logged first.
                BRAExceptionHandler.Execute(Me, ex)

            Catch ex As Exception
                _logger.WriteErrorLog(thisMethod, ex, "ZZM499E", Nothing)

                BRAExceptionHandler.Execute(Me, ex)

            Finally
                _logger.WriteInfoLog(thisMethod, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' 一覧印刷ボタン
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub BtnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnter.Click
            Dim thisMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim csvForm As FL01Form
            ' In VB the bound is the upper index, so the array has RowCount + 1 slots. Example: 3
            ' rows give slots 0 to 3, with the header in 0 and rows in 1 to 3.
            Dim outData(TblIB01FList.RowCount) As String
            Try
                _logger.WriteInfoLog(thisMethod, "METHOD_START", Nothing, Nothing)
                Cursor = Cursors.WaitCursor
                BtnEnter.Focus()

                'ヘッダの追加
                outData(0) = "会計年,会員番号,事業主名,最終伝票番号,最終更新日,組織コード,バージョン,ファイル名,フォルダ,備考,業種,兼業"

                ' Every row is exported, ticked or not, in the grid's current sort order.
                For loopCount As Integer = 0 To TblIB01FList.RowCount - 1
                    Dim targetRow As Row = TblIB01FList.Rows(loopCount)

                    ' Twelve fields per line, in the same order as the header. Each passes through
                    ' `GetStr` so commas or quotes inside a value do not shift columns.
                    outData(loopCount + 1) =
                        GetStr(targetRow.Cells("LbcKaikNend").Value) & "," &
                        GetStr(targetRow.Cells("LbcKainNo").Value) & "," &
                        GetStr(targetRow.Cells("LbcJgynusiMei").Value) & "," &
                        GetStr(targetRow.Cells("LbcSsyswkdnpyNo").Value) & "," &
                        GetStr(targetRow.Cells("LbcSishksnDate").Value) & "," &
                        GetStr(targetRow.Cells("LbcSskCd").Value) & "," &
                        GetStr(targetRow.Cells("LbcVerCd").Value) & "," &
                        GetStr(targetRow.Cells("LbcFileMei").Value) & "," &
                        GetStr(targetRow.Cells("LbcTrkmMei").Value) & "," &
                        GetStr(targetRow.Cells("TbcBkMei").Value) & "," &
                        GetStr(targetRow.Cells("LbcGyshKbn").Value) & "," &
                        GetStr(targetRow.Cells("LbckngFlg").Value)
                    targetRow = Nothing
                Next

                'データの取得が完了したら、取得したデータをCsvに書き込む
                'CsvFile書き込み処理実行
                BRASession.SetAttribute("NCJ.NCJ_IF_CsvFileName", "減価償却印刷一覧.csv")
                ' File name and lines are passed to the CSV form through the session; `CsvOutput`
                ' then asks for the save location.
                BRASession.SetAttribute("NCJ.NCJ_IF_OutData", outData)
                csvForm = New FL01Form()
                Call csvForm.CsvOutput(New SaveFileDialog)

                Cursor = Cursors.Default

            Catch ex As Exception
                _logger.WriteErrorLog(thisMethod, ex, "ZZM499E", Nothing)

                BRAExceptionHandler.Execute(Me, ex)

            Finally
                ' Reset again in Finally so the wait cursor is cleared on the error path as well.
                Cursor = Cursors.Default
                _logger.WriteInfoLog(thisMethod, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' 閉じるボタン
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub BtnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEsc.Click
            Dim thisMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(thisMethod, "METHOD_START", Nothing, Nothing)

                BtnEsc.Focus()
                ' Drops this screen's condition and full list from the session before closing; the
                ' saved search condition is not cleared, so the next `Load` restores it.
                BRASession.RemoveAttribute("NCJ.IF_IB01List")
                BRASession.RemoveAttribute("NCJ.IF_IdxTblAll")
                ''ツリー位置保持の用にセッションにGAMENIDをセットしておく
                BRASession.SetAttribute("NCJ.IF_GamenID", CON_PGID)
                BRASession.SetAttribute("NCJ.IF_HA01_Kousin_Flg", False)

                Me.Close()

            Catch ex As Exception
                _logger.WriteErrorLog(thisMethod, ex, "ZZM499E", Nothing)

                BRAExceptionHandler.Execute(Me, ex)

            Finally
                _logger.WriteInfoLog(thisMethod, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' キーアップイベント
        '''      テキストボックス文字列長文字数のチェック
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub OnKeyUp(ByVal e As System.Windows.Forms.KeyEventArgs)
            Dim thisMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(thisMethod, "METHOD_START", Nothing, Nothing)
                ' The base handler runs first, and the length check below works on the text as it
                ' stands after this key.
                MyBase.OnKeyUp(e)

                'テキストボックス入力項目で該当文字が文字列長に達した場合Enterキーを発行
                If Not 0 = TblIB01FList.RowCount Then
                    If TblIB01FList.CurrentCell.Name = "TbcBkMei" Then
                        ' Example: with a maximum length of 20, the key-up after the 20th
                        ' character sends Enter, which the Enter binding turns into a move to the
                        ' next cell. The `DirectCast` needs the remarks cell to be a text-box
                        ' cell.
                        If TblIB01FList.CurrentCell.EditedFormattedValue IsNot Nothing AndAlso
                            TblIB01FList.CurrentCell.EditedFormattedValue.ToString.Length = DirectCast(TblIB01FList.CurrentCell, TextBoxCell).MaxLength Then

                            System.Windows.Forms.SendKeys.Send("{Enter}")
                        End If
                    End If
                End If

            Catch ex As Exception
                _logger.WriteErrorLog(thisMethod, ex, "ZZM499E", Nothing)

                BRAExceptionHandler.Execute(Me, ex)

            Finally
                _logger.WriteInfoLog(thisMethod, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' 画面ロード処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub IB01FForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Dim thisMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(thisMethod, "METHOD_START", Nothing, Nothing)

                ' ・会計一覧履歴情報退避よりデータを取得する。
                BRASession.SetAttribute("NCJ.IF_IB01F_SEARCH_FLG", False)

                '会計の検索条件を退避中のデータから取得する。
                Dim cond As SearchConditions = BRASearchCondition.GetSearchCondition()
                ' A saved condition from an earlier visit is reused, so the screen reopens with
                ' the last search.
                If cond Is Nothing OrElse cond.IB01FSearchCondition Is Nothing Then
                    '検索条件から取得する場合、初期条件からの抽出データは発生しない
                    _ib01List = _fLayer.InitIB01List()
                Else
                    _ib01List = cond.IB01FSearchCondition
                End If
                ' Must be stored before `UpdateForm`, which reads the condition back from the
                ' session.
                BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)
                'コンボボックスの初期化
                Call InitComboBox(CmbPublic)
                Call InitComboBox(CmbRealEstate)
                Call InitComboBox(CmbAgriculture)
                ' The entry order fixes the index sent as the sort setting when printing: 0 is
                ' registration order, 1 is acquisition year and month, and 2 is account order.
                CmbDispOrder.Items.Add("登録順")
                CmbDispOrder.Items.Add("取得年月順")
                CmbDispOrder.Items.Add("科目順")
                CmbDispOrder.SelectedIndex = 0

                'データの更新
                Call UpdateForm()

                '右クリックメニューを設定する
                Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)

            Catch ex As BRASystemException
                BRAExceptionHandler.Execute(Me, ex)

            Catch ex As Exception
                _logger.WriteErrorLog(thisMethod, ex, "ZZM499E", Nothing)

                BRAExceptionHandler.Execute(Me, ex)

            Finally

                _logger.WriteInfoLog(thisMethod, "METHOD_END", Nothing, Nothing)

            End Try

        End Sub

        ''' <summary>
        ''' Moving focus off the grid when a tick box is clicked commits its value, so the button
        ''' check reads the new state.
        ''' </summary>
        Private Sub TblIB01FList_CellClick(sender As Object, e As CellEventArgs) Handles TblIB01FList.CellClick
            Dim thisMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(thisMethod, "METHOD_START", Nothing, Nothing)

                ' 選択チェックのクリックを検出したとき

                If e.CellName = "CkcSelect" Then
                    ' [Enter（OK）]ボタンにフォーカスを移す
                    BtnEnter.Focus()

                    '同じチェックボックスが複数おされないように
                    Call SetBtnF9F10Enabled()
                End If

            Catch ex As Exception

                _logger.WriteErrorLog(thisMethod, ex, "ZZM499E", Nothing)

                BRAExceptionHandler.Execute(Me, ex)

            Finally

                _logger.WriteInfoLog(thisMethod, "METHOD_END", Nothing, Nothing)

            End Try

        End Sub

        Private Sub TblIB01FList_Sorted(sender As Object, e As EventArgs) Handles TblIB01FList.Sorted
            Dim thisMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(thisMethod, "METHOD_START", Nothing, Nothing)

                '並び替え後の行番号（インデックス番号）に合わせて、表示中の行番号（表示色以外）を更新する。
                For Each tblRow As Row In TblIB01FList.Rows
                    ' After a sort the number column is rewritten to the new one-based position,
                    ' so it no longer shows the number from load time.
                    tblRow.Cells.Item("LbcLineNo").Value = tblRow.Index() + 1
                Next
            Catch ex As Exception
                _logger.WriteErrorLog(thisMethod, ex, "ZZM499E", Nothing)

                BRAExceptionHandler.Execute(Me, ex)

            Finally

                _logger.WriteInfoLog(thisMethod, "METHOD_END", Nothing, Nothing)

            End Try
        End Sub

        Private Sub TblIB01FList_EditingControlShowing(sender As Object, e As EditingControlShowingEventArgs) Handles TblIB01FList.EditingControlShowing
            '編集コントロールの場合、コンテキストメニューを生成しない
            Dim editControl As TextBoxEditingControl = TryCast(e.Control, TextBoxEditingControl)
            If editControl IsNot Nothing Then
                ' An empty menu, not Nothing, is assigned so the text box shows nothing instead of
                ' falling back to its default menu.
                editControl.ContextMenuStrip = _emptyContextMenu
            End If
        End Sub

        Private Sub TblIB01FList_CellEnter(sender As Object, e As CellEventArgs) Handles TblIB01FList.CellEnter
            ' The form menu is rebuilt on every cell entry.
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
        End Sub
#End Region

    End Class
End Namespace
