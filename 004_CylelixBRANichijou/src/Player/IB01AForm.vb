' A dialog that lists the SDF data files recorded in the T500 index and lets the user open,
' delete, filter or reset the list. The listing criteria (_ib01List) are always written to the
' session key NCJ_IF_IB01_LIST before UpdateForm runs, because UpdateForm reads them back from
' there and rebuilds the grid from a fresh index query. On load, when a previously opened file's
' index record is in the session and the caller was not IT01, the form closes that file, re-checks
' its damage flag and password, reopens it and closes itself. The open button (and a row
' double-click) runs a chain of edition, integrity, password, exclusivity, version and in-use
' checks before opening. Each exit path (open, load reopen, Esc) removes the list from the session
' and sets the screen ID and update flag for the next screen.
Option Strict On

Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports GrapeCity.Win
Imports GrapeCity.Win.MultiRow


Namespace Player

Public Class IB01AForm
    ''' <summary>
    ''' Given to the grid's text editing controls so that right-clicking inside an edited cell shows
    ''' an empty menu.
    ''' </summary>
    Private ReadOnly _emptyContextMenu As New ContextMenuStrip()
    '画面ID
    Private Const CON_PGID As String = "IB01A"

    ''' <summary>
    ''' The log source name comes from the declaring type through reflection.
    ''' </summary>
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    ''' <summary>
    ''' Built with this screen's ID.
    ''' </summary>
    Private _fLayer As New Flayer.IB01FLayer(CON_PGID)
    Private _sdfComFLayer As New Flayer.SdfFileCommonFLayer
    ''' <summary>
    ''' Decides which fiscal years may be opened and whether a deleted file is removed permanently
    ''' or sent to the recycle bin.
    ''' </summary>
    Private _editionCheck As New EditionCheck

    '更新対象の経理処理規定テーブル名
    Private _khnjhTbl As T000_khnjh
    ''' <summary>
    ''' Index record of the file that was open when this screen started, read from the session on
    ''' load. F5 and Enter compare the selected row against it to tell whether the selection is the
    ''' currently open file. It stays Nothing when no record was stored.
    ''' </summary>
    Private _idxTbl As T500_idx
    ''' <summary>
    ''' Reloaded on every UpdateForm. BtnEnter looks up the selected file here to get its Ksn_cnt
    ''' for the exclusivity check.
    ''' </summary>
    Private _idxTblAll As New List(Of T500_idx)
    ''' <summary>
    ''' Current listing criteria. The session copy under NCJ_IF_IB01_LIST is what UpdateForm
    ''' actually reads, so this field and the session are kept in step.
    ''' </summary>
    Private _ib01List As IB01List

    ''' <summary>
    ''' InitializeMultiRow has to follow InitializeComponent because it rebinds keys on the grid
    ''' that the designer code creates.
    ''' </summary>
    Public Sub New()

        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        InitializeMultiRow()
    End Sub


    ''' <summary>
    ''' Everything up to the context-menu setup runs every time. The rest is an automatic reopen
    ''' path for the file recorded in the session, and it ends by closing this form unless a damage
    ''' or password check stops it.
    ''' </summary>
    Private Sub IB01AForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim sMethodName As String
        sMethodName = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            ''セッションから処理規定テーブルを取得
            _khnjhTbl = CType(BRASession.GetAttribute(NCJSessionKey.NCJ_IF_KhnjhTbl), T000_khnjh)

            _idxTbl = CType(BRASession.GetAttribute(NCJSessionKey.NCJ_IF_IdxTbl), T500_idx)

            Dim sGamenId As String
            sGamenId = DirectCast(BRASession.GetAttribute(NCJSessionKey.NCJ_IF_GAMEN_ID), String)


            '初期化
            Dim ib01CondClass As SearchConditions
            ' A saved IB01A condition survives between visits, so the list reappears filtered as
            ' the user left it. When there is none, the defaults from InitIB01List are used.
            ib01CondClass = BRASearchCondition.GetSearchCondition()

            'IB01Aの初期化
            If ib01CondClass Is Nothing OrElse ib01CondClass.IB01ASearchCondition Is Nothing Then
                _ib01List = _fLayer.InitIB01List()
            Else
                _ib01List = ib01CondClass.IB01ASearchCondition
            End If
            'セッションの更新
            BRASession.SetAttribute(NCJSessionKey.NCJ_IF_IB01_LIST, _ib01List)

            'データの再検索を行わないフラグをセット
            BRASession.SetAttribute("NCJ.IF_IB01A_SEARCH_FLG", False)

            'フォームの更新
            UpdateForm()

            '右クリックメニュー初期化
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)


            ' Coming from IT01, the form stays open as a plain list and nothing is reopened.
            If sGamenId = "IT01" Then
                Return
            End If

            ' With no index record in the session there is no file to jump to or reopen.
            If _idxTbl Is Nothing Then
                Return
            End If

            'オープンしたデータに合致する行へジャンプ
            Dim sTrkmMei As String = _idxTbl.Trkm_mei                               '登録ディレクトリ絶対パス取得
            Dim sRelatively As String                                               '登録ディレクトリ相対パス

            ' sRelatively holds what GetMasterAbsolutePath returns. UpdateForm fills the
            ' LbcTrkmMei cell with the same method, which is why the comparison below can match.
            sRelatively = _sdfComFLayer.GetMasterAbsolutePath(sTrkmMei)             'マスタパスから場所を取得

            Dim drInner As GrapeCity.Win.MultiRow.Row

            ' The first row whose file name and directory cells both match becomes the current
            ' cell. If no row matches, the current cell is left unchanged.
            For Each drInner In Me.TblIB01AList.Rows
                If DirectCast(drInner, MultiRow.Section).Cells("LbcFileMei").Value.ToString = _idxTbl.File_mei _
                    AndAlso DirectCast(drInner, MultiRow.Section).Cells("LbcTrkmMei").Value.ToString = sRelatively Then

                    Me.TblIB01AList.CurrentCell = DirectCast(drInner, MultiRow.Section).Cells(0)
                    Exit For
                End If
            Next

            '経理処理規定テーブルが取得できなかった場合は新規で取得してクローズ
            If _khnjhTbl Is Nothing Then
                ' CloseKkSdfFile needs a processing-rule record, so one is queried when the
                ' session held none.
                _khnjhTbl = _fLayer.SearchKhnjhList()
            End If

            ' The open file is closed before the checks below, so it remains closed if the damage
            ' or password check ends the method early.
            _sdfComFLayer.CloseKkSdfFile(CON_PGID, _idxTbl, _khnjhTbl, False)

            '起動時チェック
            '一覧のデータが破損している場合
            If _idxTbl.Ht_flg = True Then
                ' A damaged file is not reopened. The user sees IBM012E with the file name, the
                ' list is rebuilt and the form stays open.
                Cylelix.BRA.Common.Common.BRAMsgBox.Show(Me, "IBM012E", _idxTbl.File_mei)
                UpdateForm()
                Return
            End If

            'パスワードがかかっている、またはパスワードファイルが読み取り専用の場合、パスワードチェック処理実行
            If _idxTbl.Pswd_flg = True Then
                ' Opens the SDF only long enough to check the password, then closes it in Finally
                ' whether the check passes, fails or throws. The Catch rethrows so the outer
                ' handlers log and report the error. The record checked is _khnjhTbl, not one read
                ' from the opened file.
                Try
                    _fLayer.OpenSdfForT000Khnjh(sRelatively, _idxTbl.File_mei)
                    ' A failed or cancelled password leaves the user on this list, with the
                    ' previous file already closed.
                    If Not CheckPassword(_khnjhTbl) Then
                        Return
                    End If
                Catch ex As Exception
                    Throw
                Finally
                    _fLayer.CloseSdfForT000Khnjh()
                End Try
            End If

            '処理規定テーブルへのアクセス権限を取得
            _sdfComFLayer.OpenKkSdfFile(CON_PGID, sTrkmMei, sRelatively, _idxTbl.File_mei, Nothing)

            '残留情報を一時的にクリアしてから、処理画面へ
            BRASession.RemoveAttribute(NCJSessionKey.NCJ_IF_IB01_LIST)
            ' Hands control back: the caller learns that IB01A was the last screen and that an
            ' update is pending.
            BRASession.SetAttribute(NCJSessionKey.NCJ_IF_GAMEN_ID, CON_PGID)
            BRASession.SetAttribute(NCJSessionKey.NCJ_IF_HA01_Kousin_Flg, True)
            Me.Close()

        Catch exSys As BRASystemException
            ' System exceptions are passed to the handler without an error log; any other
            ' exception is logged with ZZM499E first.
            BRAExceptionHandler.Execute(Me, exSys)
        Catch ex As Exception
            _logger.WriteErrorLog(sMethodName, ex, BRACommonConst.ZZM499E, Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    Private Sub TblIB01AList_CellEnter(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblIB01AList.CellEnter
        ' The form menu is rebuilt each time a cell is entered.
        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
    End Sub

    Private Sub TblIB01AList_CellMouseDoubleClick(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellMouseEventArgs) Handles TblIB01AList.CellMouseDoubleClick

        Dim sMethodName As String
        sMethodName = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)
            ' Only a double-click inside a row opens the file. Other cell scopes, such as headers,
            ' are ignored. The open button's handler is then reused with a Nothing sender.
            If e.Scope <> GrapeCity.Win.MultiRow.CellScope.Row Then
                Return
            End If
            BtnEnter_Click(Nothing, Nothing)
        Catch ex As Exception
            _logger.WriteErrorLog(sMethodName, ex, BRACommonConst.ZZM499E, Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 一覧ソート時、行Noの再採番を行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TblIB01AList_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles TblIB01AList.Sorted
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)
            Dim dr As GrapeCity.Win.MultiRow.Row

            For Each dr In TblIB01AList.Rows
                ' Line numbers follow the display order after sorting. For example, three rows
                ' sorted in reverse still read 1, 2, 3 from the top.
                DirectCast(dr, MultiRow.Section).Cells("LbcLineNo").Value = dr.Index + 1
            Next dr
        Catch ex As Exception
            _logger.WriteErrorLog(sMethodName, ex, BRACommonConst.ZZM499E, Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TblIB01AList_EditingControlShowing(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.EditingControlShowingEventArgs) Handles TblIB01AList.EditingControlShowing
        Dim textbox As GrapeCity.Win.MultiRow.TextBoxEditingControl = TryCast(e.Control, GrapeCity.Win.MultiRow.TextBoxEditingControl)
        ' Only text-box editors get the empty menu; other editing controls keep their own.
        If textbox IsNot Nothing Then
            '右クリックメニュー無効化
            textbox.ContextMenuStrip = _emptyContextMenu
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected file: confirm, close it if it is the open file, remove its index entry,
    ''' delete the file, then rebuild the list.
    ''' </summary>
    Private Sub BtnF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnF5.Click

        Dim sMethodName As String
        sMethodName = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            BtnF5.Focus()

            ' With no selection, IBM013E is shown and nothing is deleted. Only the first selected
            ' row is used otherwise.
            If TblIB01AList.SelectedRows.Count = 0 Then
                Cylelix.BRA.Common.Common.BRAMsgBox.Show(Me, "IBM013E")
                Return

            Else

                Dim sTrkmMeiAbsolutely As String = Nothing
                Dim sTrkmMei As String = Nothing
                Dim sFileMei As String = Nothing
                Dim drSelectedRow As GrapeCity.Win.MultiRow.Row
                drSelectedRow = TblIB01AList.SelectedRows(0)

                Dim bHtFlg As Boolean
                'ファイル名
                sFileMei = DirectCast(drSelectedRow, MultiRow.Section).Cells("LbcFileMei").Value.ToString
                '登録ディレクトリ
                sTrkmMeiAbsolutely = DirectCast(drSelectedRow, MultiRow.Section).Cells("LbcTrkmMei").Value.ToString
                ' The relative directory derived here is what _idxTbl.Trkm_mei and DeleteT500Idx
                ' are compared against. The absolute cell value is used for file-system paths.
                sTrkmMei = _sdfComFLayer.GetMasterRelativePath(sTrkmMeiAbsolutely, False)

                bHtFlg = CType(DirectCast(drSelectedRow, MultiRow.Section).Cells("LbcHtFlg").Value, Boolean)

                Dim okDialogResult As DialogResult = DialogResult.None

                ' AndAlso binds tighter than OrElse, so this reads (index record present, same
                ' name, same directory and connection open) OrElse damaged. For example, a damaged
                ' row takes this branch even when _idxTbl is Nothing. This branch asks the
                ' forced-delete question IBM002I and skips the in-use check.
                If Not _idxTbl Is Nothing AndAlso _idxTbl.File_mei = sFileMei AndAlso _idxTbl.Trkm_mei = sTrkmMei AndAlso DBConnection.GetConnectionState = ConnectionState.Open OrElse bHtFlg Then

                    '削除するデータが開かれている場合、強制削除
                    okDialogResult = Cylelix.BRA.Common.Common.BRAMsgBox.Show(Me, "IBM002I")
                Else

                    ' Any other file is checked for use by another process first. If it is in use,
                    ' IBM036W is shown and the delete is abandoned.
                    Dim strFullPath As String = sTrkmMeiAbsolutely & "\" & sFileMei
                    'ファイル使用中の場合はメッセージを表示し処理中断
                    If _sdfComFLayer.FileUsingCheck(strFullPath) Then

                        Cylelix.BRA.Common.Common.BRAMsgBox.Show(Me, "IBM036W")
                        Return

                    Else
                        okDialogResult = Cylelix.BRA.Common.Common.BRAMsgBox.Show(Me, "IBM033I")

                    End If
                End If

                ' Only a Yes answer to either question continues; anything else ends without
                ' changes.
                If okDialogResult = Windows.Forms.DialogResult.Yes Then

                    ' The same condition is evaluated again. For the open or damaged file, it is
                    ' closed and the stored open path in the user XML is cleared.
                    If Not _idxTbl Is Nothing AndAlso _idxTbl.File_mei = sFileMei AndAlso _idxTbl.Trkm_mei = sTrkmMei AndAlso DBConnection.GetConnectionState = ConnectionState.Open OrElse bHtFlg Then
                        'クローズ処理
                        _sdfComFLayer.CloseKkSdfFile(CON_PGID, _idxTbl, _khnjhTbl, False)

                        Dim userXml As UserXmlList
                        userXml = BRAUserXml.GetUserXml()
                        userXml.SdffileOpenPath = String.Empty
                        BRAUserXml.SetUserXml(userXml)
                    End If

                    'インデックスファイル削除
                    _sdfComFLayer.DeleteT500Idx(CON_PGID, sFileMei, sTrkmMei)


                    'SDFファイルパス生成、削除処理
                    Dim sSdfFilePath As String
                    ' The index entry is already gone at this point. If the file itself is
                    ' missing, deletion is skipped without an error.
                    sSdfFilePath = _sdfComFLayer.JoinPath(sTrkmMeiAbsolutely, sFileMei)

                    If System.IO.File.Exists(sSdfFilePath) Then
                        ' One edition deletes the file permanently. Otherwise it goes to the
                        ' recycle bin, and only error dialogs are shown.
                        If _editionCheck.GetSecretariatNetEdition Then
                            System.IO.File.Delete(sSdfFilePath)
                        Else
                            FileIO.FileSystem.DeleteFile(sSdfFilePath, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                        End If
                    End If

                    ' The row is removed right away, although UpdateForm rebuilds the whole grid
                    ' from the index just after.
                    TblIB01AList.Rows.Remove(drSelectedRow)

                    'フォームの更新
                    UpdateForm()
                Else
                    Return
                End If
            End If

        Catch exSys As BRASystemException
            BRAExceptionHandler.Execute(Me, exSys)
        Catch ex As Exception
            _logger.WriteErrorLog(sMethodName, ex, BRACommonConst.ZZM499E, Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the IB03 search dialog. The criteria are passed in and read back through the session
    ''' key NCJ_IF_IB01_LIST rather than through parameters.
    ''' </summary>
    Private Sub BtnF11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnF11.Click

        Dim sMethodName As String
        sMethodName = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim addForm As New IB03Form()

        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            ' SetDataCount reads this flag. While it is False, an empty result after reloading
            ' shows IBM011E.
            BRASession.SetAttribute("NCJ.IF_IB01A_SEARCH_FLG", False)

            'フォーカス設定
            Me.BtnF11.Focus()

            'セッションから検索条件を取得
            Dim searchCondition As SearchConditions
            searchCondition = BRASearchCondition.GetSearchCondition()
            ' When no condition object exists, a new one is made and _ib01List keeps its current
            ' value for the dialog.
            If searchCondition Is Nothing Then
                '検索条件自体が存在しない場合は検索条件を新規作成
                searchCondition = New SearchConditions()
            Else
                '検索条件オブジェクトが存在する場合は検索条件を取り出す
                If searchCondition.IB01ASearchCondition Is Nothing Then
                    _ib01List = _fLayer.InitIB01List()
                Else
                    _ib01List = searchCondition.IB01ASearchCondition
                End If
            End If
            'セッションの更新
            BRASession.SetAttribute(NCJSessionKey.NCJ_IF_IB01_LIST, _ib01List)

            addForm.TopMost = True
            ' ShowDialog blocks until IB03Form closes. The dialog works on the session copy of the
            ' list.
            addForm.ShowDialog()

            ' The criteria are read back, possibly changed by the dialog, and saved into the
            ' search condition so they persist for later visits.
            _ib01List = CType(BRASession.GetAttribute(NCJSessionKey.NCJ_IF_IB01_LIST), IB01List)

            '検索条件オブジェクトに検索条件を移して更新
            searchCondition.IB01ASearchCondition = _ib01List
            BRASearchCondition.SetSearchCondition(searchCondition)

            ' The grid is reloaded only when ClickBtnFlg is set on the returned list. Otherwise
            ' the new criteria are saved but the rows stay as they were.
            If _ib01List.ClickBtnFlg Then
                '検索ボタン押下時データ更新
                UpdateForm()
            End If

        Catch exSys As BRASystemException
            BRAExceptionHandler.Execute(Me, exSys)
        Catch ex As Exception
            _logger.WriteErrorLog(sMethodName, ex, BRACommonConst.ZZM499E, Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the selected file. The checks run in a fixed order, and any failure shows a message
    ''' and returns with the form still open. The Finally block restores the cursor on every exit,
    ''' including the returns that skip the explicit reset.
    ''' </summary>
    Private Sub BtnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnter.Click

        Dim sFileMei As String = Nothing
        Dim sTrkmMei As String = Nothing
        Dim bPswdFlg As Boolean
        Dim bHtFlg As Boolean
        Dim sMethodName As String
        sMethodName = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim sCheckResult As String
        Dim sPassword As String = Nothing

        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            Me.Cursor = Cursors.WaitCursor

            BtnEnter.Focus()

            ' With no selection, IBM013E is shown. Otherwise only the first selected row is read.
            If TblIB01AList.SelectedRows.Count = 0 Then
                Cylelix.BRA.Common.Common.BRAMsgBox.Show(Me, "IBM013E")
                Me.Cursor = Cursors.Default
                Return
            Else
                '開こうとするファイルの情報取得
                Dim drSelectedRow As GrapeCity.Win.MultiRow.Row
                drSelectedRow = TblIB01AList.SelectedRows(0)

                'ファイル名
                sFileMei = DirectCast(drSelectedRow, MultiRow.Section).Cells("LbcFileMei").Value.ToString
                '登録ディレクトリ
                Dim sTrkmMeiAbsolutely = DirectCast(drSelectedRow, MultiRow.Section).Cells("LbcTrkmMei").Value.ToString
                ' The relative directory is used for index lookups and OpenKkSdfFile. The absolute
                ' one is used for file-system access.
                sTrkmMei = _sdfComFLayer.GetMasterRelativePath(sTrkmMeiAbsolutely, False)
                '開始年度
                Dim sKaikNend = DirectCast(drSelectedRow, MultiRow.Section).Cells("LbcKaikNend").Value.ToString
                'パスワード有無フラグ
                bPswdFlg = CType(DirectCast(drSelectedRow, MultiRow.Section).Cells("LbcPswdFlg").Value, Boolean)
                'HT破損フラグ
                bHtFlg = CType(DirectCast(drSelectedRow, MultiRow.Section).Cells("LbcHtFlg").Value, Boolean)

                'マスタが使用不能の場合
                sPassword = ""
                ' When the master at the row's directory is unusable, the method stops here.
                If Cylelix.BRA.Nichijou.Common.NichijouCommon.MasterIsAvailable(Me, sTrkmMeiAbsolutely) = False Then
                    Me.Cursor = Cursors.Default
                    Return
                End If

                'もともとファイルが存在しているかどうかのチェック
                sCheckResult = _fLayer.CheckFileExist(sTrkmMeiAbsolutely, sFileMei)

                'チェックがエラーならメッセージ表示して終了
                If Not sCheckResult = "" Then
                    ' A non-empty result from CheckFileExist is a message ID, which is shown as
                    ' is.
                    Cylelix.BRA.Common.Common.BRAMsgBox.Show(Me, sCheckResult)
                    Me.Cursor = Cursors.Default
                    Return
                End If

                'エディション管理
                '単年度CAエディションの場合、当年度のデータのみ開くことができる
                If _editionCheck.GetSingleCAEdition Then
                    ' In the single-year CA edition, only NCJ_SINKOKU_NENDO may be opened. Any
                    ' other year shows IBM010E with that year.
                    If sKaikNend <> NCJConst.NCJ_SINKOKU_NENDO Then
                        Cylelix.BRA.Common.Common.BRAMsgBox.Show(Me, "IBM010E", NCJConst.NCJ_SINKOKU_NENDO)
                        Me.Cursor = Cursors.Default
                        Return
                    End If
                Else
                    '単年度R・アルシエエディションの場合、2019年度のデータのみ開く事ができる
                    If _editionCheck.GetSingleREdition OrElse _
                       _editionCheck.GetProductACEdition Then
                        ' In the single-year R and AC editions, only the fixed year "2019" is
                        ' accepted.
                        If sKaikNend <> "2019" Then
                            Cylelix.BRA.Common.Common.BRAMsgBox.Show(Me, "IBM010E", "2019")
                            Me.Cursor = Cursors.Default
                            Return
                        End If
                    Else

                        ''当年度・前年の処理中の年度なら問題なし
                        If sKaikNend = NCJConst.NCJ_SINKOKU_NENDO OrElse _
                           sKaikNend = CStr(CInt(NCJConst.NCJ_SINKOKU_NENDO) + 1) Then

                        Else
                            ''前々年度以前は警告を表示 or 次年度は開けないというエラーを表示する
                            If sKaikNend < NCJConst.NCJ_SINKOKU_NENDO Then
                                '処理中の年度から1年を超過した年度が選択されています。（選択年度 ：　{0}）
                                Cylelix.BRA.Common.Common.BRAMsgBox.Show(Me, "AAM001E", NCJConst.NCJ_SINKOKU_NENDO)
                                ' Reached when the year is neither the current one nor the next.
                                ' The years are compared as strings, and for four-digit years
                                ' string order matches numeric order. For example, with a current
                                ' year of 2020, "2019" stops here with AAM001E, while "2022" goes
                                ' on to the confirmation below.
                                Me.Cursor = Cursors.Default
                                Return
                            End If

                            ' Later years need a Yes to IBM022I; any other answer cancels the
                            ' open.
                            If Not Cylelix.BRA.Common.Common.BRAMsgBox.Show(Me, "IBM022I") = System.Windows.Forms.DialogResult.Yes Then
                                Me.Cursor = Cursors.Default
                                Return
                            End If
                        End If
                    End If
                End If

                '選択したファイルが完全か検証
                If Not Cylelix.BRA.Nichijou.Common.NichijouCommon.verifySdf(System.IO.Path.Combine(sTrkmMeiAbsolutely, sFileMei)) Then
                    ' When verifySdf rejects the file, ZZM037W tells the user to restore from a
                    ' backup.
                    Cylelix.BRA.Common.Common.BRAMsgBox.Show(Me, "ZZM037W", "バックアップしたデータを元に、データの復元をおこなってください。")
                    Return
                End If


                'パスワードがかかっている場合、パスワードチェック処理実行
                If bPswdFlg Then
                    ' The password record is read from the selected file itself. Any failure while
                    ' opening or reading it shows AZM046E. The SDF is closed in Finally either
                    ' way.
                    Try
                        _fLayer.OpenSdfForT000Khnjh(sTrkmMeiAbsolutely, sFileMei)
                        If Not CheckPassword(_fLayer.SearchKhnjhList()) Then
                            Return
                        End If
                    Catch ex As Exception
                        Cylelix.BRA.Common.Common.BRAMsgBox.Show(Me, "AZM046E")
                        Return
                    Finally
                        _fLayer.CloseSdfForT000Khnjh()
                    End Try
                End If

                'FullPathで比較する
                Dim sOpentargetIdxPath = String.Empty
                ' With no open file, the path stays empty, so the comparison below never matches.
                If _idxTbl Is Nothing Then

                Else
                    sOpentargetIdxPath = _sdfComFLayer.JoinPath(_sdfComFLayer.GetMasterAbsolutePath(_idxTbl.Trkm_mei), _idxTbl.File_mei)
                End If
                Dim sTargetSdfPath = _sdfComFLayer.JoinPath(sTrkmMeiAbsolutely, sFileMei)

                ' A damaged file can be opened only if it is the file already open. For example, a
                ' damaged row for another file shows IBM012E and the list is rebuilt.
                If bHtFlg AndAlso Not sOpentargetIdxPath.Equals(sTargetSdfPath) Then
                    Cylelix.BRA.Common.Common.BRAMsgBox.Show(Me, "IBM012E", sFileMei)
                    '一覧再取得
                    UpdateForm()
                    Return
                End If

                ' Picks the selected file's records from the index snapshot taken by the last
                ' UpdateForm. The first match's Ksn_cnt is passed to CheckExclusive.
                Dim idxTbl As List(Of T500_idx) = (From idx As T500_idx In _idxTblAll
                                                  Where idx.File_mei = sFileMei _
                                                    AndAlso idx.Trkm_mei = sTrkmMei _
                                                   Select idx).ToList()


                '排他チェック
                If Not _fLayer.CheckExclusive(idxTbl(0).Ksn_cnt, sFileMei, sTrkmMei) Then
                    ' When the exclusivity check fails, the list is reloaded so that the rows and
                    ' counts reflect the current index.
                    Cylelix.BRA.Common.Common.BRAMsgBox.Show(Me, "IBM012E", sFileMei)

                    '一覧再取得
                    UpdateForm()
                    Return
                End If


                Try
                    ' The file is opened again to read its processing-rule record for the version
                    ' check. A false result, which also covers a file with no detail rows, shows
                    ' AZM034E. Any exception shows AZM046E.
                    _fLayer.OpenSdfForT000Khnjh(sTrkmMeiAbsolutely, sFileMei)
                    '選択したSDFのバージョンを確認
                    Dim nichijouCommon As New NichijouCommonPLayer

                    If Not nichijouCommon.CheckFileVer(_fLayer.SearchKhnjhList()) Then
                        '明細行がなかった場合もこちら
                        BRAMsgBox.Show(Me, "AZM034E")
                        Return
                    End If
                Catch ex As Exception
                    Cylelix.BRA.Common.Common.BRAMsgBox.Show(Me, "AZM046E")
                    Return
                Finally
                    _fLayer.CloseSdfForT000Khnjh()
                End Try

                'クローズ処理
                _sdfComFLayer.CloseKkSdfFile(CON_PGID, _idxTbl, _khnjhTbl, False)

                'ファイル使用中の場合はメッセージを表示し処理中断
                Dim filePath As String

                ' The in-use check runs after the previously open file is closed, so that file is
                ' not counted as a user of its own data.
                filePath = sTrkmMeiAbsolutely & "\" & sFileMei
                If _sdfComFLayer.FileUsingCheck(filePath) Then
                    Cylelix.BRA.Common.Common.BRAMsgBox.Show(Me, "IBM036W")
                    '一覧再取得
                    UpdateForm()
                    Return
                End If

                'sdfのバージョンアップ処理
                Try
                    ' SdfVersionUp may return a different path. Application and system exceptions
                    ' are reported with their own message ID and arguments.
                    filePath = Cylelix.BRA.Nichijou.Common.NichijouCommon.SdfVersionUp(Me, filePath)
                Catch ex As BRAApplicationException
                    BRAMsgBox.Show(Me, ex.MessageID, ex.GetMessageArgs())
                    Return
                Catch ex As BRASystemException
                    BRAMsgBox.Show(Me, ex.MessageID, ex.GetMessageArgs())
                    Return
                Finally

                End Try

                Dim fi As System.IO.FileInfo = New System.IO.FileInfo(filePath)
                ' The file name is taken again from the returned path, so the backup and the open
                ' use the upgraded file.
                sFileMei = fi.Name

                'バックアップ処理
                Cylelix.BRA.Nichijou.Common.NichijouCommon.BackupSdfData(Me, filePath)

                'マスタへのファイルオープン
                _sdfComFLayer.OpenKkSdfFile(CON_PGID, sTrkmMei, sTrkmMeiAbsolutely, sFileMei, sPassword)

                '残留情報を一時的にクリアしてから、処理画面へ
                BRASession.RemoveAttribute(NCJSessionKey.NCJ_IF_IB01_LIST)
                ' Same hand-back as the load path: the list is removed from the session, the
                ' screen ID and update flag are set, and the form closes.
                BRASession.SetAttribute(NCJSessionKey.NCJ_IF_GAMEN_ID, CON_PGID)
                BRASession.SetAttribute(NCJSessionKey.NCJ_IF_HA01_Kousin_Flg, True)
                Me.Close()
            End If

        Catch exSys As BRASystemException
            BRAExceptionHandler.Execute(Me, exSys)
        Catch ex As Exception
            _logger.WriteErrorLog(sMethodName, ex, BRACommonConst.ZZM499E, Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me.Cursor = Cursors.Default
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Leaves without opening anything, using the same session hand-back as a successful open.
    ''' </summary>
    Private Sub BtnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEsc.Click

        Dim sMethodName As String
        sMethodName = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            'フォーカス設定
            Me.BtnEsc.Focus()
            '残留情報を一時的にクリアしてから前の処理画面へ
            BRASession.RemoveAttribute(NCJSessionKey.NCJ_IF_IB01_LIST)
            BRASession.SetAttribute(NCJSessionKey.NCJ_IF_GAMEN_ID, CON_PGID)
            BRASession.SetAttribute(NCJSessionKey.NCJ_IF_HA01_Kousin_Flg, True)
            Me.Close()
        Catch ex As Exception
            _logger.WriteErrorLog(sMethodName, ex, BRACommonConst.ZZM499E, Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Wraps the base key handling so that exceptions are logged and reported instead of escaping
    ''' the form.
    ''' </summary>
    Protected Overrides Sub OnKeyUp(ByVal e As System.Windows.Forms.KeyEventArgs)

        Dim sMethodName As String
        sMethodName = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            MyBase.OnKeyUp(e)

        Catch ex As Exception
            _logger.WriteErrorLog(sMethodName, ex, BRACommonConst.ZZM499E, Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' MultiRow初期設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeMultiRow()

        Dim sMethodName As String

        sMethodName = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            ' Both Tab and Return have their default grid action removed before a CustomNext
            ' instance is registered, so each key runs only the custom move. Exceptions are
            ' rethrown to the constructor without logging here.
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)
            'オリジナルのTabキー挙動に変更

            ' Tabキーのデフォルトオペレーションを解除
            Me.TblIB01AList.ShortcutKeyManager.Unregister(System.Windows.Forms.Keys.Tab)
            ' 独自のオペレーションをTabキーに割り当て
            Me.TblIB01AList.ShortcutKeyManager.Register(New CustomNext, System.Windows.Forms.Keys.Tab)

            ' Returnキーのデフォルトオペレーションを解除
            Me.TblIB01AList.ShortcutKeyManager.Unregister(System.Windows.Forms.Keys.Return)
            ' 独自のオペレーションをReturnキーに割り当て
            Me.TblIB01AList.ShortcutKeyManager.Register(New CustomNext, System.Windows.Forms.Keys.Return)

        Catch ex As Exception
            '上位でログ出力するため、ログ出力は行わない
            Throw ex
        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the session criteria and a fresh index query. It also refreshes
    ''' _idxTblAll, which later checks rely on.
    ''' </summary>
    Private Sub UpdateForm()
        Dim sMethodName As String
        sMethodName = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim max As Integer = 0

        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)
            Me.Cursor = Cursors.WaitCursor
            LblLoading.Text = "処理中です．．．"
            ' DoEvents lets the "processing" label paint before the long query blocks the UI
            ' thread.
            Application.DoEvents()

            showLoadingScreen("")

            ' The criteria come from the session, not from the field, so callers must store them
            ' there first.
            _ib01List = CType(BRASession.GetAttribute(NCJSessionKey.NCJ_IF_IB01_LIST), IB01List)


            ' FilterDataForOpenMode then selects the entries of this fresh index snapshot that
            ' match the criteria.
            _idxTblAll = _sdfComFLayer.SearchT500IdxAll(CON_PGID)

            '一覧のデータ取得、再セット
            Dim irIB01List = _fLayer.FilterDataForOpenMode(_ib01List, _idxTblAll)
            Dim sTrkmMei As String

            ' The grid is cleared first, so the index i always refers to the row just added.
            Me.TblIB01AList.Rows.Clear()

            For i As Integer = 0 To irIB01List.Count - 1

                max += 1
                ' max counts the rows as they are added. Once it passes NCJ_MAX_REF_FILE_COUNT,
                ' IBM000I is shown and the loop stops. For example, with a limit of 3 and five
                ' entries, three rows are shown and the message appears on the fourth.
                If max > NCJConst.NCJ_MAX_REF_FILE_COUNT Then
                    Cylelix.BRA.Common.Common.BRAMsgBox.Show(Me, "IBM000I")
                    Exit For
                End If

                Me.TblIB01AList.Rows.Add()
                sTrkmMei = irIB01List(i).Trkm_mei
                ' SetRow receives _idxTbl, the 1-based line number and the absolute directory,
                ' which Load later matches against to find the open file's row.
                _fLayer.SetRow(Me.TblIB01AList.Rows(i), irIB01List(i), _idxTbl, i + 1, irIB01List(i).Update_date, irIB01List(i).File_mei, _sdfComFLayer.GetMasterAbsolutePath(sTrkmMei), irIB01List(i).Kaik_nend)
            Next

            '一覧のデータ件数・先頭行情報設定
            NICHIJOU.Common.NichijouCommon.AdjustMultiRow(Me.TblIB01AList)

            ' Runs after AdjustMultiRow so the count and the first-row selection reflect the final
            ' grid.
            SetDataCount()
            Me.TblIB01AList.Focus()
        Catch
            ' Errors go up to the calling handler, while Finally always hides the loading screen
            ' and resets the label and cursor.
            Throw
        Finally
            closeLoadingScreen()
            LblLoading.Text = String.Empty
            Me.Cursor = Cursors.Default
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' データ件数ラベル等設定処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetDataCount()

        Dim sMethodName As String
        sMethodName = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            LblAmount.Text = TblIB01AList.RowCount & "件のデータ"


            ' Load and F11 set this flag to False before reloading.
            Dim bIB01ASearchFlg As Boolean = DirectCast(BRASession.GetAttribute("NCJ.IF_IB01A_SEARCH_FLG"), Boolean)

            'IB01データ一覧画面でデータが０件だった際の処理
            If TblIB01AList.RowCount = 0 AndAlso Not bIB01ASearchFlg Then
                ' An empty list with the flag False shows IBM011E. An empty list with the flag
                ' True ends silently.
                Cylelix.BRA.Common.Common.BRAMsgBox.Show(Me, "IBM011E")
                Return
            ElseIf TblIB01AList.RowCount = 0 Then
                If bIB01ASearchFlg = True Then
                    Return
                End If
            Else
                '先頭行選択
                TblIB01AList.Rows(0).Selected = True
            End If

        Catch
            Throw
        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' ファイルオープン時のパスワードチェック処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckPassword(ByVal t000Khnjh As T000_khnjh) As Boolean

        ' Returns True without showing a dialog when Pswd_cd is empty. Otherwise it puts the given
        ' record in the session for IJ02Form and shows that form modally. The result is the
        ' Boolean the form leaves under NCJ.NCJ_IF_PswConformFlg. The form is disposed in Finally.
        Dim sMethodName As String
        sMethodName = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim passwordForm As New IJ02Form()

        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            'パスワードがかかっていない場合はそのまま。
            If String.IsNullOrEmpty(t000Khnjh.Pswd_cd) Then
                Return True
            End If

            'セッションへのコントローラ情報の格納
            BRASession.SetAttribute(NCJSessionKey.NCJ_IF_KhnjhTbl, t000Khnjh)

            'フォーカス設定
            passwordForm.TopMost = True
            passwordForm.ShowDialog()

            ' The session is put back to this screen's own record, whichever record was checked.
            BRASession.SetAttribute(NCJSessionKey.NCJ_IF_KhnjhTbl, _khnjhTbl)
            Return DirectCast(BRASession.GetAttribute("NCJ.NCJ_IF_PswConformFlg"), Boolean)

        Catch
            Throw
        Finally
            passwordForm.Dispose()
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Function

    ''' <summary>
    ''' Resets the criteria to the InitIB01List defaults and saves them to both the session and the
    ''' stored search condition, creating the condition object if none exists. It then reloads the
    ''' list.
    ''' </summary>
    Private Sub BtnF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnF3.Click

        Dim sMethodName As String
        sMethodName = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            '元の検索条件に戻す
            _ib01List = _fLayer.InitIB01List()
            'セッションの更新
            BRASession.SetAttribute(NCJSessionKey.NCJ_IF_IB01_LIST, _ib01List)

            '検索引数格納オブジェクトを取得して更新
            Dim searchCondition As SearchConditions
            searchCondition = BRASearchCondition.GetSearchCondition()
            If searchCondition Is Nothing Then
                searchCondition = New SearchConditions()
            End If
            searchCondition.IB01ASearchCondition = _ib01List
            BRASearchCondition.SetSearchCondition(searchCondition)

            'フォーム更新
            UpdateForm()
        Catch ex As Exception
            _logger.WriteErrorLog(sMethodName, ex, BRACommonConst.ZZM499E, Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
End Class
End Namespace
