' Lists index-table entries in a grid so the user can tick them and run one batch operation over
' the ticked rows. UpdateForm reads shared state from BRASession, filters the entries through
' _fLayer, fills the grid and then recalculates the count label and button states. The F11 and F3
' handlers change the filter, store it both in the session and in the saved search conditions, and
' redraw. Enter hands the ticked rows to a modal form through the session key NCJ.IF_IB01BatchList
' and reads the results back from that same key. Session keys are the main channel between this
' form and the dialogs it opens, so keys must be written before a dialog is shown and read only
' after it closes.
Imports System.Reflection
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Namespace Player
Public Class IB01EForm
    ''' <summary>
    ''' A single empty menu is reused for every text editing control the grid shows, so
    ''' right-clicking while editing text opens no menu items.
    ''' </summary>
    Private ReadOnly _emptyContextMenu As New ContextMenuStrip()

#Region "定数・SQL定義"
    ''' <summary>
    ''' プログラムIDの定数
    ''' </summary>
    Private Const CON_PGID As String = "IB01E"
#End Region

#Region "変数"
    ''' <summary>共通関数ロガー</summary>
    Private _logger As New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)

    ''' <summary>前処理Fレイヤー</summary>
    Private _fLayer As New IB01FLayer(CON_PGID)

    ''' <summary>
    ''' Supplies the full list of index entries, the absolute path for a stored name, and the reopen
    ''' step run after a batch.
    ''' </summary>
    Private _sdfComFLayer As New SdfFileCommonFLayer

    '''<summary>SDFファイル一覧情報　選択単一データ</summary>
    Private _idxTblUsing As T500_idx

    ''' <summary>MultiRowデータに追加した帳票情報</summary>
    Private _ib01List As IB01List

    ''' <summary>
    ''' Kept only so it can be passed to the batch form that BtnEnter_Click opens.
    ''' </summary>
    Private ReadOnly _braApp As Global.Cylelix.BRA.Common.Common.IBRAApplication
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' The grid's key bindings are set up here, but no data is loaded until the Load event calls
    ''' UpdateForm.
    ''' </summary>
    Public Sub New(ByVal braApp As Global.Cylelix.BRA.Common.Common.IBRAApplication)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        _braApp = braApp

        ' 画面初期表示
        InitializeMultiRow()

    End Sub
#End Region

