' Shows the index-table entries read from the session in a MultiRow list and lets the user
' overwrite a chosen entry's file in place, save it under a new master folder, or leave with F12.
' Load builds one row per list entry and stores that entry's list position in the number cell's
' Tag. CellEnter and both button handlers use the Tag to reach the matching T500_idx entry. Each
' path that closes the form first writes _kakuninSucess to the NCJ.IF_IdxZumiFlag session key. The
' constructor rebinds Tab and Enter, and the three key overrides send Enter when the remark cell
' reaches its maximum length.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util
Imports System.IO

Namespace Player
''' <summary>
''' 上書き確認画面(ZH_EA02)
''' </summary>
''' <remarks></remarks>
Public Class EA02Form
    Inherits BaseForm.BRABaseForm
    ''' <summary>
    ''' One empty strip serves every text editor the list opens; giving it to the editor replaces
    ''' the default edit context menu of the remark cell.
    ''' </summary>
    Private ReadOnly _emptyContextMenu As New ContextMenuStrip()

#Region "メンバ変数"
    ''' <summary>ロガー</summary>
    Private _logger As BRALogger

    ''' <summary>UserXmlListオブジェクト</summary>
    Private _userXmlList As UserXmlList

    ''' <summary>インデックスTBLリストオブジェクト</summary>
    Private _indexTblList As List(Of T500_idx)

    ''' <summary>管理情報TBLオブジェクト</summary>
    Private _khnjhTbl As T000_khnjh

    ''' <summary>サーバー保存先</summary>
    Private _filePath As String

    ''' <summary>台帳登録メソッド成功失敗</summary>
    Private _kakuninSucess As Boolean

    ''' <summary>インデックスTBL抽出件数</summary>
    Private _ksnCnt As Integer

    ''' <summary>
    ''' SDFファイルクラスCOMMON
    ''' </summary>
    ''' <remarks></remarks>
    Private _sdfComFLayer As SdfFileCommonFLayer

    ''' <summary>フラグ</summary>
    Private _keyDownFlg As Boolean
    ''' <summary>フラグ</summary>
    Private _keyUpFlg As Boolean
    ''' <summary>フラグ</summary>
    Private _keyPressFlg As Boolean
