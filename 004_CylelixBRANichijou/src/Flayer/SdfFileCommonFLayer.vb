' Manages the SQL Server Compact files the application works on. It copies a chosen file from its
' master folder into the user's work folder and connects to it; on close it copies the file back
' and updates the file's row in the management index table. Index reads and writes go to a server
' database through DBConnectionServer when the secretariat network edition is active. Otherwise
' they go to a separate local index file: OpenIndexSdf swaps that file in for the current one, and
' CloseIndexSdf swaps it back out. The open methods put the basic info record and the index row in
' the session, and CloseKkSdfFile and FinalizeKkSdfFile read them back, so an open must come
' before either. Master and work locations are built from the user directory and the folder names
' in the user XML settings.
Imports BRALogger = Cylelix.BRA.Common.Common.BRALogger
Imports DBConnection = Cylelix.BRA.Common.Common.DBConnection
Imports DBConnectionServer = Cylelix.BRA.Common.Common.DBConnectionServer
Imports UserInfo = Cylelix.BRA.Common.Common.UserInfo
Imports BRASystemException = Cylelix.BRA.Common.Common.BRASystemException
Imports BRAMsgBox = Cylelix.BRA.Common.Common.BRAMsgBox
Imports PackageEnv = Cylelix.BRA.Common.Common.PackageEnv
Imports T000_khnjh = Cylelix.BRA.Common.Common.T000_khnjh
Imports T500_idx = Cylelix.BRA.Common.Common.T500_idx

Imports T000khnjhDLayer = Cylelix.BRA.Common.Dlayer.T000khnjhDLayer
Imports T500idxDLayer = Cylelix.BRA.Common.Dlayer.T500idxDLayer
Imports T500idxSDLayer = Cylelix.BRA.Common.Dlayer.T500idxSDLayer

Imports NXString = Hitachi.Cocktail.NXpand.Util.NXStringUtil

Imports T000khnjhDLayer_SelectT000khnjh01ListOut = Cylelix.BRA.Common.Common.Bean.T000khnjhDLayer_SelectT000khnjh01ListOut

Imports T500idxSDLayer_SelectT500idxIn = Cylelix.BRA.Common.Common.Bean.T500idxSDLayer_SelectT500idxIn
Imports T500idxDLayer_SelectT500idxIn = Cylelix.BRA.Common.Common.Bean.T500idxDLayer_SelectT500idxIn

Imports T500idxDLayer_InsertT500idxIn = Cylelix.BRA.Common.Common.Bean.T500idxDLayer_InsertT500idxIn
Imports T500idxSDLayer_InsertT500idxIn = Cylelix.BRA.Common.Common.Bean.T500idxSDLayer_InsertT500idxIn

Imports T500idxDLayer_UpdateT500idxIn = Cylelix.BRA.Common.Common.Bean.T500idxDLayer_UpdateT500idxIn
Imports T500idxSDLayer_UpdateT500idxIn = Cylelix.BRA.Common.Common.Bean.T500idxSDLayer_UpdateT500idxIn

Imports T500idxDLayer_DeleteT500idxIn = Cylelix.BRA.Common.Common.Bean.T500idxDLayer_DeleteT500idxIn
Imports T500idxSDLayer_DeleteT500idxIn = Cylelix.BRA.Common.Common.Bean.T500idxSDLayer_DeleteT500idxIn

Imports System.Data.SqlServerCe
Imports System.Data.SqlClient

Imports UserXmlList = Cylelix.BRA.Nichijou.Common.UserXmlList
Imports BRAUserXml = Cylelix.BRA.Nichijou.Common.BRAUserXml
Imports BRASession = Cylelix.BRA.Nichijou.Common.BRASession
Imports NichijouCommon = Cylelix.BRA.Nichijou.Common.NichijouCommon
Imports NCJConst = Cylelix.BRA.Nichijou.Common.NCJConst