#Region "メソッド"
    ''' <summary>
    ''' MultiRowの初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeMultiRow()

        Dim logstr As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(logstr, "METHOD_START", Nothing, Nothing)

            '初期化処理
            Call TblIB01EList.ShortcutKeyManager.Unregister(Keys.Tab)
            ' Each key's existing binding is removed before CustomNext is registered, so Tab and
            ' Enter run only CustomNext. OnKeyUp's automatic Enter press relies on this binding.
            Call TblIB01EList.ShortcutKeyManager.Register(New Common.CustomNext(), Keys.Tab)
            Call TblIB01EList.ShortcutKeyManager.Unregister(Keys.Enter)
            Call TblIB01EList.ShortcutKeyManager.Register(New Common.CustomNext(), Keys.Enter)

        Catch ex As Exception

            Throw ex

        Finally
            _logger.WriteInfoLog(logstr, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 画面の更新
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateForm()

        Dim logstr As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(logstr, "METHOD_START", Nothing, Nothing)

            ' DoEvents lets the label repaint before the loading work below blocks the UI thread.
            ' The Finally block clears the label again on success and on failure.
            LblLoading.Text = "処理中です．．．"
            Application.DoEvents()

            'SDFのセッション情報からSDF一覧情報を取得
            _idxTblUsing = CType(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)
            '帳票一覧情報を取得
            _ib01List = CType(BRASession.GetAttribute("NCJ.IF_IB01List"), IB01List)

            ' The full list is fetched again on every redraw and also saved to the session, so
            ' other screens read the same snapshot that is shown here.
            Dim idxTblAll As List(Of T500_idx) = _sdfComFLayer.SearchT500IdxAll(CON_PGID)
            BRASession.SetAttribute("NCJ.IF_IdxTblAll", idxTblAll)

            '絞込条件を判断してデータを絞込みする。
            Dim tblIB01E As List(Of T500_idx) = _fLayer.FilterDataForUpdateMode(_ib01List, idxTblAll)
            ' Clearing first keeps the loop index equal to the grid row index, so Rows(i) is
            ' always the row that was just added.
            TblIB01EList.Rows.Clear()

            For i As Integer = 0 To tblIB01E.Count - 1
                ' Rows stop at the reference limit. If the limit were 3 and five entries passed
                ' the filter, rows 1 to 3 are added; at i = 3, i + 1 = 4 exceeds the limit, so the
                ' message is shown once and the loop exits.
                If i + 1 > NCJConst.NCJ_MAX_REF_FILE_COUNT Then
                    BRAMsgBox.Show(Me, "IBM000I")
                    Exit For
                Else
                    TblIB01EList.Rows.Add()

                    '1行の情報をレイアウトにセットする
                    _fLayer.SetRow(TblIB01EList.Rows(i), tblIB01E(i), _idxTblUsing, i + 1, _
                                   tblIB01E(i).Update_date, tblIB01E(i).File_mei, _
                                   _sdfComFLayer.GetMasterAbsolutePath(tblIB01E(i).Trkm_mei), tblIB01E(i).Kaik_nend)
                End If
            Next

            'MultiRowデータの数で行を調整する
            NichijouCommon.AdjustMultiRow(TblIB01EList)

            'データ件数の表示処理
            SetDataCount()

            'セットボタンの状態を設定
            SetBtnF9F10Enabled()

            ' SetDataCount runs before SetBtnF9F10Enabled, so the F9 and F10 states it sets are
            ' always overwritten by the state computed from the checkboxes.
            TblIB01EList.Focus()

        Catch ex As Exception

            ' Errors are rethrown to the calling event handler, which logs and reports them.
            Throw

        Finally

            LblLoading.Text = String.Empty
            _logger.WriteInfoLog(logstr, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' データ件数の表示処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetDataCount()

        Dim logstr As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(logstr, "METHOD_START", Nothing, Nothing)

            'データ件数の表示処理
            LblAmount.Text = CStr(TblIB01EList.RowCount) & "件のデータ"

            'ファンクションの状態を設定
            BtnF9.Enabled = False

            'ガイダンス表示
            If TblIB01EList.RowCount = 0 And DirectCast(BRASession.GetAttribute("NCJ.IF_IB01E_SEARCH_FLG"), Boolean) = False Then

                'データが見つかりません
                BRAMsgBox.Show(Me, "IBM011E")

                'MultiRowデータ情報の初期化
                _ib01List = _fLayer.InitIB01List()

                'MultiRowデータ情報をセッションに格納
                BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)
                'セッションに初期化フラグを格納
                BRASession.SetAttribute("NCJ.IF_IB01E_SEARCH_FLG", True)
                ' This redraw goes back into UpdateForm, and SetDataCount runs again from there.
                ' Because the flag was set to True just above, the second pass finds the flag True
                ' and does not repeat the message or redraw again. An empty result therefore shows
                ' the message once, resets the filter, and displays the unfiltered list.
                UpdateForm()
            End If

            ' This value is provisional, because UpdateForm calls SetBtnF9F10Enabled right after
            ' SetDataCount.
            BtnF10.Enabled = True

        Catch ex As Exception

            Throw

        Finally
            _logger.WriteInfoLog(logstr, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' セットボタンの状態を設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetBtnF9F10Enabled()

        Dim logstr As String = MethodBase.GetCurrentMethod().Name

        'ファンクションの状態を設定
        Dim existSelectedChk As Boolean = False
        Dim existNotSelectedChk As Boolean = False

        Try
            _logger.WriteInfoLog(logstr, "METHOD_START", Nothing, Nothing)

            ' Only enabled checkboxes count. Example: one enabled ticked row, one enabled unticked
            ' row and one disabled row enable both F9 and F10. If every enabled row is ticked,
            ' only F10 is enabled. An empty grid disables both.
            For Each oneRow As GrapeCity.Win.MultiRow.Row In TblIB01EList.Rows

                With oneRow.Cells("CkcSelect")
                    If .Enabled = True Then
                        If CType(.Value, Boolean) = True Then
                            existSelectedChk = True
                        Else
                            existNotSelectedChk = True
                        End If
                    End If
                End With

            Next

            ' F9 ticks every enabled box, so it is offered only while at least one enabled box is
            ' still unticked.
            If existNotSelectedChk = True Then
                BtnF9.Enabled = True
            Else
                BtnF9.Enabled = False
            End If

            ' F10 clears the ticks, so it is offered only while at least one enabled box is
            ' ticked.
            If existSelectedChk = True Then
                BtnF10.Enabled = True
            Else
                BtnF10.Enabled = False
            End If
            ' The form's context menu is rebuilt every time the button states are recalculated.
            ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
        Catch ex As Exception

            Throw

        Finally
            _logger.WriteInfoLog(logstr, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub
#End Region

#Region "イベント"

    ''' <summary>
    ''' Form_Loadイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub IB01EForm_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        Dim logstr As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(logstr, "METHOD_START", Nothing, Nothing)

            '検索条件を取得する
            Dim conObj As SearchConditions = BRASearchCondition.GetSearchCondition()

            'MultiRowデータ情報の初期化前にセッション格納されているか確認
            If conObj Is Nothing OrElse conObj.IB01ESearchCondition Is Nothing Then

                'MultiRowデータ情報の初期化
                _ib01List = _fLayer.InitIB01List()
            Else
                ' Restoring the saved filter lets the screen reopen with the conditions that were
                ' last applied through F11 or F3.
                _ib01List = conObj.IB01ESearchCondition
            End If
            'MultiRowデータ情報をセッションに格納
            BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)
            'セッションにデータ取得実行フラグを格納
            BRASession.SetAttribute("NCJ.IF_IB01E_SEARCH_FLG", False)
            '画面更新
            UpdateForm()
            ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
        Catch ex As Global.Cylelix.BRA.Common.Common.BRASystemException
            ' System exceptions go straight to the handler without the error log write that other
            ' exceptions get.
            Call BRAExceptionHandler.Execute(Me, ex)

        Catch ex As Exception
            _logger.WriteErrorLog(logstr, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(logstr, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' セルのクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TblIB01EList_CellClick(sender As Object, e As GrapeCity.Win.MultiRow.CellEventArgs) _
        Handles TblIB01EList.CellClick

        Dim logstr As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(logstr, "METHOD_START", Nothing, Nothing)

            ' Clicks on any other cell leave the button states unchanged. Moving focus to BtnEnter
            ' after a checkbox click commits the tick before the states are recalculated.
            If e.CellName = "CkcSelect" Then
                'ENTERボタンにフォーカス設定
                BtnEnter.Focus()
                'セットボタンの状態を設定
                SetBtnF9F10Enabled()
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(logstr, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(logstr, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Sortedイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TblIB01EList_Sorted(sender As Object, e As System.EventArgs) Handles TblIB01EList.Sorted

        Dim logstr As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(logstr, "METHOD_START", Nothing, Nothing)

            '行番号の付け直し
            For Each oneRow As GrapeCity.Win.MultiRow.Row In TblIB01EList.Rows
                ' The line number follows the new display order. After a sort, the row now at
                ' index 0 shows 1, whatever number it had before.
                oneRow.Cells("LbcLineNo").Value = oneRow.Index + 1
            Next

        Catch ex As Exception
            _logger.WriteErrorLog(logstr, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(logstr, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' EditingControlShowingイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>テキストボックスのフォーカス移動時の右メニュー表示を制御</remarks>
    Private Sub TblIB01EList_EditingControlShowing(sender As Object, _
                   e As GrapeCity.Win.MultiRow.EditingControlShowingEventArgs) _
                   Handles TblIB01EList.EditingControlShowing

        Dim txt As GrapeCity.Win.MultiRow.TextBoxEditingControl
        txt = TryCast(e.Control, GrapeCity.Win.MultiRow.TextBoxEditingControl)
        If txt IsNot Nothing Then
            ' Only text editors are affected; editors of other kinds keep their default context
            ' menu.
            txt.ContextMenuStrip = _emptyContextMenu
        End If

    End Sub

    ''' <summary>
    ''' フォーカスがあたっているセルが文字列の場合、右メニューの文字列貼り付け以外の状態は、
    ''' 無効にする。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>右メニュー操作を制御</remarks>
    Private Sub TblIB01EList_CellEnter(sender As Object, e As GrapeCity.Win.MultiRow.CellEventArgs) _
            Handles TblIB01EList.CellEnter

        ' Re-applied on each cell entry so the form-level menu matches the newly focused cell.
        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
    End Sub

    ''' <summary>
    ''' BtnF9_Clickイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnF9_Click(sender As Object, e As System.EventArgs) Handles BtnF9.Click

        Dim logstr As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(logstr, "METHOD_START", Nothing, Nothing)

            'F9ボタンにフォーカス設定
            BtnF9.Focus()
            For Each oneRow As GrapeCity.Win.MultiRow.Row In TblIB01EList.Rows

                With oneRow.Cells("CkcSelect")
                    ' Disabled checkboxes are left as they are, so select-all never ticks a row
                    ' the user cannot tick by hand.
                    If .Enabled = True Then
                        .Value = True
                    End If
                End With

            Next
            'セットボタンの状態を設定
            SetBtnF9F10Enabled()

        Catch ex As Exception
            _logger.WriteErrorLog(logstr, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(logstr, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' BtnF10_Clickイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnF10_Click(sender As Object, e As System.EventArgs) Handles BtnF10.Click

        Dim logstr As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(logstr, "METHOD_START", Nothing, Nothing)

            'F10ボタンにフォーカス設定
            BtnF10.Focus()
            For Each oneRow As GrapeCity.Win.MultiRow.Row In TblIB01EList.Rows

                ' Unlike F9, this clears every checkbox, including disabled ones.
                oneRow.Cells("CkcSelect").Value = False

            Next
            'セットボタンの状態を設定
            SetBtnF9F10Enabled()

        Catch ex As Exception
            _logger.WriteErrorLog(logstr, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(logstr, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' BtnF11_Clickイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnF11_Click(sender As Object, e As System.EventArgs) Handles BtnF11.Click

        Dim logstr As String = MethodBase.GetCurrentMethod().Name
        ' The dialog object is created before the Try block and disposed right after ShowDialog
        ' returns.
        Dim frmIB01G As New IB01GForm()
        Try
            _logger.WriteInfoLog(logstr, "METHOD_START", Nothing, Nothing)

            'セッションにデータ検索実行フラグを格納
            BRASession.SetAttribute("NCJ.IF_IB01E_SEARCH_FLG", False)
            'F11ボタンにフォーカス設定
            BtnF11.Focus()
            '検索条件を取得する
            Dim conObj As SearchConditions = BRASearchCondition.GetSearchCondition()
            ' When no saved conditions exist, an empty container is created and _ib01List keeps
            ' its current value. When a container exists without a filter, a fresh filter is
            ' built.
            If conObj Is Nothing Then
                conObj = New SearchConditions()

            ElseIf conObj.IB01ESearchCondition Is Nothing Then

                'MultiRowデータ情報の初期化
                _ib01List = _fLayer.InitIB01List()
            Else
                _ib01List = conObj.IB01ESearchCondition
            End If
            'MultiRowデータ情報をセッションに格納
            BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)

            ' Before the dialog opens, the full entry list is handed to NichijouCommon so the
            ' dialog can draw on it.
            NichijouCommon.SetSskCdList(_sdfComFLayer.SearchT500IdxAll(CON_PGID))
            frmIB01G.ShowDialog()
            frmIB01G.Dispose()

            ' The dialog returns its edited filter through this session key, so the value is read
            ' only after the dialog has closed.
            _ib01List = CType(BRASession.GetAttribute("NCJ.IF_IB01List"), IB01List)

            conObj.IB01ESearchCondition = _ib01List
            BRASearchCondition.SetSearchCondition(conObj)

            ' The grid is redrawn only when the dialog reports through ClickBtnFlg that its button
            ' was used. Otherwise the current rows stay as they are, although the filter is still
            ' saved.
            If _ib01List.ClickBtnFlg = True Then
                UpdateForm()
            End If

        Catch ex As Global.Cylelix.BRA.Common.Common.BRASystemException
            Call BRAExceptionHandler.Execute(Me, ex)

        Catch ex As Exception
            _logger.WriteErrorLog(logstr, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(logstr, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' BtnEnter_Clickイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnEnter_Click(sender As Object, e As System.EventArgs) Handles BtnEnter.Click

        Dim logstr As String = MethodBase.GetCurrentMethod().Name

        ' Each ticked row becomes one entry. Entries carry their grid row index so results can be
        ' mapped back after the batch form returns.
        Dim batchList As New List(Of IB01BatchList)
        Dim batch As IB01BatchList
        Dim HA01Flg As Boolean = False
        ' Set once the user cancels an error message; stops any later error messages from being
        ' shown.
        Dim errMsgCancelled As Boolean = False

        Try
            _logger.WriteInfoLog(logstr, "METHOD_START", Nothing, Nothing)
            Cursor = Cursors.WaitCursor

            'ENTERボタンにフォーカス設定
            BtnEnter.Focus()

            For Each oneRow As GrapeCity.Win.MultiRow.Row In TblIB01EList.Rows

                With oneRow
                    ' CBool treats an empty value as False, so rows whose checkbox was never set
                    ' are skipped.
                    If CBool(.Cells("CkcSelect").Value) Then
                        batch = New IB01BatchList()
                        ' The index is taken in the current display order. The batch form is
                        ' modal, so the grid cannot be re-sorted before the results use this
                        ' index.
                        batch.RowIndex = .Index
                        batch.FileNm = .Cells("LbcFileMei").Value.ToString
                        batch.AbsolutePath = .Cells("LbcTrkmMei").Value.ToString
                        ' An empty cell becomes an empty string, so later steps always receive a
                        ' string.
                        If .Cells("TbcBkMei").Value Is Nothing Then
                            batch.BkMei = ""
                        Else
                            batch.BkMei = .Cells("TbcBkMei").Value.ToString
                        End If
                        batch.PswdFlg = CBool(.Cells("LbcPswdFlg").Value)
                        batch.HtFlg = CBool(.Cells("LbcHtFlg").Value)
                        ' Every entry starts out marked as failed. Only entries the batch form
                        ' explicitly clears count as done below.
                        batch.HasErrFlg = True
                        'ﾘｽﾄ追加
                        batchList.Add(batch)
                    End If
                End With

            Next

            '該当データなしチェック
            If batchList.Count = 0 Then
                BRAMsgBox.Show(Me, "IBM013E")
                Exit Sub
            End If


            ' Any answer other than Yes stops here, before anything is written to the session.
            If BRAMsgBox.Show(Me, "IBM024I") <> DialogResult.Yes Then
                'Yes以外の場合、処理しません。
                Exit Sub
            Else
                ' These four session values are the inputs for IB01IFrom and must be set before it
                ' is shown.
                BRASession.SetAttribute("NCJ.IF_GamenID", CON_PGID)   '一括行公開成功失敗の場合使う
                BRASession.SetAttribute("NCJ.IF_IB01BatchList", batchList)
                BRASession.SetAttribute("NCJ.IF_IB01DoNotOverride", chkDoNotOverride.Checked)
                BRASession.SetAttribute("NCJ.IF_IB01ConvertKichouToKessansho", chkSecretFunction.Checked)

                ' The batch form receives the application object passed to this form's
                ' constructor.
                Dim frmIB01I As New IB01IFrom(_braApp)
                frmIB01I.ShowDialog()
                frmIB01I.Dispose()
                'エラーリスト受取り
                batchList = CType(BRASession.GetAttribute("NCJ.IF_IB01BatchList"), List(Of IB01BatchList))
                ' Successful rows are unticked and marked 済, so running Enter again skips them.
                ' Failed rows stay ticked so the user can retry them.
                For Each resultBatch As IB01BatchList In batchList
                    If resultBatch.HasErrFlg = False Then
                        With TblIB01EList.Rows(resultBatch.RowIndex).Cells("CkcSelect")
                            .Value = False
                        End With

                        TblIB01EList.Rows(resultBatch.RowIndex).Cells("LbcStatus").Value = "済"
                    Else
                        If resultBatch.ErrMsgID IsNot Nothing Then
                            ' Cancel stops further error messages, while later successful rows
                            ' are still unticked and marked 済.
                            If Not errMsgCancelled AndAlso BRAMsgBox.Show(Me, resultBatch.ErrMsgID, resultBatch.ErrMsgStr) = DialogResult.Cancel Then
                                errMsgCancelled = True
                            End If
                        End If
                    End If
                Next
                ' The batch key is removed so a later run cannot read stale results.
                BRASession.RemoveAttribute("NCJ.IF_IB01BatchList")
                'SDFファイル更新後処理
                If (_idxTblUsing IsNot Nothing) Then
                    ' The entry taken from NCJ.IF_IdxTbl is reopened with its stored name,
                    ' absolute path and file name. This step is skipped when the session held no
                    ' such entry.
                    _sdfComFLayer.OpenKkSdfFile(CON_PGID, _idxTblUsing.Trkm_mei, _sdfComFLayer.GetMasterAbsolutePath(_idxTblUsing.Trkm_mei), _idxTblUsing.File_mei, Nothing)
                End If
                ' The directory value is read and then removed, so the message below reports the
                ' value from this run only.
                Dim kkrKstbDir As String = CType(BRASession.GetAttribute("NCJ.IF_IB01E_KRKSTODIR"), String)
                BRASession.RemoveAttribute("NCJ.IF_IB01E_KRKSTODIR")

                BRAMsgBox.Show(Me, "IBM026I", kkrKstbDir)
                SetBtnF9F10Enabled()

                ' The full list is refreshed after the batch, but the grid is not redrawn here.
                BRASession.SetAttribute("NCJ.IF_IdxTblAll", _sdfComFLayer.SearchT500IdxAll(CON_PGID))
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(logstr, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)

        Finally
            Cursor = Cursors.Default
            _logger.WriteInfoLog(logstr, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' BtnEsc_Clickイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnEsc_Click(sender As Object, e As System.EventArgs) Handles BtnEsc.Click

        Dim logstr As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(logstr, "METHOD_START", Nothing, Nothing)

            'ESCボタンにフォーカス設定
            BtnEsc.Focus()
            'セッションから帳票一覧情報の値を消す
            BRASession.RemoveAttribute("NCJ.IF_IB01List")
            'セッションからSDF一覧情報の値を消す
            BRASession.RemoveAttribute("NCJ.IF_IdxTblAll")
            'セッションに画面IDと更新フラグを格納
            BRASession.SetAttribute("NCJ.IF_GamenID", CON_PGID)
            ' This screen's ID and a False update flag are left in the session so whichever screen
            ' reads them next knows where control came from. The filter and full list were removed
            ' first.
            BRASession.SetAttribute("NCJ.IF_HA01_Kousin_Flg", False)
            Me.Close()

        Catch ex As Exception
            _logger.WriteErrorLog(logstr, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(logstr, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 文字列入力欄が最大桁数に達した場合、次の項目へ移動する
    ''' </summary>
    ''' <param name="e">KeyEventArgs</param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnKeyUp(e As System.Windows.Forms.KeyEventArgs)

        Dim logstr As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(logstr, "METHOD_START", Nothing, Nothing)

            MyBase.OnKeyUp(e)
            ' AndAlso stops the check when the grid is empty, so CurrentCell is not read then.
            ' Example: if TbcBkMei had a MaxLength of 20, the key-up after the 20th character
            ' triggers the jump.
            If TblIB01EList.RowCount() <> 0 _
                AndAlso TblIB01EList.CurrentCell.Name = "TbcBkMei" _
                AndAlso (Not TblIB01EList.CurrentCell.EditedFormattedValue Is Nothing) _
                AndAlso TblIB01EList.CurrentCell.EditedFormattedValue.ToString().Length = _
                DirectCast(TblIB01EList.CurrentCell, GrapeCity.Win.MultiRow.TextBoxCell).MaxLength Then
                ' The sent Enter runs the CustomNext binding registered in InitializeMultiRow,
                ' which moves input on from the full field.
                SendKeys.Send("{Enter}")
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(logstr, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(logstr, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' BtnF3_Clickイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnF3_Click(sender As Object, e As System.EventArgs) Handles BtnF3.Click

        Dim logstr As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(logstr, "METHOD_START", Nothing, Nothing)

            'MultiRowデータ情報の初期化
            _ib01List = _fLayer.InitIB01List()
            'MultiRowデータ情報をセッションに格納
            BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)

            'セッションにデータ取得実行フラグを格納
            BRASession.SetAttribute("NCJ.IF_IB01E_SEARCH_FLG", False)
            Dim conObj As SearchConditions = BRASearchCondition.GetSearchCondition()
            If conObj Is Nothing Then
                conObj = New SearchConditions

            End If
            ' The cleared filter is saved to the search conditions so that reloading the form also
            ' starts unfiltered. The flag reset above lets SetDataCount show the no-data message
            ' again.
            conObj.IB01ESearchCondition = _ib01List
            BRASearchCondition.SetSearchCondition(conObj)
            '画面更新
            UpdateForm()

        Catch ex As Exception
            _logger.WriteErrorLog(logstr, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(logstr, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    Private Sub chkDoNotOverride_Click(sender As Object, e As System.EventArgs) Handles chkDoNotOverride.Click
        If (Control.ModifierKeys And Keys.Control) <> Keys.Control Then Exit Sub
    End Sub

    Private Sub chkSecretFunction_Click(sender As Object, e As System.EventArgs) Handles chkSecretFunction.Click
        ' A click without Ctrl held does nothing. With Ctrl held, this checkbox is unticked and
        ' hidden and chkDoNotOverride is shown in its place. Both values are still passed to the
        ' batch form through the session.
        If (Control.ModifierKeys And Keys.Control) <> Keys.Control Then Exit Sub
        chkSecretFunction.Checked = False
        chkSecretFunction.Visible = False
        chkDoNotOverride.Visible = True
    End Sub
#End Region

End Class
End Namespace
