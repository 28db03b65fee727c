' Lists backup data files found on a removable drive or in a browsed folder, and restores the one
' the user picks into the managed data folder. UpdateForm fills the grid: it closes the open data
' file, scans the folder (recursively on a BackgroundWorker when subfolders are checked, while the
' UI keeps pumping messages so the browse button can act as Cancel), reads each file's fiscal year
' and timestamp from a temporary copy, and then reopens the data file. BtnEnter_Click runs the
' restore as a fixed sequence: edition and year gates, a temporary copy with integrity, password
' and version checks, InsertData or UpdateData to copy the file and write its index row, then
' version-up, backup and reopening. The form and its dialogs pass state through BRASession keys,
' and the failure branches after the close reopen the file that was open before the restore began.
Imports Cylelix.BRA.Common.Common
Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports System.IO
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Common.NCJConst
Imports Cylelix.BRA.Common
Imports GrapeCity.Win.MultiRow
Imports GrapeCity.Win.MultiRow.CellMouseEventArgs
Imports System.Linq

Namespace Player
Public Class IB01DForm
    Inherits BRABaseForm

#Region "定数/変数/ロガー等"
    ''' <summary>
    ''' Screen ID. It is passed to the FLayer constructor and to the index and open/close calls, and
    ''' it is written under NCJ.IF_GamenID when the form closes.
    ''' </summary>
    Private Const CON_PGID As String = "IB01D"                                      '画面ID
    Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    Private _fLayer As New IB01FLayer(CON_PGID)                                     'Flayer
    Private _sdfComFLayer As New SdfFileCommonFLayer
    Private _editionCheck As New EditionCheck                                       'Editionチェック
    ''' <summary>
    ''' Record of the data file that was open when the form loaded, read from the session. When it
    ''' is not Nothing, UpdateForm and BtnEnter_Click close that file before working and reopen it
    ''' afterwards. It is reloaded from the session after those steps.
    ''' </summary>
    Private _khnjhTbl As T000_khnjh                                                 '根拠データ
    ''' <summary>
    ''' Index row of the open data file. Its Trkm_mei and File_mei are what the reopen calls use.
    ''' InsertData can replace it with the index row that matches the restore target.
    ''' </summary>
    Private _idxTbl As T500_idx                                                     'Idxデータ
    ''' <summary>
    ''' Restore state shared with the dialogs through the session key NCJ.IF_IB01List. FileNm holds
    ''' the converted .sdf name and RelativePath holds the target folder. ClickBtnFlg and BkMei are
    ''' read after the IB01H dialog to decide between update, abort and insert.
    ''' </summary>
    Private _ib01List As New IB01List()                                             '画面値
    ''' <summary>
    ''' All index rows. They are loaded on open and reloaded after files are closed or a row is
    ''' deleted. They are used to tell whether a picked file was restored before, matched by
    ''' converted file name, and by file name plus relative path in InsertData and UpdateData.
    ''' </summary>
    Private _idxTblAll As List(Of T500_idx)                                         '全T500_idxデータ
    Private _xmlList As UserXmlList
    ''' <summary>
    ''' Result list that GetSubfolders fills on the worker thread. It holds both file paths and
    ''' folder paths, and it is emptied when a search is cancelled.
    ''' </summary>
    Private _subfolders As ArrayList                                                        'サブフォルダを格納するリスト
    ''' <summary>
    ''' Set by the browse button while it is labelled as Cancel. The UpdateForm loop and
    ''' GetSubfolders check it between entries, and UpdateForm resets it to False at the start of
    ''' each scan.
    ''' </summary>
    Private _fileSearchCancel As Boolean                                                    'ファイル検索キャンセルフラグ

