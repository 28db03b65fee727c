' Carries a batch of SDF files over to the next fiscal year on a BackgroundWorker. DoKurikosi
' reads the batch list, the index rows and the option flags from the Nichijou session. For each
' entry it checks that the file exists, that its format is valid, that it is not confidential,
' that it is not locked, and that its version is correct. It then versions the file up, and either
' only copies it (in the newerFlg mode) or opens it and hands it to the DB carry-over layers. Each
' result is written onto the entry's ErrMsgID, ErrMsgStr and HasErrFlg, and the list goes back
' into the session; MakeMessage builds every business log line. ConvertKichouToKessansho replaces
' the single T000_khnjh row in one transaction, and CheckPassword swaps the session's khnjh table
' around a password dialog.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean
Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Flayer
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Hitachi.Cocktail.NXpand.Manage

Namespace Player
Public Class IB01EPLayer

    '-------------------------------------------------------------------------------
    '   定数/変数宣言
    '-------------------------------------------------------------------------------
    ''' <summary> PGID </summary>
    Const CON_PGID As String = "IB01E"

    ''' <summary> ロガー </summary>
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    ''' <summary>
    ''' Business log that receives one line per file outcome; _logger only records method start/end
    ''' and system errors.
    ''' </summary>
    Private _jimuLogger As New BRAJimuLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    ''' <summary>
    ''' Gives access to CheckFileExist, CheckExclusive, the T000_khnjh-only open/close and CdTbl,
    ''' all built with the same program ID.
    ''' </summary>
    Private _fLayer As New IB01FLayer(CON_PGID)
    Private _sdfComFLayer As New SdfFileCommonFLayer()

    ''' <summary> 対象となる事業所 </summary>
    Private _khnjhTbl As T000_khnjh

    '-------------------------------------------------------------------------------
    '   翌年度繰越
    '-------------------------------------------------------------------------------
    ''' <summary>
    ''' 翌年度繰越
    ''' </summary>
    ''' <param name="bgWorker">BackgroundWorker</param>
    ''' <remarks></remarks>
    Public Sub DoKurikosi(bgWorker As System.ComponentModel.BackgroundWorker, braApp As IBRAApplication)

        'Logger設定
        Dim PROCNAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' fileNmStr and belongPath are set in one try block and read in the copy step of the next
        ' one, so they live at method level.
        Dim fileNmStr As String = ""
        Dim belongPath As String = ""
        Dim relativePath As String
        ' newerFlag is never assigned in this method, so CheckOnDbKrks and DoDbKrks receive its
        ' default False.
        Dim newerFlag As Boolean

        ' Anything that escapes the per-item handling is logged as ZZM499E and passed to
        ' BRAExceptionHandler, so nothing reaches the worker's caller.
        Try
            _logger.WriteInfoLog(PROCNAME, "METHOD_START", Nothing, Nothing)
            Dim nxMsg As NXMessage = Hitachi.Cocktail.NXpand.Manage.NXMessage.GetInstance()

            'セッション情報からリストを取得する
            Dim dataList As List(Of Nichijou.Common.IB01BatchList) = Nichijou.Common.BRASession.GetAttribute("NCJ.IF_IB01BatchList")

            '主キー情報取得
            Dim list_idx As List(Of T500_idx) = Nichijou.Common.BRASession.GetAttribute("NCJ.IF_IdxTblAll")

            '上書きフラグを取得
            Dim noOverrideFlg As Boolean = DirectCast(Nichijou.Common.BRASession.GetAttribute("NCJ.IF_IB01DoNotOverride"), Boolean)
            ' Distinct from newerFlag: when True, each file is only copied in place and the DB
            ' carry-over is skipped.
            Dim newerFlg As Boolean = Nichijou.Common.BRASession.GetAttribute("NCJ.IF_IB01ConvertKichouToKessansho")

            '戻り先フォルダパス
            Dim backFilePath As String = _sdfComFLayer.JoinPath(_sdfComFLayer.GetMasterPath(), Now.ToString("yyyyMMdd_HHmmss"))

            ' The timestamped folder is created only outside copy-only mode, but its path is still
            ' stored in the session and passed to DoDbKrks.
            If newerFlg Then
            Else
                My.Computer.FileSystem.CreateDirectory(backFilePath)
            End If

            '一括処理時に作成した親フォルダをセッションに保持する
            Nichijou.Common.BRASession.SetAttribute("NCJ.IF_IB01E_KRKSTODIR", backFilePath)

            '各SDFについて、翌年度への繰越を行う
            For i As Integer = 0 To dataList.Count - 1

                'キャンセルが押されているかチェック
                If bgWorker.CancellationPending Then
                    ' Cancelling stops before the next item; the list write-back, file close and
                    ' user XML reset after the loop still run, but the final 100% report does not.
                    Exit For
                End If

                '処理中のSDFをプログレスバーとして進行状況に出す
                bgWorker.ReportProgress(CInt(i / dataList.Count * 100))

                '前処理
                Dim batchItem As Nichijou.Common.IB01BatchList = dataList(i)

                ' Any exception not handled inside marks the item with the generic AZM054E and
                ' moves on to the next file.
                Try
                    ' A non-empty result is a message ID, which is used only to word the log line.
                    Dim strCheckResult = _fLayer.CheckFileExist(batchItem.AbsolutePath, batchItem.FileNm)

                    '存在しない場合はエラー
                    If strCheckResult <> "" Then
                        '出力するメッセージIDを設定
                        _jimuLogger.WriteInfoLog(PROCNAME, MakeMessage(batchItem.FileNm,
                                                                       nxMsg.GetMessageInfo(strCheckResult).GetMessage))

                        ' The log shows the specific check message, but the item itself stores the
                        ' generic AZM054E with the file name as its argument.
                        batchItem.ErrMsgID = "AZM054E"
                        batchItem.ErrMsgStr = New String() {batchItem.FileNm}

                        Continue For
                    End If

                    'ファイル形式のチェック
                    If (NichijouCommon.verifySdf(System.IO.Path.Combine(batchItem.AbsolutePath, batchItem.FileNm)) = False) Then
                        ' Format failures keep their own ID, IBM037E, both in the log and on the
                        ' item.
                        _jimuLogger.WriteInfoLog(PROCNAME, MakeMessage(batchItem.FileNm,
          nxMsg.GetMessageInfo("IBM037E").GetMessage(New String() {batchItem.FileNm})))
                        batchItem.ErrMsgID = "IBM037E"
                        batchItem.ErrMsgStr = New String() {batchItem.FileNm}
                        batchItem.HasErrFlg = True
                        Continue For
                    End If
                    ' Reloaded from the session before each item, because the open/close calls
                    ' work on whatever the session currently holds.
                    _khnjhTbl = Nichijou.Common.BRASession.GetAttribute("NCJ.IF_KhnjhTbl")
                    Dim idx As T500_idx = Nichijou.Common.BRASession.GetAttribute("NCJ.IF_IdxTbl")
                    'ファイルクローズ
                    _sdfComFLayer.CloseKkSdfFile(CON_PGID, idx, _khnjhTbl, False)


                    '部外秘の場合はエラー
                    If batchItem.HtFlg = True Then
                        '出力するメッセージIDを設定
                        _jimuLogger.WriteInfoLog(PROCNAME, MakeMessage(batchItem.FileNm,
                                                                       nxMsg.GetMessageInfo("IBM012E").GetMessage(New String() {batchItem.FileNm})))

                        ' Confidential files are logged with IBM012E but stored as AZM054E.
                        batchItem.ErrMsgID = "AZM054E"
                        batchItem.ErrMsgStr = New String() {batchItem.FileNm}
                        Continue For
                    End If

                    '''' SDF読込
                    '信任ファイル名からAzmsdfExportPathを取得する
                    relativePath = _sdfComFLayer.GetMasterRelativePath(batchItem.AbsolutePath, False)

                    '主キーを条件に、主キー情報はリストに1件でること
                    Dim res As List(Of T500_idx)
                    ' Exactly one index row is expected for the file name and relative path; if
                    ' none matches, res(0) throws and the outer catch records AZM054E.
                    res = (From d As T500_idx In list_idx Where d.File_mei = batchItem.FileNm AndAlso d.Trkm_mei = relativePath).ToList()

                    '排他処理
                    If _fLayer.CheckExclusive(res(0).Ksn_cnt, batchItem.FileNm, relativePath) = False Then
                        '出力するメッセージIDを設定
                        _jimuLogger.WriteInfoLog(PROCNAME, MakeMessage(batchItem.FileNm,
                                                                       nxMsg.GetMessageInfo("IBM012E").GetMessage(New String() {batchItem.FileNm})))

                        ' Same handling as the confidential case: IBM012E in the log, AZM054E on
                        ' the item.
                        batchItem.ErrMsgID = "AZM054E"
                        batchItem.ErrMsgStr = New String() {batchItem.FileNm}
                        Continue For
                    End If

                    ''''
                    Try
                        'T000_khnjhのみSDFオープン
                        _fLayer.OpenSdfForT000Khnjh(batchItem.AbsolutePath, batchItem.FileNm)

                        '対象SDFデータの前処理
                        Dim cmnPLayer As New NichijouCommonPLayer

                        'T000_khnjhからデータ取得
                        Dim t000khnjh As T000_khnjh = _fLayer.SearchKhnjhList()

                        'ファイルバージョンチェック
                        If (cmnPLayer.CheckFileVer(t000khnjh)) = False Then
                            ' Version failures store AZM034E with no message arguments.
                            batchItem.ErrMsgID = "AZM034E"
                            batchItem.ErrMsgStr = Nothing
                            batchItem.HasErrFlg = True
                            Continue For
                        End If

                        'SDFオープンチェック
                        Dim newerSdfFlag As Nullable(Of Boolean) = DirectCast(Nichijou.Common.BRASession.GetAttribute("NCJ.NCJ_IF_NEWERSDFDATA_FLG"), Nullable(Of Boolean))

                        ' The comparison with a Nullable(Of Boolean) gives Nothing when the flag
                        ' is unset, and If treats that as False, so only an explicit True stops
                        ' the item.
                        If newerSdfFlag = True Then
                            batchItem.ErrMsgID = "AZM034E"
                            batchItem.ErrMsgStr = Nothing
                            batchItem.HasErrFlg = True
                            Continue For
                        End If


                        '前回ファイル名称からAzmsdfExportPathを取得
                        fileNmStr = UserInfo.SdfFilePath
                        ' belongPath (the batch file's full path) is the copy target, and
                        ' fileNmStr (the user's SDF path) is the source in copy-only mode.
                        belongPath = _sdfComFLayer.JoinPath(batchItem.AbsolutePath, batchItem.FileNm)

                        ' Already-carried-over files are skipped when overriding is disabled; the
                        ' error fields are left as they were, and HasErrFlg is not reset at the
                        ' end of the loop.
                        If t000khnjh.Krkszm_flg = True Then
                            If noOverrideFlg = True Then
                                Continue For
                            End If
                        End If
                    Catch
                        ' Rethrown to the item-level catch; the Finally below closes the
                        ' T000_khnjh connection first, including on the Continue For paths.
                        Throw
                    Finally
                        '一旦、SDFをクローズ
                        _fLayer.CloseSdfForT000Khnjh()
                    End Try

                    'SDFファイル順位の改定
                    Dim fileNm As String = batchItem.AbsolutePath & "\" & batchItem.FileNm

                    Try
                        Dim frmA As Form = Nothing

                        ' Returns the path of the upgraded file; no form is passed, so no owner
                        ' window is involved.
                        fileNm = NichijouCommon.SdfVersionUp(frmA, fileNm)

                        ' In this mode the file is only copied from the user's SDF path onto the
                        ' batch file's path and counted as done. Opening the file and the DB
                        ' carry-over are skipped. A failed copy is logged, and the item is
                        ' marked as an error.
                        If newerFlg = True Then
                            Dim result As Boolean = NichijouCommon.CopyFile(Nothing, fileNmStr, belongPath, True)

                            If result = False Then
                                _logger.WriteErrorLog(PROCNAME, Nothing, "AZM053E", New String() {fileNmStr, belongPath})
                                batchItem.ErrMsgID = "AZM053E"
                                batchItem.ErrMsgStr = New String() {fileNmStr, belongPath}
                                batchItem.HasErrFlg = True
                                Continue For
                            End If

                            ' エラーフラグをクリア
                            batchItem.HasErrFlg = False

                            Continue For
                        End If

                    Catch ex As BRAApplicationException
                        '対象SDFのエラーフラグを立てる
                        _jimuLogger.WriteInfoLog(PROCNAME, MakeMessage(batchItem.FileNm, ex.Message))
                        ' Application and system exceptions keep their own message ID and
                        ' arguments, unlike the generic path that forces AZM054E.
                        batchItem.ErrMsgID = ex.MessageID
                        batchItem.ErrMsgStr = ex.GetMessageArgs
                        batchItem.HasErrFlg = True

                        Continue For
                    Catch ex As BRASystemException
                        '対象SDFのエラーフラグを立てる
                        _jimuLogger.WriteInfoLog(PROCNAME, MakeMessage(batchItem.FileNm, ex.Message))
                        batchItem.ErrMsgID = ex.MessageID
                        batchItem.ErrMsgStr = ex.GetMessageArgs
                        batchItem.HasErrFlg = True

                        Continue For
                    Finally
                    End Try

                    ' SDF画面オープン
                    _sdfComFLayer.OpenKkSdfFile(CON_PGID, relativePath, batchItem.AbsolutePath, batchItem.FileNm, batchItem.BkMei)

                    ' DB接続を開く   ※レガシー不具合修正により追加 2016/04/07
                    If DBConnection.CanGetConnection Then
                        ' The live connection is handed to the application only when one can be
                        ' obtained.
                        Dim sqlConnection As System.Data.IDbConnection = DBConnection.GetConnection
                        braApp.FixLegacyBugEffect(sqlConnection, CON_PGID)
                    End If

                    '各処理共通で使用するデータをBRKSCommonのセッション領域にセットする
                    BRKSCommon.Common.BRASession.SetAttribute("KSC.IF_KhnjhTbl", DirectCast(Nichijou.Common.BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh))

                    ' Reloaded after OpenKkSdfFile, because opening the file can replace the
                    ' session's khnjh and index tables.
                    _khnjhTbl = Nichijou.Common.BRASession.GetAttribute("NCJ.IF_KhnjhTbl")
                    Dim idx_A As T500_idx = Nichijou.Common.BRASession.GetAttribute("NCJ.IF_IdxTbl")

                    Dim dlayer As New DbKrksCommonPLayer
                    Dim MessageIdList As List(Of String) = New List(Of String)
                    ' The registration name has its four-digit year prefix incremented, e.g.
                    ' "2023abc.sdf" becomes "2024abc.sdf"; a non-numeric prefix makes CInt throw,
                    ' which gives AZM054E.
                    Dim torokuFileNm As String = (CInt(Left(batchItem.FileNm, 4)) + 1).ToString + batchItem.FileNm.Substring(4)
                    ' When both names are equal, the last 14 characters of the name without
                    ' extension are replaced by the current time in yyyyMMddHHmmss form, and
                    ' ".sdf" is added.
                    If batchItem.FileNm.Equals(torokuFileNm) Then
                        Dim fileNameWithoutEXT As String = System.IO.Path.GetFileNameWithoutExtension(torokuFileNm)
                        fileNameWithoutEXT = fileNameWithoutEXT.Substring(0, fileNameWithoutEXT.Length - 14)
                        torokuFileNm = fileNameWithoutEXT + Now.ToString("yyyyMMddHHmmss") + ".sdf"
                    End If
                    ' The check fills MessageIdList, and each ID is logged; a False result skips
                    ' the item without changing its error fields.
                    Dim bl As Boolean = dlayer.CheckOnDbKrks(Nothing, MessageIdList, CON_PGID, newerFlag, torokuFileNm, relativePath)

                    For Each MessageId As String In MessageIdList
                        _jimuLogger.WriteInfoLog(PROCNAME, MakeMessage(batchItem.FileNm, nxMsg.GetMessageInfo(MessageId).GetMessage))
                    Next

                    If bl = True Then
                        ' Builds the next-year data from the registration name, backup folder,
                        ' confidentiality flag, index and khnjh rows, and _fLayer.CdTbl.
                        Dim klFLayer As New DbKrksCommonFLayer()

                        'DBデータ作成
                        klFLayer.DoDbKrks(CON_PGID, torokuFileNm,
                                      backFilePath, batchItem.HtFlg, newerFlag, True, True, idx_A, _khnjhTbl, _fLayer.CdTbl, False)
                    Else
                        Continue For
                    End If

                Catch ex As Exception
                    '対象SDFのエラーフラグを立てる
                    _jimuLogger.WriteInfoLog(PROCNAME, MakeMessage(batchItem.FileNm, ex.Message))
                    ' Unexpected failures are reduced to AZM054E with the file name, while the
                    ' exception text goes to the business log.
                    batchItem.ErrMsgID = "AZM054E"
                    batchItem.ErrMsgStr = New String() {batchItem.FileNm}

                    Continue For
                End Try

                ' Only items that reach this point clear HasErrFlg; setting the local to Nothing
                ' leaves the entry in dataList unchanged.
                batchItem.HasErrFlg = False
                batchItem = Nothing
            Next

            ' The same list object, now carrying each item's result, is written back so that the
            ' caller can report per-file outcomes.
            Nichijou.Common.BRASession.SetAttribute("NCJ.IF_IB01BatchList", dataList)
            _khnjhTbl = Nichijou.Common.BRASession.GetAttribute("NCJ.IF_KhnjhTbl")
            ' The last opened SDF is closed with the session's current tables, as is done before
            ' each item.
            Dim idx_B As T500_idx = Nichijou.Common.BRASession.GetAttribute("NCJ.IF_IdxTbl")

            'ファイルクローズ
            _sdfComFLayer.CloseKkSdfFile(CON_PGID, idx_B, _khnjhTbl, False)

            '進捗率最終更新
            If Not bgWorker.CancellationPending Then
                bgWorker.ReportProgress(100)
            End If

            'ユーザxmlをクリア
            Dim userXml = Nichijou.Common.BRAUserXml.GetUserXml()
            ' Clearing the open path means no SDF is treated as the current file after the batch.
            userXml.SdffileOpenPath = Nothing
            Nichijou.Common.BRAUserXml.SetUserXml(userXml)

        Catch ex As Exception
            ' Logged before the central handler runs, so the stack is recorded even if the handler
            ' shows only a message.
            _logger.WriteErrorLog(PROCNAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Nothing, ex)

        Finally
            _logger.WriteInfoLog(PROCNAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 事業年度及び決算回数を繰り上げる
    ''' </summary>
    ''' <param name="khnjhTbl">事業所管理</param>
    ''' <remarks></remarks>
    Private Sub ConvertKichouToKessansho(ByVal khnjhTbl As T000_khnjh)
        'Logger設定
        Dim PROCNAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '前処理
        Dim trans As SqlCeTransaction = Nothing

        ' The start log is written inside the Try, so METHOD_END is logged even when the
        ' transaction step throws.
        Try
            _logger.WriteInfoLog(PROCNAME, "METHOD_START", Nothing, Nothing)

            ' The transaction is shared by the delete and the insert below, so the row is replaced
            ' as a single unit.
            trans = DBConnection.BeginTransaction
            Dim t000dLayer As New T000khnjhDLayer("AA01",
                                         trans
                                         )

            '事業所管理データを取得する
            Dim dLayerOut As T000khnjhDLayer_SelectT000khnjh01ListOut = _
              t000dLayer.SelectT000khnjh01List()

            '暗号セット後の値を得る
            Dim lst As List(Of T000_khnjh) = dLayerOut.T000_khnjhlist


            ' Assumes that at least one row exists; only the first is used as the base for the new
            ' record.
            Dim t000 As T000_khnjh = lst(0)
            Dim nowDate As DateTime = DateTime.Now

            '繰越して繰り上げる
            t000.Seir_no = khnjhTbl.Seir_no
            ' Owner, office, membership, business-type and flag fields are taken from the passed
            ' table, overwriting the stored values.
            t000.Jgynusi_mei = khnjhTbl.Jgynusi_mei
            t000.Jgynusi_kana = khnjhTbl.Jgynusi_kana
            t000.Jgysho_mei = khnjhTbl.Jgysho_mei
            t000.Kain_no = khnjhTbl.Kain_no
            t000.Seir_no = khnjhTbl.Seir_no
            t000.Gysh_kbn = khnjhTbl.Gysh_kbn
            t000.Fdsnchntikng_flg = khnjhTbl.Fdsnchntikng_flg
            t000.Nogykng_flg = khnjhTbl.Nogykng_flg

            ' The accounting period start and end also come from the passed table.
            t000.Kaikkknstr_date = khnjhTbl.Kaikkknstr_date
            t000.Kaikkknend_date = khnjhTbl.Kaikkknend_date

            ' Data_kbn is set to 2, Kaiszndksete_date is cleared, and the update time is stamped
            ' with the current time.
            t000.Data_kbn = 2
            t000.Kaiszndksete_date = Nothing
            t000.Kaik_nend = khnjhTbl.Kaik_nend
            t000.Sishksn_date = nowDate
            t000.Sishksnusr_mei = khnjhTbl.Sishksnusr_mei

            '事業所管理DBを削除
            t000dLayer.DeleteT000khnjh()

            '事業所管理DBに書き込む
            Dim inIns As New T000khnjhDLayer_InsertT000khnjhIn()
            ' The row is deleted before this insert, so the table holds only the rebuilt record
            ' after the commit.
            inIns.T000_khnjh = t000
            t000dLayer.InsertT000khnjh(inIns)
            trans.Commit()

        Catch ex As BRASystemException
            ' On a BRASystemException the transaction is rolled back only if it was begun, and the
            ' exception is then rethrown.
            If trans Is Nothing Then
            Else
                trans.Rollback()
            End If
            Throw ex

        Finally
            _logger.WriteInfoLog(PROCNAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' メッセージを作成して返します。
    ''' </summary>
    ''' <param name="fileNm">ファイル名</param>
    ''' <param name="msg">メッセージID</param>
    ''' <returns>メッセージ</returns>
    ''' <remarks></remarks>
    Private Function MakeMessage(ByVal fileNm As String, ByVal msg As String) As String
        Dim PROCNAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(PROCNAME, "METHOD_START", Nothing, Nothing)

            ' For example, file "a.sdf" and message "X" give "翌年への繰越（一括）[a.sdf]X".
            Return "翌年への繰越（一括）[" + fileNm + "]" + msg

        Catch
            Throw
        Finally
            _logger.WriteInfoLog(PROCNAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' パスワードを確認します。
    ''' </summary>
    ''' <param name="t000Khnjh"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckPassword(t000Khnjh As T000_khnjh) As Boolean
        Dim PROCNAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(PROCNAME, "METHOD_START", Nothing, Nothing)

            'パスワードコードが設定されているがチェック
            If String.IsNullOrEmpty(t000Khnjh.Pswd_cd) Then
                ' Files with no password code pass without showing the dialog.
                Return True
            End If

            ' The file's own table is put into the session so that the dialog works on it, and the
            ' previous table is restored afterwards.
            Nichijou.Common.BRASession.SetAttribute("NCJ.IF_KhnjhTbl", t000Khnjh)

            Dim dialog As New IJ02Form
            dialog.TopMost = True
            dialog.ShowDialog()

            Nichijou.Common.BRASession.SetAttribute("NCJ.IF_KhnjhTbl", _khnjhTbl)

            ' The result is read from the session after the dialog closes; an unset value casts to
            ' False.
            Dim ret As Boolean = DirectCast(Nichijou.Common.BRASession.GetAttribute("NCJ.NCJ_IF_PswConformFlg"), Boolean)
            Return ret
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(PROCNAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

End Class

End Namespace
