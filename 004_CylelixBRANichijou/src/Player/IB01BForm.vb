' Lists the index records of stored data files, filtered by the current search conditions, and
' lets the user pick one to open as the working file. UpdateForm rebuilds the grid from all index
' records, then restores per-row status and button states kept in BRASession; SaveStatus writes
' them back after each change. The Enter and Next handlers run the same chain of checks (shared
' flag, exclusive count, existence, verification, password, version). They then close the file
' already open, version up and back up the chosen one, open it, mark its row and hide the form
' with OK. Enter also sets the NCJ.IF_Data_Updating session flag, which moves the form from the
' Enter button to Next and End until End clears it, or until Esc does once every row is marked.
Imports System.IO
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
Public Class IB01BForm
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm
    ''' <summary>
    ''' One empty menu instance is shared by every text box editing control the grid shows. Their
    ''' context menu is replaced with this single strip rather than a new one per edit.
    ''' </summary>
    Private ReadOnly _emptyContextMenu As New ContextMenuStrip()

#Region "Constants"

    ''' <summary>
    ''' 画面ID
    ''' </summary>
    Private Const CON_PGID As String = "IB01B"

#End Region '定数宣言

#Region "Members"

    ''' <summary>ロガー</summary>
    Private _logger As New BRALogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    ''' <summary>
    ''' FLayerクラス
    ''' </summary>
    Dim _fLayer As New Flayer.IB01FLayer(CON_PGID)
    ''' <summary>
    ''' SdfFileCommonFLayerクラス
    ''' </summary>
    Dim _sdfComFLayer As New SdfFileCommonFLayer()

    'IB01検索条件
    Private _ib01List As IB01List
    ''' <summary>
    ''' Snapshot of every index record loaded by the last UpdateForm. The Enter and Next handlers
    ''' search it for the selected row's record, so it reflects the list as of the last refresh.
    ''' </summary>
    Dim _idxTblAll As New List(Of T500_idx)

#End Region '変数宣言