#End Region

    ''' <summary>
    ''' 画面ロードイベント
    ''' </summary>
    ''' <param name="sender">イベント発生画面オブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub EA02Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim strMethod As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim i As Integer = 0

        Dim cdTbl As List(Of T006_cd)
        Dim eA02FLayer As EA02FLayer

        ' Both lists are rebuilt on each loop pass, and only their first element is written to a
        ' cell.
        Dim sfgyusy As List(Of String) = New List(Of String)()
        Dim sfkengyo As List(Of String) = New List(Of String)()

        Try
            _logger.WriteInfoLog(strMethod, "METHOD_START", Nothing, Nothing)

            'sdfファイルクラスCOMMON作成
            _sdfComFLayer = New SdfFileCommonFLayer()

            ' These session values are cast without checks, so the list must be non-null and hold
            ' at least one entry. Rows(0) is read after the loop, and an empty list makes that
            ' read throw into the generic handler below.
            _khnjhTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            _indexTblList = CType(BRASession.GetAttribute("NCJ.IF_IdxTblAll"), List(Of T500_idx))
            _filePath = CType(BRASession.GetAttribute("NCJ.IF_HozonSaki"), String)

            cdTbl = New List(Of T006_cd)

            'FLAYERから検索しtrueなら検索できた場合
            eA02FLayer = New EA02FLayer()
            ' Code rows are loaded once. Each row is then matched in memory by Code_kbn: 001 gives
            ' industry names and 003 gives review-category names.
            cdTbl = eA02FLayer.SearchCdTblData()

            ' The user settings supply WorkFolder, which both button handlers use to build the
            ' local copy path.
            _userXmlList = BRAUserXml.GetUserXml()

            ' Rows are created in list order, so row i first shows _indexTblList(i). The click
            ' handlers look up the list by the list position kept in each row's number cell.
            OverrideConfirmList.RowCount = _indexTblList.Count

            ' Both buttons are enabled inside the loop, so they are switched on only when at least
            ' one row is built.
            For i = 0 To _indexTblList.Count - 1 Step 1

                CType(OverrideConfirmList.Rows(i), Section).Cells("LbcNo").Value = i + 1
                ' Value shows the one-based number and Tag keeps the zero-based position. A later
                ' sort renumbers Value but leaves Tag, so handlers still reach the right entry.
                CType(OverrideConfirmList.Rows(i), Section).Cells("LbcNo").Tag = i
                ' Shows the absolute master folder derived from Trkm_mei, not the stored name
                ' itself.
                CType(OverrideConfirmList.Rows(i), Section).Cells("LbcTrkmMei").Value = _sdfComFLayer.GetMasterAbsolutePath(_indexTblList(i).Trkm_mei)
                CType(OverrideConfirmList.Rows(i), Section).Cells("LbcFileMei").Value = _indexTblList(i).File_mei
                CType(OverrideConfirmList.Rows(i), Section).Cells("LbcKainNo").Value = _indexTblList(i).Kain_no
                CType(OverrideConfirmList.Rows(i), Section).Cells("LbcJgynusiMei").Value = _indexTblList(i).Jgynusi_mei
                CType(OverrideConfirmList.Rows(i), Section).Cells("LbcSskCd").Value = _indexTblList(i).Ssk_cd

                '業種のコードに対応する種目名の取得
                sfgyusy = cdTbl.Where(Function(cn As T006_cd) cn.Code_kbn = "001" _
                                          AndAlso cn.In_cd.TrimEnd() = Convert.ToString(_indexTblList(i).Gysh_kbn)).Select(Function(cn As T006_cd) cn.Out_cd).ToList()

                ' The first match is taken. If no code row has Code_kbn 001 and a trimmed In_cd
                ' equal to Gysh_kbn, the list is empty, this read throws and the load stops.
                CType(OverrideConfirmList.Rows(i), Section).Cells("LbcGyosyu").Value = sfgyusy(0)

                ' The flag pair selects the Code_kbn 003 entry. Both flags set gives In_cd 3, only
                ' Fdsnchntikng_flg gives 1, only Nogykng_flg gives 2, and neither gives an empty
                ' label. Example: True and False selects In_cd 1.
                If _indexTblList(i).Fdsnchntikng_flg AndAlso _indexTblList(i).Nogykng_flg Then
                    '検討区分名の取得(農業地区)
                    sfkengyo = cdTbl.Where(Function(cn As T006_cd) "003".Equals(cn.Code_kbn) _
                                               AndAlso cn.In_cd.TrimEnd() = "3").Select(Function(cn As T006_cd) cn.Out_cd).ToList()
                Else
                    If _indexTblList(i).Fdsnchntikng_flg Then
                        '検討区分名の取得(都市再生地区)
                        sfkengyo = cdTbl.Where(Function(cn As T006_cd) cn.Code_kbn = "003" _
                                                   AndAlso cn.In_cd.TrimEnd() = "1").Select(Function(cn As T006_cd) cn.Out_cd).ToList()
                    Else
                        If _indexTblList(i).Nogykng_flg Then
                            '検討区分名の取得(農業地区)
                            sfkengyo = cdTbl.Where(Function(cn As T006_cd) cn.Code_kbn = "003" _
                                                       AndAlso cn.In_cd.TrimEnd() = "2").Select(Function(cn As T006_cd) cn.Out_cd).ToList()
                        Else
                            ' With neither flag set, a one-item list holding an empty string lets
                            ' the (0) read below succeed without a code lookup.
                            sfkengyo = New List(Of String)
                            sfkengyo.Add("")
                        End If

                    End If
                End If
                ' As with the industry name, a flag case with no matching code row leaves the list
                ' empty and this read throws.
                CType(OverrideConfirmList.Rows(i), Section).Cells("LbcKengyo").Value = sfkengyo(0)
                CType(OverrideConfirmList.Rows(i), Section).Cells("TxtBk").Value = _indexTblList(i).Bk_mei
                CType(OverrideConfirmList.Rows(i), Section).Cells("LbcKaikNend").Value = _indexTblList(i).Kaik_nend

                ' Update_date passes through Convert.ToDateTime, so a null value shows as
                ' DateTime.MinValue and an unparsable string throws.
                Dim upDateDateString As String = ""
                'DateTime型にしてフォーマットを変換して代入
                upDateDateString = Hitachi.Cocktail.NXpand.Util.NXDateFormat.Format("yyyy/MM/dd HH:mm:ss", Convert.ToDateTime(_indexTblList(i).Update_date), Hitachi.Cocktail.NXpand.Util.NXDateFormatAttribute.DEFAULT)

                CType(OverrideConfirmList.Rows(i), Section).Cells("LbcSishksnDate").Value = upDateDateString
                CType(OverrideConfirmList.Rows(i), Section).Cells("LbcSaisyuDenpyoBno").Value = _indexTblList(i).Ssyswkdnpy_no

                'True(元から設定されていれば)
                BtnOverWrite.Enabled = True
                'True(元から設定されていれば)
                BtnSave.Enabled = True

            Next

            '一覧の行間を調整する
            NichijouCommon.AdjustMultiRow(OverrideConfirmList)

            'カレントセルを設定
            OverrideConfirmList.CurrentCellPosition = New CellPosition(CType(OverrideConfirmList.Rows(0), Section).Index, "LbcNo")

            ' Closed once every row's code lookup and date formatting is done.
            DBConnection.CloseDB()

            'フォーカスセット
            CType(OverrideConfirmList.Rows(0), Section).Selected = True

            ' A completed load clears the interruption flag; only the F12 handler sets it to True.
            BRASession.SetAttribute("NCJ.IF_EA01_TYUDAN_FLG", False)
        Catch ex As BRASystemException
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            ' BRASystemException goes to the handler without a log entry here, while other
            ' exceptions are logged with ZZM499E first.
            _logger.WriteErrorLog(strMethod, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethod, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 上書きボタンイベント
    ''' </summary>
    ''' <param name="sender">イベント発生画面オブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub BtnOverWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOverWrite.Click
        Dim strMethod As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim index As Integer = 0
        Dim curRow As Row

        Dim eA02FLayer As EA02FLayer
        Dim indexTbl As T500_idx

        Dim bikou As String = ""
        Dim upDate As DateTime = New DateTime()
        Dim newFilePath As String = ""
        Dim beforeFilePath As String = ""
        Dim ksnCnt As Integer = 0 'インデックスTBL抽出件数
        ' TempKsnCnt holds the count kept in the list entry, and ksnCnt holds the count queried
        ' again at click time.
        Dim TempKsnCnt As Integer = 0 'インデックスTBL抽出件数(一時保存)

        Try
            _logger.WriteInfoLog(strMethod, "METHOD_START", Nothing, Nothing)
            Me.Cursor = Cursors.WaitCursor
            ' Moving focus and calling EndEdit commits any pending remark text to the cell before
            ' its Value is read.
            BtnOverWrite.Focus()
            OverrideConfirmList.EndEdit()
            curRow = OverrideConfirmList.CurrentRow
            ' The Tag, not the displayed number, gives the list position, so the lookup stays
            ' correct after a sort.
            index = CInt(CType(curRow, Section).Cells("LbcNo").Tag)
            ' A Nothing cell gives an empty remark; any other value is trimmed with NXStringUtil.
            If CType(curRow, Section).Cells("TxtBk").Value Is Nothing Then
                bikou = ""
            Else
                bikou = NXStringUtil.Trim(CType(curRow, Section).Cells("TxtBk").Value.ToString)
            End If

            eA02FLayer = New EA02FLayer()

            '対象のインデックステーブル位置データが使用中ならメッセージ
            If _indexTblList(index).Ht_flg Then
                '対象のインデックステーブル情報がはーぶ状態なのでメッセージを表示する
                BRAMsgBox.Show(Me, "EAM000E", _indexTblList(index).File_mei)
                ' A set Ht_flg blocks registration. The form still closes below, with IdxZumiFlag
                ' False.
                _kakuninSucess = False
            Else
                'インデックスTBL抽出件数切り替え
                TempKsnCnt = Convert.ToInt32(_indexTblList(index).Ksn_cnt)
                ' Registration needs the stored count and a fresh count for the same File_mei and
                ' Trkm_mei to be equal. Example: stored 3 and fetched 3 give a difference of 0 and
                ' proceed; fetched 4 shows EAM006E.
                ksnCnt = eA02FLayer.SearchIdxTblKsnCnt(_indexTblList(index).File_mei, _indexTblList(index).Trkm_mei)
                'EA01で抽出した件数と一緒かどうか？
                If ksnCnt - TempKsnCnt = 0 Then
                    '台帳登録
                    _kakuninSucess = True

                Else
                    '不一致メッセージを表示する
                    BRAMsgBox.Show(Me, "EAM006E")
                    _kakuninSucess = False

                End If
            End If

            If _kakuninSucess Then
                'パス結合
                newFilePath = UserInfo.UserDirPath & _userXmlList.WorkFolder & "\" & _indexTblList(index).File_mei
                ' The source is the server save folder taken from the session. The file is copied
                ' first to the user's work folder, then to the master folder for Trkm_mei, and
                ' each copy is skipped when both paths are the same string.
                beforeFilePath = _filePath & "\" & _indexTblList(index).File_mei
                If newFilePath.Equals(beforeFilePath) Then
                    'ファイル比較
                    '同じ場合は処理なし
                Else
                    ' A failed copy returns before the session flag is set or the form closes, so
                    ' the form stays open; Finally still resets the cursor.
                    If Not NichijouCommon.CopyFile(Me, beforeFilePath, newFilePath, True) Then
                        _logger.WriteErrorLog(strMethod, Nothing, "AZM053E", New String() {beforeFilePath, newFilePath})
                        Return
                    End If
                End If

                'パス結合
                newFilePath = _sdfComFLayer.GetMasterAbsolutePath(_indexTblList(index).Trkm_mei) & "\" & _indexTblList(index).File_mei
                ' The second copy reuses beforeFilePath as its source, so both targets receive the
                ' server file.
                If newFilePath.Equals(beforeFilePath) Then
                    'ファイル比較
                    '同じ場合は処理なし
                Else
                    If Not NichijouCommon.CopyFile(Me, beforeFilePath, newFilePath, True) Then
                        _logger.WriteErrorLog(strMethod, Nothing, "AZM053E", New String() {beforeFilePath, newFilePath})
                        Return
                    End If
                End If

                ' The entry is updated with the trimmed remark, the source file's last write time
                ' and the management table from the session.
                indexTbl = _indexTblList(index)
                'ファイル作成日時
                upDate = File.GetLastWriteTime((beforeFilePath))

                eA02FLayer.UpdateIndexTbl(indexTbl, bikou, upDate, _khnjhTbl)

            End If
            ' Written on every path that reaches here, so the blocked and count-mismatch cases
            ' store False.
            BRASession.SetAttribute("NCJ.IF_IdxZumiFlag", _kakuninSucess)

            ' The form closes even when registration was refused.
            Me.Close()

        Catch ex As BRASystemException
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(strMethod, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me.Cursor = Cursors.Default
            _logger.WriteInfoLog(strMethod, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 登録ボタンイベント
    ''' </summary>
    ''' <param name="sender">イベント発生画面オブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim strMethod As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim bInsokaru As Boolean = True

        Dim bikou As String = ""
        Dim foldarPath As Boolean = False
        Dim index As Integer = 0
        Dim curRow As Row
        Dim filePath As String = ""
        Dim insFilepath As String = ""

        Dim eA02FLayer As EA02FLayer

        Dim ib04 As IB04Form
        Dim fnPath As String
        Dim insFilemei As String
        Dim sInput As String = ""
        Dim sOutput As Boolean = False

        Try
            _logger.WriteInfoLog(strMethod, "METHOD_START", Nothing, Nothing)
            Me.Cursor = Cursors.WaitCursor
            BtnSave.Focus()
            OverrideConfirmList.EndEdit()
            curRow = OverrideConfirmList.CurrentRow
            index = CInt(CType(curRow, Section).Cells("LbcNo").Tag)
            If CType(curRow, Section).Cells("TxtBk").Value Is Nothing Then
                bikou = ""
            Else
                bikou = NXStringUtil.Trim(CType(curRow, Section).Cells("TxtBk").Value.ToString)
            End If


            ' sInput is the master root path. A chosen folder is accepted only when its path
            ' starts with this string.
            sInput = _sdfComFLayer.GetMasterPath()
            ' The folder dialog repeats until the user cancels or picks a folder under the master
            ' root whose relative path no list entry already uses.
            While sOutput = False

                ib04 = New IB04Form()
                ib04.ShowDialog()
                ' The folder picked in IB04Form is read back from this session key, and Nothing is
                ' handled as a cancel.
                fnPath = DirectCast(BRASession.GetAttribute("NCJ.IF_New_Folder_Path"), String)

                If (fnPath IsNot Nothing) Then
                    Dim strNewFolderPath As String = fnPath

                    ' Prefix test. With sInput "\\root" and the choice "\\root\\a", length 6 <= 9
                    ' and Substring(0, 6) equals sInput, so it passes. The length check runs first
                    ' so that a shorter path never reaches an out-of-range Substring.
                    If (sInput.Length <= strNewFolderPath.Length AndAlso sInput.Equals(strNewFolderPath.Substring(0, sInput.Length))) Then
                        sOutput = True

                        '入力した台帳名はサーバーに存在するか
                        bInsokaru = HasExistedFolder(_sdfComFLayer.GetMasterRelativePath(strNewFolderPath, False))
                        ' HasExistedFolder returns True when the relative path matches no entry's
                        ' Trkm_mei, so True here means the folder is not yet used in the list.
                        If bInsokaru Then
                            ' Same two-step copy as the overwrite handler: the server file goes to
                            ' the work folder, then into the chosen folder.
                            insFilepath = _filePath & "\" & _indexTblList.Item(index).File_mei
                            filePath = UserInfo.UserDirPath & _userXmlList.WorkFolder & "\" & _indexTblList.Item(index).File_mei
                            If filePath.Equals(insFilepath) Then
                                'ファイル比較
                                '同じ場合は処理なし
                            Else
                                If Not NichijouCommon.CopyFile(Me, insFilepath, filePath, True) Then
                                    _logger.WriteErrorLog(strMethod, Nothing, "AZM053E", New String() {insFilepath, filePath})
                                    ' A failed copy returns with the form open; Finally still
                                    ' clears the session folder path and the cursor.
                                    Return
                                End If
                            End If

                            filePath = strNewFolderPath & "\" & _indexTblList.Item(index).File_mei
                            If filePath.Equals(insFilepath) Then
                                'ファイル比較
                                '同じ場合は処理なし
                            Else
                                If Not NichijouCommon.CopyFile(Me, insFilepath, filePath, True) Then
                                    _logger.WriteErrorLog(strMethod, Nothing, "AZM053E", New String() {insFilepath, filePath})
                                    Return
                                End If
                            End If

                            'ファイル名はindexテーブル位置情報に設定されている
                            insFilemei = _indexTblList.Item(0).File_mei
                            ' The insert receives the path relative to the master root, not the
                            ' absolute folder the user chose.
                            strNewFolderPath = _sdfComFLayer.GetMasterRelativePath(strNewFolderPath, False)

                            eA02FLayer = New EA02FLayer()

                            eA02FLayer.InsertIndexTbl(insFilemei, strNewFolderPath, bikou, _khnjhTbl)


                            ' foldarPath is set only here, so the session flag is written and the
                            ' form closes only after a successful insert. A cancel leaves the form
                            ' open.
                            foldarPath = True
                            _kakuninSucess = True

                        Else
                            '入力した台帳名が存在しない場合メッセージを表示する
                            BRAMsgBox.Show(Me, "EAM005E")

                            ' A folder already used by the list keeps sOutput False, so the dialog
                            ' opens again.
                            sOutput = False
                        End If
                    Else
                        '入力した台帳名が存在しない場合メッセージを表示する
                        BRAMsgBox.Show(Me, "IBM028E", sInput)

                        ' A folder outside the master root shows IBM028E with the root path and
                        ' loops back to the dialog.
                        sOutput = False
                    End If
                Else
                    ' Cancel ends the loop without registering anything or closing the form.
                    foldarPath = False
                    _kakuninSucess = False
                    sOutput = True
                End If
            End While

            If foldarPath Then

                BRASession.SetAttribute("NCJ.IF_IdxZumiFlag", _kakuninSucess)

                Me.Cursor = Cursors.Default

                Me.Close()
            End If

        Catch ex As BRASystemException
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(strMethod, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me.Cursor = Cursors.Default
            ' Removing the key on every exit keeps the next click from reading a folder left over
            ' from this one.
            BRASession.RemoveAttribute("NCJ.IF_New_Folder_Path")
            _logger.WriteInfoLog(strMethod, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' セル進入時
    ''' </summary>
    ''' <param name="sender">イベント発生画面オブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub OverrideConfirmList_CellEnter(ByVal sender As System.Object, ByVal e As GrapeCity.Win.MultiRow.CellEventArgs) Handles OverrideConfirmList.CellEnter
        Dim index As Integer = 0
        Dim curRow As Row
        curRow = OverrideConfirmList.CurrentRow
        index = CInt(CType(curRow, Section).Cells("LbcNo").Tag)
        ' The overwrite button follows the current row. It is disabled when that row's master
        ' folder is missing on disk, because the overwrite copies into that folder.
        Dim path As String = _sdfComFLayer.GetMasterAbsolutePath(_indexTblList(index).Trkm_mei)
        If Not System.IO.Directory.Exists(path) Then
            BtnOverWrite.Enabled = False
        Else
            BtnOverWrite.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' コントロール表示
    ''' </summary>
    ''' <param name="sender">イベント発生画面オブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>

    Private Sub OverrideConfirmList_EditingControlShowing(ByVal sender As System.Object, ByVal e As GrapeCity.Win.MultiRow.EditingControlShowingEventArgs) Handles OverrideConfirmList.EditingControlShowing
        ' Only text-box editors get the empty menu; other editor types keep their own.
        Dim tbCellDialog As TextBoxEditingControl = TryCast(e.Control, TextBoxEditingControl)
        If tbCellDialog IsNot Nothing Then
            tbCellDialog.ContextMenuStrip = _emptyContextMenu
        End If

    End Sub

    ''' <summary>
    ''' セル離開時
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub TblTsyDataList_CellLeave(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellEventArgs) Handles OverrideConfirmList.CellLeave

        Dim strMethod As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(strMethod, "METHOD_START", Nothing, Nothing)
            ' Committing the edit first makes EditedFormattedValue hold the final text.
            OverrideConfirmList.EndEdit()

            ' Leaving the remark cell stores its trimmed text, or an empty string when the editor
            ' held Nothing, so the button handlers read a normalized value.
            If e.CellName = "TxtBk" Then
                If CType(OverrideConfirmList.CurrentRow, Section).Cells("TxtBk").EditedFormattedValue Is Nothing Then
                    CType(OverrideConfirmList.CurrentRow, Section).Cells("TxtBk").Value = ""
                Else
                    CType(OverrideConfirmList.CurrentRow, Section).Cells("TxtBk").Value = NXStringUtil.Trim(CStr(CType(OverrideConfirmList.CurrentRow, Section).Cells("TxtBk").EditedFormattedValue))
                End If
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(strMethod, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethod, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' キー押下時
    ''' </summary>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        Dim strMethod As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(strMethod, "METHOD_START", Nothing, Nothing)
            MyBase.OnKeyDown(e)
            ' A new key stroke starts here, so the press and release flags are cleared and OnKeyUp
            ' sees only this key's events.
            _keyDownFlg = True
            _keyPressFlg = False
            _keyUpFlg = False
        Catch ex As Exception
            _logger.WriteErrorLog(strMethod, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethod, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' キー押下時
    ''' </summary>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim strMethod As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(strMethod, "METHOD_START", Nothing, Nothing)
            MyBase.OnKeyPress(e)
            ' KeyPress fires only for keys that produce a character, so keys such as arrows never
            ' meet the auto-advance test in OnKeyUp.
            _keyPressFlg = True
        Catch ex As Exception
            _logger.WriteErrorLog(strMethod, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethod, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' キー押下時
    ''' </summary>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnKeyUp(ByVal e As KeyEventArgs)
        Dim strMethod As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(strMethod, "METHOD_START", Nothing, Nothing)
            MyBase.OnKeyUp(e)
            _keyUpFlg = True
            ' Auto-advance: down, press and up must all have happened for one key, the current
            ' cell must be the remark cell, and its edited text length must equal the MaxLength of
            ' the first selected row's remark TextBoxCell. Example: with MaxLength 20, typing the
            ' 20th character sends Enter, which the list handles through the binding set in
            ' InitializeMultiRow.
            If _keyDownFlg AndAlso _keyPressFlg AndAlso _keyUpFlg AndAlso OverrideConfirmList.RowCount > 0 AndAlso OverrideConfirmList.CurrentCell.Name = "TxtBk" _
                AndAlso CStr(OverrideConfirmList.CurrentCell.EditedFormattedValue) IsNot Nothing AndAlso CStr(OverrideConfirmList.CurrentCell.EditedFormattedValue).Length = CType(CType(OverrideConfirmList.SelectedRows(0), Section).Cells("TxtBk"), TextBoxCell).MaxLength Then
                System.Windows.Forms.SendKeys.Send("{Enter}")
            End If
            ' The flags are reset after every release, so the next stroke has to set all three
            ' again.
            _keyDownFlg = False
            _keyPressFlg = False
            _keyUpFlg = False
        Catch ex As Exception
            _logger.WriteErrorLog(strMethod, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethod, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 新規フォルダの存在チェック
    ''' </summary>
    ''' <param name="path">インデックステーブルのファイル保存先パス</param> 
    ''' <returns>存在する場合:True</returns>
    ''' <remarks></remarks>
    Private Function HasExistedFolder(ByVal path As String) As Boolean
        Dim strMethod As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim i As Integer
        Dim sTemp As String

        Try
            _logger.WriteInfoLog(strMethod, "METHOD_START", Nothing, Nothing)

            ' Linear scan using case-sensitive String.Equals. Any match returns False, while no
            ' match, or an empty list, returns True.
            For i = 0 To _indexTblList.Count - 1 Step 1
                sTemp = _indexTblList.Item(i).Trkm_mei
                If path.Equals(sTemp) Then
                    Return False
                End If
            Next

            Return True

        Catch ex As Exception
            ' The exception is passed up to BtnSave_Click's own handlers.
            Throw ex
        Finally
            _logger.WriteInfoLog(strMethod, "METHOD_END", Nothing, Nothing)
        End Try

    End Function

    ''' <summary>
    ''' ソート時
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub OverrideConfirmList_Sorted(ByVal sender As Object, ByVal e As EventArgs) Handles OverrideConfirmList.Sorted

        Dim strMethod As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try

            _logger.WriteInfoLog(strMethod, "METHOD_START", Nothing, Nothing)

            ' After a sort, only the displayed numbers are rewritten to follow the new row order;
            ' Tag keeps the original list position.
            For Each row As Row In OverrideConfirmList.Rows
                CType(row, Section).Cells("LbcNo").Value = CType(row, Section).Index + 1
            Next

        Catch ex As Exception
            _logger.WriteErrorLog(strMethod, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethod, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    '' <summary>
    '' コンストラクタ
    '' </summary>
    '' <remarks></remarks>
    Public Sub New()

        'ロガー作成
        _logger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        '初期化
        InitializeMultiRow()

    End Sub

    ''' <summary>
    ''' 一覧の初期設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeMultiRow()
        Dim strMethod As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        'カレントファイルリスト一覧のキーバインド
        Try
            '  [Tab], [Enter] が Enter と解釈されるよう捜査を拡張
            'Key.Tabを未登録にする
            _logger.WriteInfoLog(strMethod, "METHOD_START", Nothing, Nothing)
            ' Each key is unregistered before it is registered, so the list's default Tab and
            ' Enter bindings are dropped and both keys run a CustomNext action of their own.
            OverrideConfirmList.ShortcutKeyManager.Unregister(Keys.Tab)
            '  Key.TabのキーバインドをEnterアクションに設定する
            OverrideConfirmList.ShortcutKeyManager.Register(New CustomNext, Keys.Tab)
            'Key.Enterを未登録にする
            OverrideConfirmList.ShortcutKeyManager.Unregister(Keys.Enter)
            ' Key.EnterのキーバインドをNextアクションに設定する
            OverrideConfirmList.ShortcutKeyManager.Register(New CustomNext, Keys.Enter)

        Catch ex As Exception
            ' Failures propagate to the constructor, which has no handler of its own.
            Throw ex
        Finally
            _logger.WriteInfoLog(strMethod, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' F12ボタンイベント
    ''' </summary>
    ''' <param name="sender">イベント発生画面オブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub BtnF12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnF12.Click
        Dim strMethod As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            BtnF12.Focus()
            ' EndEdit still commits any pending edit, although nothing is saved on this path.
            OverrideConfirmList.EndEdit()
            ' EA01画面
            _kakuninSucess = False
            ' Cancel path: IdxZumiFlag False together with EA01_TYUDAN_FLG True, the opposite of
            ' the interruption value Load writes.
            BRASession.SetAttribute("NCJ.IF_IdxZumiFlag", _kakuninSucess)
            BRASession.SetAttribute("NCJ.IF_EA01_TYUDAN_FLG", True)
            Me.Cursor = Cursors.Default
            Me.Close()

        Catch ex As Exception
            _logger.WriteErrorLog(strMethod, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethod, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

End Class
End Namespace
