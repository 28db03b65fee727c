' Lets the user pick a folder, collects the .sdf-family files under it whose names match a
' four-part underscore pattern, and lists them newest first in a checkbox grid. On execute, each
' checked file is registered in, or updated in, an index table through EA01FLayer. Load reads the
' currently open SDF's index row and table from the session, execute closes that file before the
' loop, and the close button reopens it from the saved index row. For each file, a temporary copy
' is connected through UserInfo.SdfFilePath to read its T000_khnjh, and then the file is copied
' under the master folder and inserted. If a matching index entry already exists, it is either
' overwritten (all-copy mode) or handed to EA02Form. Session keys such as "NCJ.IF_New_Folder_Path"
' and "NCJ.IF_IdxZumiFlag" carry results back from the IB04Form and EA02Form dialogs.
Imports System.Data.SqlServerCe
Imports System.IO
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.UserContorl
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
''' <summary>
''' [ID  ] EA01<br />
''' [名称] 一括ファイル検索画面クラス
''' </summary>
Public Class EA01Form
    ''' <summary>
    ''' Given to each grid text editor in EditingControlShowing, so those editors show no
    ''' right-click menu; one instance is shared by all editors.
    ''' </summary>
    Private ReadOnly _emptyContextMenu As New ContextMenuStrip()

    ''' <summary>
    ''' ロガーオブジェクト
    ''' </summary>
    ''' <remarks></remarks>
    Private _logger As New Cylelix.BRA.Common.Common.BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    ' 日常情報設定ユーザーXML格納領域
    Private _userXmlList As UserXmlList
    ''' <summary>
    ''' ■EA01の移送処理対象を格納する。
    ''' </summary>
    ''' <remarks></remarks>
    Private _fileKhInfoList As List(Of FileKhInfoData)
    ''' <summary>
    ''' 開いているSDFファイルのT000_khnjhテーブル
    ''' </summary>
    ''' <remarks></remarks>
    Private _khnjhTbl As T000_khnjh
    ''' <summary>
    ''' 開いているSDFファイルのT500_idxテーブル 単一レコード
    ''' </summary>
    ''' <remarks></remarks>
    Private _openIndex As T500_idx
    ''' <summary>
    ''' DB接続中の日常SDFファイルのT000_khnjhテーブル
    ''' </summary>
    ''' <remarks></remarks>
    Private _openKhnjhTbl As T000_khnjh
    ''' <summary>
    ''' 接続中の日常SDFファイルのファイルパス
    ''' </summary>
    ''' <remarks></remarks>
    Private _openFilePath As String
    ''' <summary>
    ''' 保存先パス格納用変数
    ''' </summary>
    ''' <remarks></remarks>
    Private _HozonsakiPath As String

    ''' <summary>
    ''' Created in Load and used for master-path conversions and for closing and reopening the
    ''' session's SDF file, so handlers that use it assume Load has already run.
    ''' </summary>
    Private _sdfComFLayer As SdfFileCommonFLayer


#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent because it needs TblTsyDataList to exist.
        Call InitializeMultiRow()
    End Sub

    ''' <summary>
    ''' マルチロウ初期設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeMultiRow()

        ' メソッド名を定数に保持する
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Tab and Enter are first unregistered and then bound to CustomNext, so each key has a
            ' single action in the grid.
            Me.TblTsyDataList.ShortcutKeyManager.Unregister(Keys.Tab)
            Me.TblTsyDataList.ShortcutKeyManager.Register(New CustomNext, Keys.Tab)
            Me.TblTsyDataList.ShortcutKeyManager.Unregister(Keys.Enter)
            Me.TblTsyDataList.ShortcutKeyManager.Register(New CustomNext, Keys.Enter)
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Form.Load イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub EA01Form_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' メソッド名を定数に保持する
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim edition As New EditionCheck()

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' セッション情報よりオープン中の情報を取得する
            _openKhnjhTbl = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            ' Nothing when no file was open; BtnClose checks this before it reopens anything.
            _openIndex = DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)
            _openFilePath = UserInfo.SdfFilePath

            ' Must be created before the master path is read on the next lines and before any
            ' button handler runs.
            _sdfComFLayer = New SdfFileCommonFLayer

            _userXmlList = BRAUserXml.GetUserXml()

            ' 保存先の初期値としてマスタフォルダを設定する
            Dim masterPath As String = _sdfComFLayer.GetMasterPath()
            ' The master folder is the default destination; BtnNewFld may replace it with a folder
            ' that lies under the master path.
            _HozonsakiPath = masterPath

            ' Execute stays disabled until a folder search lists at least one file.
            Me.BtnJikkou.Enabled = False
            ' マルチロウ初期化
            NichijouCommon.AdjustMultiRow(Me.TblTsyDataList)

            ' With an empty grid, both the selected and unselected counts are zero, so both
            ' select-all and clear-all start disabled.
            CheckSelectedData()

            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'システムエラー画面に遷移
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

