' Validates an SDF file before a version-up conversion, keeps a backup copy while it is converted,
' and afterwards records the new version code in the index data. VersionUpCheck opens the SDF
' through the shared UserInfo.SdfFilePath and DBConnection, then rejects the run on edition,
' fiscal year or table count. EditT000コンバート後更新データ builds the row to write back, and UpdateT500idx
' stamps the index row in either the local or the server database. Taihi and Restore share
' inSdfFilePathBk, so a backup must be taken before a restore can do anything. The two Calc
' methods read one amount from a statement row by name prefix.
Imports System.IO
Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Dlayer
Imports Cylelix.BRA.Nichijou.BlueReturnAddIn

Namespace Flayer

    ''' <summary>
    ''' SDFコンバート機能のメイン画面のFLayerクラス
    ''' </summary>
    ''' <remarks></remarks>
    Partial Public Class ConvSdfMainF

        ''' <summary>
        ''' The logger is named after the declaring class through reflection, so log entries carry
        ''' this class name.
        ''' </summary>
        Private _logger As New BRAVerUpLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

        Public ReadOnly 期中リリースバージョン_20160318 As Date = CDate("2016/03/18 00:00:00")
        Public ReadOnly 期中リリースバージョン_20161109 As Date = CDate("2016/11/09 00:00:00")
        Public ReadOnly 期中リリースバージョン_20190401 As Date = CDate("2019/04/01 00:00:00")
        Public ReadOnly 期中リリースバージョン_20191001 As Date = CDate("2019/10/01 00:00:00")

        ''' <summary>
        ''' Prefix searched for in the hierarchy level names by both Calc methods; a level matches
        ''' only when its name begins with this text.
        ''' </summary>
        Private Const NCJK_MONJI_KSDR_KNGK As String = "貸倒金"
        Private Const NCJK_TEIRITU = CInt(2)
        ' 一般
        Private Const NCJK_IPPAN As String = "IPPAN"
        ' 簡易
        Private Const NCJK_KANI As String = "KANI"

        Private Const NCJK_HEISEI = CInt(4)

        Private Const NCJK_MONTH4 = CInt(4)
        Private Const NCJK_MONTH12 = CInt(12)

        '中点リリース「2014/12/09」と且つVer.1.2.0以前の場合は、存在するデータは簡易のデータのみなので
        '簡易を設定するためDB保留の部分ではなく定数をセットしている。
        Private Const NCJ_KTSU_25 As String = "25"

        Private Const NCJK_MONTH1 = CInt(1)

        ''' <summary>
        ''' Full path of the SDF being converted; the backup copy takes its file name from this
        ''' path.
        ''' </summary>
        Private ReadOnly inSdfFilePath As String

        ''' <summary>
        ''' Directory name as stored in the index row; UpdateT500idx uses it, with the file name, to
        ''' find that row, and Taihi uses it to build the backup folder.
        ''' </summary>
        Private ReadOnly inIdxSdfTrkmMei As String

        ''' <summary>
        ''' Stays Nothing until Taihi makes a copy, then holds the backup path. Taihi uses it as a
        ''' once-only guard, and Restore reads it to find the copy; Restore does not clear it.
        ''' </summary>
        Private inSdfFilePathBk As String = Nothing

        ''' <summary>
        ''' Error log path, passed in MXM500E exceptions so the message can point the user at the
        ''' log.
        ''' </summary>
        Private ReadOnly logFilePath As String

        Sub New(ByVal inSdfFilePath As String, ByVal inIdxSdfTrkmMei As String)
            Me.inSdfFilePath = inSdfFilePath
            Me.inIdxSdfTrkmMei = inIdxSdfTrkmMei
            ' Resolves to a LOG folder under BlueReturnA, one level above the common documents
            ' folder.
            Me.logFilePath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments), "..", "BlueReturnA", "LOG", "VerUpErrorLog.csv")
        End Sub

        ''' <summary>
        ''' DBに接続して申告者等の情報を取得する。
        ''' SDFのバージョンもチェックする。
        ''' </summary>
        ''' <param name="tableCount">SDFの数</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function VersionUpCheck(ByVal methodName As String, ByVal tableCount As Integer) As T000_khnjh
            ' The Finally closes the connection on every exit, including the edition, year and
            ' table-count exceptions thrown below.
            Try

                'コンバート対象のSDFをUserInfoにセットし、DBに接続する
                UserInfo.SdfFilePath = Me.inSdfFilePath
                ' Must follow the SdfFilePath assignment, because the connection opens whatever
                ' file UserInfo names at that moment.
                DBConnection.GetConnection()

                'Ver.1.0.2.0対応 ST
                ' エディション判定クラスオブジェクト生成
                Dim edition As New EditionCheck
                ' 製品版認証キーからの判定
                If edition.GetProductACEdition() _
                    OrElse edition.GetTrialEdition() _
                    OrElse edition.GetSingleREdition() _
                Then
                    ' 英語版かつ【製品版】サイドバーメニュー選択時
                    ' 英語版かつ【体験版】サイドバーメニュー選択時
                    ' 英語版かつR + 1エディションの場合
                    Throw New BRAApplicationException("MXM007E")
                End If
                'Ver.1.0.2.0対応 ED

                '年度チェックを行う
                Dim khnjhDLayer As New T000khnjhDLayer("", Nothing)
                Dim t000khnjhList As T000khnjhDLayer_SelectT000khnjh01ListOut
                Dim t000Khnjh As T000_khnjh
                Dim nendo As Integer

                ' Only the first row is read; an empty list throws here, and the Finally still
                ' closes the connection.
                t000khnjhList = khnjhDLayer.SelectT000khnjh01List()
                t000Khnjh = t000khnjhList.T000_khnjhlist(0)
                nendo = t000Khnjh.Kaik_nend

                ' A year lower than NCJConst.NCJ_NENDO cannot be converted, and the year found is
                ' passed into MXM006E.
                If nendo < CInt(NCJConst.NCJ_NENDO) Then
                    Throw New BRAApplicationException("MXM006E", New String() {CStr(nendo)})
                End If

                Dim sdfFLayer As New SdfFileCommonFLayer()
                'Ver.1.2.0対応 ST
                '差分配備の場合はSDF数を102にする
                If t000Khnjh.Seir_no = sdfFLayer.GetVerCd() Then
                    tableCount = 102
                End If
                'Ver.1.2.0対応 ED

                'SDFのバージョンチェックを行う
                Dim countDLayer As New TableCountDLayer("", Nothing)
                Dim countSdfTableOut As TableCountDLayer_CountSdfTableOut

                countSdfTableOut = countDLayer.CountSdfTable()

                ' Compares the actual number of tables in the SDF with the expected count; any
                ' difference, higher or lower, is treated as the wrong SDF version.
                If countSdfTableOut.TableCnt <> tableCount Then
                    ' Takes the text after the last backslash, so for an input path like
                    ' C:\x\a.sdf the log gets a.sdf.
                    Dim fileData() As String = Me.inSdfFilePath.Split("\"c)
                    Dim fileName As String = fileData(fileData.Length - 1)

                    _logger.WriteErrorLog(methodName, New Exception(), "MXM008E", New String() {fileName})
                    Throw New BRASystemException("MXM008E")
                End If

                ' Returns the same first row that was checked, so callers get the pre-conversion
                ' Seir_no and year.
                Return t000khnjhList.T000_khnjhlist(0)
            Finally
                '処理で使っていたコネクションはクローズする
                DBConnection.CloseDB()
            End Try
        End Function

        ''' <summary>
        ''' コンバート後の申告者情報の更新データを編集する
        ''' </summary>
        ''' <param name="khnjhDLayer">デイレヤークラス</param>
        ''' <remarks></remarks>
        Private Function EditT000コンバート後更新データ(khnjhDLayer As T000khnjhDLayer) As T000_khnjh

            'Ver.1.2.0対応 ST
            Dim sdfFLayer As SdfFileCommonFLayer
            'コンバート前のバージョンを取得するため、ここでt000_khnjhデータを更新する
            Dim t000khnjhList As T000khnjhDLayer_SelectT000khnjh01ListOut
            ' Reads the row through the caller's DLayer, so it uses whatever connection or
            ' transaction that DLayer was built with.
            Dim t000Khnjh As T000_khnjh
            t000khnjhList = khnjhDLayer.SelectT000khnjh01List()
            t000Khnjh = t000khnjhList.T000_khnjhlist(0)

            '中点が設定されて、新規作成時に作成年度と修正年度が初期値である15でなく未設定である場合
            If t000Khnjh.Kssnsh_ver_no = vbNullString Then
            Else
                ' A filled version number is moved to NCJConst.NCJ_NENDO, while a Nothing or empty
                ' value stays empty, because the comparison with vbNullString is true for both.
                t000Khnjh.Kssnsh_ver_no = NCJConst.NCJ_NENDO
            End If

            If t000Khnjh.Snkksh_shotk_ver_no = vbNullString Then
            Else
                t000Khnjh.Snkksh_shotk_ver_no = NCJConst.NCJ_NENDO
            End If

            If t000Khnjh.Snkksh_shoh_ver_no = vbNullString Then
            Else
                t000Khnjh.Snkksh_shoh_ver_no = NCJConst.NCJ_NENDO
            End If

            'Ver.1.2.0対応 ED

            ' 最新のSDFバージョンに更新
            sdfFLayer = New SdfFileCommonFLayer()
            ' Seir_no is set last, so the returned row carries the current SDF version code; the
            ' caller is responsible for saving it.
            t000Khnjh.Seir_no = sdfFLayer.GetVerCd()

            Return t000Khnjh
        End Function

        ''' <summary>
        ''' テーブルレイアウト変更前のSDFを耐避する
        ''' </summary>
        ''' <param name="taihiSubFolder"></param>
        ''' <remarks></remarks>
        Private Function Taihiテーブルレイアウト変更前SdfFile(ByVal taihiSubFolder As String) As Boolean

            ' Only the first backup per instance is kept. A second call returns False without
            ' copying, so the earliest pre-conversion file is never overwritten.
            If Not String.IsNullOrEmpty(inSdfFilePathBk) Then
                Return False
            End If

            Dim taihiDirPath As String
            Dim taihifilePath As String = Nothing
            Dim fileName As String = Nothing
            Dim idxdirName As String

            fileName = Io.Path.GetFileName(Me.inSdfFilePath)

            ' Removes a trailing backslash, so a directory name such as A\ becomes A before it is
            ' appended.
            idxdirName = inIdxSdfTrkmMei.TrimEnd("\"c)

            ' taihiSubFolder and idxdirName are joined with no separator, so any separator between
            ' them must already be in the arguments.
            taihiDirPath = UserInfo.UserDirPath & "\USER\TAIHI\" & taihiSubFolder & idxdirName

            Directory.CreateDirectory(taihiDirPath)
            taihifilePath = taihiDirPath & "\" & fileName
            ' Overwrites an existing file of the same name. The path is recorded only after the
            ' copy succeeds, so a failed copy leaves no backup path for Restore to use.
            File.Copy(Me.inSdfFilePath, taihifilePath, True)
            Me.inSdfFilePathBk = taihifilePath

            Return True

        End Function

        ''' <summary>
        ''' Copies the backup over the converted SDF, then deletes the backup. It returns True only
        ''' when a backup existed and both steps succeeded. Errors are logged but not rethrown, so
        ''' the caller sees only False.
        ''' </summary>
        Friend Function Restoreテーブルレイアウト変更前SdfFileIfErrRaised() As Boolean

            Try
                '前処理で耐避したSDFがあればコピーする。
                If File.Exists(inSdfFilePathBk) Then
                    File.Copy(inSdfFilePathBk, inSdfFilePath, True)
                    File.Delete(inSdfFilePathBk)
                    Return True
                End If

            Catch ex As Exception
                _logger.WriteErrorLog(System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "ZZM499E")
            End Try

            Return False

        End Function

        ''' <summary>
        ''' Deletes copies with the SDF's file name that sit directly in USER\TAIHI and
        ''' SYS\SAVEDATA. It does not touch the subfolder backup made by Taihi. Any failure is
        ''' logged and raised again as MXM500E with the log path.
        ''' </summary>
        Friend Sub Delete不要ファイル()

            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                Dim fileName As String = Nothing
                Dim tekiyoTaihiFilePath As String = Nothing
                Dim saveDataTaihiFilePath As String = Nothing

                fileName = Io.Path.GetFileName(Me.inSdfFilePath)

                'User\TAIHI\ 直下と SYS\SAVEDATA\ 直下置いている。
                tekiyoTaihiFilePath = UserInfo.UserDirPath & "\USER\TAIHI\" & fileName
                saveDataTaihiFilePath = UserInfo.UserDirPath & "\SYS\SAVEDATA\" & fileName

                If File.Exists(tekiyoTaihiFilePath) Then
                    File.Delete(tekiyoTaihiFilePath)
                End If

                If File.Exists(saveDataTaihiFilePath) Then
                    File.Delete(saveDataTaihiFilePath)
                End If

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                Throw New BRASystemException("MXM500E", New String() {logFilePath})
            End Try

        End Sub

        ''' <summary>
        ''' T500_idxをコンバート後のデータで更新する
        ''' </summary>
        ''' <remarks></remarks>
        Friend Sub UpdateT500idx()
            ' The index row is looked up by file name and directory name, and only its Ver_cd is
            ' changed before it is written back inside a transaction.
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim trans As SqlCeTransaction = Nothing
            Dim sDtrans As SqlClient.SqlTransaction = Nothing
            Try

                Dim sdfFLayer As New SdfFileCommonFLayer()
                Dim t500idxSelectIn As T500idxDLayer_SelectT500idxIn = Nothing
                Dim t500idxSelectOut As T500idxDLayer_SelectT500idxOut = Nothing
                Dim t500idxSelectSIn As T500idxSDLayer_SelectT500idxIn = Nothing
                Dim t500idxSelectSOut As T500idxSDLayer_SelectT500idxOut = Nothing
                Dim t500idxSUpdateSIn As T500idxSDLayer_UpdateT500idxIn = Nothing
                Dim idx As T500_idx = Nothing
                Dim idxDLayer As T500idxDLayer = Nothing
                Dim idxSDLayer As T500idxSDLayer = Nothing
                Dim t500idxUpdateIn As T500idxDLayer_UpdateT500idxIn = Nothing
                Dim fileName As String = Nothing
                Dim edition As EditionCheck

                fileName = System.IO.Path.GetFileName(inSdfFilePath)
                edition = New EditionCheck()

                ' 通常版の場合
                If Not edition.GetSecretariatNetEdition() Then
                    'コンバート後のSDFをUserInfoにセットし、DBに接続する
                    UserInfo.SdfFilePath = UserInfo.IdxSdfFilePath
                    ' After this line UserInfo.SdfFilePath points at the index SDF rather than the
                    ' converted file, and later code that relies on UserInfo sees that change.
                    DBConnection.GetConnection()

                    'トランザクション開始
                    trans = DBConnection.BeginTransaction()
                    t500idxSelectIn = New T500idxDLayer_SelectT500idxIn()
                    idxDLayer = New T500idxDLayer("", trans)
                    idx = New T500_idx()
                    ' 設定値
                    ' ファイル名
                    t500idxSelectIn.File_mei = fileName
                    ' バージョンチェックより前に設定
                    ' ディレクトリ名
                    t500idxSelectIn.Trkm_mei = inIdxSdfTrkmMei
                    ' The whole selected row is updated, so every other column is written back as
                    ' it was read.
                    t500idxSelectOut = idxDLayer.SelectT500idx(t500idxSelectIn)
                    idx = t500idxSelectOut.T500_idx
                    idx.Ver_cd = sdfFLayer.GetVerCd()
                    t500idxUpdateIn = New T500idxDLayer_UpdateT500idxIn()
                    t500idxUpdateIn.T500_idx = idx
                    idxDLayer.UpdateT500idx(t500idxUpdateIn)
                    trans.Commit()

                    'コンバート後のSDFのクローズ
                    DBConnection.CloseDB()

                Else
                    ' 会計事務所通信版の場合
                    DBConnectionServer.GetConnection()

                    'トランザクション開始
                    sDtrans = DBConnectionServer.BeginTransaction()

                    idxSDLayer = New T500idxSDLayer("", sDtrans)
                    t500idxSelectSIn = New T500idxSDLayer_SelectT500idxIn()
                    idx = New T500_idx()
                    ' 設定値
                    ' ファイル名
                    t500idxSelectSIn.File_mei = fileName
                    ' バージョンチェックより前に設定
                    ' ディレクトリ名
                    t500idxSelectSIn.Trkm_mei = inIdxSdfTrkmMei
                    t500idxSelectSOut = idxSDLayer.SelectT500idxS(t500idxSelectSIn)
                    idx = t500idxSelectSOut.T500_idx
                    idx.Ver_cd = sdfFLayer.GetVerCd()

                    t500idxSUpdateSIn = New T500idxSDLayer_UpdateT500idxIn()
                    t500idxSUpdateSIn.T500_idx = idx
                    idxSDLayer.UpdateT500idxS(t500idxSUpdateSIn)

                    sDtrans.Commit()

                    'コンバート後のSDFのクローズ
                    DBConnectionServer.CloseDB()

                End If
            Catch ex As Exception
                ' Only the transaction that was actually started is rolled back; the other one is
                ' still Nothing.
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                If trans Is Nothing Then
                Else
                    trans.Rollback()
                End If
                If sDtrans Is Nothing Then
                Else
                    sDtrans.Rollback()
                End If
                Throw New BRASystemException("MXM500E", New String() {logFilePath})
            Finally
                'Ver.1.2.0対応 差分SDFの作成場合は、この処理を追加する　ST
                DBConnection.CloseDB()
                ' Both connections are closed on every path, whichever branch ran and whether or
                ' not an error occurred.
                DBConnectionServer.CloseDB()
                'Ver.1.2.0対応 差分SDFの作成場合は、この処理を追加する　ED
            End Try

        End Sub

        ''' <summary>
        ''' 所得税青色申告決算書（一般用）（45）の貸倒金額は２桁の科目階層のとき
        ''' 特定の名称の場合、取得する。
        ''' </summary>
        ''' <param name="t109Ksn1fdsn"></param>
        ''' <returns>貸倒金額</returns>
        ''' <remarks></remarks>
        Public Function CalcKasidaorekinnHds(ByVal t109Ksn1fdsn As T109_ksn1fdsn) As Decimal?
            ' Level names are checked in order 1 to 5, and the first one that starts with the
            ' prefix supplies its matching Keh amount. For example, level 1 named 売上 and level 2
            ' named 貸倒金等 returns Keh2_kngk. A Nothing row, or no match, returns 0.
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim elements As Hashtable = New Hashtable()                                                 '返却値

            Try
                _logger.WriteInfoLog(methodName, "MXM001W")

                '返却値の設定
                Dim rtnValue As Decimal? = CType("0", Decimal)


                ' Name fields that are Nothing are skipped instead of calling IndexOf on them.
                If Not t109Ksn1fdsn Is Nothing Then
                    If (t109Ksn1fdsn.Kmk1_lvl_mei IsNot Nothing) AndAlso (t109Ksn1fdsn.Kmk1_lvl_mei.IndexOf(NCJK_MONJI_KSDR_KNGK) = 0) Then
                        rtnValue = t109Ksn1fdsn.Keh1_kngk
                        Return rtnValue
                    ElseIf (t109Ksn1fdsn.Kmk2_lvl_mei IsNot Nothing) AndAlso (t109Ksn1fdsn.Kmk2_lvl_mei.IndexOf(NCJK_MONJI_KSDR_KNGK) = 0) Then
                        rtnValue = t109Ksn1fdsn.Keh2_kngk
                        Return rtnValue
                    ElseIf (t109Ksn1fdsn.Kmk3_lvl_mei IsNot Nothing) AndAlso (t109Ksn1fdsn.Kmk3_lvl_mei.IndexOf(NCJK_MONJI_KSDR_KNGK) = 0) Then
                        rtnValue = t109Ksn1fdsn.Keh3_kngk
                        Return rtnValue
                    ElseIf (t109Ksn1fdsn.Kmk4_lvl_mei IsNot Nothing) AndAlso (t109Ksn1fdsn.Kmk4_lvl_mei.IndexOf(NCJK_MONJI_KSDR_KNGK) = 0) Then
                        rtnValue = t109Ksn1fdsn.Keh4_kngk
                        Return rtnValue
                    ElseIf (t109Ksn1fdsn.Kmk5_lvl_mei IsNot Nothing) AndAlso (t109Ksn1fdsn.Kmk5_lvl_mei.IndexOf(NCJK_MONJI_KSDR_KNGK) = 0) Then
                        rtnValue = t109Ksn1fdsn.Keh5_kngk
                        Return rtnValue
                    End If
                End If

                Return rtnValue
            Catch be As BRASystemException
                ' BRASystemException passes through unchanged, and any other exception is logged
                ' and wrapped as ZZM499E.
                Throw
            Catch e As Exception
                _logger.WriteErrorLog(methodName, e, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(methodName, "MXM002W")
            End Try

        End Function

        ''' <summary>
        ''' 所得税青色申告決算書（農業所得用）（44）は２桁の科目階層のとき
        ''' 特定の名称の場合、取得する。
        ''' </summary>
        ''' <param name="t105Ksn1ngy"></param>
        ''' <returns>貸倒金額</returns>
        ''' <remarks></remarks>
        Public Function CalcKasidaorekinnNogy(ByVal t105Ksn1ngy As T105_ksn1ngy) As Decimal?
            ' Works the same way as CalcKasidaorekinnHds, but checks only levels 1 to 4. It
            ' returns the matching Keh amount, or 0 for a Nothing row or no match.
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim elements As Hashtable = New Hashtable()                                                 '返却値

            Try
                _logger.WriteInfoLog(methodName, "MXM001W")

                '返却値の設定
                Dim rtnValue As Decimal? = CType("0", Decimal)


                ' A Nothing row skips every check and falls through to return 0.
                If Not t105Ksn1ngy Is Nothing Then
                    If (t105Ksn1ngy.Kmk1_lvl_mei IsNot Nothing) AndAlso (t105Ksn1ngy.Kmk1_lvl_mei.IndexOf(NCJK_MONJI_KSDR_KNGK) = 0) Then
                        rtnValue = t105Ksn1ngy.Keh1_kngk
                        Return rtnValue
                    ElseIf (t105Ksn1ngy.Kmk2_lvl_mei IsNot Nothing) AndAlso (t105Ksn1ngy.Kmk2_lvl_mei.IndexOf(NCJK_MONJI_KSDR_KNGK) = 0) Then
                        rtnValue = t105Ksn1ngy.Keh2_kngk
                        Return rtnValue
                    ElseIf (t105Ksn1ngy.Kmk3_lvl_mei IsNot Nothing) AndAlso (t105Ksn1ngy.Kmk3_lvl_mei.IndexOf(NCJK_MONJI_KSDR_KNGK) = 0) Then
                        rtnValue = t105Ksn1ngy.Keh3_kngk
                        Return rtnValue
                    ElseIf (t105Ksn1ngy.Kmk4_lvl_mei IsNot Nothing) AndAlso (t105Ksn1ngy.Kmk4_lvl_mei.IndexOf(NCJK_MONJI_KSDR_KNGK) = 0) Then
                        rtnValue = t105Ksn1ngy.Keh4_kngk
                        Return rtnValue
                    End If
                End If

                ' This line is reached only when no level name starts with the prefix.
                Return rtnValue
            Catch be As BRASystemException
                Throw
            Catch e As Exception
                _logger.WriteErrorLog(methodName, e, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(methodName, "MXM002W")
            End Try

        End Function

    End Class

End Namespace
