' Handles logout for the menu form. The constructor loads the T000_khnjh and T500_idx records from
' BRASession and picks the application name and build version by edition. CloseDiaglog asks for
' confirmation and adds an unsaved-data warning when an open form's name starts with B, J or K. On
' Yes it records close type 1 and calls UpdateIndex. UpdateIndex closes the database, copies the
' working SDF file back to its master location until the copy is confirmed or saved to the
' desktop, then writes a fresh T500_idx record.
Option Strict On
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common
Imports Cylelix.BRA.Nichijou.View
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.HeaderEntity



Namespace Player

Public Class IE01Form

    'メニュー画面カテゴリー定数
    Private Const CON_PGID As String = "IE01"

    ''' <summary>ロガー</summary>''
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    ''' <summary>
    ''' Created in UpdateIndex, which also uses it to compute Ksn_cnt and write the index record.
    ''' </summary>
    Private _sdfComFLayer As SdfFileCommonFLayer

    ''' <summary>Masterメニュー</summary>
    Private _khnjhTbl As New T000_khnjh
    ''' <summary>
    ''' Index entry for the open file. When it is Nothing, UpdateIndex skips the copy-back and the
    ''' index write.
    ''' </summary>
    Private _idxTbl As T500_idx

    ''' <summary>
    ''' Build version of the detected edition. It is stored as Ver_cd and compared to decide on the
    ''' logout log entry.
    ''' </summary>
    Private _lblVersion As String = "" '画面表示用
    Private _checkEdition As EditionCheck '共通.版チェック
    Private _applicationName As String = "" 'アプリケーション名

    ''' <summary>
    ''' Confirms application exit. On Yes it sets NCJ.IF_IE01_CloseKbn to 1 and runs UpdateIndex;
    ''' otherwise it sets the value to 0.
    ''' </summary>
    Public Sub CloseDiaglog()

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name '標準出力用メソッド名称

        Try

            '実行前処理
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim reault As Integer
            Dim strTojiSaveMsg As String = ""

            Dim f As Form

            For Each f In Application.OpenForms
                ' Tests the first character of each open form's name; an empty name yields "" and
                ' never matches.
                Select Case Mid(f.Name, 1, 1)
                    Case "B", "J", "K"
                        strTojiSaveMsg = vbCrLf & "未登録のデータは保存されません。"
                        ' One matching form is enough to add the warning.
                        Exit For
                End Select
            Next

            Dim dr As DialogResult
            dr = MessageBox.Show("アプリケーションを終了しますか？" & strTojiSaveMsg, _applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            reault = CInt(dr)
            Select Case reault
                Case Windows.Forms.DialogResult.Yes
                    ' The close type is stored before UpdateIndex runs, so it is already 1 even if
                    ' UpdateIndex throws.
                    BRASession.SetAttribute("NCJ.IF_IE01_CloseKbn", 1) 'ログアウト
                    UpdateIndex()
                Case Else
                    BRASession.SetAttribute("NCJ.IF_IE01_CloseKbn", 0)
            End Select

        Catch ex As Exception
            ' Rethrown for the caller to handle, and Finally still logs METHOD_END.
            Throw ex
        Finally
            '実行後処理
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Later edition checks overwrite earlier ones, so if several report True the last one,
    ''' ProductAC, wins. If none does, the name and version stay empty.
    ''' </summary>
    Public Sub New()
        ' Replaces the instance created at declaration with the record held in the session.
        _khnjhTbl = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
        _idxTbl = DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)
        _checkEdition = New EditionCheck

        If _checkEdition.GetProductEdition Then
            _applicationName = NCJConst.NCJ_APPLICATION_NAME_SEIHIN
            _lblVersion = PackageEnv.ProductEdition.BuildVersion
        End If

        If _checkEdition.GetTrialEdition Then
            _applicationName = NCJConst.NCJ_APPLICATION_NAME_TAIKEN
            _lblVersion = PackageEnv.TrialEdition.BuildVersion
        End If

        If _checkEdition.GetSingleCAEdition Then
            _applicationName = NCJConst.NCJ_APPLICATION_NAME_TANNEN_KS
            _lblVersion = PackageEnv.SingleCAEdition.BuildVersion
        End If

        If _checkEdition.GetSingleREdition Then
            _applicationName = NCJConst.NCJ_APPLICATION_NAME_TANNEN_KT
            _lblVersion = PackageEnv.SingleREdition.BuildVersion
        End If

        If _checkEdition.GetSecretariatNetEdition Then
            _applicationName = NCJConst.NCJ_APPLICATION_NAME_JIMU_NET
            _lblVersion = PackageEnv.SecretariatNetEdition.BuildVersion
        End If

        If _checkEdition.GetProductACEdition Then
            _applicationName = NCJConst.NCJ_APPLICATION_NAME_AC
            _lblVersion = PackageEnv.ProductACEdition.BuildVersion
        End If


    End Sub


    ''' <summary>
    ''' Does nothing unless UserInfo.SdfFilePath is set. The database is closed first so the file is
    ''' copied with its connection released.
    ''' </summary>
    Public Sub UpdateIndex()

        Dim OpenKAINUSI As String = ""
        Dim OpenFile As String = ""
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name '標準出力用メソッド名称

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            'カレントのSDFファイルパスを取得
            If Not UserInfo.SdfFilePath Is Nothing AndAlso Not String.Empty.Equals(UserInfo.SdfFilePath) Then
                'SDFファイルを閉じる
                DBConnection.CloseDB()

                '被代行者名を作成(ログ表示用)
                OpenKAINUSI = System.IO.Path.GetFileName(UserInfo.SdfFilePath)

                If _idxTbl IsNot Nothing Then
                    'SdfFile共通機能FLayerのインスタンス化
                    _sdfComFLayer = New SdfFileCommonFLayer
                    ' The destination is the file name inside the master folder resolved from the
                    ' index entry's Trkm_mei.
                    OpenFile = _sdfComFLayer.JoinPath(_sdfComFLayer.GetMasterAbsolutePath(_idxTbl.Trkm_mei), _idxTbl.File_mei)

                    ' A failed first copy is only logged, and the check loop below still decides
                    ' whether to retry.
                    If Not NichijouCommon.CopyFile(Nothing, UserInfo.SdfFilePath, OpenFile, True) Then
                        _logger.WriteErrorLog(methodName, Nothing, "AZM053E", UserInfo.SdfFilePath, OpenFile)
                    End If

                    Dim fileUpdateChk As Boolean
                    fileUpdateChk = SdfFileCommonFLayer.checkFileUpdateDateTime(UserInfo.SdfFilePath, OpenFile)
                    ' Repeats until checkFileUpdateDateTime accepts the source and destination.
                    ' Retry copies again and rechecks. Any other answer saves a copy on the
                    ' desktop under the same file name, shows IBM039I and leaves the loop, so the
                    ' index is still updated.
                    Do While fileUpdateChk = False

                        Dim result As DialogResult = BRAMsgBox.Show(Nothing, "IBM038W")
                        Select Case result
                            Case Windows.Forms.DialogResult.Retry
                                Call NichijouCommon.CopyFile(Nothing, UserInfo.SdfFilePath, OpenFile, True)
                                fileUpdateChk = SdfFileCommonFLayer.checkFileUpdateDateTime(UserInfo.SdfFilePath, OpenFile)
                            Case Else
                                Call NichijouCommon.CopyFile(Nothing, UserInfo.SdfFilePath, System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.DesktopDirectory), _idxTbl.File_mei), True)
                                Call BRAMsgBox.Show(Nothing, "IBM039I")
                                fileUpdateChk = True
                        End Select

                    Loop

                    ' A new record is built from the session's T000_khnjh values and the index
                    ' entry rather than edited in place.
                    Dim t500Idx As New T500_idx
                    t500Idx.Kain_no = _khnjhTbl.Kain_no
                    t500Idx.Jgynusi_mei = _khnjhTbl.Jgynusi_mei
                    t500Idx.Gysh_kbn = _khnjhTbl.Gysh_kbn
                    t500Idx.Trkm_mei = _idxTbl.Trkm_mei
                    t500Idx.Kaik_nend = _khnjhTbl.Kaik_nend
                    ' Read from the working file after the copy-back.
                    t500Idx.Update_date = IO.File.GetLastWriteTime(UserInfo.SdfFilePath) '更新日時格納
                    t500Idx.Fdsnchntikng_flg = _khnjhTbl.Fdsnchntikng_flg '付帯書面調整中フラグ  
                    t500Idx.Nogykng_flg = _khnjhTbl.Nogykng_flg  '納税義務 

                    ' Data_kbn 2 leaves Ssyswkdnpy_no empty. Otherwise it is one less than
                    ' Dnpysiban_no, so 101 gives 100.
                    If _khnjhTbl.Data_kbn = 2 Then
                        t500Idx.Ssyswkdnpy_no = Nothing
                    Else
                        t500Idx.Ssyswkdnpy_no = _khnjhTbl.Dnpysiban_no - 1
                    End If

                    t500Idx.File_mei = _idxTbl.File_mei
                    t500Idx.Ver_cd = _lblVersion '画面表示用バージョン
                    ' Pswd_flg is True only when Pswd_cd is non-blank after trimming.
                    If String.Empty.Equals(Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(_khnjhTbl.Pswd_cd)) Then
                        t500Idx.Pswd_flg = False
                    Else
                        t500Idx.Pswd_flg = True
                    End If
                    t500Idx.Ht_flg = False
                    t500Idx.Ksn_cnt = _sdfComFLayer.GetKsnCnt(_idxTbl.Ksn_cnt)
                    Dim dtNow As Date = Date.Now

                    t500Idx.Sishksn_date = dtNow '最新の作成日
                    t500Idx.Sishksnusr_mei = UserInfo.UserId '最新の作成者名

                    _sdfComFLayer.UpdateT500Idx(CON_PGID, t500Idx)

                End If

                Dim JimuLogger As New BRAJimuLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
                ' The logout entry naming the SDF file is written only when the version string
                ' equals the SecretariatNet build version. This happens even when _idxTbl is
                ' Nothing.
                If _lblVersion.Equals(PackageEnv.SecretariatNetEdition.BuildVersion) Then
                    JimuLogger = New BRAJimuLogger(methodName)
                    JimuLogger.WriteInfoLog(methodName, "ログアウト[" + OpenKAINUSI + "]")
                End If
            End If

        Catch ex As Exception
            ' Rethrown to the caller; when called from CloseDiaglog, its Catch rethrows it again.
            Throw ex
        Finally
            '実行後処理
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

End Class
End Namespace