#Region "Functions"
    ''' <summary>
    ''' 実行ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnJikkou_Click(sender As Object, e As System.EventArgs) Handles BtnJikkou.Click

        ' メソッド名を定数に保持する
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Replaced with a fresh instance for each file before its table is read.
        Dim commonFLayer As New NichijouCommonFLayer
        Dim commonPLayer As New NichijouCommonPLayer
        Dim workFildlerNO As Integer      'No
        Dim workFildlerName As String     '備考
        Dim fileName As String
        Dim chk_copyto As String
        Dim copyto As String = ""
        Dim chk_susumu As Boolean = False
        ' Declared outside the loop so the C05 label before Next fil can be reached by GoTo from
        ' inside the body.
        Dim fil As Integer = 0
        Dim newFolder As String
        Dim hozonRelativePath As String = String.Empty
        Dim newFolderPath As String = String.Empty

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' The focus change and EndEdit below commit a checkbox still being edited, so it is
            ' counted in the selection.
            Me.Cursor = Cursors.WaitCursor

            ' 実行ボタンにフォーカスを設定する
            Me.BtnJikkou.Focus()
            ' 編集中のセルを確定する
            Me.TblTsyDataList.EndEdit()

            Dim selectList As New List(Of FileKhInfoData)
            Dim copyFileList As New List(Of T500_idx)
            Dim openList As New List(Of T500_idx)

            Dim ea01Layer As New EA01FLayer

            ' ユーザXMLを再取得（EA02も使うため、再取得）
            _userXmlList = BRAUserXml.GetUserXml()

            ' 選択中データ格納
            selectList = GetEA01FormInfo()

            ' 移送処理対象が選択されていない場合
            If selectList.Count = 0 Then
                ' 移送処理対象が選択されていません。
                BRAMsgBox.Show(Me, "EAM004E")
                ' Returns before the loading screen is shown; the Finally block still runs
                ' closeLoadingScreen and restores the cursor.
                Exit Sub
            End If
            Me.showLoadingScreen("")

            'データ検索
            copyFileList = ea01Layer.SearchIndexTblData()


            ' The session's open SDF is closed once before the loop, because each file gets its
            ' own temporary connection below; BtnClose reopens it from _openIndex.
            If DBConnection.GetConnectionState() = ConnectionState.Open Then

                _sdfComFLayer.CloseKkSdfFile("EA01", _openIndex, _openKhnjhTbl, True)

            End If

            ' For each selected row: build the source path, choose the destination, read the
            ' source table through a temp copy, then insert a new index entry or handle an
            ' existing one.
            For fil = 0 To selectList.Count - 1

                ' Any exception for one file is caught at the end of this Try and skips to the
                ' next file, with no message and no stop-flag check.
                Try
                    Dim isZumi As Boolean = False
                    ' Reset for each file so a previous file's loop state does not carry over.
                    chk_susumu = False

                    'ファイル名とパスを取得
                    workFildlerNO = selectList(fil).File_no
                    workFildlerName = selectList(fil).File_biko
                    fileName = selectList(fil).File_path
                    newFolder = selectList(fil).File_mei
                    ' Source path is folder plus name, e.g. "C:\d" and "0001_a_b_c.sdf_bk" give
                    ' "C:\d\0001_a_b_c.sdf_bk"; the next step forces the stored name to
                    ' "0001_a_b_c.sdf", which is what index entries are matched and inserted by.
                    copyto = fileName & "\" & newFolder


                    '拡張子を.sdfとしたファイル名を設定
                    newFolder = Path.GetFileNameWithoutExtension(copyto) & ".sdf"

                    'DB解放
                    DBConnection.CloseDB()

                    ' In all-copy mode every file goes to the destination shown on screen,
                    ' expressed relative to the master folder.
                    hozonRelativePath = _sdfComFLayer.GetMasterRelativePath(_HozonsakiPath, False)

                    ' In all-copy mode the default destination is kept; otherwise IB04Form asks
                    ' for a destination for each file.
                    If RdiAllCopy.Checked = True Then

                    Else

                        ' 保存先フォルダー選択画面を表示する
                        Dim fuoruda As New IB04Form
                        ' The dialog reports its choice through the session key; Nothing means no
                        ' folder was chosen, and the file is skipped before the key would be
                        ' removed.
                        fuoruda.ShowDialog()
                        newFolderPath = DirectCast(BRASession.GetAttribute("NCJ.IF_New_Folder_Path"), String)

                        If newFolderPath IsNot Nothing Then
                            hozonRelativePath = _sdfComFLayer.GetMasterRelativePath(newFolderPath, False)
                        Else
                            Continue For    '次ファイル移送
                        End If
                        BRASession.RemoveAttribute("NCJ.IF_New_Folder_Path")
                    End If


                    '一時ファイルを作成する
                    Dim tmp As String = System.IO.Path.GetTempFileName()

                    'コピーファイルを作成する
                    If NichijouCommon.CopyFile(Me, copyto, tmp, True) = False Then
                        ' ファイルのコピーに失敗しました。コピー元[{0}] コピー先[{1}]
                        _logger.WriteErrorLog(methodName, Nothing, "AZM053E", {copyto, tmp})
                        ' A failed copy leaves a temp file behind, so it is deleted before
                        ' skipping to the next file.
                        File.Delete(tmp)
                        Continue For
                    End If

                    '一時ファイルを接続する
                    UserInfo.SdfFilePath = tmp


                    ' The Finally block closes the temp connection, deletes the temp file and
                    ' clears the path even when reading the table throws; that exception then
                    ' reaches the per-file catch and the file is skipped.
                    Try
                    DBConnection.GetConnection()

                    commonFLayer = New NichijouCommonFLayer

                    _khnjhTbl = New T000_khnjh

                    ' The table read from the source copy is what gets attached to the new or
                    ' updated index entry, or passed to EA02Form through the session.
                    _khnjhTbl = commonFLayer.GetKhnjh("EA01")

                    Finally
                    ' Must close before File.Delete, because the temp file is still held by the
                    ' connection.
                    DBConnection.CloseDB()


                    File.Delete(tmp)
                    '元に戻す
                    UserInfo.SdfFilePath = String.Empty
                    End Try

                    'データ検索
                    copyFileList = ea01Layer.SearchIndexTblData()

                    ' ファイル名と保存先が一致するインデックスを取得する
                    openList = (From retVal In copyFileList
                                Where retVal.File_mei = newFolder _
                                AndAlso retVal.Trkm_mei = hozonRelativePath
                                Select retVal).ToList()

                    ' openList holds the index entries whose file name equals the .sdf name and
                    ' whose Trkm_mei equals the destination relative path; none found means a new
                    ' registration, otherwise the existing entry is handled below.
                    If openList.Count = 0 Then

                        ' 登録処理
                        Dim MasterPath As String = _sdfComFLayer.GetMasterPath()

                        ' Runs at most once: it either sets chk_susumu and finishes, or leaves
                        ' through Exit Do.
                        Do Until chk_susumu = True
                            ' 保存先の絶対パスを取得する
                            fileName = _sdfComFLayer.GetMasterAbsolutePath(hozonRelativePath)

                            ' Registration happens only when the absolute destination starts with
                            ' the master path, e.g. master "D:\M" with destination "D:\M\A"
                            ' passes; otherwise the master path is shown in an error message and
                            ' the row stays unprocessed.
                            If MasterPath.Length <= fileName.Length AndAlso _
                          MasterPath.Equals(fileName.Substring(0, MasterPath.Length)) Then

                                ' First copy goes to the user work folder: UserDirPath, then
                                ' WorkFolder, then the .sdf name, with "\" inserted only when
                                ' WorkFolder does not already end with one.
                                chk_susumu = True

                                'ユーザーファイルコピー

                                If Mid(_userXmlList.WorkFolder, Len(_userXmlList.WorkFolder), 1).Equals("\") = True Then

                                    chk_copyto = UserInfo.UserDirPath & _userXmlList.WorkFolder & newFolder

                                Else

                                    chk_copyto = UserInfo.UserDirPath & _userXmlList.WorkFolder & "\" & newFolder

                                End If

                                ' When the target equals the source path, the copy is skipped; a
                                ' failed copy is logged and jumps to C05, which leaves the row
                                ' unmarked.
                                If chk_copyto.Equals(copyto) Then
                                    'コピー元と同じ

                                ElseIf Not NichijouCommon.CopyFile(Me, copyto, chk_copyto, True) Then
                                    _logger.WriteErrorLog(methodName, Nothing, "AZM053E", {copyto, chk_copyto})
                                    ' The jump lands at the end of the loop body, so the stop-flag
                                    ' check after the Try is bypassed for this file.
                                    GoTo C05
                                End If
                                ' Second copy places the file in the destination folder under the
                                ' master path.
                                chk_copyto = fileName & "\" & newFolder
                                If chk_copyto.Equals(copyto) Then
                                    'コピー元と同じ

                                ElseIf Not NichijouCommon.CopyFile(Me, copyto, chk_copyto, True) Then
                                    _logger.WriteErrorLog(methodName, Nothing, "AZM053E", {copyto, chk_copyto})
                                    GoTo C05
                                End If
                                ' The index entry stores the destination relative to the master
                                ' folder, together with the .sdf name, the row's remark and the
                                ' table read from the source.
                                fileName = _sdfComFLayer.GetMasterRelativePath(fileName, False)
                                ea01Layer.InsertIndexTbl(newFolder, fileName, workFildlerName, _khnjhTbl)

                                ' Marks the row as done once the insert has returned.
                                isZumi = True

                            Else
                                ' Destination outside the master folder: nothing is copied there
                                ' or registered.
                                BRAMsgBox.Show(Me, "IBM028E", MasterPath)
                                chk_susumu = False
                                Exit Do

                            End If
                        Loop
                        ' Reset so the next file starts its registration loop from the same state.
                        chk_susumu = False
                    Else

                        ' An entry already exists: all-copy mode overwrites it directly, while the
                        ' other mode lets EA02Form handle the matching entries.
                        If RdiAllCopy.Checked = True Then

                            Dim ryoudan As Boolean = False

                            '■書き込み処理
                            If openList(0).Ht_flg = ryoudan Then

                                ' The overwrite target is the screen destination plus the entry's
                                ' own file name, which in all-copy mode is the same folder that
                                ' hozonRelativePath was derived from.
                                Dim joewchi As String = _HozonsakiPath & "\" & openList(0).File_mei

                                ' The copy is skipped when the target is the source itself; a
                                ' failed copy logs and moves on without updating the index.
                                If copyto = joewchi OrElse _
                                    NichijouCommon.CopyFile(Me, copyto, joewchi, True) Then
                                Else
                                    _logger.WriteErrorLog(methodName, Nothing, "AZM053E", {copyto, joewchi})
                                    Continue For

                                End If

                                ' The result is written to the session and read back below into
                                ' isZumi, the same way the EA02Form path returns its result.
                                ea01Layer.UpdateIndexTbl(openList(0), _khnjhTbl)
                                ' 処理済フラグ Trueに設定
                                BRASession.SetAttribute("NCJ.IF_IdxZumiFlag", True)
                            Else
                                ' The existing entry is left unchanged.
                                BRAMsgBox.Show(Me, "EAM000E", openList(0).File_mei)

                                ' 処理中断
                                BRASession.SetAttribute("NCJ.IF_IdxZumiFlag", False)
                            End If

                        Else

                            ' The session passes the source table, the matching entries and the
                            ' source folder to EA02Form.
                            BRASession.SetAttribute("NCJ.IF_KhnjhTbl", _khnjhTbl)

                            BRASession.SetAttribute("NCJ.IF_IdxTblAll", openList)

                            ' 保存先　取得
                            BRASession.SetAttribute("NCJ.IF_HozonSaki", selectList(fil).File_path)

                            ' A second temp copy is connected while EA02Form is shown, so the open
                            ' connection during the dialog is to this copy of the source file.
                            tmp = System.IO.Path.GetTempFileName()

                            'コピーファイルを作成する
                            If NichijouCommon.CopyFile(Me, copyto, tmp, True) = False Then
                                ' ファイルのコピーに失敗しました。コピー元[{0}] コピー先[{1}]
                                _logger.WriteErrorLog(methodName, Nothing, "AZM053E", {copyto, tmp})
                                File.Delete(tmp)
                                ' A failed copy skips this file, and EA02Form is never shown for
                                ' it.
                                Continue For
                            End If

                            '一時ファイルを接続する
                            UserInfo.SdfFilePath = tmp


                            DBConnection.GetConnection()


                            Dim ea02Dialog As New EA02Form()
                            ' The dialog is modal; after it closes, the connection is released and
                            ' the temp file deleted before the result flag is read.
                            ea02Dialog.ShowDialog()

                            ' DB解放
                            DBConnection.CloseDB()

                            ' Deleted only after CloseDB so the file is no longer held open.
                            File.Delete(tmp)
                            '元に戻す
                            UserInfo.SdfFilePath = String.Empty
                        End If

                        '処理済フラグを取得する
                        isZumi = DirectCast(BRASession.GetAttribute("NCJ.IF_IdxZumiFlag"), Boolean)
                    End If
                    ' If the session flag was never set, DirectCast of Nothing to Boolean yields
                    ' False and the row is left as it was.
                    If isZumi = True Then
                        ' Row index comes from the No column, e.g. No 3 gives Rows(2); this holds
                        ' because No is renumbered after sorting. The row is unchecked and its
                        ' status set to "済".
                        CType(Me.TblTsyDataList.Rows(workFildlerNO - 1), Section).Cells("CkcSelect").Value = False
                        CType(Me.TblTsyDataList.Rows(workFildlerNO - 1), Section).Cells("LbcStatus").Value = "済"
                    End If

                Catch ex As Exception
                    ' Skips this file silently; the stop-flag check below is also skipped.
                    Continue For
                End Try

                '処理中断するかどうかの確認

                Dim joew As Object

                ' The stop flag is read from the session after each completed file; it is set
                ' outside this form.
                joew = BRASession.GetAttribute("NCJ.IF_EA01_TYUDAN_FLG")

                '中断フラグが設定されている場合
                If joew IsNot Nothing AndAlso DirectCast(joew, Boolean) = True Then
                    ' Ends the loop early, but the completion message and selection recheck below
                    ' still run.
                    Exit For
                End If
' Target of the GoTo jumps taken when a copy during registration fails.
C05:
            Next fil

            ' 処理が正常に終了しました。
            BRAMsgBox.Show(Me, "EAM007I")

            '選択状態をチェックする
            CheckSelectedData()

        Catch ex As SqlCeException
            ' A SQL CE error shows a message only, with no log entry or error screen.
            BRAMsgBox.Show(Me, "AZM046E")

        Catch ex As BRASystemException
            'システムエラー画面に遷移
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'システムエラー画面に遷移
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' Runs on every exit, including the early return before the loading screen was shown.
            closeLoadingScreen()
            Me.Cursor = Cursors.Default
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' 参照ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnSnsy_Click(sender As Object, e As System.EventArgs) Handles BtnSnsy.Click
        ' メソッド名を定数に保持する
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim sansyoPath As String = ""
        Dim edition As New EditionCheck
        Dim fdb As New FolderBrowserDialog

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' The current Browse text is used as the dialog's start folder only if that folder
            ' exists.
            Me.Cursor = Cursors.WaitCursor
            ' 現在の参照テキストボックスのパスが存在する場合、そのパスをダイアログの最初のフォルダとする
            sansyoPath = NXStringUtil.Trim(Me.TxtSnsysk.Text)

            ' A missing or invalid folder is replaced with empty, so the dialog opens at its root.
            If Directory.Exists(sansyoPath) Then
            Else
                ' パスが存在しない場合は、空を指定
                sansyoPath = String.Empty
            End If

            'ルートフォルダをデスクトップに設定
            fdb.RootFolder = Environment.SpecialFolder.Desktop
            ' [新しいフォルダーの作成] ボタンを非表示にする
            fdb.ShowNewFolderButton = False
            ' 選択パスをデフォルトで表示する
            fdb.SelectedPath = sansyoPath

            ' ダイアログを表示し、結果が [OK] なら
            If fdb.ShowDialog = DialogResult.OK Then
                ' 選択されたパスを取得
                sansyoPath = fdb.SelectedPath
            Else
                ' Cancel leaves the grid, the destination and the buttons as they were.
                Exit Sub
            End If

            Me.showLoadingScreen("")

            ' The form is disabled while scanning because GetSubfolders calls DoEvents, which
            ' would otherwise let clicks run mid-scan; Finally re-enables it.
            Me.Enabled = False
            ' Execute is enabled only when at least one matching file was listed.
            If Me.DisplayTaisyoDataList(sansyoPath) Then
                ' 検索が行われた場合(DisplayTaisyoDataListでtrueを返した場合)は、実行ボタンを押せるようにする
                Me.BtnJikkou.Enabled = True
            Else
                ' 検索が１件もなかった場合は、実行ボタンを押せないようにする
                Me.BtnJikkou.Enabled = False
            End If

            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'システムエラー画面に遷移
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' ロード中表示非表示処理
            Me.Enabled = True
            Me.closeLoadingScreen()
            Me.Cursor = Cursors.Default
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 終了ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        ' メソッド名を定数に保持する
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try

            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' 終了ボタンフォーカスを設定する
            Me.BtnClose.Focus()

            ' Clears the session keys that the execute path writes.
            BRASession.RemoveAttribute("NCJ.IF_IdxZumiFlag")
            BRASession.RemoveAttribute("NCJ.IF_HozonSaki")

            ' Closes any connection still open before reopening the original file.
            If DBConnection.GetConnectionState() = ConnectionState.Open Then
                DBConnection.CloseDB()
            End If

            ' SDFファイル再接続

            If _openIndex IsNot Nothing Then
                ' Reopens the SDF that was open at Load: its Trkm_mei is turned into an absolute
                ' path, then back into relative form, and passed with the entry's file name. If
                ' nothing was open at Load, nothing is reopened.
                Dim devSdfStr As String = _sdfComFLayer.GetMasterAbsolutePath(_openIndex.Trkm_mei)
                Dim relativePath As String = _sdfComFLayer.GetMasterRelativePath(devSdfStr, False)
                _sdfComFLayer.OpenKkSdfFile("EA01", relativePath, devSdfStr, _openIndex.File_mei, Nothing)
            End If

            '画面を閉じる
            Me.Close()

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'システムエラー画面に遷移
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' すべて選択するボタンイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnSelectedAll_Click(sender As Object, e As EventArgs) Handles BtnSelectedAll.Click

        ' メソッド名を定数に保持する
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' すべて選択ボタンフォーカスを設定する
            Me.BtnSelectedAll.Focus()
            ' 選択中セルの確定終了処理
            Me.TblTsyDataList.EndEdit()
            ' 全行をループ
            For intRow As Integer = 0 To Me.TblTsyDataList.RowCount - 1
                ' Only enabled checkboxes are ticked; rows whose checkbox is disabled keep their
                ' state. The buttons below are set directly rather than by recounting.
                If (CType(Me.TblTsyDataList.Rows(intRow), Section).Cells("CkcSelect")).Enabled = True Then
                    ' 選択チェックボックスをオン
                    CType(CType(Me.TblTsyDataList.Rows(intRow), Section).Cells("CkcSelect"), CheckBoxCell).Value = True
                End If

            Next
            ' すべて選択をオフ
            Me.BtnSelectedAll.Enabled = False
            ' すべて解除をオン
            Me.BtnSelectedNone.Enabled = True
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'システムエラー画面に遷移
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' すべて解除ボタンイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnSelectedNone_Click(sender As Object, e As EventArgs) Handles BtnSelectedNone.Click
        ' メソッド名を定数に保持する
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Unticks every row whatever its Enabled state, then sets the buttons directly.
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' すべて解除ボタンフォーカスを設定する
            Me.BtnSelectedNone.Focus()
            ' 選択中セルの確定終了処理
            Me.TblTsyDataList.EndEdit()
            ' 全行をループ
            For intRow As Integer = 0 To Me.TblTsyDataList.RowCount - 1
                ' 選択チェックボックスをオフ
                CType(Me.TblTsyDataList.Rows(intRow), Section).Cells("CkcSelect").Value = False
            Next
            ' すべて解除をオフ
            Me.BtnSelectedNone.Enabled = False
            ' すべて選択をオン
            Me.BtnSelectedAll.Enabled = True
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'システムエラー画面に遷移
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' マルチロウセルフォーカス設定イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TblTsyDataList_CellEnter(sender As Object, e As CellEventArgs) Handles TblTsyDataList.CellEnter
        ' The context menu is rebuilt each time a grid cell gains focus.
        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
    End Sub

    ''' <summary>
    ''' マルチロウコントロール表示前イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TblTsyDataList_EditingControlShowing(sender As Object, e As EditingControlShowingEventArgs) Handles TblTsyDataList.EditingControlShowing
        ' テキストボックスコントロール右クリックメニュー消す
        Dim txtBox As TextBoxEditingControl = TryCast(e.Control, TextBoxEditingControl)
        ' Only text editors get the empty menu; other editing controls keep their own.
        If txtBox IsNot Nothing Then
            txtBox.ContextMenuStrip = _emptyContextMenu
        End If
    End Sub

    ''' <summary>
    ''' マルチロウ　セルリーブイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TblTsyDataList_CellLeave(sender As Object, e As CellEventArgs) Handles TblTsyDataList.CellLeave
        ' メソッド名を定数に保持する
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Commits the edit on leaving a cell, so the checkbox change fires
        ' CellEditedFormattedValueChanged and the buttons are recounted.
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' 編集中のセルを確定する
            Me.TblTsyDataList.EndEdit()
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'システムエラー画面に遷移
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' キーイベント押し下げ
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)

        ' メソッド名を定数に保持する
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            MyBase.OnKeyDown(e)

            ' Key down sets its flag and clears the other two.
            _keyDownFlg = True
            _keyPressFlg = False
            _keyUpFlg = False

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'システムエラー画面に遷移
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' キーイベント押し下げ中
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)

        ' メソッド名を定数に保持する
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            MyBase.OnKeyPress(e)
            ' Set after the base handler has run.
            _keyPressFlg = True

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'システムエラー画面に遷移
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' キーイベント押し上げ
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnKeyUp(ByVal e As KeyEventArgs)

        ' メソッド名を定数に保持する
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            MyBase.OnKeyUp(e)

            ' After these four assignments all three flags are False.
            _keyUpFlg = True
            _keyDownFlg = False
            _keyPressFlg = False
            _keyUpFlg = False

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'システムエラー画面に遷移
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 新規フォルダーボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnNewFld_Click(sender As Object, e As EventArgs) Handles BtnNewFld.Click

        ' メソッド名を定数に保持する
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try

            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim TmpHozonsakiPath As String

            ' Read before the dialog so it can serve both as the fallback and as the required
            ' prefix.
            Dim masterPath As String = _sdfComFLayer.GetMasterPath()

            Dim fuoruda As New IB04Form
            fuoruda.ShowDialog()
            ' IB04Form returns its choice through the session key; when it is Nothing the master
            ' folder is used, with "\" appended if it ends in ":", e.g. "D:" gives "D:\".
            TmpHozonsakiPath = DirectCast(BRASession.GetAttribute("NCJ.IF_New_Folder_Path"), String)

            If TmpHozonsakiPath IsNot Nothing Then
            Else
                ' フォルダーが選択されなかった場合はマスタフォルダを設定
                If Mid(masterPath, Len(masterPath), 1).Equals(":") = True Then
                    TmpHozonsakiPath = masterPath & "\"
                Else
                    TmpHozonsakiPath = masterPath
                End If

            End If


            ' マスタフォルダ配下の場合のみ保存先に設定
            If masterPath.Length <= TmpHozonsakiPath.Length AndAlso _
               masterPath.Equals(TmpHozonsakiPath.Substring(0, masterPath.Length)) Then

                ' Accepted only when the path starts with the master path, e.g. master "D:" and
                ' choice "D:\" pass; otherwise the previous destination is kept and redisplayed.
                _HozonsakiPath = TmpHozonsakiPath

            End If

            Me.TxtHozonSk.Text = _HozonsakiPath

            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'システムエラー画面に遷移
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' Removed in Finally so a stale choice cannot be read by the next dialog use.
            BRASession.RemoveAttribute("NCJ.IF_New_Folder_Path")
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' マルチロウ セル内容変更イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TblTsyDataList__CellEditedFormattedValueChanged(sender As Object, e As CellEditedFormattedValueChangedEventArgs) Handles TblTsyDataList.CellEditedFormattedValueChanged

        ' メソッド名を定数に保持する
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Only changes in the checkbox column trigger a recount of the selection buttons.
            If e.CellName = "CkcSelect" Then

                CheckSelectedData()
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'システムエラー画面に遷移
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