#End Region

    Private Sub IB01DForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' Both records can be Nothing when no data file is open. In that case later code skips
            ' the close and reopen steps.
            Me._khnjhTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)                         '「根拠データテーブル」をsessionから取得 
            Me._idxTbl = CType(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)                               '「Idxファイル」をsessionから取得

            '全T500_idxデータを取得
            Me._idxTblAll = _sdfComFLayer.SearchT500IdxAll(CON_PGID)
            ' The full index list is also published under NCJ.IF_IdxTblAll. It is removed again
            ' when the form closes through BtnEsc_Click or a finished restore.
            BRASession.SetAttribute("NCJ.IF_IdxTblAll", _idxTblAll)

            _xmlList = BRAUserXml.GetUserXml()                                                                      'ユーザ設定XMLファイルクラス取得

            ' Setting Checked in code does not raise Click, so the handler is called directly. It
            ' enables the drive list, fills it, selects the first drive and loads that drive's
            ' files.
            RadioRemovable.Checked = True
            RadioRemovable_Click(Nothing, Nothing)

            ' With no ready removable drive, the reference radio is selected instead. Its
            ' CheckedChanged handler enables the browse button and empties the grid.
            If ComboRemovableList.Items.Count < 1 Then
                RadioReference.Checked = True
            End If

            'MultiRowサイズ調整
            NichijouCommon.AdjustMultiRow(TblIB01DList)

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            ' 例外処理
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 「参照」ボタン処理　クリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim fbd As New FolderBrowserDialog()

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            Me.Cursor = Cursors.WaitCursor

            ' 検索中は「キャンセル」ボタンとして動作する
            If BtnBrowse.Text = "キャンセル" Then
                _fileSearchCancel = True
                BtnBrowse.Enabled = False
                Exit Sub
            End If

            ' 最終参照フォルダの復元
            ' パスを設定
            fbd.SelectedPath = "::{20D04FE0-3AEA-1069-A2D8-08002B30309D}" 'PC
            ' デスクトップをルートフォルダに設定
            fbd.RootFolder = Environment.SpecialFolder.Desktop
            Dim xmlList As UserXmlList = BRAUserXml.GetUserXml()
            ' ユーザ設定xml取得：restorefolder　未設定時、空
            If Not "".Equals(xmlList.RestoreFolder) Then
                ' ユーザ設定xml取得：restorefolder　が存在しない場合は既定のパスのまま
                If Not System.IO.Directory.Exists(xmlList.RestoreFolder) Then
                Else
                    ' ユーザ設定xml取得：restorefolder　のパスを設定
                    fbd.SelectedPath = xmlList.RestoreFolder
                End If
            End If

            ' 新しいフォルダーを作成するボタンを表示しない
            fbd.ShowNewFolderButton = False

            ' Cancelling the dialog leaves the grid and the saved folder unchanged.
            If fbd.ShowDialog() = DialogResult.OK Then
                '一覧に指定フォルダ又はその配下のファイルを表示
                Dim sdf_saveData As String = "*\BlueReturnA\*\SYS\SAVEDATA"
                Dim sdf_taihi As String = "*\BlueReturnA\*\USER\TAIHI"
                ' Like treats * as any text and \ literally. A selection that ends in
                ' \SYS\SAVEDATA or \USER\TAIHI anywhere below the folder named in the pattern is
                ' refused with AAM014E. A subfolder of those folders does not match here because
                ' the pattern has no trailing *; CheckFileName excludes files inside them
                ' separately.
                If fbd.SelectedPath Like sdf_saveData OrElse fbd.SelectedPath Like sdf_taihi Then
                    BRAMsgBox.Show(Me, "AAM014E")
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                LblBrowse.Text = fbd.SelectedPath

                ' ユーザー設定XML格納：restorefolder　フォルダーパス
                xmlList = BRAUserXml.GetUserXml()                   ' ユーザ設定XMLファイルクラス取得
                ' The chosen folder is saved to the user XML before scanning, so the next browse
                ' starts there.
                xmlList.RestoreFolder = LblBrowse.Text              ' 復元対象フォルダ
                BRAUserXml.SetUserXml(xmlList)                      ' ユーザ設定XMLファイル出力

                ' A fresh instance replaces the shared FLayer before the scan. DoEvents lets
                ' pending messages run after the dialog closes and before the long scan begins.
                _sdfComFLayer = New SdfFileCommonFLayer()
                System.Windows.Forms.Application.DoEvents()
                UpdateForm()                                                         'MultiRow更新
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            ' 例外処理
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me.Cursor = Cursors.Default
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    Private Sub TblIB01DList_CellMouseDoubleClick(sender As Object, e As CellMouseEventArgs) Handles TblIB01DList.CellMouseDoubleClick
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' Only double-clicks on a row body with a button other than the right one start the
            ' restore. Header, cell-only and right-button double-clicks return without doing
            ' anything.
            If e.Scope <> CellScope.Row OrElse e.Button = MouseButtons.Right Then Return

            '「取込み」ボタンイベント
            BtnEnter_Click(Nothing, Nothing)

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            ' 例外処理
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

    End Sub

    Private Sub TblIB01DList_Sorted(sender As Object, e As EventArgs) Handles TblIB01DList.Sorted
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' Sorting moves rows but keeps their old numbers, so LbcLineNo is rewritten from each
            ' row's new position. For example, the row now at index 0 shows 1.
            For Each line As Row In TblIB01DList.Rows
                line.Cells("LbcLineNo").Value = line.Index + 1                                      '行数採番
            Next
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            ' 例外処理
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 「取込み」ボタン処理　クリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Shadows Sub BtnEnter_Click(sender As Object, e As EventArgs) Handles BtnEnter.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim ib01hForm As New IB01HForm

        Dim checkResult As String
        Dim str_FileList As String
        Dim str_FileMei As String
        Dim str_TrkmMei As String
        Dim str_KaikNend As String
        Dim dt_Sishksn_date As DateTime
        Dim restoreDir As String = Nothing

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            Me.Cursor = Cursors.WaitCursor

            ' 2重起動状態の場合にアラート表示
            Dim proc() As Process
            ' If more than one process with this fixed name is running, the restore is refused
            ' with a warning. The check runs before any file is closed or copied, so returning
            ' here changes nothing.
            proc = System.Diagnostics.Process.GetProcessesByName("BRMain")
            If proc.Count > 1 Then
                Dim msg As String = ""
                msg = msg & "ことなるバージョンのブルーリターンＡが実行中です。" & vbNewLine
                msg = msg & "実行中のブルーリターンＡを終了してからデータの復元をおこなってください。"
                MessageBox.Show(msg, "ブルーリターンＡ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            ' A fresh IB01List is used for each attempt so that values from an earlier attempt do
            ' not carry over. It is placed in the session once its converted file name is set.
            Me._ib01List = New IB01List()

            '取込先指定方法 リムーバブルディスク指定ラジオボタンが選択されている場合 
            If RadioRemovable.Checked Then
                ' A disabled drive list means the last enumeration found no drive. The message is
                ' shown and the radio handler enumerates again, which may re-enable the list for
                ' the next attempt.
                If ComboRemovableList.Enabled = False Then
                    BRAMsgBox.Show(Me, "DAM011E")
                    Me.Cursor = Cursors.Default
                    RadioRemovable_Click(Nothing, Nothing)
                    Exit Sub
                End If

                ' The selected drive text is remembered because refilling the list drops the
                ' selection. If that drive is gone, DropDownClosed clears the grid and rebuilds it
                ' from the combo's current text. If it is still there, the same entry is
                ' reselected and the grid is left as it is.
                Dim drive As String = ComboRemovableList.Text

                '接続されているメディアをリストアップしコンボボックスに格納する
                InitializeComboRemovableList()

                '選択されていたメディアが接続中かどうかを確認する
                Dim index As Integer = ComboRemovableList.FindStringExact(drive)
                If index < 0 Then

                    '接続されていなければ一覧を更新する
                    ComboRemovableList_DropDownClosed(Nothing, Nothing)
                Else
                    ComboRemovableList.SelectedIndex = index

                End If

            End If

            ' Nothing can be restored without a selected row. SetDataCount normally selects the
            ' first row whenever the grid has rows.
            If TblIB01DList.SelectedRows.Count = 0 Then
                BRAMsgBox.Show(Me, "IBM013E")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            Dim selectedRow As Row = TblIB01DList.SelectedRows(0)
            ' The selected row supplies the file name as found (possibly ending .sdf_bk or
            ' .sdf_bkk), the folder where it was found, the year and the timestamp. The timestamp
            ' must match yyyy/MM/dd HH:mm:ss exactly, or ParseExact throws and the general handler
            ' reports the error.
            str_FileMei = selectedRow.Cells("LbcFileMei").Value.ToString()
            str_TrkmMei = selectedRow.Cells("LbcTrkmMei").Value.ToString()                '相対パスはテーブルのTrkm_meiに格納している

            str_KaikNend = CInt(selectedRow.Cells("LbcKaikNend").Value).ToString()
            dt_Sishksn_date = Date.ParseExact(selectedRow.Cells("LbcSishksnDate").Value.ToString(), "yyyy/MM/dd HH:mm:ss", Nothing)

            '取込ファイル名と年度の取得ができたらファイルの存在を確認する
            checkResult = Me._fLayer.CheckFileExist(str_TrkmMei, str_FileMei)
            If checkResult = "" Then
            ElseIf checkResult = "IBM007E" Then

                'clickイベントに処理を渡す
            Else
                BRAMsgBox.Show(Me, checkResult)
                Me.Cursor = Cursors.Default
                Exit Sub
                'ファイルが存在しない場合は中断
            End If

            '復元先のSDFがXX年度以降ならOK（XX年度以外は確認メッセージを出す）
            If Me._editionCheck.GetSingleCAEdition() Then               'CA版の時
                If str_KaikNend <> NCJ_SINKOKU_NENDO Then               '申告年度のデータの復元のみ可

                    BRAMsgBox.Show(Me, "IBM010E", NCJ_SINKOKU_NENDO)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If

            ' Single R and product AC editions accept only 2019. Other editions accept
            ' NCJ_SINKOKU_NENDO and the following year without asking, reject earlier years with
            ' AAM001E, and ask for confirmation with IBM022I for later ones. For example, with
            ' NCJ_SINKOKU_NENDO equal to "2019", "2020" passes, "2018" is rejected and "2021"
            ' needs Yes. The earlier-year test compares strings, which orders these four-digit
            ' years correctly.
            If Me._editionCheck.GetSingleREdition() OrElse Me._editionCheck.GetProductACEdition Then               'ｼﾝｸﾞﾙR/PCACの時
                If str_KaikNend <> "2019" Then               '2019年度のデータの復元のみ可

                    BRAMsgBox.Show(Me, "IBM010E", "2019")
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            Else
                If str_KaikNend <> NCJ_SINKOKU_NENDO Then               '申告年度のデータの復元は
                    If str_KaikNend <> CStr(CInt(NCJ_SINKOKU_NENDO) + 1) Then        '申告年度+1年度のデータの復元は

                        If str_KaikNend < NCJ_SINKOKU_NENDO Then
                            BRAMsgBox.Show(Me, "AAM001E", NCJ_SINKOKU_NENDO)
                            Me.Cursor = Cursors.Default
                            Exit Sub
                            '申告年度+2年度以降のデータの復元のみ確認して取込OK
                        Else
                            If BRAMsgBox.Show(Me, "IBM022I") <> System.Windows.Forms.DialogResult.Yes Then
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If


            '起動中のファイルを閉じ、T500_idxデータを再取得する
            If _khnjhTbl IsNot Nothing Then
                Me._sdfComFLayer.CloseKkSdfFile(CON_PGID, Me._idxTbl, Me._khnjhTbl, False)
            End If
            Me._idxTblAll = Me._sdfComFLayer.SearchT500IdxAll(CON_PGID)
            BRASession.SetAttribute("NCJ.IF_IdxTblAll", _idxTblAll)

            'バックアップファイルの拡張子をsdfに変換
            Me._ib01List.FileNm = RenameBackupFile(str_FileMei)
            BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)

            '復元先ファイルを作る前に、ローカルにコピーしてから壊れていないか確認する
            '（直接SDF操作される方の為）
            restoreDir = System.IO.Path.GetTempFileName
            Dim b As Boolean = Me._sdfComFLayer.CopyKkSdfFile(Me._sdfComFLayer.JoinPath(str_TrkmMei, str_FileMei), restoreDir, True)
            If b = False Then
                BRAMsgBox.Show(Me, "IBM035E")
                If Me._idxTbl IsNot Nothing Then
                    ' Reopens the file that was open before the restore. Its stored Trkm_mei is
                    ' turned into an absolute path and then back into the relative form that
                    ' OpenKkSdfFile receives. The same three lines repeat in every failure branch
                    ' below.
                    Dim path2 As String = Me._sdfComFLayer.GetMasterAbsolutePath(Me._idxTbl.Trkm_mei)             '取込先絶対パス
                    Dim relativePath2 As String = _sdfComFLayer.GetMasterRelativePath(path2, False)                                       '取込先相対パス
                    _sdfComFLayer.OpenKkSdfFile(CON_PGID, relativePath2, path2, _idxTbl.File_mei, Nothing)                   '取込先を元のものに戻す
                End If
                Return
            End If
            ' verifySdf checks the temporary copy. On failure, IBM037E is shown with a fixed
            ' instruction text as its argument.
            Dim verify As Boolean = NichijouCommon.verifySdf(restoreDir)
            If verify = False Then
                BRAMsgBox.Show(Me, "IBM037E", "破損していないデータで復元をおこなってください。")
                If Me._idxTbl IsNot Nothing Then
                    Dim path2 As String = Me._sdfComFLayer.GetMasterAbsolutePath(Me._idxTbl.Trkm_mei)             '取込先絶対パス
                    Dim relativePath2 As String = _sdfComFLayer.GetMasterRelativePath(path2, False)                                       '取込先相対パス
                    _sdfComFLayer.OpenKkSdfFile(CON_PGID, relativePath2, path2, _idxTbl.File_mei, Nothing)                   '取込先を元のものに戻す
                End If
                Return
            End If

            'ファイルチェック
            'SDFファイルを開く
            Dim restoreFi As New System.IO.FileInfo(restoreDir)
            Dim pass As Boolean
            Try
                ' The copy is opened only long enough to read its record. The Finally block closes
                ' it even when CheckPassword throws, and the exception is rethrown to the outer
                ' handler.
                Me._fLayer.OpenSdfForT000Khnjh(restoreFi.DirectoryName, restoreFi.Name)
                ' CheckPassword returns True at once when the file has no password. Otherwise it
                ' shows the password dialog. A False result ends the restore without a further
                ' message, after reopening the previous file.
                pass = Me.CheckPassword(Me._fLayer.SearchKhnjhList())             'パスワードチェック
            Catch ex As Exception
                Throw
            Finally
                Me._fLayer.CloseSdfForT000Khnjh()                                 'SDFファイルを閉じる
            End Try

            If pass Then
            Else
                If Me._idxTbl IsNot Nothing Then
                    Dim path2 As String = Me._sdfComFLayer.GetMasterAbsolutePath(Me._idxTbl.Trkm_mei)             '取込先絶対パス
                    Dim relativePath2 As String = _sdfComFLayer.GetMasterRelativePath(path2, False)                                       '取込先相対パス
                    _sdfComFLayer.OpenKkSdfFile(CON_PGID, relativePath2, path2, _idxTbl.File_mei, Nothing)                   '取込先を元のものに戻す
                End If
                Return                                                            'パスワードチェックNGの場合は終了
            End If

            Dim linkFlg As Boolean
            Try
                ' The copy is opened a second time for the version check. If CheckFileVer returns
                ' False, AZM034E is shown and the restore stops.
                Me._fLayer.OpenSdfForT000Khnjh(System.IO.Path.GetDirectoryName(restoreDir), _
                                               System.IO.Path.GetFileName(restoreDir))
                Dim Commonflayer As New NichijouCommonPLayer
                linkFlg = Commonflayer.CheckFileVer(Me._fLayer.SearchKhnjhList())    'SDFファイルのバージョンチェック

            Catch ex As Exception
                Throw
            Finally
                Me._fLayer.CloseSdfForT000Khnjh()                                   'SDFファイルを閉じる
            End Try

            If linkFlg Then
            Else
                BRAMsgBox.Show(Me, "AZM034E")
                If Me._idxTbl IsNot Nothing Then
                    Dim path2 As String = Me._sdfComFLayer.GetMasterAbsolutePath(Me._idxTbl.Trkm_mei)             '取込先絶対パス
                    Dim relativePath2 As String = _sdfComFLayer.GetMasterRelativePath(path2, False)                                       '取込先相対パス
                    _sdfComFLayer.OpenKkSdfFile(CON_PGID, relativePath2, path2, _idxTbl.File_mei, Nothing)                   '取込先を元のものに戻す
                End If
                Return                                                            'バージョンチェックNGの場合は終了
            End If


            '一覧から選択されたレコードが既に取り込まれているかどうか判断する。
            '　　０件の場合　⇒　新規に取り込む
            If _idxTblAll.Where(Function(a) a.File_mei = Me._ib01List.FileNm).Select(Function(a) a.File_mei).Count = 0 Then

                If Not InsertData(dt_Sishksn_date, str_FileMei, str_TrkmMei) Then
                    '処理が失敗した場合、開いていたファイルが解除されないため、
                    '取込先のファイルを定義し直す
                    If Me._idxTbl IsNot Nothing Then
                        Dim path2 As String = Me._sdfComFLayer.GetMasterAbsolutePath(Me._idxTbl.Trkm_mei)             '取込先絶対パス
                        Dim relativePath2 As String = _sdfComFLayer.GetMasterRelativePath(path2, False)                                       '取込先相対パス
                        _sdfComFLayer.OpenKkSdfFile(CON_PGID, relativePath2, path2, _idxTbl.File_mei, Nothing)                   '取込先を元のものに戻す
                    End If
                    Me.Cursor = Cursors.Default
                    Return
                End If

            Else
                '　１件以上の場合　⇒　取込データの選択画面を表示する
                ib01hForm.ShowDialog()
                ' The dialog's choices come back only through the session, so the local object is
                ' replaced from it.
                Me._ib01List = CType(BRASession.GetAttribute("NCJ.IF_IB01List"), IB01List)

                If Me._ib01List.ClickBtnFlg Then
                    '更新処理へ
                    If Not UpdateData(dt_Sishksn_date, str_FileMei, str_TrkmMei) Then
                        '処理が失敗した場合、開いていたファイルが解除されないため、
                        '取込先のファイルを定義し直す
                        If Me._idxTbl IsNot Nothing Then
                            Dim path2 As String = Me._sdfComFLayer.GetMasterAbsolutePath(Me._idxTbl.Trkm_mei)             '取込先絶対パス
                            Dim relativePath2 As String = _sdfComFLayer.GetMasterRelativePath(path2, False)                                       '取込先相対パス
                            _sdfComFLayer.OpenKkSdfFile(CON_PGID, relativePath2, path2, _idxTbl.File_mei, Nothing)                   '取込先を元のものに戻す
                        End If
                        Me.Cursor = Cursors.Default
                        BRAMsgBox.Show(Me, "IBM035E")
                        Return
                    End If
                ElseIf "中断iuyjklasefndniluioasdjlasdfnasjkl".Equals(Me._ib01List.BkMei) Then
                    '更新の中断
                    '開いていたファイルが解除されないため、
                    '取込先のファイルを定義し直す
                    If Me._idxTbl IsNot Nothing Then
                        Dim path2 As String = Me._sdfComFLayer.GetMasterAbsolutePath(Me._idxTbl.Trkm_mei)             '取込先絶対パス
                        Dim relativePath2 As String = _sdfComFLayer.GetMasterRelativePath(path2, False)                                       '取込先相対パス
                        _sdfComFLayer.OpenKkSdfFile(CON_PGID, relativePath2, path2, _idxTbl.File_mei, Nothing)                   '取込先を元のものに戻す
                    End If
                    Me.Cursor = Cursors.Default
                    Return
                Else
                    'インサート処理へ
                    If Not InsertData(dt_Sishksn_date, str_FileMei, str_TrkmMei) Then
                        '処理が失敗した場合、開いていたファイルが解除されないため、
                        '取込先のファイルを定義し直す
                        If Me._idxTbl IsNot Nothing Then
                            Dim path2 As String = Me._sdfComFLayer.GetMasterAbsolutePath(Me._idxTbl.Trkm_mei)             '取込先絶対パス
                            Dim relativePath2 As String = _sdfComFLayer.GetMasterRelativePath(path2, False)                                       '取込先相対パス
                            _sdfComFLayer.OpenKkSdfFile(CON_PGID, relativePath2, path2, _idxTbl.File_mei, Nothing)                   '取込先を元のものに戻す
                        End If
                        Me.Cursor = Cursors.Default
                        BRAMsgBox.Show(Me, "IBM035E")
                        Return
                    End If
                End If
            End If


            '復元後のファイルをバックアップ
            'バックアップ元の相対パス情報はRelativePathから取得する
            Me._ib01List = CType(BRASession.GetAttribute("NCJ.IF_IB01List"), IB01List)

            Dim ver_relativePath As String = Me._ib01List.RelativePath
            Dim master_absolute As String = Me._sdfComFLayer.GetMasterAbsolutePath(ver_relativePath)        '取込先の絶対パスを取得

            Dim backupPath As String = master_absolute & "\" & Me._ib01List.FileNm
            ' backupPath is the restored file. If it is in use, version-up and backup are skipped:
            ' the success message and the IBM036W warning are shown, and the form closes with the
            ' same session updates as the normal end, but without reopening a file.
            If Me._sdfComFLayer.FileUsingCheck(backupPath) Then
                BRAMsgBox.Show(Me, "IBM023I")
                BRAMsgBox.Show(Me, "IBM036W")
                Nichijou.Common.BRASession.RemoveAttribute("NCJ.IF_IdxTblAll")
                Nichijou.Common.BRASession.RemoveAttribute("NCJ.IF_IB01List")
                Nichijou.Common.BRASession.SetAttribute("NCJ.IF_GamenID", CON_PGID)
                Nichijou.Common.BRASession.SetAttribute("NCJ.IF_HA01_Kousin_Flg", True)
                Me.Cursor = Cursors.Default
                Me.Close()
                Return
            End If

            '復元したデータをバージョンアップ
            Dim NCJ_Remarks_Flg As Boolean = False
            Dim NCJ_Remarks As String = ""
            Dim NCJ_multi_remarks() As String = {""}
            ' SdfVersionUp returns the path of the upgraded file, which may differ from its input.
            ' Application and system exceptions are not rethrown; their message ID and arguments
            ' are kept so that cleanup can run before the message is shown.
            Try
                backupPath = NichijouCommon.SdfVersionUp(Me, backupPath)
            Catch t As BRAApplicationException
                NCJ_Remarks_Flg = True
                NCJ_Remarks = t.MessageID
                NCJ_multi_remarks = t.GetMessageArgs
            Catch t As BRASystemException
                NCJ_Remarks_Flg = True
                NCJ_Remarks = t.MessageID
                NCJ_multi_remarks = t.GetMessageArgs
            Finally

            End Try

            ' When version-up fails, the restore is rolled back. The restored file's index row is
            ' found by name and relative path, and the file is opened to read the record that
            ' CloseKkSdfFile needs. Then the index row and the file are deleted, the index list is
            ' reloaded, and UserInfo.SdfFilePath is cleared.
            If NCJ_Remarks_Flg Then
                'T500_idxデータを再取得
                Me._idxTblAll = Me._sdfComFLayer.SearchT500IdxAll(CON_PGID)

                '復元先ファイルを閉じて削除し、処理を中止する
                Dim t500_act_fn As T500_idx = Me._idxTblAll.Where(Function(a) a.File_mei = Me._ib01List.FileNm AndAlso a.Trkm_mei = Me._ib01List.RelativePath).Select(Function(a) a).ToList()(0)
                Me._fLayer.OpenSdfForT000Khnjh(System.IO.Path.GetDirectoryName(backupPath), System.IO.Path.GetFileName(backupPath))
                Me._sdfComFLayer.CloseKkSdfFile(CON_PGID, t500_act_fn, Me._fLayer.SearchKhnjhList(), False)
                Me._sdfComFLayer.DeleteT500Idx(CON_PGID, Me._ib01List.FileNm, Me._ib01List.RelativePath)
                My.Computer.FileSystem.DeleteFile(backupPath)

                'T500_idxデータを再取得
                Me._idxTblAll = Me._sdfComFLayer.SearchT500IdxAll(CON_PGID)

                UserInfo.SdfFilePath = String.Empty
                BRAMsgBox.Show(Me, NCJ_Remarks, NCJ_multi_remarks)

                Return
            End If

            ' Version-up can change the file name, so FileNm is refreshed from the returned path
            ' before the backup and the reopen use it.
            Dim bakupFi As New System.IO.FileInfo(backupPath)
            Me._ib01List.FileNm = bakupFi.Name

            NichijouCommon.BackupSdfData(Me, backupPath)

            '処理終了後、復元先のファイルを開きなおす
            _sdfComFLayer.OpenKkSdfFile(CON_PGID, ver_relativePath, master_absolute, Me._ib01List.FileNm, Nothing)

            BRAMsgBox.Show(Me, "IBM023I")

            '画面を閉じる
            Nichijou.Common.BRASession.RemoveAttribute("NCJ.IF_IdxTblAll")
            Nichijou.Common.BRASession.RemoveAttribute("NCJ.IF_IB01List")
            Nichijou.Common.BRASession.SetAttribute("NCJ.IF_GamenID", CON_PGID)
            Nichijou.Common.BRASession.SetAttribute("NCJ.IF_HA01_Kousin_Flg", True)
            Me.Cursor = Cursors.Default
            Me.Close()
        Catch ex As BRASystemException
            ' System exceptions go straight to the handler, without the error-log entry written
            ' for other exceptions.
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            ' 例外処理
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' The fields are reloaded from the session on every exit, so they match the session
            ' after the files above were closed and reopened.
            _khnjhTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)                           '「根拠データテーブル」をsessionから取得
            _idxTbl = CType(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)                                 '「Idxファイル」をsessionから取得
            '一時コピーを削除
            If Not String.IsNullOrEmpty(restoreDir) AndAlso File.Exists(restoreDir) Then
                Try
                    File.Delete(restoreDir)
                Catch ex As IOException
                End Try
            End If
            Me.Cursor = Cursors.Default
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

    End Sub

    '「閉じる」ボタン処理　クリックイベント
    Private Sub BtnEsc_Click(sender As Object, e As EventArgs) Handles BtnEsc.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' Closing without a restore still records this screen's ID and sets the update flag,
            ' just as a finished restore does.
            Nichijou.Common.BRASession.RemoveAttribute("NCJ.IF_IdxTblAll")
            Nichijou.Common.BRASession.RemoveAttribute("NCJ.IF_IB01List")
            Nichijou.Common.BRASession.SetAttribute("NCJ.IF_GamenID", CON_PGID)
            Nichijou.Common.BRASession.SetAttribute("NCJ.IF_HA01_Kousin_Flg", True)
            Me.Close()

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            ' 例外処理
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    Private Sub ChkSubFolder_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSubFolder.CheckedChanged
        ' Nothing is refreshed until a folder is shown. The same SAVEDATA and TAIHI checks as the
        ' browse button apply, and then the grid is rebuilt with the new subfolder setting.
        If LblBrowse.Text.Length = 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor

        'サブフォルダチェック変化時に一覧を再表示
        Dim sdf_saveData As String = "*\BlueReturnA\*\SYS\SAVEDATA"
        Dim sdf_taihi As String = "*\BlueReturnA\*\USER\TAIHI"
        If LblBrowse.Text Like sdf_saveData OrElse LblBrowse.Text Like sdf_taihi Then
            BRAMsgBox.Show(Me, "AAM014E")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        System.Windows.Forms.Application.DoEvents()
        UpdateForm()                                                         'MultiRow更新
    End Sub

    Private Sub chkTaishoNenOnly_CheckedChanged(sender As Object, e As EventArgs) Handles chkTaishoNenOnly.CheckedChanged
        ' The year filter is applied while rows are added, not to rows already in the grid, so
        ' toggling it rebuilds the whole list.
        If LblBrowse.Text.Length = 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        '対象年度限定チェック変化時に一覧を再表示
        Dim sdf_saveData As String = "*\BlueReturnA\*\SYS\SAVEDATA"
        Dim sdf_taihi As String = "*\BlueReturnA\*\USER\TAIHI"
        If LblBrowse.Text Like sdf_saveData OrElse LblBrowse.Text Like sdf_taihi Then
            BRAMsgBox.Show(Me, "AAM014E")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        System.Windows.Forms.Application.DoEvents()
        UpdateForm()                                                         'MultiRow更新
    End Sub

    Private Sub bgwFileSearch_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwFileSearch.DoWork
        ' Runs on the BackgroundWorker thread and fills the list that UpdateForm created just
        ' before starting the worker. UpdateForm waits on IsBusy before reading the result.
        _subfolders = GetSubfolders(LblBrowse.Text, _subfolders)
    End Sub

    Private Sub RadioRemovable_Click(sender As Object, e As EventArgs) Handles RadioRemovable.Click
        ' Choosing removable mode disables browsing, refills the drive list, selects the first
        ' drive and rebuilds the grid through DropDownClosed. When the radio is not checked, only
        ' the list is disabled.
        If RadioRemovable.Checked Then
            ComboRemovableList.Enabled = True
            BtnBrowse.Enabled = False

            InitializeComboRemovableList()

            If ComboRemovableList.Items.Count > 0 Then
                ComboRemovableList.SelectedIndex = 0
            End If

            ComboRemovableList_DropDownClosed(Nothing, Nothing)

        Else
            ComboRemovableList.Enabled = False
        End If
    End Sub

    Private Sub RadioReference_CheckedChanged(sender As Object, e As EventArgs) Handles RadioReference.CheckedChanged
        ' Reference mode enables browsing and empties the grid, resetting the count label to 0
        ' until a folder is chosen. Leaving the mode disables the browse button again.
        If RadioReference.Checked Then
            ComboRemovableList.Enabled = False
            BtnBrowse.Enabled = True
            LblBrowse.Text = ""
            TblIB01DList.Rows.Clear()
            LblAmount.Text = "0件のデータ"
        Else
            BtnBrowse.Enabled = False
        End If
    End Sub

    Private Sub ComboRemovableList_Click(sender As Object, e As EventArgs) Handles ComboRemovableList.Click
        ' Each click re-enumerates the drives, so drives inserted after load appear. The selection
        ' resets to the first drive, and the grid reloads when the drop-down closes.
        InitializeComboRemovableList()

        If ComboRemovableList.Items.Count > 0 Then
            ComboRemovableList.SelectedIndex = 0
        End If
    End Sub

    Private Sub ComboRemovableList_DropDownClosed(sender As Object, e As EventArgs) Handles ComboRemovableList.DropDownClosed
        '選択されたタイミングで内容物をクリアする
        LblBrowse.Text = ""
        TblIB01DList.Rows.Clear()
        LblAmount.Text = "0件のデータ"

        If ComboRemovableList.Items.Count > 0 Then
            ComboRemovableList.Enabled = True

            LblBrowse.Text = ComboRemovableList.Text
            UpdateForm()                                                         'MultiRow更新
        Else
            ComboRemovableList.Enabled = False
        End If
    End Sub