Namespace Flayer
    Public Class SdfFileCommonFLayer

        ''' <summary>
        ''' Logger tagged with this class's name; most public methods log their start and end
        ''' through it.
        ''' </summary>
        Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

        ''' <summary>
        ''' The edition flags choose which database branch each index method takes and which build
        ''' version is reported.
        ''' </summary>
        Private _editionCheck As New EditionCheck

        ''' <summary>
        ''' File path saved by OpenIndexSdf and put back by CloseIndexSdf. The pair shares this
        ''' field, so index swaps must not nest, or the first saved path is overwritten.
        ''' </summary>
        Private _connStr As String
        ''' <summary>
        ''' Connection state before the index swap; CloseIndexSdf reconnects only if this was Open.
        ''' </summary>
        Private _connState As ConnectionState
        Private _xmlList As UserXmlList
        ''' <summary>
        ''' Loads the user XML settings on first use and then keeps the same object, so changes such
        ''' as SdffileOpenPath are written back through BRAUserXml.SetUserXml from this instance.
        ''' </summary>
        Private ReadOnly Property XmlList As UserXmlList
            Get
                If _xmlList Is Nothing Then
                    _xmlList = BRAUserXml.GetUserXml
                End If
                Return _xmlList
            End Get
        End Property

        ''' <summary>
        ''' 検索処理（管理インデックス全件検索）
        ''' </summary>
        ''' <returns>管理インデックス一覧</returns>
        Public Function SearchT500IdxAll(ByVal gamenId As String) As List(Of T500_idx)

            Dim mName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' Starts as an empty list; each edition branch replaces it with the list the data
            ' layer returns.
            Dim ret As New List(Of T500_idx)

            Dim t500idxDLayer As T500idxDLayer
            Dim t500idxSDLayer As T500idxSDLayer

            Try
                _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)

                ' *** ステップ１．管理インデックス一覧、データの取得
                If _editionCheck.GetSecretariatNetEdition Then

                    ' The server connection is closed and then reopened, so the query runs on a
                    ' new connection whatever an earlier caller left open.
                    DBConnectionServer.CloseDB()
                    DBConnectionServer.GetConnection()

                    ' Reads pass no transaction, unlike the insert, update and delete methods.
                    t500idxSDLayer = New T500idxSDLayer(gamenId, Nothing)
                    ret = t500idxSDLayer.SelectT500idxS02List.T500_idxlist

                    ' Closed again once the list is read, so no server connection stays open
                    ' between calls.
                    DBConnectionServer.CloseDB()

                Else

                    ' Switches the local connection to the index file. The Finally below restores
                    ' the previous file and connection state even if the query throws.
                    OpenIndexSdf()
                    Try
                        t500idxDLayer = New T500idxDLayer(gamenId, Nothing)
                        ret = t500idxDLayer.SelectT500idx02List.T500_idxlist
                    Finally
                        ' Restores UserInfo.SdfFilePath and reconnects only if a connection was
                        ' open before the swap.
                        CloseIndexSdf()
                    End Try

                End If


                Return ret

            Catch ex As BRASystemException
                ' A BRASystemException passes through unchanged. Any other exception is logged and
                ' replaced by a BRASystemException with code ZZM499E, so callers see only that
                ' type.
                Throw

            Catch ex As Exception
                _logger.WriteErrorLog(mName, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
            End Try

        End Function

        ''' <summary>
        ''' 検索処理（管理インデックス１件検索（キー検索））
        ''' </summary>
        ''' <param name="fileNm"></param>
        ''' <returns>管理インデックス情報</returns>
        Public Function SearchT500IdxByKey(ByVal gamenId As String, ByVal fileNm As String, ByVal relativePath As String) As T500_idx

            Dim mName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' Default result; it is replaced by the row the active data layer returns.
            Dim ret As New T500_idx

            Dim t500idxDLayer As T500idxDLayer
            Dim t500idxSDLayer As T500idxSDLayer
            Dim t500idxDLayerIn As T500idxDLayer_SelectT500idxIn
            Dim t500idxSDLayerIn As T500idxSDLayer_SelectT500idxIn

            ' Both input beans are built up front, but only the one for the active edition is
            ' filled.
            t500idxSDLayerIn = New T500idxSDLayer_SelectT500idxIn
            t500idxDLayerIn = New T500idxDLayer_SelectT500idxIn

            Try
                _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)

                ' *** ステップ１．管理インデックス情報の取得
                If _editionCheck.GetSecretariatNetEdition Then

                    ' The row is keyed by file name plus Trkm_mei, the folder relative to the
                    ' master data folder. This is the same pair GetMasterAbsolutePath and JoinPath
                    ' turn back into the full master path.
                    t500idxSDLayerIn.File_mei = fileNm
                    t500idxSDLayerIn.Trkm_mei = relativePath

                    DBConnectionServer.CloseDB()
                    ' Fresh server connection, as in SearchT500IdxAll.
                    DBConnectionServer.GetConnection()

                    t500idxSDLayer = New T500idxSDLayer(gamenId, Nothing)
                    ret = t500idxSDLayer.SelectT500idxS(t500idxSDLayerIn).T500_idx

                    DBConnectionServer.CloseDB()

                Else
                    ' Same local index swap as SearchT500IdxAll, restored in the Finally.
                    OpenIndexSdf()
                    Try
                        t500idxDLayerIn.File_mei = fileNm
                        t500idxDLayerIn.Trkm_mei = relativePath
                        t500idxDLayer = New T500idxDLayer(gamenId, Nothing)
                        ret = t500idxDLayer.SelectT500idx(t500idxDLayerIn).T500_idx
                    Finally
                        CloseIndexSdf()
                    End Try
                End If

                Return ret

            Catch cex As BRASystemException
                ' Same exception conversion as SearchT500IdxAll.
                Throw

            Catch ex As Exception
                _logger.WriteErrorLog(mName, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
            End Try

        End Function

        ''' <summary>
        ''' 登録処理（管理インデックスを登録する）
        ''' </summary>
        ''' <param name="t500Idx">管理インデックス情報</param>
        Public Sub InsertT500Idx(ByVal gamenId As String, ByVal t500Idx As T500_idx)

            Dim mName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Dim t500idxDLayer As T500idxDLayer
            Dim t500idxSDLayer As T500idxSDLayer
            Dim t500idxSDLayerIn As T500idxSDLayer_InsertT500idxIn
            Dim t500idxDLayerIn As T500idxDLayer_InsertT500idxIn

            ' Both transactions start as Nothing, so the Catch block can tell which one, if any,
            ' was begun and roll back only that one.
            Dim tran As SqlCeTransaction = Nothing
            Dim sdftran As SqlTransaction = Nothing

            t500idxSDLayerIn = New T500idxSDLayer_InsertT500idxIn
            t500idxDLayerIn = New T500idxDLayer_InsertT500idxIn
            ' True only while the index file is swapped in and not yet restored; it tells the
            ' Catch block whether CloseIndexSdf still has to run.
            Dim idxOpened As Boolean = False

            Try
                _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)

                '編集種別
                If _editionCheck.GetSecretariatNetEdition Then
                    ' Server branch: the caller's row is passed with its Ht_flg as given.
                    t500idxSDLayerIn.T500_idx = t500Idx
                    DBConnectionServer.CloseDB()
                    DBConnectionServer.GetConnection()

                    ' トランザクション制御
                    sdftran = DBConnectionServer.BeginTransaction()

                    t500idxSDLayer = New T500idxSDLayer(gamenId, sdftran)
                    t500idxSDLayer.InsertT500idxS(t500idxSDLayerIn)

                    sdftran.Commit()

                    ' Reached only after a successful commit; the next server call opens its own
                    ' connection.
                    DBConnectionServer.CloseDB()

                Else
                    OpenIndexSdf()
                    idxOpened = True

                    t500idxDLayerIn.T500_idx = t500Idx
                    ' The local index always stores Ht_flg False, whatever the caller set. Only
                    ' the server branch keeps the caller's value.
                    t500idxDLayerIn.T500_idx.Ht_flg = False

                    ' トランザクション制御
                    tran = DBConnection.BeginTransaction()

                    t500idxDLayer = New T500idxDLayer(gamenId, tran)
                    t500idxDLayer.InsertT500idx(t500idxDLayerIn)

                    ' The local transaction is committed while the index file is still the active
                    ' connection, before CloseIndexSdf switches the path back.
                    tran.Commit()
                    ' Cleared before CloseIndexSdf, so if restoring the previous connection
                    ' throws, the Catch block does not try to restore it a second time.
                    idxOpened = False
                    CloseIndexSdf()

                End If
            Catch ex As Exception

                ' The empty Then branches mean rollback runs only for a transaction that was
                ' actually begun.
                If sdftran Is Nothing Then
                Else
                    sdftran.Rollback()
                End If

                If tran Is Nothing Then
                Else
                    tran.Rollback()
                End If

                ' Puts the previous file path and connection back after a failure inside the local
                ' branch.
                If idxOpened Then
                    CloseIndexSdf()
                End If

                ' A BRASystemException is rethrown as is; anything else is logged and wrapped as
                ' ZZM499E.
                If TypeOf ex Is BRASystemException Then
                    Throw
                End If
                _logger.WriteErrorLog(mName, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub

        ''' <summary>
        ''' 更新処理（管理インデックスを更新する）
        ''' </summary>
        ''' <param name="t500Idx">管理インデックス情報</param>
        Public Sub UpdateT500Idx(ByVal gamenId As String, ByVal t500Idx As T500_idx)

            Dim mName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Dim t500idxDLayer As T500idxDLayer
            Dim t500idxSDLayer As T500idxSDLayer
            Dim t500idxSDLayerIn As T500idxSDLayer_UpdateT500idxIn
            Dim t500idxDLayerIn As T500idxDLayer_UpdateT500idxIn

            Dim tran As SqlCeTransaction = Nothing
            Dim sdftran As SqlTransaction = Nothing

            t500idxSDLayerIn = New T500idxSDLayer_UpdateT500idxIn
            t500idxDLayerIn = New T500idxDLayer_UpdateT500idxIn
            Dim idxOpened As Boolean = False

            Try
                _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)

                '編集種別
                If _editionCheck.GetSecretariatNetEdition Then
                    ' Server branch keeps the caller's Ht_flg, which is how OpenKkSdfFile and
                    ' CloseKkSdfFile store a True flag.
                    t500idxSDLayerIn.T500_idx = t500Idx
                    DBConnectionServer.CloseDB()
                    DBConnectionServer.GetConnection()

                    ' トランザクション制御
                    sdftran = DBConnectionServer.BeginTransaction()

                    t500idxSDLayer = New T500idxSDLayer(gamenId, sdftran)
                    t500idxSDLayer.UpdateT500idxS(t500idxSDLayerIn)

                    sdftran.Commit()

                    DBConnectionServer.CloseDB()

                Else
                    OpenIndexSdf()
                    idxOpened = True

                    t500idxDLayerIn.T500_idx = t500Idx
                    ' Local index rows are saved with Ht_flg False. A True htFlg passed to
                    ' CloseKkSdfFile is therefore stored only in the server index.
                    t500idxDLayerIn.T500_idx.Ht_flg = False

                    tran = DBConnection.BeginTransaction()

                    t500idxDLayer = New T500idxDLayer(gamenId, tran)
                    t500idxDLayer.UpdateT500idx(t500idxDLayerIn)

                    tran.Commit()
                    ' Cleared before restoring the connection, for the same reason as in
                    ' InsertT500Idx.
                    idxOpened = False
                    CloseIndexSdf()
                End If

            Catch ex As Exception

                ' Same rollback and restore rules as InsertT500Idx.
                If sdftran Is Nothing Then
                Else
                    sdftran.Rollback()
                End If

                If tran Is Nothing Then
                Else
                    tran.Rollback()
                End If

                If idxOpened Then
                    CloseIndexSdf()
                End If

                If TypeOf ex Is BRASystemException Then
                    Throw
                End If
                _logger.WriteErrorLog(mName, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub

        ''' <summary>
        ''' 削除処理（管理インデックスを削除する）
        ''' </summary>
        ''' <param name="fileNm">ファイル名</param>
        ''' <param name="relativePath">資料格納パス</param>
        Public Sub DeleteT500Idx(ByVal gamenId As String, ByVal fileNm As String, ByVal relativePath As String)

            Dim mName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Dim t500idxDLayer As T500idxDLayer
            Dim t500idxSDLayer As T500idxSDLayer
            Dim t500idxSDLayerIn As T500idxSDLayer_DeleteT500idxIn
            Dim t500idxDLayerIn As T500idxDLayer_DeleteT500idxIn

            Dim tran As SqlCeTransaction = Nothing
            Dim sdftran As SqlTransaction = Nothing

            t500idxSDLayerIn = New T500idxSDLayer_DeleteT500idxIn
            t500idxDLayerIn = New T500idxDLayer_DeleteT500idxIn
            Dim idxOpened As Boolean = False

            Try
                _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)
                If _editionCheck.GetSecretariatNetEdition Then
                    ' Deletes by the same key pair SearchT500IdxByKey reads with: relative folder
                    ' and file name.
                    t500idxSDLayerIn.Trkm_mei = relativePath
                    t500idxSDLayerIn.File_mei = fileNm

                    DBConnectionServer.CloseDB()
                    DBConnectionServer.GetConnection()

                    ' The delete is committed in its own server transaction; on failure the Catch
                    ' block rolls it back.
                    sdftran = DBConnectionServer.BeginTransaction()

                    t500idxSDLayer = New T500idxSDLayer(gamenId, sdftran)
                    t500idxSDLayer.DeleteT500idxS(t500idxSDLayerIn)
                    sdftran.Commit()

                    DBConnectionServer.CloseDB()

                Else
                    OpenIndexSdf()
                    idxOpened = True

                    t500idxDLayerIn.Trkm_mei = relativePath
                    t500idxDLayerIn.File_mei = fileNm

                    ' The local delete runs in a transaction on the index file while it is swapped
                    ' in.
                    tran = DBConnection.BeginTransaction()

                    t500idxDLayer = New T500idxDLayer(gamenId, tran)
                    t500idxDLayer.DeleteT500idx(t500idxDLayerIn)

                    tran.Commit()
                    ' Cleared before CloseIndexSdf, so a failure there is not followed by a second
                    ' restore.
                    idxOpened = False
                    CloseIndexSdf()
                End If
            Catch ex As Exception
                ' Rollback only for the transaction that was begun, then the index swap is undone
                ' if still pending.
                If sdftran Is Nothing Then
                Else
                    sdftran.Rollback()
                End If

                If tran Is Nothing Then
                Else
                    tran.Rollback()
                End If

                If idxOpened Then
                    CloseIndexSdf()
                End If

                If TypeOf ex Is BRASystemException Then
                    Throw
                End If
                _logger.WriteErrorLog(mName, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub

        ''' <summary>
        ''' クローズ処理(資料簿の場合)
        ''' </summary>
        ''' <param name="htFlg">論理削除フラグ（Default False）</param>
        Public Sub CloseKkSdfFile(ByVal gamenId As String, ByVal t500Idx As T500_idx,
                                  ByVal t000Khnjh As T000_khnjh, Optional ByVal htFlg As Boolean = False)
            Dim mName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)

                ' Does nothing unless a file connection is open. A close with no file open leaves
                ' paths and session entries untouched.
                If DBConnection.GetConnectionState = ConnectionState.Open Then
                    ' The connection is closed first so the work copy is released before it is
                    ' copied back over the master file.
                    DBConnection.CloseDB()

                    If Not t500Idx Is Nothing Then

                        ' Master location of the file. For example, master "C:\U\MASTER", Trkm_mei
                        ' "\sub\" and File_mei "a.sdf" give "C:\U\MASTER\sub\a.sdf".
                        Dim kSdfValue As String = JoinPath(GetMasterAbsolutePath(t500Idx.Trkm_mei), t500Idx.File_mei)

                        ' When the work copy already is the master file, there is nothing to copy
                        ' back.
                        If UserInfo.SdfFilePath <> kSdfValue Then
                            ' A failed copy is only logged; the timestamp check below decides
                            ' whether the user is asked.
                            If Not NichijouCommon.CopyFile(Nothing, UserInfo.SdfFilePath, kSdfValue, True) Then
                                _logger.WriteErrorLog(mName, Nothing, "AZM053E", {UserInfo.SdfFilePath, kSdfValue})
                            End If

                            ' Loops while the two files' write times differ by 3 seconds or more.
                            ' Retry copies again and checks again. Any other answer copies the
                            ' work file to the desktop under its file name, shows a notice and
                            ' ends the loop.
                            Dim flg As Boolean = checkFileUpdateDateTime(UserInfo.SdfFilePath, kSdfValue)
                            Do While flg = False
                                Dim ret As DialogResult = BRAMsgBox.Show(Nothing, "IBM038W", New String() {})
                                If ret = DialogResult.Retry Then
                                    NichijouCommon.CopyFile(Nothing, UserInfo.SdfFilePath, kSdfValue, True)
                                    flg = checkFileUpdateDateTime(UserInfo.SdfFilePath, kSdfValue)
                                Else
                                    NichijouCommon.CopyFile(Nothing, UserInfo.SdfFilePath, IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), t500Idx.File_mei), True)
                                    BRAMsgBox.Show(Nothing, "IBM039I", New String() {})
                                    flg = True
                                End If
                            Loop
                            ' Work copies under a \SYS\SAVEDATA folder are deleted once the loop
                            ' ends; other work copies are left in place.
                            If UserInfo.SdfFilePath.IndexOf("\SYS\SAVEDATA") <> -1 Then
                                IO.File.Delete(UserInfo.SdfFilePath)
                            End If
                        End If
                        ' The index row is refreshed from the basic info record that the open
                        ' methods stored in the session.
                        t500Idx.Kain_no = t000Khnjh.Kain_no
                        t500Idx.Jgynusi_mei = t000Khnjh.Jgynusi_mei
                        t500Idx.Gysh_kbn = t000Khnjh.Gysh_kbn
                        t500Idx.Kaik_nend = t000Khnjh.Kaik_nend

                        Try
                            ' Uses the master copy's write time. If it cannot be read, the error
                            ' is ignored and Update_date keeps its previous value.
                            t500Idx.Update_date = IO.File.GetLastWriteTime(kSdfValue)
                        Catch ex As Exception
                        End Try

                        t500Idx.Fdsnchntikng_flg = t000Khnjh.Fdsnchntikng_flg
                        t500Idx.Nogykng_flg = t000Khnjh.Nogykng_flg

                        Dim ssyswkdnpyNo As Integer? = Nothing
                        ' Data_kbn 2 clears the field to Nothing; otherwise it is Dnpysiban_no
                        ' minus one, so 15 gives 14.
                        If t000Khnjh.Data_kbn = 2 Then
                            t500Idx.Ssyswkdnpy_no = ssyswkdnpyNo
                        Else
                            t500Idx.Ssyswkdnpy_no = t000Khnjh.Dnpysiban_no - 1
                        End If

                        ' Any non-empty password code, even one of blanks, sets the flag.
                        If String.IsNullOrEmpty(t000Khnjh.Pswd_cd) Then
                            t500Idx.Pswd_flg = False
                        Else
                            t500Idx.Pswd_flg = True
                        End If
                        t500Idx.Ht_flg = htFlg

                        ' Counter advanced through GetKsnCnt, so 100 wraps to 0.
                        t500Idx.Ksn_cnt = GetKsnCnt(t500Idx.Ksn_cnt)
                        t500Idx.Sishksn_date = DateTime.Now
                        t500Idx.Sishksnusr_mei = UserInfo.UserId
                        ' UserInfo.SdfFilePath still names the work copy and the connection is
                        ' closed, so the index swap inside UpdateT500Idx restores that path
                        ' without reconnecting.
                        UpdateT500Idx(gamenId, t500Idx)

                    End If

                    ' Paths and session entries are cleared even when t500Idx is Nothing, which
                    ' ends the open-file state.
                    UserInfo.SdfFilePath = ""
                    UserInfo.KkSdfFilePath = ""

                    BRASession.RemoveAttribute("NCJ.IF_KhnjhTbl")
                    BRASession.RemoveAttribute("NCJ.IF_IdxTbl")

                End If
            Catch cex As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(mName, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' 一覧で開いた資料簿内容登録表の決定処理の終端処理を行う
        ''' </summary>
        ''' <param name="pgId">呼び出し元画面ID</param>
        Public Sub FinalizeKkSdfFile(ByVal pgId As String)

            Dim mName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Dim idx As T500_idx
            Dim t000khnjh As T000_khnjh
            ' Separate logger, used only to report a failed copy back to the master file.
            Dim baseLogger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

            ' Never assigned, so rows with Data_kbn 2 get Nothing in Ssyswkdnpy_no.
            Dim ssyswkdnpyNo As Integer?
            Dim prdt As String = ""
            Dim editionKbn As String = ""
            Dim fileNm As String = ""
            Dim sdfFilePath As String = ""

            t000khnjh = New T000_khnjh()

            Try
                _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)


                ' Like CloseKkSdfFile, acts only when a file connection is open; otherwise only
                ' the start and end are logged.
                If DBConnection.GetConnectionState = ConnectionState.Open Then

                    ' Reads the basic info record and index row stored by OpenKkSdfFile or
                    ' OpenKrksSdfFile. They stay in the session afterwards, unlike after
                    ' CloseKkSdfFile.
                    t000khnjh = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
                    idx = CType(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)

                    ' *** 削除処理を行っているため、資料簿インデックス情報が取得できない場合は処理をスキップする
                    Dim productIEdit As New EditionCheck
                    ' The edition checks do not exclude one another; each match overwrites the
                    ' last, so the last true flag in this order sets editionKbn. GetVerCd instead
                    ' returns the first match.
                    If productIEdit.GetProductEdition Then
                        prdt = NCJConst.NCJ_APPLICATION_NAME_SEIHIN
                        editionKbn = PackageEnv.ProductEdition.BuildVersion
                    End If

                    If productIEdit.GetTrialEdition Then
                        prdt = NCJConst.NCJ_APPLICATION_NAME_TAIKEN
                        editionKbn = PackageEnv.TrialEdition.BuildVersion
                    End If

                    If productIEdit.GetSingleCAEdition Then
                        prdt = NCJConst.NCJ_APPLICATION_NAME_TANNEN_KS
                        editionKbn = PackageEnv.SingleCAEdition.BuildVersion
                    End If

                    If productIEdit.GetSingleREdition Then
                        prdt = NCJConst.NCJ_APPLICATION_NAME_TANNEN_KT
                        editionKbn = PackageEnv.SingleREdition.BuildVersion
                    End If

                    If productIEdit.GetSecretariatNetEdition Then
                        prdt = NCJConst.NCJ_APPLICATION_NAME_JIMU_NET
                        editionKbn = PackageEnv.SecretariatNetEdition.BuildVersion
                    End If

                    If productIEdit.GetProductACEdition Then
                        prdt = NCJConst.NCJ_APPLICATION_NAME_AC
                        editionKbn = PackageEnv.ProductACEdition.BuildVersion
                    End If

                    ' Closed before the copy so the work file is released.
                    DBConnection.CloseDB()

                    fileNm = System.IO.Path.GetFileName(UserInfo.SdfFilePath)

                    ' 資料簿に「一覧で開いている」で使った一時コピーでIDXのほう自体を更新する
                    If Not idx Is Nothing Then
                        ' A second instance builds the paths and does the update, so the saved
                        ' index-swap state lives in that instance's fields.
                        Dim sdfimpflayer As New SdfFileCommonFLayer
                        ' マスタコピーを待ってからデータを更新させる
                        sdfFilePath = sdfimpflayer.JoinPath(sdfimpflayer.GetMasterAbsolutePath(idx.Trkm_mei), idx.File_mei)
                        ' A failed copy is only logged; there is no timestamp check or retry here
                        ' as in CloseKkSdfFile.
                        If Not NichijouCommon.CopyFile(Nothing, UserInfo.SdfFilePath, sdfFilePath, True) Then
                            baseLogger.WriteErrorLog(mName, Nothing, "AZM053E", {UserInfo.SdfFilePath, sdfFilePath})
                        End If

                        ' A new row object is built instead of editing the session row. Fields not
                        ' set here, such as Sishksn_date, are not carried over from the stored
                        ' row.
                        Dim tempT500_idx As New T500_idx
                        tempT500_idx.Kain_no = t000khnjh.Kain_no
                        tempT500_idx.Jgynusi_mei = t000khnjh.Jgynusi_mei
                        tempT500_idx.Gysh_kbn = t000khnjh.Gysh_kbn
                        tempT500_idx.Trkm_mei = idx.Trkm_mei
                        tempT500_idx.Kaik_nend = t000khnjh.Kaik_nend
                        ' Update_date comes from the work copy here, while CloseKkSdfFile reads
                        ' the master copy.
                        tempT500_idx.Update_date = IO.File.GetLastWriteTime(UserInfo.SdfFilePath)
                        tempT500_idx.Fdsnchntikng_flg = t000khnjh.Fdsnchntikng_flg
                        tempT500_idx.Nogykng_flg = t000khnjh.Nogykng_flg

                        If t000khnjh.Data_kbn = 2 Then
                            tempT500_idx.Ssyswkdnpy_no = ssyswkdnpyNo
                        Else
                            tempT500_idx.Ssyswkdnpy_no = t000khnjh.Dnpysiban_no - 1
                        End If

                        tempT500_idx.File_mei = idx.File_mei
                        tempT500_idx.Ver_cd = editionKbn

                        ' A password code that trims to empty counts as no password. In
                        ' CloseKkSdfFile, a code of blanks sets the flag.
                        If "".Equals(NXString.Trim(t000khnjh.Pswd_cd)) Then
                            tempT500_idx.Pswd_flg = False
                        Else
                            tempT500_idx.Pswd_flg = True
                        End If

                        tempT500_idx.Ssk_cd = t000khnjh.Hnnendz_kbn_mei
                        tempT500_idx.Bk_mei = t000khnjh.Yknendz_kbn_mei
                        ' Ht_flg False, and the count is advanced from the stored row's Ksn_cnt,
                        ' so 7 becomes 8.
                        tempT500_idx.Ht_flg = False
                        tempT500_idx.Ksn_cnt = sdfimpflayer.GetKsnCnt(idx.Ksn_cnt)
                        tempT500_idx.Sishksnusr_mei = UserInfo.UserId

                        ' The update goes through the same edition branches as any other
                        ' UpdateT500Idx call, under the caller's screen ID.
                        sdfimpflayer.UpdateT500Idx(pgId, tempT500_idx)

                    End If
                Else
                    '資料簿が開いていない(処理なし)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' 引数指定されたパスのファイルの存在チェック処理
        ''' </summary>
        ''' <param name="absolutePath">ファイル絶対パス</param>
        Public Function CheckFileExist(ByVal absolutePath As String) As String
            ' Returns an empty string for an existing writable file, "IBM007E" for a read-only one
            ' and "IBM003E" for a missing one.
            If IO.File.Exists(absolutePath) Then

                Dim _fileInfo As IO.FileInfo = New IO.FileInfo(absolutePath)

                If _fileInfo.IsReadOnly Then
                    Return "IBM007E"
                Else
                    Return ""
                End If

            Else
                Return "IBM003E"
            End If

        End Function

        ''' <summary>
        ''' 資料簿ファイルのコピー処理（上書き時に読み取り専用属性は解除される）
        ''' </summary>
        ''' <param name="pathFrom">コピー元ファイルパス</param>
        ''' <param name="pathTo">コピー先ファイルパス</param>
        ''' <param name="isOverWrite">上書きフラグ（true:上書き,false:上書きしない）</param>
        Public Function CopyKkSdfFile(ByVal pathFrom As String, ByVal pathTo As String, Optional ByVal isOverWrite As Boolean = True) As Boolean

            ' ************************************************************************
            '  資料簿をコピーする
            ' ************************************************************************
            If Not My.Computer.FileSystem.FileExists(pathFrom) Then
                ' A missing source gives False with nothing logged.
                Return False
            Else
                ' If source and target are the same path, the copy is skipped but the read-only
                ' attribute is still cleared below.
                If pathFrom = pathTo Then
                Else
                    If Not NichijouCommon.CopyFile(Nothing, pathFrom, pathTo, isOverWrite) Then
                        _logger.WriteErrorLog(System.Reflection.MethodBase.GetCurrentMethod().Name, Nothing, "AZM053E", {pathFrom, pathTo})
                        ' Copy failure is logged with both paths and reported as False.
                        Return False
                    End If
                End If
            End If

            ' Setting Normal clears every attribute, not just read-only, so the copied file can be
            ' written.
            Dim _fileInfo As IO.FileInfo = New IO.FileInfo(pathTo)
            If _fileInfo.IsReadOnly Then
                _fileInfo.Attributes = IO.FileAttributes.Normal
            End If

            Return True

        End Function

        ''' <summary>
        ''' 資料簿のOPEN処理
        ''' </summary>
        ''' <param name="relativePath">相対パス</param>
        ''' <param name="absolutePath">絶対パス</param>
        ''' <param name="fileNm">ファイル名</param>
        ''' <param name="bkMei">部課名称</param>
        Public Function OpenKkSdfFile(ByVal gamenId As String, ByVal relativePath As String,
                                       ByVal absolutePath As String, ByVal fileNm As String, Optional ByVal bkMei As String = Nothing) As Boolean

            Dim mName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim t000khnjhDLayer As T000khnjhDLayer
            Dim selectT000khnjh01 As T000khnjhDLayer_SelectT000khnjh01ListOut

            Try
                _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)
                ' The destination is the same file name in the user's work folder. For example,
                ' UserDirPath "C:\U" and WorkFolder "WORK" give "C:\U\WORK\a.sdf".
                Dim sourceFile As String = JoinPath(absolutePath, fileNm)
                Dim destFile As String = JoinPath(JoinPath(UserInfo.UserDirPath, XmlList.WorkFolder), fileNm)

                ' *** ステップ１．資料簿をマスタデータフォルダから作業フォルダに複製する
                If Not CopyKkSdfFile(sourceFile, destFile, True) Then
                    ' A failed copy returns False before any index or connection change.
                    Return False
                End If

                Dim workT500Idx As T500_idx
                ' Server edition only: marks the index row with Ht_flg True, advances Ksn_cnt and
                ' stamps the time and user before the file is used.
                If _editionCheck.GetSecretariatNetEdition Then
                    workT500Idx = SearchT500IdxByKey(gamenId, fileNm, relativePath)

                    workT500Idx.Ht_flg = True
                    workT500Idx.Ksn_cnt = GetKsnCnt(workT500Idx.Ksn_cnt)
                    workT500Idx.Sishksn_date = DateTime.Now
                    workT500Idx.Sishksnusr_mei = UserInfo.UserId
                    UpdateT500Idx(gamenId, workT500Idx)
                End If

                ' *** ステップ２．対象の資料簿の管理インデックスの取得
                workT500Idx = SearchT500IdxByKey(gamenId, fileNm, relativePath)

                ' In the local edition, the search may have restored an earlier connection; it is
                ' closed here before the connection is pointed at the work copy.
                DBConnection.CloseDB()

                ' *** ステップ３．資料簿用データベース接続情報を設定して接続する
                UserInfo.KkSdfFilePath = destFile
                ' Both path properties name the work copy; CloseKkSdfFile copies
                ' UserInfo.SdfFilePath back and clears both.
                UserInfo.SdfFilePath = destFile
                ' Connects to the work copy just set in UserInfo.SdfFilePath.
                DBConnection.GetConnection()

                ' *** ステップ4. 基本情報を取得してセッションに格納する

                t000khnjhDLayer = New T000khnjhDLayer(gamenId, Nothing)
                selectT000khnjh01 = t000khnjhDLayer.SelectT000khnjh01List()

                ' Only the first basic info row is kept. An empty list makes Item(0) throw, which
                ' surfaces as ZZM499E.
                BRASession.SetAttribute("NCJ.IF_KhnjhTbl", selectT000khnjh01.T000_khnjhlist.Item(0))
                ' These two session entries are what CloseKkSdfFile and FinalizeKkSdfFile read
                ' later.
                BRASession.SetAttribute("NCJ.IF_IdxTbl", workT500Idx)

                ' The master-side path of the opened file is recorded in the user settings and
                ' saved.
                XmlList.SdffileOpenPath = sourceFile
                BRAUserXml.SetUserXml(XmlList)

                Return True


            Catch ex As BRASystemException
                Throw

            Catch ex As Exception
                _logger.WriteErrorLog(mName, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
            End Try

        End Function

        ''' <summary>
        ''' インデックスメニューSDFオープン
        ''' </summary>
        Private Sub OpenIndexSdf()

            ' Saves the current file path and connection state, closes the connection and points
            ' UserInfo.SdfFilePath at the index file. It does not reconnect itself and must be
            ' paired with CloseIndexSdf.
            _connStr = UserInfo.SdfFilePath
            _connState = DBConnection.GetConnectionState
            DBConnection.CloseDB()
            UserInfo.SdfFilePath = UserInfo.IdxSdfFilePath

        End Sub

        ''' <summary>
        ''' インデックスメニューSDFクローズ
        ''' </summary>
        Private Sub CloseIndexSdf()

            ' Closes the index connection, puts the saved path back and reconnects only if the
            ' connection was open before the swap.
            DBConnection.CloseDB()
            UserInfo.SdfFilePath = _connStr
            If _connState = ConnectionState.Open Then
                DBConnection.GetConnection()
            End If

        End Sub


        ''' <summary>
        ''' Next counter value: Nothing gives 0, 100 or more gives 0, anything else is incremented.
        ''' So 5 gives 6, 99 gives 100, and 100 gives 0.
        ''' </summary>
        Public Function GetKsnCnt(ksnCnt As Integer?) As Integer

            If Not ksnCnt.HasValue Then
                Return 0
            End If

            If ksnCnt.Value >= 100 Then
                Return 0
            Else
                Return ksnCnt.Value + 1
            End If
        End Function

        ''' <summary>
        ''' Build version of the first edition flag found true, checked in a fixed order; Nothing if
        ''' no flag is set.
        ''' </summary>
        Public Function GetVerCd() As String
            Dim mName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)

                If _editionCheck.GetProductEdition Then
                    Return PackageEnv.ProductEdition.BuildVersion
                End If

                If _editionCheck.GetTrialEdition Then
                    Return PackageEnv.TrialEdition.BuildVersion
                End If

                If _editionCheck.GetSingleCAEdition Then
                    Return PackageEnv.SingleCAEdition.BuildVersion
                End If

                If _editionCheck.GetSingleREdition Then
                    Return PackageEnv.SingleREdition.BuildVersion
                End If

                If _editionCheck.GetSecretariatNetEdition Then
                    Return PackageEnv.SecretariatNetEdition.BuildVersion
                End If

                If _editionCheck.GetProductACEdition Then
                    Return PackageEnv.ProductACEdition.BuildVersion
                End If

                Return Nothing
            Catch ex As Exception
                _logger.WriteErrorLog(mName, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
            End Try
        End Function

        ''' <summary>
        ''' 更新種別(OPEN)対応
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="absolutePath">絶対パス</param>
        ''' <param name="fileNm">ファイル名称</param>
        ''' <returns>処理結果（True:成功,False:失敗）</returns>
        Public Function OpenKrksSdfFile(ByVal gamenId As String, ByVal relativePath As String, ByVal absolutePath As String, ByVal fileNm As String) As Boolean

            Dim mName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim t000khnjhDLayer As T000khnjhDLayer
            Dim selectT000khnjh01 As T000khnjhDLayer_SelectT000khnjh01ListOut

            Try
                _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)
                ' Compared with OpenKkSdfFile, the source is not checked for existence, read-only
                ' is not cleared on the work copy, and the index row is not marked with Ht_flg
                ' before it is read.
                Dim sourceFile As String = JoinPath(absolutePath, fileNm)
                Dim destFile As String = JoinPath(JoinPath(UserInfo.UserDirPath, XmlList.WorkFolder), fileNm)

                ' *** ステップ１．資料簿をマスタデータフォルダから作業フォルダに複製する
                If sourceFile <> destFile Then
                    ' The copy is skipped when source and destination match. A failure is logged
                    ' and returns False before any connection change.
                    If Not NichijouCommon.CopyFile(Nothing, sourceFile, destFile, True) Then
                        _logger.WriteErrorLog(mName, Nothing, "AZM053E", {sourceFile, destFile})
                        Return False
                    End If
                End If

                ' *** ステップ２．対象の資料簿の管理インデックスの取得
                Dim workT500Idx As T500_idx = SearchT500IdxByKey(gamenId, fileNm, relativePath)

                ' Closed before the path is switched, as in OpenKkSdfFile.
                DBConnection.CloseDB()

                ' *** ステップ３．資料簿用データベース接続情報を設定して接続する
                UserInfo.KkSdfFilePath = destFile
                UserInfo.SdfFilePath = destFile
                DBConnection.GetConnection()

                ' *** ステップ4. 基本情報を取得してセッションに格納する

                t000khnjhDLayer = New T000khnjhDLayer(gamenId, Nothing)
                selectT000khnjh01 = t000khnjhDLayer.SelectT000khnjh01List()

                ' First basic info row only; an empty list surfaces as ZZM499E.
                BRASession.SetAttribute("NCJ.IF_KhnjhTbl", selectT000khnjh01.T000_khnjhlist.Item(0))
                BRASession.SetAttribute("NCJ.IF_IdxTbl", workT500Idx)

                ' 開いたSDFのコピー元パスをユーザXMLに登録する
                XmlList.SdffileOpenPath = sourceFile
                BRAUserXml.SetUserXml(XmlList)

                Return True

            Catch ex As BRASystemException
                Throw

            Catch ex As Exception
                _logger.WriteErrorLog(mName, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
            End Try

        End Function



        ''' <summary>
        ''' パスとファイル名称から絶対パスを作成する
        ''' </summary>
        ''' <param name="path">フォルダパス</param>
        ''' <param name="fileNm">ファイル名称</param>
        Public Function JoinPath(ByVal path As String, ByVal fileNm As String) As String
            ' Joins with exactly one backslash between the parts and drops one trailing backslash.
            ' ("C:\a\", "\b") and ("C:\a", "b") both give "C:\a\b"; ("C:\a\", Nothing) gives
            ' "C:\a"; two empty parts give "".
            Dim ReturnStr As String = path

            If String.IsNullOrEmpty(path) Then
                ' Pathが設定されていない場合
                If String.IsNullOrEmpty(fileNm) Then
                    ' ファイル名称が設定されていない場合、空を返却
                    Return ""
                Else
                    ' ファイル名称が設定されている場合、ファイル名称を返却
                    ReturnStr = fileNm
                End If
            Else
                ' Pathが設定されている場合
                If String.IsNullOrEmpty(fileNm) Then
                    ' ファイル名称が設定されていない場合、Pathを返却
                Else
                    ' ファイル名称が設定されている場合、結合
                    If path.EndsWith("\") AndAlso Left(fileNm, 1) = "\" Then
                        ' Both sides carry a separator, so the file name's leading backslash is
                        ' dropped.
                        ReturnStr = ReturnStr & Right(fileNm, fileNm.Length - 1)
                    ElseIf path.EndsWith("\") OrElse Left(fileNm, 1) = "\" Then
                        ' Exactly one side carries the separator, so the parts are joined as they
                        ' are.
                        ReturnStr = ReturnStr & fileNm
                    Else
                        ReturnStr = ReturnStr & "\" & fileNm
                    End If
                End If
            End If
            ' Only one trailing backslash is removed, so a path ending in two keeps one.
            If ReturnStr.EndsWith("\") Then
                Return Left(ReturnStr, ReturnStr.Length - 1)
            Else
                Return ReturnStr
            End If
        End Function

        ''' <summary>
        ''' 絶対パスからマスタデータフォルダまでの相対パスを返却する
        ''' </summary>
        Public Function GetMasterRelativePath(ByVal absolutePath As String, ByVal hasfileNm As Boolean) As String

            Dim mName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)
                Dim returnPath As String

                ' Folder paths get a trailing backslash, so the result ends with one. For example,
                ' master "C:\U\MASTER" and "C:\U\MASTER\sub" give "\sub\".
                If Not hasfileNm AndAlso Not absolutePath.EndsWith("\") Then
                    absolutePath = absolutePath & "\"
                End If

                If hasfileNm Then
                    Dim fileNm As String = System.IO.Path.GetFileName(absolutePath)
                    ' The master path, then the file name, are removed with String.Replace, which
                    ' removes every occurrence of each. So "C:\U\MASTER\sub\a.sdf" gives "\sub\".
                    returnPath = absolutePath.Replace(GetMasterPath(), "").Replace(fileNm, "")
                Else
                    returnPath = absolutePath.Replace(GetMasterPath(), "")
                End If


                Return returnPath
            Catch bex As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(mName, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
            End Try

        End Function

        ''' <summary>
        ''' 相対パスからマスタデータフォルダを含めた絶対パスを返却する
        ''' </summary>
        Public Function GetMasterAbsolutePath(ByVal relativePath As String) As String

            Dim mName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)
                Dim returnPath As String

                ' For example, "\sub\" gives "C:\U\MASTER\sub", since JoinPath drops the trailing
                ' backslash.
                returnPath = JoinPath(GetMasterPath(), relativePath)

                Return returnPath
            Catch bex As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(mName, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
            End Try

        End Function

        ''' <summary>
        ''' マスタデータフォルダパス返却
        ''' </summary>
        Public Function GetMasterPath() As String

            Dim mName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim masterPath As String = ""

            Try
                _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)

                If _editionCheck.GetSecretariatNetEdition Then
                    ' Server edition: the configured folder is used as a full path, passed through
                    ' JoinPath only to drop a trailing backslash.
                    masterPath = JoinPath(XmlList.MasterDataFolder, Nothing)
                Else
                    ' Other editions put the master folder under the user directory.
                    masterPath = JoinPath(UserInfo.UserDirPath, XmlList.MasterDataFolder)
                End If

                Return masterPath
            Catch ex As Exception
                _logger.WriteErrorLog(mName, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
            End Try

        End Function

        ''' <summary>
        ''' FileUsingChek
        ''' </summary>
        ''' <param name="filename">チェックするファイル名称</param>
        ''' <returns>True,False,Throw</returns> 
        Public Function FileUsingCheck(ByVal filename As String) As Boolean

            Dim mName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' Stays False unless renaming throws an IOException, which the method reports as True.
            Dim flg As Boolean = False

            Try
                _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)
                ' 判定対象のファイル名が存在しない場合はFalseを返却して終了
                If Not My.Computer.FileSystem.FileExists(filename) Then
                    ' A missing file counts as not in use.
                    Return False
                End If

                ' 判定対象のファイル情報を取得
                Dim _logFile As New IO.FileInfo(filename)

                ' リネーム後のフルパスの作成
                Dim _renamePath As String = JoinPath("\SYS\SAVEDATA", _logFile.Name)
                ' The file tested is the one with the same name under UserDirPath\SYS\SAVEDATA,
                ' not the given path. For example, "D:\x\a.sdf" with UserDirPath "C:\U" tests
                ' "C:\U\SYS\SAVEDATA\a.sdf".
                _renamePath = JoinPath(UserInfo.UserDirPath, _renamePath)

                ' 終了(ShutDown)時もあるため、存在しない場合がある  : 画面(Save)使用する
                If Not My.Computer.FileSystem.FileExists(_renamePath) Then
                    ' No copy under SAVEDATA also counts as not in use.
                    Return False
                End If

                ' 判定対象のファイルをリネーム
                Dim _rename As New IO.FileInfo(_renamePath)

                ' ファイル名の変更
                _rename.MoveTo(_rename.FullName & "_" & Now.ToString("yyyyMMddHHmmss"))
                ' Renames the file to a timestamped name and back. This throws an IOException if
                ' the file cannot be renamed, for example while another process holds it open; on
                ' success the name ends up unchanged.
                _rename.MoveTo(_renamePath)

            Catch ex As IO.IOException
                ' An IOException is the expected signal and is neither logged nor rethrown; other
                ' exceptions are logged and converted.
                flg = True

            Catch ex As Exception
                flg = True
                _logger.WriteErrorLog(mName, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
            End Try

            Return flg

        End Function

        ''タイムスタンプチェック
        Public Shared Function checkFileUpdateDateTime(ByVal sourceFile As String, ByVal destFile As String) As Boolean
            ' コピー元、コピー先が存在する場合のみ処理を行う
            If My.Computer.FileSystem.FileExists(sourceFile) AndAlso My.Computer.FileSystem.FileExists(destFile) Then
                Dim ftimeS As DateTime = My.Computer.FileSystem.GetFileInfo(sourceFile).LastWriteTime
                Dim ftimeD As DateTime = My.Computer.FileSystem.GetFileInfo(destFile).LastWriteTime
                Dim ts As TimeSpan = ftimeS.Subtract(ftimeD)
                Dim ss As Double = ts.TotalSeconds
                ' True when the write times are less than 3 seconds apart either way. 10:00:05
                ' against 10:00:03 gives 2, so True; 10:00:06 against 10:00:03 gives 3, so False.
                Return If(ss > -3 AndAlso ss < 3, True, False)
            Else
                ' A missing file on either side counts as matching, so CloseKkSdfFile does not
                ' prompt in that case.
                Return True
            End If

        End Function

    End Class

End Namespace