#Region "Models"

    ''' <summary>
    ''' 対象一覧表示処理
    ''' </summary>
    ''' <param name="sansyoPath">参照フォルダパス</param>
    ''' <returns>True：対象データあり、False：対象データなし</returns>
    ''' <remarks></remarks>
    Private Function DisplayTaisyoDataList(ByVal sansyoPath As String) As Boolean

        ' メソッド名を定数に保持する
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' Number of grid rows to fill; capped below when the file count exceeds the constant.
        Dim taisyoCnt As Integer = 0

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' アプリケーションにほかのイベントがある場合の処理を待つ
            System.Windows.Forms.Application.DoEvents()

            ' A new list on every search discards the previous results.
            _fileKhInfoList = New List(Of FileKhInfoData)
            '指定したフォルダ内のファイル・サブフォルダ一覧を取得する
            Dim folderPaths As ArrayList = New ArrayList()
            ' The returned list mixes .sdf* file paths with folder paths; the root folder is added
            ' as well, and folders are dropped because IsSdfFile requires File.Exists.
            folderPaths = Me.GetSubfolders(sansyoPath, folderPaths)

            '参照フォルダ自身を追加する
            folderPaths.Add(sansyoPath)
            '配列に変換
            Dim folderName() As String = CType(folderPaths.ToArray(GetType(String)), String())

            Dim tmp As FileKhInfoData

            For Each fName As String In folderName

                If IsSdfFile(fName) Then

                    tmp = New FileKhInfoData()
                    ' Last write time is the sort key and the displayed update date.
                    tmp.Sishksn_date = File.GetLastWriteTime(fName)
                    ' ファイル名を設定
                    tmp.File_mei = Path.GetFileName(fName)
                    ' フォルダパスを設定
                    tmp.File_path = fName.Substring(0, fName.Length - tmp.File_mei.Length - 1)
                    ' Folder path is the full path minus the name and its separator, e.g.
                    ' "C:\d\0001_a_b_c.sdf" gives "C:\d".
                    _fileKhInfoList.Add(tmp)
                End If
            Next

            ' 取得データの件数を設定
            taisyoCnt = _fileKhInfoList.Count
            ' マルチロウをクリア
            Me.TblTsyDataList.Rows.Clear()
            ' 参照フォルダ欄にテキストボックス
            Me.TxtSnsysk.Text = sansyoPath
            ' 保存先欄にテキストボックス
            Me.TxtHozonSk.Text = _HozonsakiPath

            ' 総件数が０件の場合
            If (_fileKhInfoList Is Nothing OrElse _fileKhInfoList.Count = 0) Then
                ' 検索対象のデータがありません。
                BRAMsgBox.Show(Me, "EAM002E")
                ' 参照ボタンフォーカス
                Me.BtnSnsy.Focus()
                ' すべて選択ボタンをオフ
                Me.BtnSelectedAll.Enabled = False
                ' すべて解除ボタンオフ
                Me.BtnSelectedNone.Enabled = False
                ' The grid is already cleared here, and False makes the caller disable Execute.
                Return False
            ElseIf _fileKhInfoList.Count > NCJConst.NCJ_MAX_REF_FILE_COUNT Then
                ' データ総件数が1万件を超える場合
                ' 要求されたデータ数が１万件を超えました。
                BRAMsgBox.Show(Me, "EAM003I")
                ' 一覧表示件数を最大1万件に変更
                taisyoCnt = 10000
            End If
            ' Sorting newest first happens after the count check, so when the count is capped the
            ' rows filled are the first taisyoCnt entries in this order.
            _fileKhInfoList = (From retVal In _fileKhInfoList
                              Order By retVal.Sishksn_date Descending
                          Select retVal).ToList()

            ' マルチロウの行数を更新
            Me.TblTsyDataList.RowCount = taisyoCnt

            ' 表示件数をループ
            For i As Integer = 0 To taisyoCnt - 1

                ' No列連番設定
                CType(Me.TblTsyDataList.Rows(i), Section).Cells("LbcNo").Value = i + 1
                ' 選択チェックボックスをオフ
                CType(Me.TblTsyDataList.Rows(i), Section).Cells("CkcSelect").Value = False
                ' 状態欄に未処理を設定
                CType(Me.TblTsyDataList.Rows(i), Section).Cells("LbcStatus").Value = "未"

                ' SDFファイル名を設定
                CType(Me.TblTsyDataList.Rows(i), Section).Cells("LbcFileMei").Value = _fileKhInfoList(i).File_mei
                ' フォルダを設定
                CType(Me.TblTsyDataList.Rows(i), Section).Cells("LbcFolder").Value = _fileKhInfoList(i).File_path

                '前回更新日付を設定
                Dim updDate As String = ""

                ' The "yyyy/MM/dd HH:mm:ss" text is what GetEA01FormInfo later parses back into a
                ' date.
                updDate = NXDateFormat.Format("yyyy/MM/dd HH:mm:ss", Convert.ToDateTime(_fileKhInfoList(i).Sishksn_date), NXDateFormatAttribute.DEFAULT)

                CType(Me.TblTsyDataList.Rows(i), Section).Cells("LbcUpdateDate").Value = updDate
            Next
            ' マルチロウサイズ、位置を再調整
            NichijouCommon.AdjustMultiRow(Me.TblTsyDataList)

            ' 選択数を検索し、全選択、全解除ボタンを調整
            CheckSelectedData()

            ' 一覧にフォーカス設定
            Me.TblTsyDataList.Focus()

            ' True makes the caller enable Execute.
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    '''　対象ファイル判断（SDFファイル)
    ''' </summary>
    ''' <param name="fileNameInf"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function IsSdfFile(fileNameInf As String) As Boolean

        ' メソッド名を定数に保持する
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim f As FileInfo
        Dim FldSansyoPath As String = fileNameInf
        Dim FileType As String = ""
        Dim name As String = ""

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Paths that are not existing files, including folders, return False here.
            If File.Exists(FldSansyoPath) Then
                f = New FileInfo(fileNameInf)
            Else

                Return False

            End If
            ' 拡張子に.sdfを含む場合、拡張子を除いたファイル名を取得
            If f.Extension.LastIndexOf(".sdf") >= 0 Then
                ' Any extension containing ".sdf" passes this step, e.g. ".sdf_bk"; the name
                ' without its extension is kept for the field checks.
                FldSansyoPath = Mid(f.Name, 1, f.Name.Length - f.Extension.Length)
            Else
                Return False
            End If

            ' 5文字目がアンダーバーの場合
            If FldSansyoPath.IndexOf("_") = 4 Then
                ' The first underscore must be at index 4, i.e. a 4-character first field; e.g.
                ' "0001_abc_de_x" leaves "abc_de_x".
                name = FldSansyoPath.Substring(5)
            Else
                Return False
            End If

            ' 2番目の項目（12文字以内）
            If name.IndexOf("_") > 0 Then
                ' Second field must be 1 to 12 characters, since IndexOf > 0 rules out an empty
                ' one; e.g. "abc" passes and "de_x" remains.
                FileType = name.Substring(0, name.IndexOf("_"))
                If FileType.Length > 12 Then
                    Return False
                End If
                name = name.Substring(name.IndexOf("_") + 1)
            Else
                Return False
            End If

            ' 3番目の項目（6文字以内）
            If name.IndexOf("_") > 0 Then
                ' Third field must be 1 to 6 characters; e.g. "de" passes, and CheckFileName then
                ' applies the full rules.
                FileType = name.Substring(0, name.IndexOf("_"))
                If FileType.Length > 6 Then
                    Return False
                End If
                name = name.Substring(name.IndexOf("_") + 1)
            Else
                Return False
            End If

            ' ファイル名の詳細チェック
            If CheckFileName(fileNameInf) = False Then

                ' Rejects names that pass the field lengths but fail the extension, numeric, count
                ' or excluded-folder checks.
                Return False

            End If

            Return True

        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function


    ''' <summary>
    ''' 処理対象データ取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetEA01FormInfo() As List(Of FileKhInfoData)
        ' メソッド名を定数に保持する
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim FileList As New List(Of FileKhInfoData)

            ' 一覧で選択されているデータを取得する
            For intRow As Integer = 0 To Me.TblTsyDataList.RowCount - 1

                ' Reads the grid itself, so the current row order and No values after any sort are
                ' what the execute path sees.
                Dim listRow As Section = Me.TblTsyDataList.Rows(intRow)

                ' Only ticked rows are returned; EditedFormattedValue counts an uncommitted tick,
                ' and the date is parsed back from its displayed text.
                Dim khInfo As New FileKhInfoData

                ' チェックボックスがチェックONの場合
                If Convert.ToBoolean(NXStringUtil.Trim(listRow.Cells("CkcSelect").EditedFormattedValue.ToString)) Then
                    ' No列の値を設定
                    khInfo.File_no = Convert.ToInt32(NXStringUtil.Trim(listRow.Cells("LbcNo").Value.ToString))
                    khInfo.File_mei = NXStringUtil.Trim(listRow.Cells("LbcFileMei").Value.ToString)
                    khInfo.File_path = NXStringUtil.Trim(listRow.Cells("LbcFolder").Value.ToString)
                    khInfo.Sishksn_date = Convert.ToDateTime(NXStringUtil.Trim(listRow.Cells("LbcUpdateDate").Value.ToString))
                    FileList.Add(khInfo)
                End If
            Next

            ' Empty when nothing is ticked, which makes BtnJikkou stop with a message.
            Return FileList

        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function


    ''' <summary>
    ''' 選択中状態チェック処理
    ''' </summary>
    ''' <returns>True：処理完了</returns>
    ''' <remarks>
    ''' 選択数が0件：すべて解除ボタンオフ、1件以上：すべて解除ボタンオン
    ''' 未選択数が0件：すべて選択ボタンオフ、1件以上：すべて選択ボタンオン
    ''' </remarks>
    Private Function CheckSelectedData() As Boolean

        ' メソッド名を定数に保持する
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' 選択データカウント
        Dim cntSl As Integer = 0
        ' 無選択データカウント
        Dim cntNoSl As Integer = 0
        ' E.g. 3 rows with 1 ticked enable both buttons; with all 3 ticked, select-all is
        ' disabled; with none, clear-all is disabled.
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' チェックがONのデータをカウントする
            For intRow As Integer = 0 To Me.TblTsyDataList.RowCount - 1
                ' 選択中の場合
                If Convert.ToBoolean(CType(Me.TblTsyDataList.Rows(intRow), Section).Cells("CkcSelect").EditedFormattedValue.ToString) Then
                    cntSl += 1
                Else
                    cntNoSl += 1
                End If
            Next

            ' 選択数が0件の場合
            If cntSl = 0 Then
                ' すべて解除ボタンオフ
                Me.BtnSelectedNone.Enabled = False
            Else
                ' すべて解除ボタンオン
                Me.BtnSelectedNone.Enabled = True
            End If

            ' 未選択数が0件の場合
            If cntNoSl = 0 Then
                ' すべて選択ボタンオフ
                Me.BtnSelectedAll.Enabled = False
            Else
                ' すべて選択ボタンオン
                Me.BtnSelectedAll.Enabled = True
            End If
            'コンテキストメニュー再設定
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
            ' Always True when it returns; failures are rethrown instead.
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Function

    ''' <summary>
    ''' 項目行をソートした際の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TblTsyDataList_Sorted(sender As Object, e As EventArgs) Handles TblTsyDataList.Sorted
        ' メソッド名を定数に保持する
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try

            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' No列に列番号を振り直す（インデックス＋１を表示)
            For Each listRow As Section In Me.TblTsyDataList.Rows
                ' Renumbering keeps No equal to row index + 1, which the execute path relies on
                ' when marking processed rows.
                listRow.Cells("LbcNo").Value = listRow.Index + 1
            Next

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'システムエラー画面に遷移
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' ファイル名 判断
    ''' </summary>
    ''' <param name="fileNm"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckFileName(fileNm As String) As Boolean

        ' メソッド名を定数に保持する
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim extension As String = Path.GetExtension(fileNm)

            ' Case-insensitive: only .sdf, .sdf_bk and .sdf_bkk are accepted.
            If extension.ToLower <> ".sdf" AndAlso extension.ToLower <> ".sdf_bk" AndAlso extension.ToLower <> ".sdf_bkk" Then
                'SDFファイル以外の場合
                Return False
            End If

            Dim fileNamNoEx As String = Path.GetFileNameWithoutExtension(fileNm)

            'アンダーバーで区切った項目が4つであること
            Dim buff() As String = Split(fileNamNoEx, "_", , CompareMethod.Binary)

            ' Exactly four underscore-separated parts, e.g. "0001_abc_de_x" passes and
            ' "0001_abc_de_x_y" fails; the fourth part has no length rule.
            If buff.Length <> 4 Then
                Return False
            End If

            ' 1番目の項目は4桁の数値
            If buff(0).Length <> 4 OrElse Not (IsNumeric(buff(0))) Then
                ' First part must be 4 characters that IsNumeric accepts.
                Return False
            End If

            ' 2番目の項目は12文字以内
            If buff(1).Length > 12 Then
                Return False
            End If
            ' 3番目の項目は6文字以内
            If buff(2).Length > 6 Then
                Return False
            End If

            ' 保存データ・退避フォルダ配下のファイルは対象外
            Dim fillter1 As String = "*\BlueReturnA\*\SYS\SAVEDATA\*"
            ' Files in a SYS\SAVEDATA or USER\TAIHI folder below a BlueReturnA folder are excluded
            ' by Like pattern matching on the full path.
            Dim fillter2 As String = "*\BlueReturnA\*\USER\TAIHI\*"

            If fileNm Like fillter1 OrElse _
                fileNm Like fillter2 Then

                Return False

            End If
            Return True
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' 指定フォルダ直下のSDFファイルとサブフォルダを再帰的に取得する
    ''' </summary>
    ''' <param name="folderName"></param>
    ''' <param name="subFolders"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSubfolders(ByVal folderName As String, ByVal subFolders As ArrayList) As ArrayList

        ' Any error, such as denied access, stops this folder's scan and returns what has been
        ' collected so far.
        Try
            'システムフォルダーの場合は対象外
            If (My.Computer.FileSystem.GetDirectoryInfo(folderName).Attributes And _
                    FileAttributes.System) = FileAttributes.System AndAlso _
          folderName.Length > 3 Then
                ' Folders with the System attribute are skipped unless the path is 3 characters or
                ' less, so a root such as "C:\" is still scanned.
                Return subFolders
            End If

            ' Adds top-level files matching "*.sdf*", which includes backup extensions; DoEvents
            ' keeps the UI responsive during long scans.
            For Each fName As String In My.Computer.FileSystem.GetFiles(folderName, FileIO.SearchOption.SearchTopLevelOnly, "*.sdf*")
                subFolders.Add(fName)
                System.Windows.Forms.Application.DoEvents()    '他の処理を行う
            Next

            'GetDirectoriesは、folderNameの下にある
            'すべてのフォルダの名前を取得する
            Dim subfolderName As String
            ' Each subfolder is added and then scanned depth-first into the same list, which is
            ' modified in place and also returned.
            For Each subfolderName In System.IO.Directory.GetDirectories(folderName)
                subFolders.Add(subfolderName)
                Call Me.GetSubfolders(subfolderName, subFolders)
                System.Windows.Forms.Application.DoEvents()    '他の処理を行う
            Next subfolderName
        Catch ex As Exception
            ' アクセス権がない場合などは無視する
        End Try
        Return subFolders

    End Function


#End Region

#End Region

    ''' <summary>
    ''' キー入力状態フラグ
    ''' </summary>
    Private _keyDownFlg As Boolean
    ''' <summary>
    ''' Set and cleared by the key overrides above.
    ''' </summary>
    Private _keyUpFlg As Boolean
    Private _keyPressFlg As Boolean


    ''' <summary>
    ''' 参照ボタン　フォーカス取得イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnSearch_GotFocus(sender As Object, e As EventArgs) Handles BtnSnsy.GotFocus
        ' メソッド名を定数に保持する
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' An empty grid returns early because Rows(0) would not exist.
            If Me.TblTsyDataList.RowCount() = 0 Then
                Return
            End If

            ' When Browse gains focus, the grid's current cell moves to the first cell of the
            ' first row.
            Me.TblTsyDataList.CurrentCell = CType(Me.TblTsyDataList.Rows(0), Section).Cells(0)


        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

End Class
End Namespace
