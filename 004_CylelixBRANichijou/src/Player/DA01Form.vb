' Backs up the currently opened KK .sdf data file to a disk folder, a CD/DVD drive or a removable
' drive, and shows that file's header data in a one-row MultiRow grid. Load reads the index and
' header rows from BRASession, shows the source path, the saved backup folder and the target file
' name, and picks the default destination mode from the drives it finds. The write button checks
' the destination, stamps the header's update date, closes the sdf through the shared
' SdfFileCommonFLayer, and copies it by the chosen mode. Its Finally block reopens the sdf
' whenever the close step was reached. The radio-button handlers keep only the selected mode's
' controls enabled, and each successful write ends by closing the form through BtnEsc_Click.
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports System.IO
Imports System.Reflection
Namespace Player
Public Class DA01Form

    ''' <summary>
    ''' Program ID for this screen. It is passed to the code-list lookups, to the sdf close and open
    ''' calls, and to the session when the form closes.
    ''' </summary>
    Const CON_PGID As String = "DA01"

    ''' <summary>
    ''' The logger is named after the declaring class, so every entry from this form carries that
    ''' class name.
    ''' </summary>
    Private _logger As BRALogger = New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)
    ''' <summary>
    ''' One helper builds the paths and closes and reopens the sdf for the whole form.
    ''' BtnHenkou_Click replaces it with a new instance after a folder is saved.
    ''' </summary>
    Private _sdfComFLayer As New SdfFileCommonFLayer

    ''' <summary>
    ''' Sets up the screen from the session rows and the drives present. Any failure is routed to
    ''' BRAExceptionHandler instead of escaping the Load event.
    ''' </summary>
    Private Sub DA01Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            'インデックス情報取得
            Dim idxRow As T500_idx = DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)
            Dim khnjhRow As T000_khnjh = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            ' Both session rows are needed, because the path labels and the grid row are built
            ' from them.
            If idxRow Is Nothing OrElse khnjhRow Is Nothing Then

                'インデックスがない場合
                BRAMsgBox.Show(DirectCast(Me, Windows.Forms.IWin32Window), "DAM000E")
                ' Closes the form straight away. Exit Try then skips the rest of the setup, and
                ' the Finally block still writes the end log.
                BtnEsc_Click(Nothing, Nothing)
                Exit Try
            End If

            ' Shows the absolute master path for the index's Trkm_mei as the source location.
            LblSnsysk.Text = _sdfComFLayer.GetMasterAbsolutePath(idxRow.Trkm_mei)
            'レイアウト領域取得
            Dim UserXmlValue As UserXmlList = BRAUserXml.GetUserXml()

            '初期表示　保存先
            If Directory.Exists(UserXmlValue.BackupFolder) Then
                ' The stored backup folder is shown only while it still exists, so a deleted
                ' folder leaves the label empty and the write check later rejects it.
                LblHznsk.Text = UserXmlValue.BackupFolder
            Else
                LblHznsk.Text = Nothing
            End If

            ' The target name keeps the sdf's base name with a fixed extension. For example,
            ' File_mei "KK001.sdf" gives "KK001.sdf_bk".
            LblFileMei.Text = Path.GetFileNameWithoutExtension(idxRow.File_mei) + ".sdf_bk"

            '最初は”書き込み先 （ハードディスクで選択）”が選択されている状態にする
            Dim saArrayDrive As String()

            '利用可能な論理ドライブの論理ディスク名を取得する
            saArrayDrive = Directory.GetLogicalDrives

            Dim objDrive As DriveInfo

            ' Each logical drive root is sorted by type into the CD list or the removable list.
            ' Removable drives are kept only when IsReady is true, while CD drives are listed even
            ' with no disc.
            For idx As Integer = 0 To saArrayDrive.Count - 1
                ' DriveInfo is built from the drive letter alone. For example, "E:\" becomes "E".
                objDrive = New DriveInfo(saArrayDrive(idx).Substring(0, 1))
                If objDrive.DriveType = DriveType.CDRom Then
                    '他方は「CDドライブ（一覧で選択）」を選択した場合にエラーが発生するので対応を行う
                    ' ComboBoxにドライブを追加
                    CmbDriveList.Items.Add(saArrayDrive(idx))
                ElseIf objDrive.DriveType = DriveType.Removable AndAlso objDrive.IsReady Then
                    '181223_MOD_S
                    '他方は「USBドライブ（一覧で選択）」を選択した場合にエラーが発生するので対応を行う
                    ' ComboBoxにドライブを追加
                    ComboRemovableList.Items.Add(saArrayDrive(idx))
                    '181223_MOD_E
                End If
            Next

            'CDドライブ一覧にデータがある場合、デフォルト値の設定を行う
            If CmbDriveList.Items.Count > 0 Then
                ' The first CD drive is preselected. When no CD drive exists, the CD radio button
                ' is disabled so that mode cannot be chosen.
                CmbDriveList.SelectedIndex = 0
            Else
                '181223
                RadioButton2.Enabled = False
            End If

            '181223
            If ComboRemovableList.Items.Count > 0 Then
                ' A ready removable drive makes removable mode the default, with only the
                ' removable list enabled.
                ComboRemovableList.SelectedIndex = 0
                '181223
                'リムーバブルドライブで選択
                RadioRemovable.Checked = True
                'CD　ドライブ一覧
                CmbDriveList.Enabled = False
                'リムーバル　ドライブ一覧
                ComboRemovableList.Enabled = True
                '保存先
                LblHznsk.Enabled = False
                BtnHenkou.Enabled = False
            Else
                'ハードディスクで選択
                RadioButton1.Checked = True
                '保存先
                LblHznsk.Enabled = True
                ' Without a removable drive, disk-folder mode is the default. The folder label and
                ' its change button are enabled, and both drive lists are disabled.
                BtnHenkou.Enabled = True
                'CD　ドライブ一覧
                CmbDriveList.Enabled = False
                ComboRemovableList.Enabled = False
            End If

            'マルチROWにデータをバインドする
            TblNowSyDataList.Rows.Clear()
            ' The grid always holds exactly one row, filled from the two session rows.
            TblNowSyDataList.Rows.Add()
            SetRow(TblNowSyDataList.Rows(0), idxRow, khnjhRow, LblSnsysk.Text)

            'レイアウト調整
            NichijouCommon.AdjustMultiRow(TblNowSyDataList)

            ' Layout is suspended while every header cell is fitted vertically, then resumed, so
            ' the grid is laid out once rather than once per cell.
            With TblNowSyDataList
                .SuspendLayout()
                For SectionIdx As Integer = 0 To .ColumnHeaders.Count - 1
                    For CellIdx As Integer = 0 To .ColumnHeaders(SectionIdx).Cells.Count - 1
                        .ColumnHeaders(SectionIdx).Cells(CellIdx).PerformVerticalAutoFit()
                    Next
                Next
                .ResumeLayout()
            End With
        Catch ex As BRASystemException
            BRAExceptionHandler.Execute(DirectCast(Me, Windows.Forms.IWin32Window), ex)
        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(DirectCast(Me, Windows.Forms.IWin32Window), ex)
        Finally

            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user pick the disk backup folder and saves the choice to the user XML, so the next
    ''' Load shows it again.
    ''' </summary>
    Private Sub BtnHenkou_Click(sender As Object, e As EventArgs) Handles BtnHenkou.Click
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim folderDialog As New FolderBrowserDialog()
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            'フォルダ選択ダイアログを表示する
            Dim driveName As String = Mid(Application.ExecutablePath, 1, 3)
            folderDialog.ShowNewFolderButton = True
            ' An empty or missing folder starts the dialog at the root of the application's drive;
            ' otherwise it opens at the current folder.
            If (("".Equals(LblHznsk.Text)) OrElse (Not Directory.Exists(LblHznsk.Text))) Then
                folderDialog.SelectedPath = driveName
            Else
                folderDialog.SelectedPath = LblHznsk.Text
            End If
            folderDialog.RootFolder = Environment.SpecialFolder.Desktop
            If folderDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Only an OK result changes the label and the stored setting; a cancel leaves both
                ' unchanged.
                LblHznsk.Text = folderDialog.SelectedPath
                ' UserXmlから設定
                Dim UserXmlValue As UserXmlList = BRAUserXml.GetUserXml()

                '保存先
                UserXmlValue.BackupFolder = LblHznsk.Text

                BRAUserXml.SetUserXml(UserXmlValue)

                ' The helper is replaced with a fresh instance after the new folder is stored.
                _sdfComFLayer = New SdfFileCommonFLayer

            End If
        Catch ex As System.Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(DirectCast(Me, Windows.Forms.IWin32Window), ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Disk-folder mode: only the folder label and its change button stay enabled.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        LblHznsk.Enabled = True
        BtnHenkou.Enabled = True
        CmbDriveList.Enabled = False
        '181223_MOD_S
        ComboRemovableList.Enabled = False
        '181223_MOD_E
    End Sub

    ''' <summary>
    ''' CD mode: only the CD drive list stays enabled.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        LblHznsk.Enabled = False
        BtnHenkou.Enabled = False
        CmbDriveList.Enabled = True
        '181223_MOD_S
        ComboRemovableList.Enabled = False
        '181223_MOD_E
    End Sub


    ''' <summary>
    ''' 書込ボタン処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnEnter_Click(sender As Object, e As EventArgs) Handles BtnEnter.Click
        ' Flow: validate, stamp the date, close the sdf, copy by mode, then reopen in Finally. An
        ' Exit Sub inside the Try still runs Finally, so the sdf is reopened on those paths as
        ' well.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' Counter for the numbered names tried when the user keeps an existing file and asks for a
        ' new name.
        Dim fileCount As Long = 0
        Dim KkDirPath As String = String.Empty
        Dim KkSdfPath As String
        Dim idxRow As T500_idx = Nothing, khnjhRow As T000_khnjh = Nothing

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            Cursor = Cursors.WaitCursor

            '181223_ADD_S
            If RadioRemovable.Checked = True AndAlso ComboRemovableList.Enabled = False Then
                'エラーメッセージ　ユーザーがリムーバル ディスク ドライブを選択するように促す
                BRAMsgBox.Show(DirectCast(Me, Windows.Forms.IWin32Window), "DAM011E")
                ComboRemovableList_DropDown(Nothing, Nothing)
                Cursor = Cursors.Default
                Exit Try
            End If
            '181223_ADD_E

            '11.保存先のチェック
            If Not CheckOnBtnEnterClick() Then
                Cursor = Cursors.Default
                Exit Try
            End If

            'インデックス情報取得
            idxRow = DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)
            khnjhRow = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            ' This absolute path is the copy source for the CD and removable modes. Those branches
            ' capture it in moto before the variable is reused for numbered names.
            KkSdfPath = _sdfComFLayer.JoinPath(_sdfComFLayer.GetMasterAbsolutePath(idxRow.Trkm_mei), idxRow.File_mei)

            'インデックスの更新（SISHKSN_DATEに現在の日付をセット）
            khnjhRow.Sishksn_date = DateTime.Now

            'KK.sdfクローズ
            KkDirPath = _sdfComFLayer.JoinPath(_sdfComFLayer.GetMasterPath(), idxRow.Trkm_mei)
            _sdfComFLayer.CloseKkSdfFile(CON_PGID, idxRow, khnjhRow, False)

            If RadioButton1.Checked Then
                '保存先（ハードディスクで選択）
                Dim saki As String = _sdfComFLayer.JoinPath(LblHznsk.Text, LblFileMei.Text)
                ' An existing target raises two questions. DAM002W Yes overwrites it, DAM003W Yes
                ' writes under a numbered name, and No to both ends without writing.
                If File.Exists(saki) Then
                    If BRAMsgBox.Show(DirectCast(Me, Windows.Forms.IWin32Window), "DAM002W") = Windows.Forms.DialogResult.Yes Then
                        Try
                            ' A delete blocked by an IOException shows IBM034E and leaves through
                            ' Exit Sub, so the Finally block still reopens the sdf.
                            File.Delete(saki)
                        Catch ioEx As IOException
                            BRAMsgBox.Show(DirectCast(Me, Windows.Forms.IWin32Window), "IBM034E")
                            Exit Sub
                        End Try
                        ' Disk mode copies from KkDirPath plus File_mei, which is built from
                        ' GetMasterPath, not the absolute path used by the other modes.
                        If NichijouCommon.CopyFile(Me, _sdfComFLayer.JoinPath(KkDirPath, idxRow.File_mei), saki, True) Then
                            'そのままコピー
                        Else
                            _logger.WriteErrorLog(METHOD_NAME, Nothing, "AZM053E", New String() {_sdfComFLayer.JoinPath(KkDirPath, idxRow.File_mei), saki})
                            Exit Try
                        End If
                    Else
                        If BRAMsgBox.Show(DirectCast(Me, Windows.Forms.IWin32Window), "DAM003W") = Windows.Forms.DialogResult.Yes Then
                            Dim baseName As String = Path.GetFileNameWithoutExtension(LblFileMei.Text)
                            'ファイル名に整理番号を付加する
                            Do
                                fileCount = fileCount + 1
                                KkSdfPath = baseName & "-" & fileCount & ".sdf_bk"
                                saki = _sdfComFLayer.JoinPath(LblHznsk.Text, KkSdfPath)
                                If Not File.Exists(saki) Then
                                    If NichijouCommon.CopyFile(Me, _sdfComFLayer.JoinPath(KkDirPath, idxRow.File_mei), saki, True) Then
                                        Exit Do
                                    End If
                                    _logger.WriteErrorLog(METHOD_NAME, Nothing, "AZM053E", New String() {_sdfComFLayer.JoinPath(KkDirPath, idxRow.File_mei), saki})
                                    Exit Try
                                End If
                            Loop
                        Else
                            Cursor = Cursors.Default
                            Exit Try
                        End If
                    End If
                Else
                    If NichijouCommon.CopyFile(Me, _sdfComFLayer.JoinPath(KkDirPath, idxRow.File_mei), saki, True) Then
                        'そのままコピー
                    Else
                        Exit Try
                    End If
                End If
                ' DAM004I confirms the copy, and execution then reaches the shared close at the
                ' end of the Try.
                BRAMsgBox.Show(DirectCast(Me, Windows.Forms.IWin32Window), "DAM004I")
            Else
                If RadioButton2.Checked Then
                    '保存先（一覧表示で選択）
                    'Vista以降OSであればIMAPIで書き込みを行う
                    If Environment.OSVersion.Version.Major > 5 Then
                        Try
                            ' The source is captured before KkSdfPath is overwritten by the
                            ' numbered-name loop below.
                            Dim moto As String = KkSdfPath
                            '保存先が存在する場合、確認メッセージを表示して前提バックアップ処理する
                            Dim cdSaki = CmbDriveList.SelectedItem.ToString() & LblFileMei.Text
                            ' The target is the drive root plus the backup name. For example,
                            ' "E:\" and "KK001.sdf_bk" give "E:\KK001.sdf_bk".
                            If My.Computer.FileSystem.FileExists(cdSaki) Then
                                ' An empty Yes branch means overwrite: the same path is kept and
                                ' CopyFile below is called with overwrite set to True.
                                If BRAMsgBox.Show(DirectCast(Me, Windows.Forms.IWin32Window), "DAM002W") = Windows.Forms.DialogResult.Yes Then
                                Else
                                    If BRAMsgBox.Show(DirectCast(Me, Windows.Forms.IWin32Window), "DAM003W") = Windows.Forms.DialogResult.Yes Then
                                        'ファイル名に整理番号を付加する
                                        Dim baseName As String = Path.GetFileNameWithoutExtension(cdSaki)
                                        Do
                                            fileCount = fileCount + 1
                                            KkSdfPath = baseName & "-" & fileCount & ".sdf_bk"
                                            cdSaki = _sdfComFLayer.JoinPath(CmbDriveList.SelectedItem.ToString(), KkSdfPath)
                                            If Not File.Exists(cdSaki) Then Exit Do
                                        Loop
                                    Else
                                        Cursor = Cursors.Default
                                        Exit Sub
                                    End If
                                End If
                            End If
                            ' A successful direct copy reports DAM004I and closes the form at
                            ' once, so the shell path below is skipped.
                            My.Computer.FileSystem.CopyFile(moto, cdSaki, True)

                            BRAMsgBox.Show(DirectCast(Me, Windows.Forms.IWin32Window), "DAM004I")
                            BtnEsc_Click(Nothing, Nothing)
                            Exit Sub
                        Catch dirEx As DirectoryNotFoundException
                        Catch ex As Exception
                            BRAMsgBox.Show(DirectCast(Me, Windows.Forms.IWin32Window), "DAM009E")
                            Exit Sub
                        End Try
                    End If
                    '　デバイス（CD/DVD ドライブ）にファイルを書き込む
                    'WindwosXP以降OS/Sevena:2009,2008,Sevena:2008R2以降OS向けの普通の方法で行う
                    Dim CD_XpAfter As String = Environment.GetFolderPath(System.Environment.SpecialFolder.CDBurning) & "\"

                    ' Creates the COM object registered under this CLSID and uses it as a
                    ' Shell32.Shell to reach the drive's shell folder and its verbs.
                    Dim shellAppType1 As Type = Type.GetTypeFromCLSID(New Guid("13709620-C279-11CE-A49E-444553540000"))
                    Dim ws As Shell32.Shell = DirectCast(Activator.CreateInstance(shellAppType1), Shell32.Shell)

                    Dim SakinameXpAfter As String = CmbDriveList.SelectedItem.ToString() & LblFileMei.Text

                    'IMAPIV2でコピー実行
                    Dim fol As Shell32.Folder
                    fol = ws.NameSpace(CmbDriveList.SelectedItem.ToString)

                    ' The shell path stages the file from the absolute master path, the same
                    ' source the Vista branch used.
                    Dim Sakiname As String = _sdfComFLayer.JoinPath(_sdfComFLayer.GetMasterAbsolutePath(idxRow.Trkm_mei), idxRow.File_mei)

                    '保存先CDドライブからファイル存在チェック
                    If File.Exists(CD_XpAfter & LblFileMei.Text) Then
                        My.Computer.FileSystem.DeleteFile(CD_XpAfter & LblFileMei.Text)
                    End If
                    If NichijouCommon.CopyFile(Me, Sakiname, CD_XpAfter & LblFileMei.Text, True) Then
                        ' Waits in a loop until the staged file is visible in the burn folder
                        ' before asking the shell to write.
                        While File.Exists(CD_XpAfter & LblFileMei.Text) = False
                        End While
                    Else
                        Exit Try
                    End If

                    '書込処理実行
                    Dim ft As Shell32.FolderItem = fol.Items.Item()

                    Dim fv As Shell32.FolderItemVerbs = ft.Verbs()

                    Dim wf As Boolean = False
                    ' Invokes the first verb whose display name matches the Japanese write-to-disc
                    ' text. If no verb matches, DAM009E is shown and nothing is burned.
                    For Each fvt As Shell32.FolderItemVerb In fv

                        If fvt.Name Like "*に書き込む*" Then
                            fvt.DoIt()
                            wf = True
                            Exit For
                        End If
                    Next
                    If wf = False Then
                        BRAMsgBox.Show(DirectCast(Me, Windows.Forms.IWin32Window), "DAM009E")
                        Exit Try
                    End If

                Else
                    ' Removable mode copies from moto, the absolute master path, and any exception
                    ' inside it shows DAM010E and ends the click.
                    Try
                        Dim moto As String = KkSdfPath
                        '保存先（リムーバブルドライブで選択）
                        '181223_MOD_S
                        Dim rmvSaki = ComboRemovableList.SelectedItem.ToString() & LblFileMei.Text
                        If My.Computer.FileSystem.FileExists(rmvSaki) Then
                            ' DAM002W Yes keeps the same target name, so the copy below overwrites
                            ' the existing file.
                            If BRAMsgBox.Show(DirectCast(Me, Windows.Forms.IWin32Window), "DAM002W") = Windows.Forms.DialogResult.Yes Then
                                '対象ファイル移動
                                Dim rmvFileInfo As FileInfo = New FileInfo(rmvSaki)
                                Try
                                    Dim fileName As String = rmvFileInfo.FullName
                                    ' Renames the existing file to a timestamped name and straight
                                    ' back. This succeeds only if the file can be moved, and a
                                    ' failure shows IBM034E and ends the click.
                                    rmvFileInfo.MoveTo(rmvFileInfo.FullName + "_" + Now.ToString("yyyyMMddHHmmss"))
                                    rmvFileInfo.MoveTo(fileName)
                                    ' Leaves only this inner Try, so execution continues to the
                                    ' copy below with rmvSaki unchanged.
                                    Exit Try
                                Catch ex As Exception
                                    BRAMsgBox.Show(DirectCast(Me, Windows.Forms.IWin32Window), "IBM034E")
                                    Exit Sub
                                End Try
                            Else
                                If BRAMsgBox.Show(DirectCast(Me, Windows.Forms.IWin32Window), "DAM003W") = Windows.Forms.DialogResult.Yes Then
                                    'ファイル名に整理番号を付加する
                                    Dim baseName As String = Path.GetFileNameWithoutExtension(rmvSaki)
                                    ' Same numbering as disk mode, built from rmvSaki's base name
                                    ' and the selected removable drive root.
                                    Do
                                        fileCount = fileCount + 1
                                        KkSdfPath = baseName & "-" & fileCount & ".sdf_bk"
                                        rmvSaki = _sdfComFLayer.JoinPath(ComboRemovableList.SelectedItem.ToString(), KkSdfPath)
                                        If Not File.Exists(rmvSaki) Then Exit Do
                                    Loop
                                Else
                                    Cursor = Cursors.Default
                                    Exit Sub
                                End If
                            End If
                        End If

                        ' A failed copy exits without a message from this method; on success
                        ' DAM004I is shown and the form is closed below.
                        If NichijouCommon.CopyFile(Me, moto, rmvSaki, True) Then
                            BRAMsgBox.Show(DirectCast(Me, Windows.Forms.IWin32Window), "DAM004I")
                        Else
                            Exit Sub
                        End If
                        '181223_MOD_E
                    Catch ex As Exception
                        BRAMsgBox.Show(DirectCast(Me, Windows.Forms.IWin32Window), "DAM010E")
                        Exit Sub
                    End Try
                End If
            End If

            ' Reached after a completed disk write, a shell burn request or a removable copy, and
            ' closes the screen.
            BtnEsc_Click(Nothing, Nothing)

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(DirectCast(Me, Windows.Forms.IWin32Window), ex)
        Finally

            'KK.sdfオープン
            If KkDirPath.Length > 0 Then
                ' Reopens the sdf from the master directory with the same program ID used to close
                ' it.
                _sdfComFLayer.OpenKkSdfFile(CON_PGID, idxRow.Trkm_mei, KkDirPath, idxRow.File_mei, Nothing)
            End If

            Cursor = Cursors.Default
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub


    ''' <summary>
    ''' Records this screen's ID in the session under NCJ.IF_GamenID, then closes the form. Load and
    ''' the write button also call it directly with Nothing arguments.
    ''' </summary>
    Private Sub BtnEsc_Click(sender As Object, e As EventArgs) Handles BtnEsc.Click
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            BRASession.SetAttribute("NCJ.IF_GamenID", CON_PGID)
            Me.Close()

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(DirectCast(Me, Windows.Forms.IWin32Window), ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' マルチＲＯＷにデータをバインドする
    ''' </summary>
    ''' <param name="rowItem"></param>
    ''' <param name="idxRow"></param>
    ''' <param name="khnjhRow"></param>
    ''' <param name="absolutePath"></param>
    Public Sub SetRow(ByRef rowItem As Row, idxRow As T500_idx, khnjhRow As T000_khnjh, absolutePath As String)
        ' Fills the grid row from the header and index rows. Code lookups for the industry
        ' category and the flag text come from code lists "001" and "003".
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim _nichijoukojCommonFLayer As New NichijouCommonFLayer()

        'T006_CDから該当レコードを抽出
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)


            ' Both code lists are loaded once per call and then filtered in memory.
            Dim GyshKbn As List(Of T006_cd) = _nichijoukojCommonFLayer.SearchCdList("001", CON_PGID)
            Dim NogykngFlg As List(Of T006_cd) = _nichijoukojCommonFLayer.SearchCdList("003", CON_PGID)

            'リストに値をセット
            With rowItem.Cells
                .Item("LbcKaikNend").Value = khnjhRow.Kaik_nend
                .Item("LbcKainNo").Value = khnjhRow.Kain_no
                .Item("LbcJgynusiMei").Value = khnjhRow.Jgynusi_mei
                ' The grid shows one less than Dnpysiban_no. For example, 15 is displayed as 14.
                .Item("LbcSsyswkdnpyNo").Value = khnjhRow.Dnpysiban_no - 1
                ' With no update date, the cell is left untouched rather than cleared.
                If khnjhRow.Sishksn_date.HasValue Then
                    .Item("LbcSishksnDate").Value = khnjhRow.Sishksn_date.Value.ToString("yyyy/MM/dd HH:mm:ss")
                End If
                .Item("LbcVerCd").Value = idxRow.Ver_cd.Trim
                .Item("LbcFileMei").Value = idxRow.File_mei
                ' With no Gysh_kbn value, the cell stays empty; otherwise the code whose trimmed
                ' In_cd equals the value's text supplies Out_cd.
                If idxRow.Gysh_kbn Is Nothing Then
                Else
                    'T006_CDから該当レコードを抽出
                    Dim KbnFilter As List(Of T006_cd) = (From u In GyshKbn _
                              Where (u.Code_kbn = "001" AndAlso u.In_cd.Trim = idxRow.Gysh_kbn.Value.ToString)).ToList()
                    ' If no code matches, indexing element 0 throws. The Catch rethrows, so Load's
                    ' handler receives the exception.
                    .Item("LbcGyshKbn").Value = KbnFilter(0).Out_cd
                End If
                ' The two flags choose the In_cd code shown. Only Nogykng true gives "2", only
                ' Fdsnchntikng true gives "1", and both true gives "3". Nothing or False on both
                ' leaves the cell unset.
                If khnjhRow.Fdsnchntikng_flg Is Nothing OrElse khnjhRow.Fdsnchntikng_flg = False Then
                    If khnjhRow.Nogykng_flg Is Nothing OrElse khnjhRow.Nogykng_flg = False Then
                    Else
                        'T006_CDから該当レコードを抽出
                        Dim KbnFilter As List(Of T006_cd) = (From u In NogykngFlg _
                                  Where (u.Code_kbn = "003" AndAlso u.In_cd.Trim = "2")).ToList()
                        .Item("LbckngFlg").Value = KbnFilter(0).Out_cd
                    End If
                Else
                    If khnjhRow.Nogykng_flg Is Nothing OrElse khnjhRow.Nogykng_flg = False Then
                        'T006_CDから該当レコードを抽出
                        Dim KbnFilter As List(Of T006_cd) = (From u In NogykngFlg _
                                  Where (u.Code_kbn = "003" AndAlso u.In_cd.Trim = "1")).ToList()
                        .Item("LbckngFlg").Value = KbnFilter(0).Out_cd
                    Else
                        'T006_CDから該当レコードを抽出
                        Dim KbnFilter As List(Of T006_cd) = (From u In NogykngFlg _
                                  Where (u.Code_kbn = "003" AndAlso u.In_cd.Trim = "3")).ToList()
                        .Item("LbckngFlg").Value = KbnFilter(0).Out_cd
                    End If
                End If
            End With

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' 11.保存先のチェック
    ''' </summary>
    ''' <returns></returns>
    Private Function CheckOnBtnEnterClick() As Boolean
        ' Returns False after showing a message when the write must not go ahead. The source file
        ' must exist in every mode, while the destination checks apply only to disk-folder mode.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim sakiFileInfo As FileInfo
        Dim Sakiname As String
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            'フォルダー、ファイルが存在しない場合
            If Not File.Exists(UserInfo.KkSdfFilePath) Then
                BRAMsgBox.Show(DirectCast(Me, Windows.Forms.IWin32Window), "DAM000E")
                Return False
            End If

            '保存先が入力あり
            If RadioButton1.Checked Then
                '保存先（ハードディスクで選択）の場合
                '54.保存先チェック
                If LblHznsk.Text = "" Then
                    BRAMsgBox.Show(DirectCast(Me, Windows.Forms.IWin32Window), "AZM000E", "保存先")
                    Return False
                End If

                'DiskFreeチェック
                Try
                    ' Rejects a folder on a CD drive. Exceptions here are swallowed, for example a
                    ' path starting with "\" that gives no valid drive letter, and the checks then
                    ' continue.
                    Dim check_drive As DriveInfo = New DriveInfo(LblHznsk.Text.Substring(0, 1))
                    If check_drive.DriveType = DriveType.CDRom Then
                        BRAMsgBox.Show(DirectCast(Me, Windows.Forms.IWin32Window), "DAM008E")
                        Return False
                    End If
                Catch ex As Exception
                    'Thrown away
                End Try

                ' Paths that begin with "\" skip the free-space test, because no drive letter can
                ' be taken from them.
                If "\".Equals(Strings.Left(LblHznsk.Text, 1)) Then
                Else

                    Try
                        ' Uses the first two characters as the drive name, such as "D:". A 50 MB
                        ' sdf against 30 MB of free space fails with DAM001E, as does any error
                        ' while reading either value.
                        Dim check_drive As DriveInfo = New DriveInfo(Strings.Left(LblHznsk.Text, 2))
                        sakiFileInfo = New FileInfo(UserInfo.KkSdfFilePath)
                        '保存ディスクの空き容量がKk.sdfのファイルサイズより少ない場合
                        If sakiFileInfo.Length > check_drive.TotalFreeSpace Then
                            BRAMsgBox.Show(DirectCast(Me, Windows.Forms.IWin32Window), "DAM001E")
                            Return False
                        End If
                    Catch ex As Exception
                        BRAMsgBox.Show(DirectCast(Me, Windows.Forms.IWin32Window), "DAM001E")
                        Return False
                    End Try
                End If
                '保存ディレクトリ存否チェック　存在しないときはメッセージを出してエラーで戻る
                'フォルダー、ファイルが存在しない場合
                Sakiname = LblHznsk.Text
                ' The folder must exist. An existing target file must also not be read-only,
                ' because disk mode deletes and overwrites it.
                If Not Directory.Exists(Sakiname) Then
                    BRAMsgBox.Show(DirectCast(Me, Windows.Forms.IWin32Window), "DAM007E")
                    Return False
                Else
                    '保存先にファイルが存在し、書き込み禁止属性がある場合
                    Sakiname = _sdfComFLayer.JoinPath(LblHznsk.Text, LblFileMei.Text)
                    sakiFileInfo = New FileInfo(Sakiname)
                    '保存先にファイルがある場合処理
                    If (File.Exists(Sakiname)) Then
                        sakiFileInfo = New FileInfo(Sakiname)
                        'ファイル 書き込み禁止チェック
                        If sakiFileInfo.IsReadOnly Then
                            'ファイルに書き込められません。中止します。
                            BRAMsgBox.Show(DirectCast(Me, Windows.Forms.IWin32Window), "DAM005E")
                            Return False
                        End If
                    End If
                End If
                Return True
            End If

            ' CD and removable modes need only the source file to exist here; their targets are
            ' handled in the write branches.
            Return True
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Rescans removable drives each time the list opens. It is also called directly from the write
    ''' check and from the removable radio button.
    ''' </summary>
    Private Sub ComboRemovableList_DropDown(sender As Object, e As EventArgs) Handles ComboRemovableList.DropDown
        ' The data source is cleared before Items.Clear, because WinForms does not allow Items to
        ' be changed while a DataSource is bound.
        ComboRemovableList.DataSource = Nothing
        ComboRemovableList.Items.Clear()
        Dim strArrayDrive As String()
        'Step.1 利用可能な論理ドライブの論理ディスク名を取得する
        strArrayDrive = Directory.GetLogicalDrives

        Dim objDrive As DriveInfo

        'Step.2 存在する全てのドライブの種類、利用可否をチェックする
        For idx As Integer = 0 To strArrayDrive.Count - 1
            objDrive = New DriveInfo(strArrayDrive(idx).Substring(0, 1))
            ' Only removable drives that report IsReady are listed, so a drive with no media is
            ' left out.
            If objDrive.DriveType = DriveType.Removable AndAlso objDrive.IsReady Then
                ComboRemovableList.Items.Add(strArrayDrive(idx))
            End If
        Next

        ' The list is enabled with its first drive selected only when at least one drive was
        ' found. Otherwise it is disabled, which is the state the write button tests to detect a
        ' missing drive.
        If ComboRemovableList.Items.Count > 0 Then
            ComboRemovableList.Enabled = True
            ComboRemovableList.SelectedIndex = 0
        Else
            ComboRemovableList.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Handles Click rather than CheckedChanged. Each click disables the folder and CD controls and
    ''' rescans the removable drives.
    ''' </summary>
    Private Sub RadioRemovable_Click(sender As Object, e As EventArgs) Handles RadioRemovable.Click
        'リムーバル　ドライブ一覧ラジオボタン
        LblHznsk.Enabled = False
        BtnHenkou.Enabled = False
        CmbDriveList.Enabled = False
        '初期設定
        ComboRemovableList_DropDown(Nothing, Nothing)

    End Sub
End Class
End Namespace