#Region "IB01Dの処理はヘルパーメソッドへ"

    '平成29年分所得税対応
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeMultiRow must run after InitializeComponent because it rebinds keys on the
        ' grid created there. The year checkbox caption is then prefixed with a fixed label.
        InitializeMultiRow()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        ' 画面の表示文言に年度を付加する
        Me.chkTaishoNenOnly.Text = "ブルーリターンＡ 2019 " & Me.chkTaishoNenOnly.Text

    End Sub

    ''' <summary>
    ''' MultiRow制御等を初期化する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeMultiRow()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' The grid's default Tab and Enter bindings are removed, and both keys are bound to
            ' CustomNext, so both act the same way in the grid.
            TblIB01DList.ShortcutKeyManager.Unregister(Keys.Tab)
            TblIB01DList.ShortcutKeyManager.Register(New CustomNext(), Keys.Tab)
            TblIB01DList.ShortcutKeyManager.Unregister(Keys.Enter)
            TblIB01DList.ShortcutKeyManager.Register(New CustomNext(), Keys.Enter)
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

    End Sub

    Private Sub InFileSearch(action As Action)
        ' Runs an action with the form locked in search mode. Each listed control's Enabled state
        ' is saved and the control is disabled, and the browse button is relabelled and enabled so
        ' it can cancel. The Finally block restores each saved state, the cursor, the caption and
        ' the grid layout even if the action throws, so a control that was disabled before the
        ' search stays disabled.
        Dim childControls As IEnumerable(Of Control) = New Control() {RadioRemovable, ComboRemovableList, RadioReference, ChkSubFolder, chkTaishoNenOnly, TblIB01DList, BtnEsc, BtnEnter}
        Dim originalText = BtnBrowse.Text
        Dim originalEnabled As Boolean = BtnBrowse.Enabled
        Dim originalStates = childControls.Select(Function(control) Tuple.Create(control.Enabled, control)).ToArray()
        Dim originalCursor As Cursor = Me.Cursor

        Try
            For Each control In childControls
                control.Enabled = False
            Next

            Me.Cursor = Cursors.WaitCursor
            BtnBrowse.Text = "キャンセル"
            BtnBrowse.Enabled = True

            TblIB01DList.SuspendLayout()
            action.Invoke()
        Finally
            For Each state In originalStates
                state.Item2.Enabled = state.Item1
            Next
            Me.Cursor = originalCursor
            BtnBrowse.Text = originalText
            BtnBrowse.Enabled = originalEnabled
            TblIB01DList.ResumeLayout()
        End Try
    End Sub

    Private Sub UpdateForm()
        InFileSearch(
            Sub()
                Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

                Dim i As Integer = 0
                Dim localSdfComFLayer As New SdfFileCommonFLayer

                Try
                    _logger.WriteInfoLog(methodName, "METHOD_START")

                    System.Windows.Forms.Application.DoEvents()

                    'MultiRow更新の為、起動中のファイルを閉じる
                    If _khnjhTbl IsNot Nothing Then
                        ' A local FLayer instance closes the open data file for the duration of
                        ' the scan. The Finally block reopens it.
                        localSdfComFLayer.CloseKkSdfFile(CON_PGID, Me._idxTbl, Me._khnjhTbl, False)
                    End If

                    TblIB01DList.Rows.Clear()

                    Dim fileList() As String

                    ' The flag is cleared so that a Cancel from an earlier scan does not stop this
                    ' one.
                    _fileSearchCancel = False

                    ' A folder that does not exist leaves the grid empty. SetDataCount then shows
                    ' 0 and IBM011E.
                    If Not Directory.Exists(LblBrowse.Text) Then
                        ' 指定されたパスが存在しない場合は一覧を表示しない
                    Else

                        If ChkSubFolder.Checked Then
                            'サブフォルダを検索する場合、バックグラウンド処理で実施する
                            _subfolders = New ArrayList                                             'サブフォルダ格納リスト
                            bgwFileSearch.RunWorkerAsync()                                          'ファイル検索（バックグラウンドで実施）
                            While bgwFileSearch.IsBusy
                                System.Windows.Forms.Application.DoEvents()
                            End While

                            ' The root folder is appended, so the array mixes file and folder
                            ' paths. CheckFileName keeps only entries whose names follow the sdf
                            ' rules.
                            _subfolders.Add(LblBrowse.Text)
                            fileList = CType(_subfolders.ToArray(GetType(String)), String())
                        Else
                            Try
                                fileList = Directory.GetFiles(LblBrowse.Text, "*.*", SearchOption.TopDirectoryOnly)
                            Catch ex As UnauthorizedAccessException
                                ' If access is denied, the array holds one empty entry.
                                ' CheckFileName rejects it because it has no extension, so the
                                ' grid ends up empty.
                                fileList = New String(0) {String.Empty}
                            End Try
                        End If


                        Dim s As Integer = 0                                                            'ファイル検索サーチカウンタ
                        Dim e As Integer = fileList.Count - 1

                        For s = 0 To e
                            System.Windows.Forms.Application.DoEvents()

                            'キャンセルボタンの押下をチェックし、
                            'キャンセル時には検索処理を中止
                            If _fileSearchCancel Then Exit For

                            'ファイル名チェック(形式チェック)
                            If CheckFileName(fileList(s)) Then
                                i += 1
                                ' i counts accepted files and becomes the row number. Once it
                                ' passes NCJ_MAX_REF_FILE_COUNT, IBM000I is shown and the loop
                                ' stops before adding that file. For example, with a limit of 100,
                                ' the 101st accepted file is not listed.
                                If i > NCJConst.NCJ_MAX_REF_FILE_COUNT Then
                                    BRAMsgBox.Show(Me, "IBM000I")
                                    Exit For
                                End If
                                Dim fileName As String = Path.GetFileName(fileList(s))
                                ' UserInfo.SdfFilePath points at each scanned file during the
                                ' loop. It is set back to KkSdfFilePath after the loop.
                                UserInfo.SdfFilePath = fileList(s)

                                '一時フォルダにファイルをコピーした上で開き、会計年度等を取得する。
                                'ファイルが壊れている場合でも後続処理はそのまま実施する。
                                '△コピー先
                                Dim copyFile As String
                                '△復元日時
                                Dim lastWriteTime As DateTime = File.GetLastWriteTime(fileList(s))
                                '△SDFの会計年度
                                Dim splitName() As String
                                Dim newPath As System.IO.FileInfo = New System.IO.FileInfo(fileList(s))
                                'ファイル名を取得
                                Dim newFileName As String = newPath.Name
                                'コピー先（絶対）パスを取得
                                copyFile = _sdfComFLayer.JoinPath("\USER\TAIHI", newFileName)
                                ' The file is copied under USER\TAIHI in the user directory and
                                ' the copy is opened to read its record. The copy is deleted
                                ' afterwards whether or not reading succeeded.
                                copyFile = _sdfComFLayer.JoinPath(UserInfo.UserDirPath, copyFile)
                                'コピーを実施
                                If NichijouCommon.CopyFile(Me, newPath.FullName, copyFile, True) Then
                                    newPath = New System.IO.FileInfo(copyFile)
                                    Try
                                        '△SDFを開き、会計年度、復元日時を取得
                                        _fLayer.OpenSdfForT000Khnjh(newPath.DirectoryName, _
                                                                    newPath.Name)
                                        Dim t_000_khnjh As T000_khnjh = _fLayer.SearchKhnjhList()
                                        ' When no record is returned, the year falls back to the
                                        ' first underscore-separated part of the name, which
                                        ' CheckFileName has already required to be four digits.
                                        ' For example, "2019_A_B_C.sdf" gives 2019.
                                        If t_000_khnjh IsNot Nothing Then
                                            splitName = New String(0) {CStr(t_000_khnjh.Kaik_nend)}
                                            lastWriteTime = t_000_khnjh.Sishksn_date
                                        Else
                                            '△取得できなかった場合はファイル名から判定する。
                                            '△ファイル名をアンダーバーで分解
                                            splitName = fileName.Split("_"c)
                                            '△復元日時をファイルの更新日から判定する。
                                            lastWriteTime = IO.File.GetLastWriteTime(fileList(s))
                                        End If
                                    Catch ex As Exception
                                        '△ファイル名をアンダーバーで分解
                                        splitName = fileName.Split("_"c)
                                    Finally
                                        _fLayer.CloseSdfForT000Khnjh()
                                    End Try
                                    'コピー先のファイル削除
                                    IO.File.Delete(copyFile)
                                Else
                                    ' If the copy fails, the failure is logged with both paths,
                                    ' and the year is taken from the file name.
                                    _logger.WriteErrorLog(methodName, Nothing, "AZM053E", {newPath.FullName, copyFile})
                                    '△ファイル名をアンダーバーで分解
                                    splitName = fileName.Split("_"c)
                                End If

                                ' 対象年度より前のデータは一覧に表示せず、件数にも含めない
                                If Me.chkTaishoNenOnly.Checked AndAlso CInt(splitName(0)) < CInt(NCJ_NENDO) Then
                                    i -= 1
                                Else
                                    'ファイルの保管場所を取得
                                    Dim _Path As String
                                    ' Removing the name from the full path leaves the folder where
                                    ' the file was found. Files that FileUsingCheck reports as in
                                    ' use are skipped without a row.
                                    _Path = fileList(s).Replace(fileName, "")
                                    Dim backupPath As String = _Path & "\" & fileName
                                    If _sdfComFLayer.FileUsingCheck(backupPath) Then
                                        Continue For
                                    Else
                                        TblIB01DList.Rows.Add()
                                        ' A row is added and filled with number i, the timestamp,
                                        ' the file name, its folder and the year. BtnEnter_Click
                                        ' later reads these values back from the cells.
                                        _fLayer.SetRow(TblIB01DList.Rows(TblIB01DList.RowCount - 1), Nothing, Nothing, i, lastWriteTime, fileName, _Path, CInt(splitName(0)))
                                    End If
                                End If
                            End If
                        Next

                        'MultiRowのサイズ調整を行う
                        NichijouCommon.AdjustMultiRow(TblIB01DList)
                        TblIB01DList.Focus()
                    End If

                    ' The current path is restored. The count label is updated, and the first row
                    ' is selected when rows exist.
                    UserInfo.SdfFilePath = UserInfo.KkSdfFilePath
                    SetDataCount()                                                                      'データ件数表示変更

                Finally

                    '閉じていたファイルを開きなおす
                    If _khnjhTbl IsNot Nothing Then
                        ' The file closed at the start is reopened under the master path, and both
                        ' fields are reloaded from the session so that they describe the reopened
                        ' file.
                        localSdfComFLayer.OpenKkSdfFile(CON_PGID, _idxTbl.Trkm_mei, localSdfComFLayer.GetMasterPath, _idxTbl.File_mei, Nothing)
                        _khnjhTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
                        _idxTbl = CType(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)
                    End If
                    _logger.WriteInfoLog(methodName, "METHOD_END")

                End Try
            End Sub)
    End Sub

    ''' <summary>
    ''' データ件数を設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetDataCount()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' The label shows the row count, for example "3件のデータ". With no rows, IBM011E is shown.
            ' Otherwise the first row is selected so that BtnEnter_Click's selected-row check
            ' passes without a click.
            LblAmount.Text = TblIB01DList.RowCount & "件のデータ"

            If TblIB01DList.RowCount = 0 Then
                BRAMsgBox.Show(Me, "IBM011E")
            Else
                TblIB01DList.Rows(0).Selected = True
            End If

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' パスワードをチェックする
    ''' </summary>
    ''' <param name="t000Khnjh"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckPassword(ByVal t000Khnjh As T000_khnjh) As Boolean
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim passCheckFlg As Boolean
        Dim ij02Form As New IJ02Form
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' A file without a password passes without showing a dialog.
            If String.IsNullOrEmpty(t000Khnjh.Pswd_cd) Then
                Return True
            End If

            ' The candidate file's record is put in the session while the dialog is open. The
            ' form's own record is put back right after the dialog closes, so the session again
            ' describes the open data file.
            BRASession.SetAttribute("NCJ.IF_KhnjhTbl", t000Khnjh)
            ij02Form.TopMost = True
            ij02Form.ShowDialog()
            BRASession.SetAttribute("NCJ.IF_KhnjhTbl", _khnjhTbl)

            ' The dialog's result is read from NCJ.NCJ_IF_PswConformFlg; True means the password
            ' was confirmed.
            passCheckFlg = DirectCast(BRASession.GetAttribute("NCJ.NCJ_IF_PswConformFlg"), Boolean)

        Catch
            Throw
        Finally
            ij02Form.Dispose()
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
        Return passCheckFlg
    End Function

    ''' <summary>
    ''' 　ファイル名チェック
    ''' ※拡張子でチェックし、sdf系でない場合即False
    ''' 　Sdfファイルの場合のファイル名
    ''' 　"会計年度":4桁数値
    ''' 　"事業主名":12文字以内
    ''' 　"業種名":6文字以内
    ''' </summary>
    ''' <param name="fileNm"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckFileName(ByVal fileNm As String) As Boolean
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            Dim extension As String = Path.GetExtension(fileNm)
            ' The extension check is case-insensitive. Only .sdf, .sdf_bk and .sdf_bkk pass; any
            ' other extension, including none, returns False.
            If extension.ToLower <> ".sdf" Then
                If extension.ToLower = ".sdf_bk" Then
                ElseIf extension.ToLower = ".sdf_bkk" Then
                Else
                    Return False
                End If
            End If

            Dim splitName() As String
            ' The name without its extension must split into exactly four underscore-separated
            ' parts. The first must be four numeric characters, the second at most 12 characters
            ' and the third at most 6; the fourth is not checked. For example,
            ' "2019_AB_CD_001.sdf" passes, while "2019_AB_CD.sdf" has three parts and fails.
            splitName = Split(Path.GetFileNameWithoutExtension(fileNm), "_")
            If splitName.Length <> 4 Then Return False
            '会計年度
            If splitName(0).Length = 4 AndAlso IsNumeric(splitName(0)) Then
            Else
                Return False
            End If
            '事業主名
            If splitName(1).Length > 12 Then Return False

            '業種名
            If splitName(2).Length > 6 Then Return False


            Dim sdfBackupPath As String = "*\BlueReturnA\*\SYS\SAVEDATA\*"
            Dim txtTaihiPath As String = "*\BlueReturnA\*\USER\TAIHI\*"
            ' These patterns end in *, so files at any depth inside SAVEDATA or TAIHI folders
            ' below the named folder are excluded from the list.
            If (fileNm Like sdfBackupPath) OrElse (fileNm Like txtTaihiPath) Then
                Return False
            End If

            Return True

        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function

    '2016/03/07一時避難SDFファイルの拡張子が確定しなかったため、ファイル名を反映しないことに仕様変更

    ''' <summary>
    ''' バックアップファイルsdf_bk or sdf_bkkの拡張子変更
    ''' </summary>
    ''' <param name="backupFileNm">バックアップファイル</param>
    ''' <returns>拡張子Sdf変換データ</returns>
    ''' <remarks></remarks>
    Private Function RenameBackupFile(ByVal backupFileNm As String) As String
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' Only the extension is replaced, and any folder part is dropped. For example,
            ' "2019_A_B_C.sdf_bkk" becomes "2019_A_B_C.sdf".
            Return System.IO.Path.GetFileNameWithoutExtension(backupFileNm) & ".sdf"
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function

    ''' <summary>
    ''' データの挿入
    ''' </summary>
    ''' <param name="updateDate">更新日時</param>
    ''' <param name="backupFileNm">復元元のファイル名</param>
    ''' <param name="absolutePath">復元元のパス</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function InsertData(ByVal updateDate As DateTime, ByVal backupFileNm As String, ByVal absolutePath As String) As Boolean
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim restoreDestPath As String '復元元のファイルパス
        Dim restoreDestPath2 As String '復元先のファイルパス
        Dim restoreRelativePath As String '復元先の相対パス
        Dim token As String
        Dim existingIdxData As Boolean = False

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            '復元先が決まっていない場合、復元先選択ダイアログを表示する
            If Me._ib01List.RelativePath Is Nothing OrElse String.Empty.Equals(Me._ib01List.RelativePath) Then
                '復元先選択ダイアログを表示
                Dim aa02Form As New AA02Form
                ' With no target folder yet, the name parts are put in the session and the target
                ' dialog is shown. The fourth part loses its last four characters; for example,
                ' "20200101.sdf" becomes "20200101".
                Dim splitfileName() As String = backupFileNm.Split("_"c)
                BRASession.SetAttribute("NCJ.IF_KaikNend", splitfileName(0))
                BRASession.SetAttribute("NCJ.IF_JgynusiMei", splitfileName(1))
                BRASession.SetAttribute("NCJ.IF_GyshMei", splitfileName(2))
                BRASession.SetAttribute("NCJ.IF_FileTime", Mid(splitfileName(3), 1, splitfileName(3).Length - 4))
                aa02Form.TopMost = True
                aa02Form.ShowDialog()

                ' A False flag means the dialog was cancelled. InsertData then returns False, and
                ' the caller reopens the previous file.
                Dim buttonKbnFlag As Boolean = CType(BRASession.GetAttribute("NCJ.IF_ButtonKbnFlag"), Boolean)

                If buttonKbnFlag Then
                    token = CType(BRASession.GetAttribute("NCJ.IF_HozonSaki"), String)
                Else
                    Return False
                End If
            Else
                token = Me._ib01List.RelativePath
            End If

            '復元先が保存先フォルダ配下でない場合はエラー
            Dim Path As String = Me._sdfComFLayer.GetMasterPath
            ' The target must start with the master path. For example, with master "C:\X\DATA",
            ' the target "C:\X\DATA\2019" gives 0 and passes, while "D:\Other" gives -1 and shows
            ' IBM028E.
            If token.IndexOf(Path) <> 0 Then
                BRAMsgBox.Show(Me, "IBM028E", New String(0) {Path})
                Return False
            End If

            _logger.WriteInfoLog(methodName, "METHOD_START")

            '復元先の相対パスを取得
            restoreRelativePath = Me._sdfComFLayer.GetMasterRelativePath(token, False)

            '一覧から選択されたレコードが既に取り込まれているかどうか判断する。
            If _idxTblAll.Where(Function(a) a.File_mei = Me._ib01List.FileNm AndAlso a.Trkm_mei = restoreRelativePath).Select(Function(a) a.File_mei).Count <> 0 Then
                ' An index row with the same name and relative path means this restore overwrites
                ' a known file. _idxTbl is pointed at that row so the row is updated instead of
                ' duplicated.
                _idxTbl = _idxTblAll.Where(Function(a) a.File_mei = Me._ib01List.FileNm AndAlso a.Trkm_mei = restoreRelativePath).Select(Function(a) a).ToList()(0)
                existingIdxData = True
            End If

            restoreDestPath = _sdfComFLayer.JoinPath(absolutePath, backupFileNm)
            restoreDestPath2 = _sdfComFLayer.JoinPath(token, Me._ib01List.FileNm)

            ' The copy is skipped when source and target are the same path, for example when the
            ' selected file already sits in the chosen folder under the converted name.
            If restoreDestPath <> restoreDestPath2 Then
                If Not _sdfComFLayer.CopyKkSdfFile(restoreDestPath, restoreDestPath2, True) Then
                    Return False
                End If
            End If

            Dim restoreT000 As T000_khnjh
            Try
                ' The record is read from the file now in the target folder. A failure to open or
                ' read it returns False.
                Me._fLayer.OpenSdfForT000Khnjh(token, Me._ib01List.FileNm)
                restoreT000 = Me._fLayer.SearchKhnjhList
            Catch ex As Exception
                Return False
            Finally
                Me._fLayer.CloseSdfForT000Khnjh()
            End Try

            '取込時にIDXを保存
            If existingIdxData Then
                Me._fLayer.UpdateT500Idx(restoreT000, Me._idxTbl, updateDate, Me._ib01List.FileNm, restoreRelativePath, restoreT000.Yknendz_kbn_mei, True)
            Else
                Me._fLayer.InsertT500Idx(restoreT000, updateDate, Me._ib01List.FileNm, restoreRelativePath, True)
            End If

            ' The relative target folder is stored and the session updated. BtnEnter_Click reads
            ' it back to locate the file for version-up and backup.
            Me._ib01List.RelativePath = restoreRelativePath

            ' sessionに画面値を格納
            BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)
            Return True
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function

    ''' <summary>
    ''' データの更新（バージョンアップ）
    ''' </summary>
    ''' <param name="updateDate"></param>
    ''' <param name="backupFileNm"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function UpdateData(ByVal updateDate As DateTime, ByVal backupFileNm As String, ByVal selectedAbsolutePath As String) As Boolean
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim ver_relativePath As String '復元先の相対パス
        Dim ver_absolutePath As String '復元先の絶対パス
        Dim khnjhData As T000_khnjh '復元元のマスタデータ
        Dim t500_act_fn As T500_idx '復元先のファイルに紐づくT500_idx
        Dim frompath As String 'コピー元の絶対パス
        Dim topath As String 'コピー先の絶対パス

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            '復元先ファイルを開く
            Me._ib01List = CType(BRASession.GetAttribute("NCJ.IF_IB01List"), IB01List)
            ver_relativePath = Me._ib01List.RelativePath
            ver_absolutePath = Me._sdfComFLayer.GetMasterAbsolutePath(ver_relativePath)        '取込先の絶対パスを取得

            Dim versionUpPath As String = _sdfComFLayer.JoinPath(ver_absolutePath, Me._ib01List.FileNm)
            ' The record is read from the existing target file. If that file is missing, the
            ' record is read from the selected source folder under the converted name. Either
            ' failure returns False.
            If My.Computer.FileSystem.FileExists(versionUpPath) Then
                Try
                    Me._fLayer.OpenSdfForT000Khnjh(ver_absolutePath, Me._ib01List.FileNm)
                    khnjhData = _fLayer.SearchKhnjhList()
                Catch ex As Exception
                    Return False
                Finally
                    Me._fLayer.CloseSdfForT000Khnjh()
                End Try

            Else
                Try
                    Me._fLayer.OpenSdfForT000Khnjh(selectedAbsolutePath, Me._ib01List.FileNm)
                    khnjhData = _fLayer.SearchKhnjhList()
                Catch ex As Exception
                    Return False
                Finally
                    Me._fLayer.CloseSdfForT000Khnjh()
                End Try

            End If


            ' The index row to update is matched by file name and relative path.
            t500_act_fn = Me._idxTblAll.Where(Function(a) a.File_mei = Me._ib01List.FileNm And a.Trkm_mei = Me._ib01List.RelativePath).ToList()(0)


            ' The final argument of UpdateT500Idx is True only in the Secretariat Net edition.
            ' BkMei from the dialog is passed through in both cases.
            If Me._editionCheck.GetSecretariatNetEdition() Then
                Me._fLayer.UpdateT500Idx(khnjhData, t500_act_fn, updateDate, Me._ib01List.FileNm, ver_relativePath, Me._ib01List.BkMei, True)
            Else
                Me._fLayer.UpdateT500Idx(khnjhData, t500_act_fn, updateDate, Me._ib01List.FileNm, ver_relativePath, Me._ib01List.BkMei, False)
            End If

            ' The current target file is copied first under USER\TAIHI in the user directory, so
            ' its contents are kept before it is overwritten.
            frompath = _sdfComFLayer.JoinPath(ver_absolutePath, Me._ib01List.FileNm)
            topath = _sdfComFLayer.JoinPath(_sdfComFLayer.JoinPath(UserInfo.UserDirPath, "\USER\TAIHI"), Me._ib01List.FileNm)
            If frompath <> topath Then
                If Not Me._sdfComFLayer.CopyKkSdfFile(frompath, topath, True) Then
                    Return False
                End If
            End If

            '保存先にコピーするフルパス
            frompath = _sdfComFLayer.JoinPath(selectedAbsolutePath, backupFileNm)
            '保存先のフルパス
            topath = _sdfComFLayer.JoinPath(ver_absolutePath, Me._ib01List.FileNm)

            ' The selected source is then copied over the target. A copy failure returns False,
            ' and the caller shows IBM035E.
            If frompath <> topath Then
                ' 元と先が同じ場所でない場合のみコピーを行う
                ' 同一の場所を指定している場合はコピーを行わない
                If Not Me._sdfComFLayer.CopyKkSdfFile(frompath, topath, True) Then
                    Return False
                End If
            End If

            Return True
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function

    ''' <summary>
    ''' サブフォルダツリーを取得
    ''' </summary>
    ''' <param name="folderName"></param>
    ''' <param name="subFolders"></param>
    ''' <returns></returns>
    ''' <remarks>再帰処理によるサブフォルダの取得処理</remarks>
    Private Function GetSubfolders(ByVal folderName As String, _
                                ByVal subFolders As ArrayList) _
                                As ArrayList

        Try
            'ファイル検索のキャンセルボタンが押されていた場合、処理を終了する
            If _fileSearchCancel Then
                subFolders.Clear()
                Return subFolders
            End If
            'システム属性のフォルダーはチェック対象外とする
            If (My.Computer.FileSystem.GetDirectoryInfo(folderName).Attributes And IO.FileAttributes.System) = IO.FileAttributes.System AndAlso _
                     folderName.Length > 3 Then
                Return subFolders
            End If

            'フォルダー内全てのSDFファイルを取得
            For Each subf As String In My.Computer.FileSystem.GetFiles(folderName, FileIO.SearchOption.SearchTopLevelOnly, "*.sdf*")
                subFolders.Add(subf)
                System.Windows.Forms.Application.DoEvents()
            Next

            ' Each subfolder path is added and then searched recursively. An exception skips the
            ' rest of that folder's contents but keeps everything gathered so far.
            For Each subf As String In Directory.GetDirectories(folderName)
                subFolders.Add(subf)                                                            'フォルダをコレクションに追加

                GetSubfolders(subf, subFolders)                                                 '再度このプロシージャを呼び出し、サブフォルダをたどる
                System.Windows.Forms.Application.DoEvents()
            Next
        Catch ex As System.Exception
            '何もせず次の処理と続行していく
        End Try

        Return subFolders

    End Function

    Private Sub InitializeComboRemovableList()
        ' Lists only ready removable drives, sorted by name, for example "E:\" before "F:\".
        ' Clearing Items also drops the selection, so the callers reselect an entry afterwards.
        Dim removables = (From drive In System.IO.DriveInfo.GetDrives()
                  Where drive.DriveType = IO.DriveType.Removable
                  Where drive.IsReady
                  Order By drive.Name
                  Select drive.Name
                ).ToArray

        ComboRemovableList.Items.Clear()
        ComboRemovableList.Items.AddRange(removables)

    End Sub

#End Region

End Class
End Namespace