#Region "Method"

    ''' <summary>
    ''' New
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加してください。
        InitializeMultiRow()
    End Sub

    ''' <summary>
    ''' マルチヘッダーの初期設定を行います。
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub InitializeMultiRow()

        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name

        ' Tab and Enter first lose their existing grid bindings, then each gets its own CustomNext
        ' instance, so the two keys trigger the same kind of action inside the grid.
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' shortcutKeyの設定
            '--------------------------------------------------------------------------------
            ' Tabキー入力時
            '--------------------------------------------------------------------------------
            ' Tabキーを解除する
            Me.TblIB01BList.ShortcutKeyManager.Unregister(Keys.Tab)
            ' カスタムファンクションの作成
            Dim tabNextAct As New CustomNext()
            ' Tabキーに登録する
            Me.TblIB01BList.ShortcutKeyManager.Register(tabNextAct, Keys.Tab)

            '--------------------------------------------------------------------------------
            ' Enterキー入力時
            '--------------------------------------------------------------------------------
            ' Enterキーを解除する
            Me.TblIB01BList.ShortcutKeyManager.Unregister(Keys.Return)
            ' カスタムファンクションの作成
            Dim enterNextAct As New CustomNext()
            ' Enterキーに登録する
            Me.TblIB01BList.ShortcutKeyManager.Register(enterNextAct, Keys.Return)

        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 一覧を再表示する処理
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub UpdateForm()

        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name

        ' Counts the rows added so far; it is compared against NCJ_MAX_REF_FILE_COUNT to cap the
        ' grid.
        Dim autoCountFile As Integer = 0

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Me.Cursor = Cursors.WaitCursor

            LblLoading.Text = "処理中です．．．"
            ' DoEvents lets the label and loading screen paint before the blocking load below. The
            ' Finally block restores the cursor, label and screen on every path.
            showLoadingScreen("")
            Application.DoEvents()

            '索引ファイル情報を取得
            Dim idxTbl As T500_idx = CType(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)

            '検索条件を取得
            _ib01List = CType(BRASession.GetAttribute("NCJ.IF_IB01List"), IB01List)

            'T500_IDXからレコードを全件取得
            _idxTblAll = _sdfComFLayer.SearchT500IdxAll(CON_PGID)

            'T500_IDXをフィルタする
            Dim tbllist = _fLayer.FilterDataForUpdateMode(_ib01List, _idxTblAll)

            '明細の全行を削除します。
            Me.TblIB01BList.Rows.Clear()

            ' Each filtered record gets one grid row. Because the rows were cleared above, i is
            ' also the grid row index, and i + 1 is passed as a one-based number, so record 0 is
            ' passed as 1.
            Dim trkm_mei As String
            'ファイル名、更新日付、開始年度
            For i As Integer = 0 To tbllist.Count - 1
                'ファイルカウントが一万を超えていたら、ループを抜ける
                autoCountFile = autoCountFile + 1
                ' The counter is incremented before the test. With a limit of 3 and 5 records,
                ' rows 0 to 2 are added, then the fourth pass shows IBM000I and leaves the loop,
                ' so the remaining records are not listed.
                If autoCountFile > NCJConst.NCJ_MAX_REF_FILE_COUNT Then
                    'メッセージボックスを開く
                    Dim strMessage As String() = New String() {}
                    BRAMsgBox.Show(Me, "IBM000I", strMessage)
                    Exit For
                End If
                'T500_IDXリストの件数分、明細行の追加を行います。
                Me.TblIB01BList.Rows.Add()

                trkm_mei = tbllist(i).Trkm_mei

                ' The record's Trkm_mei is passed in absolute form from GetMasterAbsolutePath. The
                ' click handlers read LbcTrkmMei and turn it back with GetMasterRelativePath to
                ' find the record in _idxTblAll.
                _fLayer.SetRow(Me.TblIB01BList.Rows(i), tbllist(i), idxTbl, i + 1, tbllist(i).Update_date, tbllist(i).File_mei, _sdfComFLayer.GetMasterAbsolutePath(trkm_mei), tbllist(i).Kaik_nend)
            Next

            'データ件数を設定します。
            SetDataCount()
            'MultiRowにフォーカスする
            Me.TblIB01BList.Focus()

            ' 入力可能/不能 状態を復元します.
            RecoverStatus()
            ' RecoverStatus runs after SetDataCount, so a selection restored from session
            ' overrides the first-row selection, and restored status values replace what SetRow
            ' left in the status cells.
            NichijouCommon.AdjustMultiRow(Me.TblIB01BList)

            Dim dataUpdating As Boolean? = DirectCast(BRASession.GetAttribute("NCJ.IF_Data_Updating"), Boolean?)
            ' This runs after RecoverStatus and overrides the restored Enter, Next and End states.
            ' When not updating, only Enter is usable; when updating, only Next and End are. F11
            ' keeps its restored state, and a missing key counts as not updating.
            If dataUpdating Is Nothing OrElse dataUpdating = False Then
                Me.BtnEnter.Enabled = True
                Me.BtnNext.Enabled = False
                Me.BtnEnd.Enabled = False
            Else
                Me.BtnEnter.Enabled = False
                Me.BtnNext.Enabled = True
                Me.BtnEnd.Enabled = True
            End If

        Catch
            Throw
        Finally
            closeLoadingScreen()
            LblLoading.Text = String.Empty
            Me.Cursor = Cursors.Default
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 読込んだレコードの件数を表示します。
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub SetDataCount()

        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            '明細表示件数、レコード件数を設定します。
            Me.LblAmount.Text = CType(TblIB01BList.RowCount, String) + "件のデータ"

            ' The Load and F11 handlers reset this flag to False. With zero rows, False shows
            ' IBM011E and True returns silently without a message.
            Dim ib01bSearchFlg As Boolean = DirectCast(BRASession.GetAttribute("NCJ.IF_IB01B_SEARCH_FLG"), Boolean)

            If Me.TblIB01BList.RowCount = 0 AndAlso ib01bSearchFlg = False Then
                'メッセージボックスを開く
                Dim strMessage As String() = New String() {}
                BRAMsgBox.Show(Me, "IBM011E", strMessage)
                Return
            ElseIf Me.TblIB01BList.RowCount = 0 Then
                If ib01bSearchFlg = True Then
                    Return
                End If
            End If

            ' Reached only with at least one row, so Rows(0) exists. Selecting it gives the Enter
            ' and Next handlers a SelectedRows(0) to read.
            Me.TblIB01BList.Rows(0).Selected = True

        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' パスワードの入力チェック
    ''' </summary>
    ''' <returns>パスワードが入力されている場合=True、入力が間違っている場合=False</returns>
    ''' <remarks>
    ''' </remarks>
    Private Function CheckPassword(t000Khnjh As T000_khnjh) As Boolean
        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name

        Dim ij02Frm As New IJ02Form

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim readFlg As Boolean

            ' A record with an empty or missing password code passes at once, without showing the
            ' dialog.
            If String.IsNullOrEmpty(t000Khnjh.Pswd_cd) Then
                Return True
            End If

            ' The current session record, possibly Nothing, is set aside while the file's record
            ' takes its place for the modal dialog. It is written back before the result is read.
            Dim tempKhnjh As T000_khnjh = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            'パスワードチェック時にKhnjhTbl.sdfのデータが必要なため、一時保管
            BRASession.SetAttribute("NCJ.IF_KhnjhTbl", t000Khnjh)

            ij02Frm.TopMost = True
            ij02Frm.ShowDialog()
            '一時保管したデータを再設定
            BRASession.SetAttribute("NCJ.IF_KhnjhTbl", tempKhnjh)
            ' The outcome is read from session key NCJ.NCJ_IF_PswConformFlg after the dialog
            ' closes, not from the dialog's DialogResult.
            readFlg = DirectCast(BRASession.GetAttribute("NCJ.NCJ_IF_PswConformFlg"), Boolean)

            Return readFlg

        Catch
            Throw
        Finally
            ' The dialog is created before the Try so this Finally disposes it on every path,
            ' including the early True return.
            ij02Frm.Dispose()
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' 　最終行で エンターボタンを押した際のアルゴリズム
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoOnLastRowForBtnEnter()
        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' 選択中行を取得します.
            Dim row As GrapeCity.Win.MultiRow.Row = Me.TblIB01BList.SelectedRows(0)

            ' 選択中行が最終行ではない場合
            ' 1行下に移動します.
            If row.Index + 1 <> Me.TblIB01BList.RowCount Then
                ' Example: with 3 rows and row 1 selected, 1 + 1 = 2 differs from 3, so row 2
                ' becomes selected. With row 2 selected, 3 equals 3 and the selection stays.
                ' Callers must have a row selected, since SelectedRows(0) is read without a check.
                row.Selected = False
                Me.TblIB01BList.Rows(row.Index + 1).Selected = True
            End If

            ' 処理状態を更新します.
            SaveStatus()

        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 　最終行で 次ボタンを押した際のアルゴリズム
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoOnLastRowForBtnNext()
        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' 選択中行が最終行ではない場合
            ' 1行下に移動します.
            Dim row As GrapeCity.Win.MultiRow.Row = Me.TblIB01BList.SelectedRows(0)
            ' Same movement as DoOnLastRowForBtnEnter. The SaveStatus call after the move stores
            ' the new selection, so a later RecoverStatus reselects the next row.
            If row.Index + 1 <> Me.TblIB01BList.RowCount Then
                ' The current row is deselected first so that SelectedRows(0) refers to the new
                ' row on the next Next.
                row.Selected = False
                Me.TblIB01BList.Rows(row.Index + 1).Selected = True
            End If

            ' 処理状態を更新します.
            SaveStatus()

        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 入力可能/不能 状態を保存します.
    ''' 行選択状態を保存します.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SaveStatus()

        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' セッションから期間中一覧ステータス情報を取得します.
            Dim status As IB01BStatusList = CType(BRASession.GetAttribute("NCJ.IF_IB01B_Status"), IB01BStatusList)

            ' 取得できなかった場合 - 新規作成します.
            If status Is Nothing Then
                ' The status object is created on the first save. Later saves update the same
                ' object read back from session.
                status = New IB01BStatusList()
            End If

            ' Button states are snapshotted so RecoverStatus can reapply them after the grid is
            ' rebuilt.
            status.BtnEnterEnabled = Me.BtnEnter.Enabled
            status.BtnF11Enabled = Me.BtnF11.Enabled
            status.BtnNextEnabled = Me.BtnNext.Enabled
            status.BtnEndEnabled = Me.BtnEnd.Enabled

            Dim fileNm As String
            Dim path As String
            Dim status_flg As String
            Dim isFindFlg As Boolean
            For Each row As GrapeCity.Win.MultiRow.Row In Me.TblIB01BList.Rows

                ' Rows are matched to stored entries by the pair of file name and path text.
                ' Entries are never removed, so a row that drops out of a filtered list keeps its
                ' status for when it reappears.
                isFindFlg = False
                fileNm = row.Cells("LbcFileMei").Value.ToString()
                path = row.Cells("LbcTrkmMei").Value.ToString()
                status_flg = row.Cells("LbcStatus").Value.ToString()

                ' 行リストの中身をクリアしない
                ' 存在する行は状態の更新、存在しない行は新規で追加を行います.
                For Each tblStatus As IB01BStatusList.TblStatus In status.TblStatusList
                    ' 一致する行があれば更新します.
                    If tblStatus.FileNm = fileNm _
                    AndAlso tblStatus.Path = path Then
                        ' For a matching entry, the row's status text and selection overwrite the
                        ' stored ones, and Exit For stops at the first match.
                        tblStatus.ProcessStatus = status_flg
                        tblStatus.SelectedFlg = row.Selected
                        isFindFlg = True
                        Exit For
                    End If
                Next

                ' 一致する行が存在しなかった場合 - 新規追加します.
                If Not isFindFlg Then
                    ' A pair seen for the first time is appended, so the list grows over the
                    ' session as different rows are shown.
                    Dim tblStatus As New IB01BStatusList.TblStatus()
                    tblStatus.FileNm = fileNm
                    tblStatus.Path = path
                    tblStatus.ProcessStatus = status_flg
                    tblStatus.SelectedFlg = row.Selected
                    status.TblStatusList.Add(tblStatus)
                End If
            Next

            ' セッションへ保存します.
            BRASession.SetAttribute("NCJ.IF_IB01B_Status", status)

        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 入力可能/不能 状態を復元します.
    ''' 行選択状態を復元します.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RecoverStatus()

        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' セッションから期間中一覧ステータス情報を取得します.
            Dim status As IB01BStatusList = CType(BRASession.GetAttribute("NCJ.IF_IB01B_Status"), IB01BStatusList)

            ' 取得済の場合
            If status IsNot Nothing Then

                ' Enabled states come straight from the last SaveStatus. UpdateForm then overrides
                ' Enter, Next and End from the updating flag.
                Me.BtnEnter.Enabled = status.BtnEnterEnabled
                Me.BtnF11.Enabled = status.BtnF11Enabled
                Me.BtnNext.Enabled = status.BtnNextEnabled
                Me.BtnEnd.Enabled = status.BtnEndEnabled

                Dim fileNm As String
                Dim path As String
                For Each row As GrapeCity.Win.MultiRow.Row In Me.TblIB01BList.Rows

                    fileNm = row.Cells("LbcFileMei").Value.ToString()
                    path = row.Cells("LbcTrkmMei").Value.ToString()

                    For Each tblStatus As IB01BStatusList.TblStatus In status.TblStatusList
                        If tblStatus.FileNm = fileNm _
                        AndAlso tblStatus.Path = path Then
                            ' Rows without a stored entry keep the values SetRow gave them. A
                            ' matched row also gets its stored selection flag, so a row saved as
                            ' unselected is explicitly deselected.
                            row.Cells("LbcStatus").Value = tblStatus.ProcessStatus
                            row.Selected = tblStatus.SelectedFlg
                            Exit For
                        End If
                    Next
                Next
            End If
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

