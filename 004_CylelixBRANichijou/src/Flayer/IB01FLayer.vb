' Provides the screen-side logic behind a family of screens, selected by the screen ID given to
' the constructor. It lazily loads the code table, caches it in a field and in the session, and
' uses it to translate stored codes into display text. It also builds T500_idx index records from
' a T000_khnjh record and passes them to SdfFileCommonFLayer for insert or update. It filters
' index and T114 lists for the open, update and print modes, and fills grid rows whose contents
' depend on the screen ID. It checks files and the update counter Ksn_cnt before work is done.
' OpenSdfForT000Khnjh saves the current connection in session keys and switches to a working copy
' of an SDF file, and CloseSdfForT000Khnjh reads those keys back to undo it, so the two must be
' called as a pair.
Imports System.IO
Imports System.Reflection
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Nichijou.Common

Namespace Flayer
    ''' <summary>
    ''' Each instance is bound to a single screen ID for its whole life, and most methods branch on
    ''' that ID or pass it down to the data layers.
    ''' </summary>
    Public Class IB01FLayer

#Region "フィールド変数"
        '#############################################################################
        'フィールド変数
        '#############################################################################
        Private _logger As New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)

        ''' <summary>
        ''' Shared helper used for path joining, the version code, and insert, update and key lookup
        ''' of T500_idx rows.
        ''' </summary>
        Private _sdfComFLayer As New SdfFileCommonFLayer

        ''' <summary>
        ''' Set only in the constructor. It is passed to every data layer, and the screens "IB01A"
        ''' to "IB01H" are compared against it to decide which cells SetRow fills and how
        ''' FilterDataForUpdateMode treats "2：全" in OR mode.
        ''' </summary>
        Private _gamenId As String

        'CDテーブル
        Private _cdTbl As List(Of T006_cd)
#End Region

#Region "プロパティ"
        '#############################################################################
        'プロパティ
        '#############################################################################
        'CDテーブル
        Public ReadOnly Property CdTbl() As List(Of T006_cd)
            Get
                ' The lookup runs in three tiers: this instance's field first, then the session
                ' key "NCJ.IF_CdTbl", and only then the database, so normally one query serves
                ' every instance in a session.
                If _cdTbl Is Nothing Then
                    'Sessionから取得
                    _cdTbl = DirectCast(BRASession.GetAttribute("NCJ.IF_CdTbl"), List(Of T006_cd))

                    ' On a session miss the list is loaded and stored back under the same key. A
                    ' non-null empty list is cached too, so an empty table is not queried again.
                    If _cdTbl Is Nothing Then
                        '取得できなかった場合はDB検索
                        _cdTbl = SearchCdList()
                        'Sessionに値を置いておく
                        BRASession.SetAttribute("NCJ.IF_CdTbl", _cdTbl)
                    End If
                End If
                ' Callers receive the cached list itself, not a copy, so changing it would change
                ' what every later lookup in the session sees.
                Return _cdTbl
            End Get
        End Property
#End Region

#Region "コンストラクタ"
        '#############################################################################
        'コンストラクタ
        '#############################################################################
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal gamenId As String)
            ' The method name is read once and reused as the tag of the start, end and error log
            ' entries.
            Dim methodName As String = MethodInfo.GetCurrentMethod().Name

            ' Follows the class-wide pattern. A BRASystemException passes through unchanged, while
            ' any other exception is logged and replaced by a BRASystemException carrying only the
            ' code "ZZM499E", so callers need to handle just one exception type.
            Try
                '開始ログ出力
                _logger.WriteInfoLog(methodName, "METHOD_START")

                '画面IDの設定
                _gamenId = gamenId

            Catch ex As BRASystemException
                ' Rethrown as is so its message code is not overwritten by the generic one below.
                Throw
            Catch ex As Exception
                ' The original exception appears only in this log entry, because the new exception
                ' does not carry it as an inner exception.
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                '終了ログ出力
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try

        End Sub
#End Region

#Region "公開メソッド"
        '#############################################################################
        '公開メソッド
        '#############################################################################
        ''' <summary>
        ''' T000_khnjhリスト検索
        ''' </summary>
        ''' <returns>検索結果</returns>
        ''' <remarks></remarks>
        Public Function SearchKhnjhList() As T000_khnjh
            ' Declared outside the Try so the object exists before any step that can fail.
            Dim dlayer As T000khnjhDLayer = Nothing
            Dim methodName As String = MethodInfo.GetCurrentMethod().Name

            Try
                '開始ログ出力
                _logger.WriteInfoLog(methodName, "METHOD_START")

                'SDFファイルへのパスが指定されていない場合はカレントディレクトリにあるSDFファイル(BRAT000.sdf)へ接続
                dlayer = New T000khnjhDLayer(_gamenId, Nothing)
                ' The search takes no conditions and returns a result object whose list holds the
                ' T000_khnjh rows.
                Dim dlayerOut As Bean.T000khnjhDLayer_SelectT000khnjh01ListOut = dlayer.SelectT000khnjh01List()

                ' Only the first row is returned. If the list is empty, the index access throws,
                ' and the catch below turns that into the generic BRASystemException.
                Return dlayerOut.T000_khnjhlist(0)

            Catch ex As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                '終了ログ出力
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try

        End Function

        ''' <summary>
        ''' T006_cdリスト検索
        ''' </summary>
        ''' <returns>検索結果</returns>
        ''' <remarks>CDテーブルを格納するメソッド</remarks>
        Private Function SearchCdList() As List(Of T006_cd)
            ' Both data-layer variables start as Nothing so the Finally block can run no matter
            ' which step fails.
            Dim dlayer As T006cdDLayer = Nothing
            Dim dlayerOut As Bean.T006cdDLayer_SelectT006cd01ListOut = Nothing
            Dim methodName As String = MethodInfo.GetCurrentMethod().Name

            ' Records whether this method opened the SDF source itself, so the Finally block
            ' undoes only what this call set up and leaves a caller's existing connection alone.
            Dim connFlg As Boolean = False
            Try
                '開始ログ出力
                _logger.WriteInfoLog(methodName, "METHOD_START")

                ' Both conditions must hold for the special path: no SDF path is set and no
                ' connection is open. This is the case where the method is reached from outside
                ' the usual screen flow, for example through CdTbl before any file has been
                ' opened.
                If String.IsNullOrEmpty(UserInfo.SdfFilePath) AndAlso _
                    Not DBConnection.GetConnectionState = ConnectionState.Open Then
                    '外から呼ばれた場合SDFファイルを開く必要がある
                    connFlg = True

                    'UserInfoにSDFファイルパスを設定
                    Dim xmlList As UserXmlList = BRAUserXml.GetUserXml()
                    ' The template file path from the user XML becomes the source for the code
                    ' table in this case.
                    UserInfo.SdfFilePath = xmlList.TemplateFilePath
                Else
                    ' With a path already set or a connection already open, the current source is
                    ' used and nothing is changed.
                    connFlg = False
                End If

                ' Created only after the branch above has settled UserInfo.SdfFilePath.
                dlayer = New T006cdDLayer(_gamenId, Nothing)
                dlayerOut = dlayer.SelectT006cd01List()

                ' The code table list is returned directly, and CdTbl caches it.
                Return dlayerOut.T006_cdlist

            Catch ex As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                ' Runs on success and on failure alike. The connection is closed and the path
                ' cleared only when this call filled it in, so a later CdTbl miss can take the
                ' same path again.
                If connFlg Then
                    DBConnection.CloseDB()
                    '終了したら必ずクリア
                    UserInfo.SdfFilePath = ""
                End If
                '終了ログ出力
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try

        End Function

        ''' <summary>
        ''' T_IDX挿入
        ''' </summary>
        ''' <param name="t000Khnjh">選択中のT000_khnjh</param>
        Public Sub InsertT500Idx(ByVal t000Khnjh As T000_khnjh, ByVal update_date As DateTime, ByVal fileNm As String, ByVal relativePath As String, ByVal htFlg As Boolean)
            ' Only the screen ID is shared with other methods; every other value comes from the
            ' parameters.
            Dim methodName As String = MethodInfo.GetCurrentMethod().Name
            ' A fresh record is always built; nothing is read back from an existing index row.
            Dim t500Idx As New T500_idx
            Dim editionCheck As New EditionCheck

            Try
                '開始ログ出力
                _logger.WriteInfoLog(methodName, "METHOD_START")

                ' The key and descriptive fields are copied straight from the selected T000_khnjh
                ' record.
                t500Idx.Kain_no = t000Khnjh.Kain_no
                t500Idx.Jgynusi_mei = t000Khnjh.Jgynusi_mei
                t500Idx.Gysh_kbn = t000Khnjh.Gysh_kbn
                t500Idx.Kaik_nend = t000Khnjh.Kaik_nend
                ' The update date and folder come from the caller, not from the record. Trkm_mei
                ' holds the relative folder, which FilterData* and CheckExclusive match on.
                t500Idx.Update_date = update_date
                t500Idx.Trkm_mei = relativePath
                t500Idx.Fdsnchntikng_flg = t000Khnjh.Fdsnchntikng_flg
                t500Idx.Nogykng_flg = t000Khnjh.Nogykng_flg
                ' Data_kbn 2 leaves the number empty. Any other value stores one less than
                ' Dnpysiban_no, so a Dnpysiban_no of 15 is stored as 14. Rows with an empty number
                ' drop out of the "1：有" extraction in FilterDataForUpdateMode.
                If t000Khnjh.Data_kbn = 2 Then
                    t500Idx.Ssyswkdnpy_no = Nothing
                Else
                    t500Idx.Ssyswkdnpy_no = t000Khnjh.Dnpysiban_no - 1
                End If
                ' Ssk_cd is taken from the Hnnendz_kbn_mei field, and this is what the update-mode
                ' ID range filters compare against.
                t500Idx.Ssk_cd = t000Khnjh.Hnnendz_kbn_mei
                t500Idx.File_mei = fileNm
                ' The version code is computed fresh only on insert. UpdateT500Idx keeps the
                ' stored value.
                t500Idx.Ver_cd = _sdfComFLayer.GetVerCd()
                ' Only the presence of a password is recorded: an empty or Nothing Pswd_cd gives
                ' False, and the password text is not copied into the index.
                If String.IsNullOrEmpty(t000Khnjh.Pswd_cd) Then
                    t500Idx.Pswd_flg = False
                Else
                    t500Idx.Pswd_flg = True
                End If
                ' Ht_flg comes from the caller. SetRow uses it to choose the folder icon ahead of
                ' the lock icon.
                t500Idx.Ht_flg = htFlg

                t500Idx.Bk_mei = t000Khnjh.Yknendz_kbn_mei
                ' The three link fields start empty on insert. UpdateT500Idx carries them over
                ' from the existing row instead.
                t500Idx.Rnkkain_no = Nothing
                t500Idx.Rnkkssn_no = Nothing
                t500Idx.Rnkkaik_nend = Nothing
                ' The update counter starts at 0. Each UpdateT500Idx advances it through
                ' GetKsnCnt, and CheckExclusive compares it to detect a change made by someone
                ' else.
                t500Idx.Ksn_cnt = 0
                ' The row is stamped with the local clock and the signed-in user ID.
                t500Idx.Sishksn_date = Now()
                t500Idx.Sishksnusr_mei = UserInfo.UserId

                ' The completed record is handed to the shared helper together with the screen ID.
                _sdfComFLayer.InsertT500Idx(_gamenId, t500Idx)

            Catch ex As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                '終了ログ出力
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try

        End Sub

        ''' <summary>
        ''' T500_idx 更新
        ''' </summary>
        ''' <param name="t000Khnjh"></param>
        ''' <param name="t500Idx"></param>
        ''' <remarks></remarks>
        Public Sub UpdateT500Idx(ByVal t000Khnjh As T000_khnjh, ByVal t500Idx As T500_idx, _
                                 ByVal update_date As DateTime, ByVal fileNm As String, ByVal relativePath As String, _
                                 ByVal bkMei As String, ByVal htFlg As Boolean)
            ' bkMei is accepted as a parameter, but Bk_mei is filled from the T000_khnjh record
            ' below.
            Dim methodName As String = MethodInfo.GetCurrentMethod().Name
            ' A new object is filled instead of changing the t500Idx argument, so the caller's
            ' copy keeps its old values, including the old Ksn_cnt.
            Dim newT500Idx As New T500_idx

            Try
                '開始ログ出力
                _logger.WriteInfoLog(methodName, "METHOD_START")

                ' The same field mapping as InsertT500Idx is applied, so an updated row matches
                ' what a fresh insert would store, apart from the values carried over below.
                newT500Idx.Kain_no = t000Khnjh.Kain_no
                newT500Idx.Jgynusi_mei = t000Khnjh.Jgynusi_mei
                newT500Idx.Gysh_kbn = t000Khnjh.Gysh_kbn
                newT500Idx.Kaik_nend = t000Khnjh.Kaik_nend
                newT500Idx.Update_date = update_date
                newT500Idx.Trkm_mei = relativePath
                newT500Idx.Fdsnchntikng_flg = t000Khnjh.Fdsnchntikng_flg
                newT500Idx.Nogykng_flg = t000Khnjh.Nogykng_flg
                ' Same rule as insert: Data_kbn 2 gives no number, and any other value gives
                ' Dnpysiban_no - 1.
                If t000Khnjh.Data_kbn = 2 Then
                    newT500Idx.Ssyswkdnpy_no = Nothing
                Else
                    newT500Idx.Ssyswkdnpy_no = t000Khnjh.Dnpysiban_no - 1
                End If
                newT500Idx.Ssk_cd = t000Khnjh.Hnnendz_kbn_mei
                newT500Idx.File_mei = fileNm
                'VER_CDは更新しない
                newT500Idx.Ver_cd = t500Idx.Ver_cd
                If String.IsNullOrEmpty(t000Khnjh.Pswd_cd) Then
                    newT500Idx.Pswd_flg = False
                Else
                    newT500Idx.Pswd_flg = True
                End If
                newT500Idx.Ht_flg = htFlg
                newT500Idx.Bk_mei = t000Khnjh.Yknendz_kbn_mei
                ' The link fields pass through unchanged from the existing row.
                newT500Idx.Rnkkain_no = t500Idx.Rnkkain_no
                newT500Idx.Rnkkssn_no = t500Idx.Rnkkssn_no
                newT500Idx.Rnkkaik_nend = t500Idx.Rnkkaik_nend
                ' Advances the stored counter. For example, 5 becomes 6, 100 wraps to 0, and a
                ' missing value becomes 0.
                newT500Idx.Ksn_cnt = GetKsnCnt(t500Idx.Ksn_cnt)
                newT500Idx.Sishksn_date = Now()
                newT500Idx.Sishksnusr_mei = UserInfo.UserId

                ' The record is written through the helper. The key it matches on is decided by
                ' SdfFileCommonFLayer.
                _sdfComFLayer.UpdateT500Idx(_gamenId, newT500Idx)

            Catch ex As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                '終了ログ出力
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try

        End Sub

        ''' <summary>
        ''' コード区分名を元に区分リストを返す
        ''' </summary>
        ''' <returns>検索結果</returns>
        ''' <remarks></remarks>
        Public Function GetCdListByCdKbn(ByVal cdKbn As String) As List(Of T006_cd)
            ' The lookup may trigger the database load through CdTbl on the first call in a
            ' session.
            Dim methodName As String = MethodInfo.GetCurrentMethod().Name
            Try
                '開始ログ出力
                _logger.WriteInfoLog(methodName, "METHOD_START")

                ' Keeps the cached rows whose Code_kbn equals cdKbn exactly, with no trimming. No
                ' match gives an empty new list, not Nothing.
                Dim dlayerOut As List(Of T006_cd) = _
                    CdTbl.Where(Function(cd) cd.Code_kbn = cdKbn).ToList

                Return dlayerOut

            Catch ex As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                '終了ログ出力
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try

        End Function

        ''' <summary>
        ''' 履歴管理SDFファイルを開く
        ''' </summary>
        ''' <param name="fileNm">ファイル名</param>
        ''' <param name="absolutePath">絶対パス</param>
        Public Sub OpenSdfForT000Khnjh(ByVal absolutePath As String, ByVal fileNm As String)
            '現在の接続状態を退避して閉じる
            BRASession.SetAttribute("NCJ.IF_IB01_DoTaihi", True)
            ' The current path and connection state are saved before anything changes, so
            ' CloseSdfForT000Khnjh can put them back. The flag set just above tells Close that
            ' there is something to restore.
            BRASession.SetAttribute("NCJ.IF_IB01_ConnPath", UserInfo.SdfFilePath)
            ' The state is stored as a ConnectionState value, and Close reads it back with CType.
            BRASession.SetAttribute("NCJ.IF_IB01_ConnState", DBConnection.GetConnectionState)

            ' The current connection is closed before the copy is made and the path switched.
            DBConnection.CloseDB()

            'SDFファイルをタイヒフォルダへコピー
            Dim srcPath As String = _sdfComFLayer.JoinPath("\USER\TAIHI", fileNm)
            ' The working copy goes to UserDirPath + "\USER\TAIHI" + fileNm. Close deletes only
            ' files whose path contains "\USER\TAIHI".
            srcPath = _sdfComFLayer.JoinPath(UserInfo.UserDirPath, srcPath)

            ' A failed copy is logged and raised, so the session path does not switch to the copy location.
            If Not NichijouCommon.CopyFile(Nothing, _sdfComFLayer.JoinPath(absolutePath, fileNm), srcPath, True) Then
                ' No Try block wraps this method, so the error is logged here by hand with the
                ' source and destination paths before the throw.
                _logger.WriteErrorLog(MethodInfo.GetCurrentMethod().Name, Nothing, "AZM053E", _
                                      _sdfComFLayer.JoinPath(absolutePath, fileNm), srcPath)
                ' By this point the session keys are set and the old connection is closed, so
                ' CloseSdfForT000Khnjh can still restore the previous state after this exception.
                Throw New BRASystemException("AZM053E", New String() {_sdfComFLayer.JoinPath(absolutePath, fileNm), srcPath})
            End If
            ' From here on UserInfo.SdfFilePath names the working copy, not the original file at
            ' absolutePath.
            UserInfo.SdfFilePath = srcPath

        End Sub

        ''' <summary>
        ''' 履歴管理SDFファイルを閉じる
        ''' </summary>
        Public Sub CloseSdfForT000Khnjh()
            ' Read as a nullable Boolean, so a missing key gives Nothing, and the method does
            ' nothing when no Open came before it.
            Dim doTaihi As Boolean? = CType(BRASession.GetAttribute("NCJ.IF_IB01_DoTaihi"), Boolean?)
            Dim connPath As String
            Dim connState As ConnectionState
            ' Restoration runs only when the flag is present and True.
            If doTaihi IsNot Nothing AndAlso doTaihi = True Then
                connPath = CType(BRASession.GetAttribute("NCJ.IF_IB01_ConnPath"), String)
                ' Read only inside this branch, because these keys are set together with the flag
                ' in OpenSdfForT000Khnjh.
                connState = CType(BRASession.GetAttribute("NCJ.IF_IB01_ConnState"), ConnectionState)

                ' The connection to the working copy is closed before the file is deleted.
                DBConnection.CloseDB()
                ' A file is deleted only if it exists and its path contains "\USER\TAIHI", so a
                ' path that does not point into the copy folder is never removed. The And operator
                ' here evaluates both sides.
                If File.Exists(UserInfo.SdfFilePath) And Not UserInfo.SdfFilePath.IndexOf("\USER\TAIHI") = -1 Then
                    File.Delete(UserInfo.SdfFilePath)
                End If
                ' The path saved at open time is put back.
                UserInfo.SdfFilePath = connPath
                ' The connection is reopened only if it was open when OpenSdfForT000Khnjh ran, so
                ' a closed connection stays closed.
                If connState = ConnectionState.Open Then
                    DBConnection.GetConnection()
                End If

                ' Removing all three keys makes a second Close call a no-op.
                BRASession.RemoveAttribute("NCJ.IF_IB01_DoTaihi")
                BRASession.RemoveAttribute("NCJ.IF_IB01_ConnPath")
                BRASession.RemoveAttribute("NCJ.IF_IB01_ConnState")
            End If

        End Sub

        ''' <summary>
        ''' 開催モードで検索
        ''' </summary>
        ''' <param name="settingsForSelect">選択情報</param>
        ''' <param name="t500Idx">過去の検索結果</param>
        ''' <returns>検索結果</returns>
        ''' <remarks></remarks>
        Public Function FilterDataForOpenMode(ByVal settingsForSelect As IB01List, ByRef t500Idx As List(Of T500_idx)) As List(Of T500_idx)
            Dim methodName As String = MethodInfo.GetCurrentMethod().Name
            ' The filters work on a separate list, so the caller's list keeps its contents and
            ' order.
            Dim filteredT500Idx As New List(Of T500_idx)

            Try
                '開始ログ出力
                _logger.WriteInfoLog(methodName, "METHOD_START")

                ' Open mode always narrows a full copy, so each criterion is ANDed with the ones
                ' before it.
                For Each rowT500Idx As T500_idx In t500Idx
                    filteredT500Idx.Add(rowT500Idx)
                Next

                '会員番号／顧客名
                If settingsForSelect.SiteRadio IsNot Nothing Then
                    If settingsForSelect.SiteRadio = 0 Then
                        '会員番号/顧客名 指定なし
                    Else
                        If settingsForSelect.SiteRadio = 1 Then
                            '前方一致
                            If settingsForSelect.SiteCombo = "会員番号" Then
                                '空文字は検索対象から外す
                                If Not String.IsNullOrEmpty(settingsForSelect.SiteValue) Then
                                    ' Prefix test: with SiteValue "12", Kain_no "1234" passes,
                                    ' while "5123" fails here but would pass the substring test.
                                    filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Kain_no.IndexOf(settingsForSelect.SiteValue) = 0).ToList
                                End If
                            Else
                                If Not String.IsNullOrEmpty(settingsForSelect.SiteValue) Then
                                    filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Jgynusi_mei.IndexOf(settingsForSelect.SiteValue) = 0).ToList
                                End If
                            End If
                        Else
                            '部分一致
                            If settingsForSelect.SiteCombo = "会員番号" Then
                                '空文字は検索対象から外す
                                If Not String.IsNullOrEmpty(settingsForSelect.SiteValue) Then
                                    filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Kain_no.IndexOf(settingsForSelect.SiteValue) <> -1).ToList
                                End If
                            Else
                                If Not String.IsNullOrEmpty(settingsForSelect.SiteValue) Then
                                    filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Jgynusi_mei.IndexOf(settingsForSelect.SiteValue) <> -1).ToList
                                End If
                            End If
                        End If
                    End If
                End If

                '開催年度
                If settingsForSelect.KaikYear IsNot Nothing Then
                    ' The year must match exactly. Nothing skips this filter.
                    filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Kaik_nend = settingsForSelect.KaikYear).ToList
                End If

                '業種種別
                If settingsForSelect.Gysh IsNot Nothing Then
                    ' Gysh 0 means any business type, and any other value must equal Gysh_kbn.
                    If settingsForSelect.Gysh = 0 Then
                        '業種種別 指定無し
                    Else
                        filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Gysh_kbn = settingsForSelect.Gysh).ToList
                    End If
                End If

                '鍵情報
                If Not String.IsNullOrEmpty(settingsForSelect.Kgy) Then
                    ' Kgy "1" applies no filter. "2" keeps Fdsnchntikng_flg rows. "3" keeps
                    ' Nogykng_flg rows. Any other non-empty value keeps rows where both flags are
                    ' True.
                    If settingsForSelect.Kgy = "1" Then
                        '鍵指定　事業所データ管理
                    ElseIf settingsForSelect.Kgy = "2" Then
                        '鍵指定　処分業者データ管理
                        filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Fdsnchntikng_flg = True).ToList
                    ElseIf settingsForSelect.Kgy = "3" Then
                        '鍵指定　入管データ管理
                        filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Nogykng_flg = True).ToList
                    Else
                        '鍵指定　すべて
                        filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Fdsnchntikng_flg = True AndAlso rec.Nogykng_flg = True).ToList
                    End If
                End If

                'フォルダ相対
                If settingsForSelect.RelativePath Is Nothing Then
                    'フォルダ無し
                Else
                    ' Equals requires an exact, case-sensitive match on the relative folder.
                    filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Trkm_mei.Equals(settingsForSelect.RelativePath)).ToList
                End If

                '秘匿番号指定開始
                If settingsForSelect.SishdnpyNoFrom Is Nothing Then
                    '秘匿番号開始　条件無し
                Else
                    ' Both number bounds are inclusive. For example, From 10 and To 20 keep
                    ' numbers 10 through 20.
                    filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Ssyswkdnpy_no >= settingsForSelect.SishdnpyNoFrom).ToList
                End If
                '秘匿番号指定終了
                If settingsForSelect.SishdnpyNoTo Is Nothing Then
                    '秘匿番号終了　条件無し
                Else
                    filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Ssyswkdnpy_no <= settingsForSelect.SishdnpyNoTo).ToList
                End If

                If (settingsForSelect.TaishoKaikNenOnly = False) Then
                    '対象年度のみの指定なし
                Else
                    ' Keeps years at or after NCJConst.NCJ_NENDO, converted with CInt at each
                    ' comparison.
                    filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Kaik_nend >= CInt(NCJConst.NCJ_NENDO)).ToList
                End If

                '並び順
                filteredT500Idx = filteredT500Idx _
                    .OrderByDescending(Function(rec) rec.Kaik_nend).ThenBy(Function(rec) rec.Kain_no).ThenBy(Function(rec) rec.Jgynusi_mei).ToList

                ' The returned list is sorted by year descending, then by member number, then by
                ' name, whatever order the input had.
                Return filteredT500Idx
            Catch ex As Exception
                ' Unlike most methods here, this catch also wraps a BRASystemException, so every
                ' failure leaves with the code "ZZM499E".
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                '終了ログ出力
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try

        End Function

        ''' <summary>
        ''' 更新モードで検索
        ''' </summary>
        ''' <param name="settingsForSelect">選択情報</param>
        ''' <param name="t500Idx">過去の検索結果</param>
        ''' <returns>検索結果</returns>
        ''' <remarks></remarks>
        Public Function FilterDataForUpdateMode(ByVal settingsForSelect As IB01List, ByVal t500Idx As List(Of T500_idx)) As List(Of T500_idx)
            Dim methodName As String = MethodInfo.GetCurrentMethod().Name
            ' In OR mode this stays empty at the start and grows by Union with matches from the
            ' full t500Idx.
            Dim filteredT500Idx As New List(Of T500_idx)
            ' Set by every criterion that runs. If none runs, the whole input is returned in place
            ' of an empty list.
            Dim flgAndOrExecuted As Boolean = False

            Try
                '開始ログ出力
                _logger.WriteInfoLog(methodName, "METHOD_START")

                ' The KeyWord must be exactly " AND ", spaces included, as InitIB01List sets it.
                ' Any other value, even "AND" without spaces, runs in OR mode.
                If settingsForSelect.KeyWord = " AND " Then
                    For Each rowT500Idx As T500_idx In t500Idx
                        filteredT500Idx.Add(rowT500Idx)
                    Next
                End If

                '会員名
                If String.IsNullOrEmpty(settingsForSelect.JgynusiMei) Then
                    '会員名の指定が無かったら処理しない
                Else
                    ' Each criterion below has two forms. In AND mode it narrows the current list.
                    ' In OR mode it collects matches from the full t500Idx and unions them with
                    ' what is already collected, and Union drops repeated rows, so a record that
                    ' matches two criteria appears once.
                    If settingsForSelect.KeyWord = " AND " Then
                        'ANDの場合は絞りこみ処理を加える（部分一致）
                        filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Jgynusi_mei.IndexOf(settingsForSelect.JgynusiMei) <> -1).ToList
                        flgAndOrExecuted = True
                    Else
                        'ORの場合は過去の検索結果も含めて検索（部分一致）
                        filteredT500Idx = t500Idx.Where(Function(rec) rec.Jgynusi_mei.IndexOf(settingsForSelect.JgynusiMei) <> -1).Union(filteredT500Idx).ToList()
                        ' OR example: a name that matches rows A and B, followed by a year that
                        ' matches B and C, gives {A, B, C}.
                        flgAndOrExecuted = True
                    End If
                End If

                '会員コード
                If Not String.IsNullOrEmpty(settingsForSelect.KainNoFrom) AndAlso Not String.IsNullOrEmpty(settingsForSelect.KainNoTo) Then
                    '両方指定あり
                    If settingsForSelect.KeyWord = " AND " Then
                        '開始と終了に一致するもの
                        filteredT500Idx = filteredT500Idx.Where(Function(rec) Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(rec.Kain_no) >= settingsForSelect.KainNoFrom AndAlso _
                                                                  Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(rec.Kain_no) <= settingsForSelect.KainNoTo).ToList
                        ' The bounds are compared as strings against the trimmed member number,
                        ' and the bounds themselves are not trimmed. With From "100" and To "200",
                        ' Kain_no "1500" is included, because "1500" sorts before "200".
                        flgAndOrExecuted = True
                    Else
                        filteredT500Idx = t500Idx.Where(Function(rec) Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(rec.Kain_no) >= settingsForSelect.KainNoFrom AndAlso _
                                                                  Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(rec.Kain_no) <= settingsForSelect.KainNoTo).Union(filteredT500Idx).ToList
                        flgAndOrExecuted = True
                    End If
                ElseIf Not String.IsNullOrEmpty(settingsForSelect.KainNoFrom) Then
                    '終了無指定
                    If settingsForSelect.KeyWord = " AND " Then
                        '先頭以降
                        filteredT500Idx = filteredT500Idx.Where(Function(rec) Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(rec.Kain_no) >= settingsForSelect.KainNoFrom).ToList
                        ' With only the start given, the range is open at the top.
                        flgAndOrExecuted = True
                    Else
                        filteredT500Idx = t500Idx.Where(Function(rec) Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(rec.Kain_no) >= settingsForSelect.KainNoFrom).Union(filteredT500Idx).ToList
                        flgAndOrExecuted = True
                    End If
                ElseIf Not String.IsNullOrEmpty(settingsForSelect.KainNoTo) Then
                    '開始無指定
                    If settingsForSelect.KeyWord = " AND " Then
                        'ANDの場合は前リスト内でフィルタリング
                        filteredT500Idx = filteredT500Idx.Where(Function(rec) Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(rec.Kain_no) <= settingsForSelect.KainNoTo).ToList
                        ' With only the end given, the range is open at the bottom.
                        flgAndOrExecuted = True
                    Else
                        '末尾以前に一致したものを加える
                        filteredT500Idx = t500Idx.Where(Function(rec) Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(rec.Kain_no) <= settingsForSelect.KainNoTo).Union(filteredT500Idx).ToList
                        flgAndOrExecuted = True
                    End If
                End If

                '開催年度
                If settingsForSelect.KaikYear Is Nothing Then
                    '開催年度指定なし
                Else
                    If settingsForSelect.KeyWord = " AND " Then
                        'ANDの場合は前リスト内でフィルタリング
                        filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Kaik_nend = settingsForSelect.KaikYear).ToList
                        ' The year must match exactly, the same as in open mode.
                        flgAndOrExecuted = True
                    Else
                        filteredT500Idx = t500Idx.Where(Function(rec) rec.Kaik_nend = settingsForSelect.KaikYear).Union(filteredT500Idx).ToList
                        flgAndOrExecuted = True
                    End If
                End If

                '抽出データ指定
                If String.IsNullOrEmpty(settingsForSelect.KchuData) OrElse settingsForSelect.KchuData = "2：全" Then
                    '抽出データ指定[2：全]
                    If settingsForSelect.KeyWord = " AND " Then
                        '処理なし
                    Else
                        ' "2：全", or an empty setting, applies no condition in AND mode. In OR mode
                        ' on screens other than IB01B it replaces the result with the whole input,
                        ' which discards what earlier criteria collected and makes the result
                        ' everything. InitIB01List sets this value by default.
                        If _gamenId = "IB01B" Then
                            'IB01Bでは何もしない
                        Else
                            filteredT500Idx = t500Idx
                            flgAndOrExecuted = True
                        End If
                    End If
                ElseIf settingsForSelect.KchuData = "1：有" Then
                    '抽出データ指定.[1：有]
                    If settingsForSelect.KeyWord = " AND " Then
                        ' "1：有" keeps rows that have a number, meaning the Data_kbn of the source
                        ' record was not 2.
                        filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Ssyswkdnpy_no IsNot Nothing).ToList
                        flgAndOrExecuted = True
                    Else
                        '秘匿済番号を持つ行を追加で返却
                        filteredT500Idx = t500Idx.Where(Function(rec) rec.Ssyswkdnpy_no IsNot Nothing).Union(filteredT500Idx).ToList
                        flgAndOrExecuted = True
                    End If
                Else
                    '抽出データ指定が[0：無]の場合
                    '秘匿済番号に値があるものは省く
                    If settingsForSelect.KeyWord = " AND " Then
                        ' Any value other than empty, "2：全" or "1：有" keeps only rows without a
                        ' number.
                        filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Ssyswkdnpy_no Is Nothing).ToList
                        flgAndOrExecuted = True
                    Else
                        '秘匿済番号を持たない行を追加で返却
                        filteredT500Idx = t500Idx.Where(Function(rec) rec.Ssyswkdnpy_no Is Nothing).Union(filteredT500Idx).ToList
                        flgAndOrExecuted = True
                    End If
                End If

                '使用期間
                If settingsForSelect.SishksnDateFrom IsNot Nothing Then
                    If settingsForSelect.SishksnDateTo IsNot Nothing Then
                        If settingsForSelect.KeyWord = " AND " Then
                            ' The use-period bounds are inclusive and are compared against
                            ' Update_date, the date given when the row was inserted or updated.
                            filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Update_date >= settingsForSelect.SishksnDateFrom AndAlso _
                                                                      rec.Update_date <= settingsForSelect.SishksnDateTo).ToList
                            flgAndOrExecuted = True
                        Else
                            filteredT500Idx = t500Idx.Where(Function(rec) rec.Update_date >= settingsForSelect.SishksnDateFrom AndAlso _
                                                                          rec.Update_date <= settingsForSelect.SishksnDateTo).Union(filteredT500Idx).ToList
                            flgAndOrExecuted = True
                        End If
                    Else
                        If settingsForSelect.KeyWord = " AND " Then
                            filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Update_date >= settingsForSelect.SishksnDateFrom).ToList
                            flgAndOrExecuted = True
                        Else
                            filteredT500Idx = t500Idx.Where(Function(rec) rec.Update_date >= settingsForSelect.SishksnDateFrom).Union(filteredT500Idx).ToList
                            flgAndOrExecuted = True
                        End If
                    End If
                Else
                    If settingsForSelect.SishksnDateTo IsNot Nothing Then
                        If settingsForSelect.KeyWord = " AND " Then
                            ' With only the end date given, the range is open at the start. With
                            ' neither date, this criterion is skipped.
                            filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Update_date <= settingsForSelect.SishksnDateTo).ToList
                            flgAndOrExecuted = True
                        Else
                            filteredT500Idx = t500Idx.Where(Function(rec) rec.Update_date <= settingsForSelect.SishksnDateTo).Union(filteredT500Idx).ToList
                            flgAndOrExecuted = True
                        End If
                    Else
                    End If
                End If

                '秘匿ID
                If Not String.IsNullOrEmpty(settingsForSelect.SskCdFrom) AndAlso Not String.IsNullOrEmpty(settingsForSelect.SskCdTo) Then
                    '両方指定あり
                    If settingsForSelect.KeyWord = " AND " Then
                        ' Rows with no ID are excluded before Trim is called. The trimmed ID is
                        ' then compared as a string, the same way as the member number.
                        filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Ssk_cd IsNot Nothing AndAlso _
                                                                    Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(rec.Ssk_cd) >= settingsForSelect.SskCdFrom AndAlso _
                                                                    Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(rec.Ssk_cd) <= settingsForSelect.SskCdTo).ToList
                        flgAndOrExecuted = True
                    Else
                        filteredT500Idx = t500Idx.Where(Function(rec) rec.Ssk_cd IsNot Nothing AndAlso _
                                                                    Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(rec.Ssk_cd) >= settingsForSelect.SskCdFrom AndAlso _
                                                                    Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(rec.Ssk_cd) <= settingsForSelect.SskCdTo).Union(filteredT500Idx).ToList
                        flgAndOrExecuted = True
                    End If
                ElseIf Not String.IsNullOrEmpty(settingsForSelect.SskCdFrom) Then
                    '終了無指定
                    If settingsForSelect.KeyWord = " AND " Then
                        filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Ssk_cd IsNot Nothing AndAlso _
                                                                    Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(rec.Ssk_cd) >= settingsForSelect.SskCdFrom).ToList
                        flgAndOrExecuted = True
                    Else
                        filteredT500Idx = t500Idx.Where(Function(rec) rec.Ssk_cd IsNot Nothing AndAlso _
                                                                    Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(rec.Ssk_cd) >= settingsForSelect.SskCdFrom).Union(filteredT500Idx).ToList
                        flgAndOrExecuted = True
                    End If
                ElseIf Not String.IsNullOrEmpty(settingsForSelect.SskCdTo) Then
                    '開始無指定
                    If settingsForSelect.KeyWord = " AND " Then
                        filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Ssk_cd IsNot Nothing AndAlso _
                                                                    Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(rec.Ssk_cd) <= settingsForSelect.SskCdTo).ToList
                        flgAndOrExecuted = True
                    Else
                        filteredT500Idx = t500Idx.Where(Function(rec) rec.Ssk_cd IsNot Nothing AndAlso _
                                                                    Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(rec.Ssk_cd) <= settingsForSelect.SskCdTo).Union(filteredT500Idx).ToList
                        flgAndOrExecuted = True
                    End If
                End If

                'フォルダ相対
                If settingsForSelect.RelativePath Is Nothing Then
                    'フォルダ無し
                Else
                    If settingsForSelect.KeyWord = " AND " Then
                        ' The folder filter follows the same AND or OR pattern and uses an exact
                        ' Equals.
                        filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Trkm_mei.Equals(settingsForSelect.RelativePath)).ToList
                        flgAndOrExecuted = True
                    Else
                        filteredT500Idx = t500Idx.Where(Function(rec) rec.Trkm_mei.Equals(settingsForSelect.RelativePath)).Union(filteredT500Idx).ToList
                        flgAndOrExecuted = True
                    End If
                End If

                '秘匿番号指定開始
                If settingsForSelect.SishdnpyNoFrom Is Nothing Then
                    '秘匿番号開始　条件無し
                Else
                    ' From here on each criterion always narrows the current list, even in OR
                    ' mode. They act as an AND on whatever the earlier criteria collected, and in
                    ' OR mode with nothing collected the result is empty.
                    filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Ssyswkdnpy_no >= settingsForSelect.SishdnpyNoFrom).ToList
                    flgAndOrExecuted = True
                End If
                '秘匿番号指定終了
                If settingsForSelect.SishdnpyNoTo Is Nothing Then
                    '秘匿番号終了　条件無し
                Else
                    filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Ssyswkdnpy_no <= settingsForSelect.SishdnpyNoTo).ToList
                    flgAndOrExecuted = True
                End If

                If (settingsForSelect.TaishoKaikNenOnly = False) Then
                    '対象年度のみの指定なし
                Else
                    ' The target-year limit is the same NCJConst.NCJ_NENDO cut-off used in open
                    ' mode.
                    filteredT500Idx = filteredT500Idx.Where(Function(rec) rec.Kaik_nend >= CInt(NCJConst.NCJ_NENDO)).ToList
                    flgAndOrExecuted = True
                End If

                ' Only when no criterion ran is the full input returned. That list is then sorted
                ' like any other result.
                If flgAndOrExecuted = False Then
                    filteredT500Idx = t500Idx
                End If

                '並び順
                filteredT500Idx = filteredT500Idx _
                    .OrderByDescending(Function(rec) rec.Kaik_nend).ThenBy(Function(rec) rec.Kain_no).ThenBy(Function(rec) rec.Jgynusi_mei).ToList

                ' Sorted by year descending, then member number, then name, the same order as open
                ' mode.
                Return filteredT500Idx

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                '終了ログ出力
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try

        End Function

        ''' <summary>
        ''' 印刷モードで検索
        ''' </summary>
        ''' <param name="cmbPublic">公庫区分</param>
        ''' <param name="cmbRealEstate">不動産区分</param>
        ''' <param name="cmbAgriculture">農協区分</param>
        ''' <param name="t114Gnkssn">検索対象</param>
        ''' <returns>検索結果</returns>
        ''' <remarks></remarks>
        Public Function FilterDataForPrintMode(ByVal cmbPublic As String, ByVal cmbRealEstate As String, _
                                               ByVal cmbAgriculture As String, ByVal t114Gnkssn As List(Of T114_gnkssn)) As List(Of T114_gnkssn)
            Dim methodName As String = MethodInfo.GetCurrentMethod().Name
            ' Starts empty. Each selected category adds its rows, so when all three inputs are
            ' blank or "×" the result is empty.
            Dim filteredT114Gnkssn As New List(Of T114_gnkssn)

            Try
                '開始ログ出力
                _logger.WriteInfoLog(methodName, "METHOD_START")

                '印刷モードでの業者コード検索
                '公庫
                If Not String.IsNullOrEmpty(cmbPublic) Then
                    ' Any non-empty value other than "×" counts as selected and adds the rows with
                    ' Gysh_bnr_cd 1.
                    If cmbPublic = "×" Then
                        '処理なし
                    Else
                        ' Union puts the new matches ahead of the ones already collected, and this
                        ' method does not sort.
                        filteredT114Gnkssn = t114Gnkssn.Where(Function(gnkssn) gnkssn.Gysh_bnr_cd = 1).Union(filteredT114Gnkssn).ToList
                    End If
                End If
                '不動産
                If Not String.IsNullOrEmpty(cmbRealEstate) Then
                    If cmbRealEstate = "×" Then
                        '処理なし
                    Else
                        ' Code 2 rows are added the same way.
                        filteredT114Gnkssn = t114Gnkssn.Where(Function(gnkssn) gnkssn.Gysh_bnr_cd = 2).Union(filteredT114Gnkssn).ToList
                    End If
                End If
                '農業協同組合
                If Not String.IsNullOrEmpty(cmbAgriculture) Then
                    If cmbAgriculture = "×" Then
                        '処理なし
                    Else
                        ' Code 3 rows are added last and end up first. For example, selecting the
                        ' first and third categories returns the code 3 rows, then the code 1
                        ' rows.
                        filteredT114Gnkssn = t114Gnkssn.Where(Function(gnkssn) gnkssn.Gysh_bnr_cd = 3).Union(filteredT114Gnkssn).ToList
                    End If
                End If
                ' Returned unsorted, in the order built by the unions.
                Return filteredT114Gnkssn
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                '終了ログ出力
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try

        End Function


        ''' <summary>
        ''' バインディング時行にデータをセット
        ''' </summary>
        ''' <param name="rowItem">行オブジェクト</param>
        ''' <param name="idxRow">行取得元データ1</param>
        ''' <param name="idxRowUsing">行取得元データ2</param>
        ''' <remarks></remarks>
        Public Sub SetRow(ByRef rowItem As Row, ByVal idxRow As T500_idx, ByVal idxRowUsing As T500_idx, _
                          ByVal lineNo As Integer, ByVal updateDate As DateTime?, ByVal fileNm As String, _
                          ByVal absolutePath As String, ByVal kaikeiNen As Integer?)
            Dim methodName As String = MethodInfo.GetCurrentMethod().Name
            ' Reused for each code-table lookup below.
            Dim kbnList As List(Of T006_cd)

            Try
                '開始ログ出力
                _logger.WriteInfoLog(methodName, "METHOD_START")

                'No
                rowItem.Cells("LbcLineNo").Value = lineNo
                '使用期間
                If updateDate IsNot Nothing Then
                    ' Left untouched when no date is given, so an existing value stays in the
                    ' cell.
                    rowItem.Cells("LbcSishksnDate").Value = updateDate.Value.ToString("yyyy/MM/dd HH:mm:ss")
                End If
                '開催年度
                rowItem.Cells("LbcKaikNend").Value = kaikeiNen
                'フォルダ
                rowItem.Cells("LbcTrkmMei").Value = absolutePath
                'チェック
                If _gamenId = "IB01E" OrElse _gamenId = "IB01F" Then
                    ' Only screens IB01E and IB01F reset the selection checkbox.
                    rowItem.Cells("CkcSelect").Value = False
                End If

                '状態
                If _gamenId = "IB01B" OrElse _gamenId = "IB01E" OrElse _gamenId = "IB01F" Then
                    ' Screens IB01B, IB01E and IB01F start each row with the status "未".
                    rowItem.Cells("LbcStatus").Value = "未"
                End If

                ' The icon and version code are shown only on screens IB01A, IB01B, IB01E and
                ' IB01F.
                If _gamenId = "IB01A" OrElse _gamenId = "IB01B" OrElse _gamenId = "IB01E" OrElse _gamenId = "IB01F" Then
                    '状態アイコン
                    If idxRowUsing Is Nothing OrElse _
                       idxRowUsing.File_mei <> idxRow.File_mei OrElse _
                       idxRowUsing.Trkm_mei <> idxRow.Trkm_mei OrElse _
                       DBConnection.GetConnectionState <> ConnectionState.Open Then
                        ' For a file not in use, Ht_flg shows the folder icon and is checked ahead
                        ' of Pswd_flg, which shows the lock icon. With neither flag set, the cell
                        ' is left as it was.
                        If idxRow.Ht_flg = True Then
                            rowItem.Cells("ImcStatus").Value = My.Resources.folder_icon
                        ElseIf idxRow.Pswd_flg = True Then
                            rowItem.Cells("ImcStatus").Value = My.Resources.lock_icon
                        End If
                    Else
                        ' The file currently open always shows the folder icon, whatever its flags
                        ' are.
                        rowItem.Cells("ImcStatus").Value = My.Resources.folder_icon
                    End If

                    'VER-CD
                    rowItem.Cells("LbcVerCd").Value = idxRow.Ver_cd
                End If

                'ファイル名
                If _gamenId = "IB01A" OrElse _gamenId = "IB01B" OrElse _gamenId = "IB01D" OrElse _gamenId = "IB01E" OrElse _gamenId = "IB01F" Then
                    ' IB01D also shows the file name, although it skips the icon and version code.
                    rowItem.Cells("LbcFileMei").Value = fileNm
                End If

                '各項目の設定
                If _gamenId = "IB01A" OrElse _gamenId = "IB01B" OrElse _gamenId = "IB01E" OrElse _gamenId = "IB01F" OrElse _gamenId = "IB01H" Then
                    '会員番号
                    rowItem.Cells("LbcKainNo").Value = idxRow.Kain_no
                    '会員名
                    rowItem.Cells("LbcJgynusiMei").Value = idxRow.Jgynusi_mei
                    '秘匿番号
                    If idxRow.Ssyswkdnpy_no Is Nothing Then
                        ' A missing number is shown as "-" so it cannot be mistaken for zero.
                        rowItem.Cells("LbcSsyswkdnpyNo").Value = "-"
                    Else
                        rowItem.Cells("LbcSsyswkdnpyNo").Value = idxRow.Ssyswkdnpy_no
                    End If

                    ' The ID and the Bk_mei value are shown on every listed screen except IB01A
                    ' and IB01H.
                    If _gamenId <> "IB01A" AndAlso _gamenId <> "IB01H" Then
                        '秘匿ID
                        rowItem.Cells("LbcSskCd").Value = idxRow.Ssk_cd
                        'PDFパス
                        rowItem.Cells("TbcBkMei").Value = idxRow.Bk_mei
                    End If

                    '業種種別
                    If idxRow.Gysh_kbn Is Nothing Then
                    Else
                        ' Looks up code class "001" by the trimmed In_cd equal to the business
                        ' type as text. For example, Gysh_kbn 2 matches In_cd "2 ". With no match,
                        ' kbnList(0) throws and the error is reported under the generic code.
                        kbnList = CdTbl.Where(Function(cd) cd.Code_kbn = "001" AndAlso Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(cd.In_cd) = idxRow.Gysh_kbn.Value.ToString).ToList
                        '業種種別
                        rowItem.Cells("LbcGyshKbn").Value = kbnList(0).Out_cd
                    End If

                    '鍵情報
                    If idxRow.Fdsnchntikng_flg Is Nothing OrElse idxRow.Fdsnchntikng_flg = False Then
                        ' Key text comes from code class "003": "1" when only Fdsnchntikng_flg is
                        ' set, "2" when only Nogykng_flg is set, and "3" when both are set.
                        ' Nothing or False counts as unset, and with neither flag set the cell is
                        ' not written.
                        If idxRow.Nogykng_flg Is Nothing OrElse idxRow.Nogykng_flg = False Then
                        Else
                            kbnList = CdTbl.Where(Function(cd) cd.Code_kbn = "003" AndAlso Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(cd.In_cd) = "2").ToList
                            '鍵情報
                            rowItem.Cells("LbckngFlg").Value = kbnList(0).Out_cd
                        End If
                    Else
                        If idxRow.Nogykng_flg Is Nothing OrElse idxRow.Nogykng_flg = False Then
                            kbnList = CdTbl.Where(Function(cd) cd.Code_kbn = "003" AndAlso Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(cd.In_cd) = "1").ToList
                            '鍵情報
                            rowItem.Cells("LbckngFlg").Value = kbnList(0).Out_cd
                        Else
                            kbnList = CdTbl.Where(Function(cd) cd.Code_kbn = "003" AndAlso Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(cd.In_cd) = "3").ToList
                            '鍵情報
                            rowItem.Cells("LbckngFlg").Value = kbnList(0).Out_cd
                        End If
                    End If

                    'ダミーの設定
                    rowItem.Cells("LbcPswdFlg").Value = idxRow.Pswd_flg
                    ' Both raw flags are also kept in cells of their own.
                    rowItem.Cells("LbcHtFlg").Value = idxRow.Ht_flg
                End If

            Catch ex As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                '終了ログ出力
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try

        End Sub

        ''' <summary>
        ''' ksn_cntを取得する
        ''' </summary>
        ''' <param name="ksnCnt">数値</param>
        ''' <returns>返却数</returns>
        ''' <remarks>100以上の場合は0に戻します</remarks>
        Private Function GetKsnCnt(ByVal ksnCnt As Integer?) As Integer
            ' Counter rule: a missing value and the value 100 both give 0, and anything else goes
            ' up by one, so a stored counter stays between 0 and 100. For example, 99 becomes 100,
            ' and the next update gives 0.
            If ksnCnt Is Nothing Then
                Return 0
            Else
                If ksnCnt.Value >= 100 Then
                    Return 0
                Else
                    Return ksnCnt.Value + 1
                End If
            End If

        End Function

        ''' <summary>
        ''' 初期表示時の項目データの初期値を設定する
        ''' </summary>
        ''' <returns>検索項目の初期値入りリスト</returns>
        ''' <remarks></remarks>
        Public Function InitIB01List() As IB01List
            'リスト新規作成
            Dim langSettingsForInit As New IB01List

            '会員番号/顧客
            langSettingsForInit.SiteRadio = 0

            '会員番号/顧客コンボ
            langSettingsForInit.SiteCombo = ""

            '会員番号/顧客
            langSettingsForInit.SiteValue = ""

            '開催年度
            langSettingsForInit.KaikYear = Nothing

            '業種
            langSettingsForInit.Gysh = 0

            '鍵情報
            '指定なしと言うものが無いため[1：事業所データ管理]を初期値として設定する
            langSettingsForInit.Kgy = "1"
            '会員名
            langSettingsForInit.JgynusiMei = ""

            '会員コード(開始)
            langSettingsForInit.KainNoFrom = ""

            '会員コード(終了)
            langSettingsForInit.KainNoTo = ""

            '使用日付(開始)
            langSettingsForInit.SishksnDateFrom = Nothing

            '使用日付(終了)
            langSettingsForInit.SishksnDateTo = Nothing

            '抽出データ指定
            langSettingsForInit.KchuData = "2：全"

            '秘匿ID
            langSettingsForInit.SskCdFrom = ""

            '秘匿ID
            langSettingsForInit.SskCdTo = ""

            ' This exact string, spaces included, is what FilterDataForUpdateMode checks to choose
            ' AND mode, so the default search narrows rather than unions.
            langSettingsForInit.KeyWord = " AND "

            '初期項目データを返却
            Return langSettingsForInit
        End Function

        ''' <summary>
        ''' 選択中のファイル存在確認
        ''' </summary>
        ''' <param name="absolutePath">絶対パス</param>
        ''' <param name="fileNm">ファイル名+拡張子</param>
        Public Function CheckFileExist(ByVal absolutePath As String, ByVal fileNm As String) As String
            Dim filePath As String

            ' Joined with the shared helper, so the path is built the same way as in
            ' OpenSdfForT000Khnjh.
            filePath = _sdfComFLayer.JoinPath(absolutePath, fileNm)
            ' The return value is a message code: an empty string means the file exists and is not
            ' read-only.
            If File.Exists(filePath) Then
                '読み取り専用属性なら事前炉入管から参照されているもの
                Dim infoPath As New FileInfo(filePath)
                ' A read-only file gives "IBM007E", so the caller can refuse to open it.
                If infoPath.IsReadOnly Then
                    Return "IBM007E"
                End If
            Else
                ' A missing file gives "IBM003E".
                Return "IBM003E"
            End If
            Return ""
        End Function

        ''' <summary>
        ''' 排他チェック
        ''' </summary>
        ''' <param name="oldKsnCnt">処理前の_ksn_cnt</param>
        ''' <returns>処理前と処理後の_ksn_cntが一致する場合はtrue</returns>
        ''' <remarks></remarks>
        Public Function CheckExclusive(ByVal oldKsnCnt As Integer?, ByVal fileNm As String, ByVal relativePath As String) As Boolean
            ' The log tag names this method in the start and end entries.
            Dim methodName As String = MethodInfo.GetCurrentMethod().Name
            Dim t500Idx As T500_idx

            ' Only BRASystemException has a catch clause here, so any other exception passes
            ' through unwrapped instead of becoming the generic code.
            Try
                '開始ログ出力
                _logger.WriteInfoLog(methodName, "METHOD_START")

                '処理後のデータを取得
                t500Idx = _sdfComFLayer.SearchT500IdxByKey(_gamenId, fileNm, relativePath)

                ' This compares the counter the caller saw before its work with the counter stored
                ' now, found by file name and folder. Two missing counters count as unchanged.
                If oldKsnCnt Is Nothing AndAlso t500Idx.Ksn_cnt Is Nothing Then
                    Return True
                End If

                ' A counter present on only one side counts as a change.
                If oldKsnCnt Is Nothing OrElse t500Idx.Ksn_cnt Is Nothing Then
                    Return False
                End If

                ' Equal values mean no other update has happened in between. For example, if 5 was
                ' seen and another UpdateT500Idx has since stored 6, the result is False.
                If oldKsnCnt = t500Idx.Ksn_cnt Then
                    Return True
                Else
                    Return False
                End If

            Catch ex As BRASystemException
                Throw
            Finally
                '終了ログ出力
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try

        End Function
#End Region

    End Class
End Namespace