#End Region

#Region "Event"
    Private Sub IB01BForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            'ファイルを開く処理
            Dim searchCondition As SearchConditions = BRASearchCondition.GetSearchCondition()
            ' A saved IB01B search condition from BRASearchCondition is reused; otherwise the
            ' FLayer's initial conditions are used.
            If searchCondition Is Nothing OrElse searchCondition.IB01BSearchCondition Is Nothing Then
                _ib01List = _fLayer.InitIB01List()
            Else
                _ib01List = searchCondition.IB01BSearchCondition
            End If

            ' The search flag is reset only outside an update session. During one, the earlier
            ' value is kept.
            Dim ifDataUpdate = DirectCast(BRASession.GetAttribute("NCJ.IF_Data_Updating"), Boolean?)
            If ifDataUpdate Is Nothing OrElse ifDataUpdate = False Then
                BRASession.SetAttribute("NCJ.IF_IB01B_SEARCH_FLG", False)
            End If

            ' UpdateForm reads the conditions back from this session key, so the key must be set
            ' before the call.
            BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)

            UpdateForm()

            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)

        Catch ex As BRASystemException
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' 次ボタン押下時の処理
    ''' </summary>
    ''' <param name="sender">イベント元</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>
    ''' </remarks>
    Private Sub BtnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNext.Click
        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name
        Dim password As String = Nothing

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Me.Cursor = Cursors.WaitCursor

            Me.BtnNext.Focus()

            ' These session values describe the file currently open, if any. They are passed to
            ' CloseKkSdfFile later so that file is closed before the chosen one opens.
            Dim t000KHNJH As T000_khnjh = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            Dim t500IDX As T500_idx = CType(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)

            Dim fromIbo1B_fileNm As String
            Dim fromIbo1B_trkmMei As String
            Dim fromIbo1BtrkmMei As String
            Dim pasFlg As Boolean
            Dim htFlg As Boolean

            ' Without a selected row there is nothing to open, so IBM013E is shown and nothing
            ' else changes.
            If Me.TblIB01BList.SelectedRows.Count = 0 Then
                'メッセージボックスを開く
                Dim strMessage As String() = New String() {}
                BRAMsgBox.Show(Me, "IBM013E", strMessage)
                Return
            End If

            Dim row As GrapeCity.Win.MultiRow.Row = Me.TblIB01BList.SelectedRows(0)
            fromIbo1B_fileNm = row.Cells("LbcFileMei").Value.ToString

            fromIbo1B_trkmMei = row.Cells("LbcTrkmMei").Value.ToString
            'ファイル名付きのフルパスを取得する
            fromIbo1BtrkmMei = _sdfComFLayer.GetMasterRelativePath(fromIbo1B_trkmMei, False)
            pasFlg = CType(row.Cells("LbcPswdFlg").Value, Boolean)
            htFlg = CType(row.Cells("LbcHtFlg").Value, Boolean)

            ' The typed TbcBkMei text becomes the password passed to OpenKkSdfFile. An empty cell
            ' gives an empty string.
            If row.Cells("TbcBkMei").Value Is Nothing Then
                password = ""
            Else
                password = row.Cells("TbcBkMei").Value.ToString
            End If

            'すでにオープンしているSDFのフルパス
            Dim openedSdfPath As String = String.Empty
            ' With no file open, the opened path stays empty and cannot equal the clicked path, so
            ' any row with the shared flag is refused below.
            If t500IDX Is Nothing Then

            Else
                openedSdfPath = _sdfComFLayer.JoinPath(_sdfComFLayer.GetMasterAbsolutePath(t500IDX.Trkm_mei), t500IDX.File_mei)
            End If
            'クリック時のSDFフルパス
            Dim clickedSdfPath As String = _sdfComFLayer.JoinPath(fromIbo1B_trkmMei, fromIbo1B_fileNm)
            '共有フラグがある場合、且つクリックしたファイルを変換しようとした場合
            If htFlg = True AndAlso Not openedSdfPath.Equals(clickedSdfPath) Then
                ' A shared-flag file can be chosen only when it is the file already open.
                ' Otherwise IBM012E is shown and the list is reloaded.
                BRAMsgBox.Show(Me, "IBM012E", fromIbo1B_fileNm)
                UpdateForm()
                Return
            End If

            '排他制御をする
            Dim filtered_idxTblList As List(Of T500_idx) = _idxTblAll.Where(
                        Function(a As T500_idx)
                            ' The grid's path text was converted to relative form so it compares
                            ' with Trkm_mei in _idxTblAll. Both the file name and the path must
                            ' match.
                            If a.File_mei <> fromIbo1B_fileNm OrElse a.Trkm_mei <> fromIbo1BtrkmMei Then
                                Return False
                            End If

                            Return True
                        End Function).ToList

            ' The first matching record's Ksn_cnt, as of the last refresh, is passed to
            ' CheckExclusive with the names. A False result shows IBM012E and reloads the list.
            If _fLayer.CheckExclusive(filtered_idxTblList(0).Ksn_cnt, fromIbo1B_fileNm, fromIbo1BtrkmMei) = False Then
                BRAMsgBox.Show(Me, "IBM012E", fromIbo1B_fileNm)
                UpdateForm()
                Return
            End If

            'SDFファイルの有無をチェックする
            Dim existCheck As String = _fLayer.CheckFileExist(fromIbo1B_trkmMei, fromIbo1B_fileNm)

            ' CheckFileExist returns an empty string when the file is present; otherwise it
            ' returns a message ID, which is shown as is.
            If existCheck = "" Then
                'OK処理
            Else
                'NG処理
                BRAMsgBox.Show(Me, existCheck)
                Return
            End If

            'ベリファイを行う
            If NichijouCommon.verifySdf(Path.Combine(fromIbo1B_trkmMei, fromIbo1B_fileNm)) = False Then
                BRAMsgBox.Show(Me, "IBM037E", "破損していないデータで復元をおこなってください。")
                Return
            End If

            'パスワードチェック
            If pasFlg = True Then
                ' The file is opened only to read its T000_khnjh record for CheckPassword. The
                ' Finally closes it whether the check passes, fails or throws, and a failed check
                ' ends the handler.
                Dim passwordFlg As Boolean
                Try
                    'パスワードチェックのため、sdfファイルを開く
                    _fLayer.OpenSdfForT000Khnjh(fromIbo1B_trkmMei, fromIbo1B_fileNm)
                    passwordFlg = CheckPassword(_fLayer.SearchKhnjhList())
                Catch ex As Exception
                    Throw
                Finally
                    'T000_KhnjhのSDFファイルを閉じる
                    _fLayer.CloseSdfForT000Khnjh()
                End Try
                If passwordFlg = False Then
                    Return
                End If
            End If

            '選択されたファイルのバージョンチェック
            Try
                'バージョンチェックのため、インポート対象のsdfファイルを開く
                _fLayer.OpenSdfForT000Khnjh(fromIbo1B_trkmMei, fromIbo1B_fileNm)
                '選択されたファイルのバージョンチェック
                Dim nfnLayer = New NichijouCommonPLayer
                ' A Return inside this Try still runs the Finally, so the file opened for the
                ' version check is closed on every path.
                If nfnLayer.CheckFileVer(_fLayer.SearchKhnjhList()) = False Then
                    BRAMsgBox.Show(Me, "AZM034E")
                    Return
                End If
            Catch ex As Exception
                Throw
            Finally
                'T000_KhnjhのSDFファイルを閉じる
                _fLayer.CloseSdfForT000Khnjh()
            End Try


            'すでに開いているSDFファイルを保存する
            _sdfComFLayer.CloseKkSdfFile(CON_PGID, t500IDX, t000KHNJH, False)

            ' The current working file was closed just above, before the chosen file is upgraded
            ' and opened. SdfVersionUp returns the path to continue with, which may differ from
            ' this one.
            Dim sdfFileFullPath As String = fromIbo1B_trkmMei & "\" & fromIbo1B_fileNm

            '選択されたファイルのバージョンアップチェック
            Try
                ' Application and system errors from the upgrade are shown by message ID and end
                ' the handler. Other exceptions reach the outer handler.
                sdfFileFullPath = NichijouCommon.SdfVersionUp(Me, sdfFileFullPath)
            Catch ex As BRAApplicationException
                BRAMsgBox.Show(Me, ex.MessageID, ex.GetMessageArgs)
                Return
            Catch ex As BRASystemException
                BRAMsgBox.Show(Me, ex.MessageID, ex.GetMessageArgs)
                Return
            Finally

            End Try

            'バックアップファイル名に変更する
            Dim sdFileInfo As New FileInfo(sdfFileFullPath)

            ' The file name is taken from the path SdfVersionUp returned, so the backup and the
            ' open below use that file instead of the name from the grid.
            fromIbo1B_fileNm = sdFileInfo.Name

            NichijouCommon.BackupSdfData(Me, sdfFileFullPath)

            'SDFファイルを開く 
            If _sdfComFLayer.OpenKkSdfFile(CON_PGID, fromIbo1BtrkmMei, fromIbo1B_trkmMei, fromIbo1B_fileNm, password) = False Then
                ' If the open fails, the handler stops here and the row is left unmarked.
                Return
            End If

            'status変更
            row.Cells("LbcStatus").Value = "済"
            ' Enter連打に備えて最終行で Enter を押した際の
            ' アルゴリズムを追加します.
            DoOnLastRowForBtnNext()

            BRASession.SetAttribute("NCJ.IF_GamenID", CON_PGID)

            Me.DialogResult = Windows.Forms.DialogResult.OK
            ' Hide rather than Close keeps this instance, with its grid and _idxTblAll, alive
            ' after returning OK. Esc is the path that closes the form.
            Me.Hide()

        Catch ex As BRASystemException
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me.Cursor = Cursors.Default

            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Each time a cell is entered, the form's context menu is replaced with a fresh one from
    ''' BRACommonPlayer.
    ''' </summary>
    Private Sub TblIB01BList_CellEnter(sender As Object, e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblIB01BList.CellEnter
        'コンテキストメニューを表示する
        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
    End Sub

    Private Sub TblIB01BList_CellMouseDoubleClick(sender As Object, e As GrapeCity.Win.MultiRow.CellMouseEventArgs) Handles TblIB01BList.CellMouseDoubleClick
        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Double-clicks on headers or any other non-row scope are ignored.
            If e.Scope <> GrapeCity.Win.MultiRow.CellScope.Row Then
                Return
            End If

            ' The handlers are called directly, which does not consult the buttons' Enabled state.
            ' When Enter is disabled, the Next handler runs even if Next is disabled too.
            If BtnEnter.Enabled Then
                'Enterボタンがアクティブの場合、復元する
                BtnEnter_Click(Nothing, Nothing)

            Else
                '次検索ボタンを実行する
                BtnNext_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Only text box editors are affected. Giving them the empty strip suppresses the default edit
    ''' menu while typing, for example in the TbcBkMei cell whose text becomes the password.
    ''' </summary>
    Private Sub TblIB01BList_EditingControlShowing(sender As Object, e As GrapeCity.Win.MultiRow.EditingControlShowingEventArgs) Handles TblIB01BList.EditingControlShowing
        Dim txtBox As GrapeCity.Win.MultiRow.TextBoxEditingControl = TryCast(e.Control, GrapeCity.Win.MultiRow.TextBoxEditingControl)
        If txtBox IsNot Nothing Then
            'コンテキストメニューを無効にする
            txtBox.ContextMenuStrip = _emptyContextMenu
        End If
    End Sub

    Private Sub BtnF11_Click(sender As Object, e As EventArgs) Handles BtnF11.Click
        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name
        Dim ib01cForm = New IB01CForm

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Opening the search dialog resets the search flag unconditionally, unlike Load, which
            ' resets it only outside an update session.
            BRASession.SetAttribute("NCJ.IF_IB01B_SEARCH_FLG", False)

            Me.BtnF11.Focus()

            ' With no saved condition, a new object is created and _ib01List is left as it was.
            ' Otherwise the saved conditions are loaded, or the initial ones if none are stored.
            Dim searchCondition As SearchConditions = BRASearchCondition.GetSearchCondition()
            If searchCondition Is Nothing Then
                searchCondition = New SearchConditions
            Else
                If searchCondition.IB01BSearchCondition Is Nothing Then
                    _ib01List = _fLayer.InitIB01List()
                Else
                    _ib01List = searchCondition.IB01BSearchCondition
                End If
            End If

            'フル検索フォームがこの時点で_ib01listのデータを必要としています
            BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)

            ' All index records are handed to NichijouCommon before the dialog opens; they are
            ' read fresh, not taken from _idxTblAll.
            NichijouCommon.SetSskCdList(_sdfComFLayer.SearchT500IdxAll(CON_PGID))
            ib01cForm.ShowDialog()
            '検索してきたデータを持ってくる
            _ib01List = CType(BRASession.GetAttribute("NCJ.IF_IB01List"), IB01List)

            ' Whatever the dialog left in session becomes both the working conditions and the
            ' persisted IB01B search condition, whether or not ClickBtnFlg is set.
            searchCondition.IB01BSearchCondition = _ib01List
            BRASearchCondition.SetSearchCondition(searchCondition)

            ' Only ClickBtnFlg triggers a reload, so closing the dialog without it keeps the
            ' current grid.
            If _ib01List.ClickBtnFlg = True Then
                UpdateForm()
            End If

        Catch ex As BRASystemException
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' エンターボタン押下時の処理
    ''' </summary>
    ''' <param name="sender">イベント元</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>
    ''' </remarks>
    Private Sub BtnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnter.Click

        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name
        Dim password As String = Nothing

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Me.Cursor = Cursors.WaitCursor

            Me.BtnEnter.Focus()

            ' Like Next, Enter checks for a selected row before reading SelectedRows(0).
            If Me.TblIB01BList.SelectedRows.Count = 0 Then
                'メッセージボックスを開く
                Dim strMessage As String() = New String() {}
                BRAMsgBox.Show(Me, "IBM013E", strMessage)
                Return
            End If

            Dim fromIbo1B_fileNm As String
            Dim fromIbo1B_trkmMei As String
            Dim fromIbo1BtrkmMei As String
            Dim pasFlg As Boolean
            Dim htFlg As Boolean


            '選択されている行を取得
            Dim row As GrapeCity.Win.MultiRow.Row = Me.TblIB01BList.SelectedRows(0)

            ' From here to the open step, the checks and file handling mirror the Next handler.
            ' The difference is that a successful open also sets NCJ.IF_Data_Updating to True.
            fromIbo1B_fileNm = row.Cells("LbcFileMei").Value.ToString
            fromIbo1B_trkmMei = row.Cells("LbcTrkmMei").Value.ToString
            'ファイル名付きのフルパスを取得する
            fromIbo1BtrkmMei = _sdfComFLayer.GetMasterRelativePath(fromIbo1B_trkmMei, False)
            pasFlg = CType(row.Cells("LbcPswdFlg").Value, Boolean)
            htFlg = CType(row.Cells("LbcHtFlg").Value, Boolean)

            If row.Cells("TbcBkMei").Value Is Nothing Then
                password = ""
            Else
                password = row.Cells("TbcBkMei").Value.ToString
            End If

            ' The open file's session records are read now and passed to CloseKkSdfFile once all
            ' checks have passed.
            Dim t000KHNJH As T000_khnjh = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            Dim existsIdxTbl As T500_idx = CType(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)

            'すでにオープンしているSDFのフルパス
            Dim openedSdfPath As String = String.Empty
            ' As in Next, an empty opened path means any shared-flag row is refused by the check
            ' below.
            If existsIdxTbl Is Nothing Then

            Else
                openedSdfPath = _sdfComFLayer.JoinPath(_sdfComFLayer.GetMasterAbsolutePath(existsIdxTbl.Trkm_mei), existsIdxTbl.File_mei)
            End If
            'クリック時のSDFフルパス
            Dim clickedSdfPath As String = _sdfComFLayer.JoinPath(fromIbo1B_trkmMei, fromIbo1B_fileNm)
            '共有フラグがある場合、且つクリックしたファイルを変換しようとした場合
            If htFlg = True AndAlso Not openedSdfPath.Equals(clickedSdfPath) Then
                BRAMsgBox.Show(Me, "IBM012E", fromIbo1B_fileNm)
                UpdateForm()
                Return
            End If

            '排他制御をする
            Dim filtered_idxTblList As List(Of T500_idx) = _idxTblAll.Where(
                    Function(a As T500_idx)
                        ' The relative path is compared with Trkm_mei; both it and the file name
                        ' must match for the record to be found.
                        If a.File_mei <> fromIbo1B_fileNm OrElse a.Trkm_mei <> fromIbo1BtrkmMei Then
                            Return False
                        End If

                        Return True
                    End Function).ToList

            ' The first match's Ksn_cnt from the last refresh is checked. On False, IBM012E is
            ' shown and the list is reloaded.
            If _fLayer.CheckExclusive(filtered_idxTblList(0).Ksn_cnt, fromIbo1B_fileNm, fromIbo1BtrkmMei) = False Then
                BRAMsgBox.Show(Me, "IBM012E", fromIbo1B_fileNm)
                UpdateForm()
                Return
            End If

            'SDFファイルの有無をチェックする
            Dim existCheck As String = _fLayer.CheckFileExist(fromIbo1B_trkmMei, fromIbo1B_fileNm)

            If existCheck = "" Then
                'OK処理
            Else
                'NG処理
                BRAMsgBox.Show(Me, existCheck)
                Return
            End If

            'ベリファイを行う
            If NichijouCommon.verifySdf(Path.Combine(fromIbo1B_trkmMei, fromIbo1B_fileNm)) = False Then
                BRAMsgBox.Show(Me, "IBM037E", "破損していないデータで復元をおこなってください。")
                Return
            End If

            'パスワードチェック
            If pasFlg = True Then
                Dim passwordFlg As Boolean
                Try
                    'パスワードチェックのため、sdfファイルを開く
                    _fLayer.OpenSdfForT000Khnjh(fromIbo1B_trkmMei, fromIbo1B_fileNm)
                    passwordFlg = CheckPassword(_fLayer.SearchKhnjhList())
                Catch ex As Exception
                    Throw
                Finally
                    'T000_KhnjhのSDFファイルを閉じる
                    _fLayer.CloseSdfForT000Khnjh()
                End Try
                If passwordFlg = False Then
                    Return
                End If
            End If

            '選択されたファイルのバージョンチェック
            Try
                'バージョンチェックのため、インポート対象のsdfファイルを開く
                _fLayer.OpenSdfForT000Khnjh(fromIbo1B_trkmMei, fromIbo1B_fileNm)
                '選択されたファイルのバージョンチェック
                Dim nfnLayer = New NichijouCommonPLayer
                ' The Finally below closes the version-check file even when this Return is taken.
                If nfnLayer.CheckFileVer(_fLayer.SearchKhnjhList()) = False Then
                    BRAMsgBox.Show(Me, "AZM034E")
                    Return
                End If
            Catch ex As Exception
                Throw
            Finally
                'T000_KhnjhのSDFファイルを閉じる
                _fLayer.CloseSdfForT000Khnjh()
            End Try

            'すでに開いているSDFファイルを保存する
            _sdfComFLayer.CloseKkSdfFile(CON_PGID, existsIdxTbl, t000KHNJH, False)

            Dim sdfFileFullPath As String = fromIbo1B_trkmMei & "\" & fromIbo1B_fileNm

            '選択されたファイルのバージョンアップチェック
            Try
                ' Application and system errors are shown by message ID and end the handler, after
                ' the previous working file was already closed above.
                sdfFileFullPath = NichijouCommon.SdfVersionUp(Me, sdfFileFullPath)
            Catch ex As BRAApplicationException
                BRAMsgBox.Show(Me, ex.MessageID, ex.GetMessageArgs)
                Return
            Catch ex As BRASystemException
                BRAMsgBox.Show(Me, ex.MessageID, ex.GetMessageArgs)
                Return
            Finally

            End Try

            'バックアップファイル名に変更する
            Dim sdFileInfo As New FileInfo(sdfFileFullPath)

            ' The name is taken from the path SdfVersionUp returned, so the backup and the open
            ' use that file.
            fromIbo1B_fileNm = sdFileInfo.Name

            NichijouCommon.BackupSdfData(Me, sdfFileFullPath)

            If _sdfComFLayer.OpenKkSdfFile(CON_PGID, fromIbo1BtrkmMei, fromIbo1B_trkmMei, fromIbo1B_fileNm, password) = False Then
                Return
            End If
            ' Setting this flag starts an update session. The next UpdateForm disables Enter and
            ' enables Next and End, Load stops resetting the search flag, and Esc stops resetting
            ' the search conditions.
            BRASession.SetAttribute("NCJ.IF_Data_Updating", True)

            ' The row is marked before DoOnLastRowForBtnEnter, so the SaveStatus call inside it
            ' stores the mark together with the moved selection.
            row.Cells("LbcStatus").Value = "済"

            ' Enter連打に備えて最終行で Enter を押した際の
            ' アルゴリズムを追加します.
            DoOnLastRowForBtnEnter()

            BRASession.SetAttribute("NCJ.IF_GamenID", CON_PGID)

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Hide()
        Catch ex As BRASystemException
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me.Cursor = Cursors.Default

            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' エスケープボタン押下時の処理
    ''' </summary>
    ''' <param name="sender">イベント元</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>
    ''' </remarks>
    Private Sub BtnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEsc.Click
        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Me.BtnEsc.Focus()

            Dim t000Khnjh As T000_khnjh = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            Dim existsIdxTbl As T500_idx = CType(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)

            Dim dataUpdating As Boolean? = DirectCast(BRASession.GetAttribute("NCJ.IF_Data_Updating"), Boolean?)
            ' Outside an update session, the session search conditions are reset to the initial
            ' ones when leaving.
            If dataUpdating Is Nothing OrElse dataUpdating = False Then
                BRASession.SetAttribute("NCJ.IF_IB01List", _fLayer.InitIB01List())
            End If

            ' If every row is marked 済, the update session ends and the buttons return to Enter
            ' only. All is true for an empty grid, so a list with no rows also ends it.
            If TblIB01BList.Rows.All(Function(row) row.Cells("LbcStatus").Value Is "済") Then
                BRASession.RemoveAttribute("NCJ.IF_Data_Updating")
                BtnNext.Enabled = False
                BtnEnd.Enabled = False
                BtnEnter.Enabled = True
            End If

            BRASession.SetAttribute("NCJ.IF_GamenID", CON_PGID)

            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            ' Unlike the success paths, which hide the form, Esc closes it with a Cancel result.
            Me.Close()

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    Protected Overrides Sub OnKeyUp(ByVal e As KeyEventArgs)
        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' The base handler runs first, so normal key handling happens before the check below.
            MyBase.OnKeyUp(e)

            ' The check runs only when the grid has rows, and it expects a current cell in that
            ' case.
            If Me.TblIB01BList.RowCount <> 0 Then
                'キー入力処理（REMを入力したときの処理)）
                If Me.TblIB01BList.CurrentCell.Name = "TbcBkMei" Then
                    If Not Me.TblIB01BList.CurrentCell.EditedFormattedValue Is Nothing Then
                        ' When the text being edited in TbcBkMei reaches the cell's MaxLength, an
                        ' Enter keystroke is sent. For example, with MaxLength 6, typing the sixth
                        ' character fires it, while shorter text waits for the user.
                        If Me.TblIB01BList.CurrentCell.EditedFormattedValue.ToString.Length = CType(Me.TblIB01BList.CurrentCell, GrapeCity.Win.MultiRow.TextBoxCell).MaxLength Then
                            'REMに特定の文字列を入力し、Enterした場合、エンターボタンの機能を実行
                            System.Windows.Forms.SendKeys.Send("{Enter}")
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    Private Sub BtnEnd_Click(sender As Object, e As EventArgs) Handles BtnEnd.Click
        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            '次へ 終わる を非アクティブにする
            BtnNext.Enabled = False
            BtnEnd.Enabled = False
            'Enterをアクティブにする
            BtnEnter.Enabled = True
            '復元ボタンが押されていた場合、ENDボタンも有効にするために、終りボタンのステータスを消す
            BRASession.RemoveAttribute("NCJ.IF_Data_Updating")
            '検索時に使うための値廃棄
            BRASession.SetAttribute("NCJ.IF_IB01List", _fLayer.InitIB01List())
            ' SaveStatus runs after the buttons change, so the stored snapshot has Enter on and
            ' Next and End off, which RecoverStatus reapplies during the refresh below.
            SaveStatus()

            Dim t000KHNJH As T000_khnjh = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            Dim t500IDX As T500_idx = CType(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)

            'すでに開いているSDFファイルを保存する
            _sdfComFLayer.CloseKkSdfFile(CON_PGID, t500IDX, t000KHNJH, False)

            'パスを消す
            Dim userXmlList As UserXmlList = BRAUserXml.GetUserXml()
            ' The open path in the user XML settings is cleared once the working file has been
            ' closed.
            userXmlList.SdffileOpenPath = String.Empty
            BRAUserXml.SetUserXml(userXmlList)

            '検索条件を取得
            Dim searchCondition As SearchConditions = BRASearchCondition.GetSearchCondition()
            ' The session conditions were reset above but are replaced here by the saved search
            ' condition, or the initial ones, before the refresh.
            If searchCondition Is Nothing OrElse searchCondition.IB01BSearchCondition Is Nothing Then
                _ib01List = _fLayer.InitIB01List()
            Else
                _ib01List = searchCondition.IB01BSearchCondition
            End If

            BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)
            UpdateForm()

        Catch ex As BRASystemException
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TblIB01BList_SelectionChanged(sender As Object, e As EventArgs) Handles TblIB01BList.SelectionChanged
        Dim instance As GrapeCity.Win.MultiRow.GcMultiRow = CType(sender, GrapeCity.Win.MultiRow.GcMultiRow)

        ' Enter is enabled only while a row is selected and Next is disabled. For example, after
        ' Enter has opened a file, Next is on, so selecting rows keeps Enter off.
        If instance.SelectedRows Is Nothing Then
            Me.BtnEnter.Enabled = False
        Else
            If instance.SelectedRows.Count > 0 Then
                If Me.BtnNext.Enabled Then
                    Me.BtnEnter.Enabled = False
                Else
                    Me.BtnEnter.Enabled = True
                End If

            Else
                Me.BtnEnter.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' 検索条件クリアボタン処理
    ''' </summary>
    ''' <param name="sender">イベント元</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub BtnF3_Click(sender As Object, e As EventArgs) Handles BtnF3.Click
        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Clearing sets the working, session and persisted conditions to the FLayer's initial
            ' values, then reloads the list so all three agree.
            _ib01List = _fLayer.InitIB01List()
            BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)
            Dim searchCondition As SearchConditions = BRASearchCondition.GetSearchCondition()
            If searchCondition Is Nothing Then
                searchCondition = New SearchConditions
            End If

            searchCondition.IB01BSearchCondition = _ib01List
            BRASearchCondition.SetSearchCondition(searchCondition)

            UpdateForm()

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

End Class
End Namespace
