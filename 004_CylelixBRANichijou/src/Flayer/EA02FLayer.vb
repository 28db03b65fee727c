' Handles data access under the "EA02" key: it reads code rows through T006cdDLayer and reads,
' updates and inserts index rows through SdfFileCommonFLayer. SearchIdxTblKsnCnt returns the
' Ksn_cnt of one index row found by file name and path. UpdateIndexTbl advances that same counter,
' and InsertIndexTbl starts it at 0. The update and insert steps follow those in EA01FLayer,
' except that the update date in an update comes from the caller. Each method logs METHOD_START
' and METHOD_END. BRASystemException is passed on unchanged, and any other exception is logged and
' replaced by a BRASystemException with code ZZM499E.
Imports System.Reflection
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean
Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Dlayer


Namespace Flayer
    Public Class EA02FLayer

        Private _logger As BRALogger

        Public Sub New()
            _logger = New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)

        End Sub

        ''' <summary>
        ''' コードテーブルからデータを取得する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SearchCdTblData() As List(Of T006_cd)
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            'cd用データレイヤーインスタンス生成
            Dim datalayer As T006cdDLayer

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")

                ' The data layer is created with the "EA02" key and Nothing as its second
                ' argument. SelectT006cd01List then returns a bean whose T006_cdlist becomes the
                ' result.
                datalayer = New T006cdDLayer("EA02", Nothing)

                Dim OutBean1 As T006cdDLayer_SelectT006cd01ListOut
                OutBean1 = New T006cdDLayer_SelectT006cd01ListOut()

                OutBean1 = datalayer.SelectT006cd01List()

                Dim outList As List(Of T006_cd)
                outList = New List(Of T006_cd)
                outList = OutBean1.T006_cdlist

                Return outList

            Catch ex As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Function

        ''' <summary>
        ''' インデックステーブルから回数を取得する
        ''' </summary>
        ''' <param name="fileName">ファイル名</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SearchIdxTblKsnCnt(ByRef fileName As String, ByRef filePath As String) As Integer

            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            Dim t500Row As T500_idx
            Dim datalayer As SdfFileCommonFLayer = New SdfFileCommonFLayer()

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")

                ' The row is looked up by the "EA02" key together with the file name and path. If
                ' the lookup yields Nothing, reading Ksn_cnt raises an exception that reaches the
                ' caller as ZZM499E.
                t500Row = datalayer.SearchT500IdxByKey("EA02", fileName, filePath)

                Dim ksn_cnt As Integer = Convert.ToInt32(t500Row.Ksn_cnt)

                Return ksn_cnt

            Catch ex As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Function

        ''' <summary>
        ''' インデックステーブル更新処理
        ''' </summary>
        ''' <param name="dataList"></param>
        ''' <param name="biKo"></param>
        ''' <param name="updateData"></param>
        ''' <remarks></remarks>
        Public Sub UpdateIndexTbl(ByVal dataList As T500_idx, ByVal biKo As String, ByVal updateData As DateTime, ByVal khnjh As T000_khnjh)

            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            Dim c As New EditionCheck
            ' tmpT500Idx starts as dataList, and the fields below are set through both names
            ' before the row is written.
            Dim tmpT500Idx As T500_idx = dataList
            Dim datalayer As SdfFileCommonFLayer = New SdfFileCommonFLayer()

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")

                'システム日付取得
                Dim sysDate As DateTime = DateTime.Now

                tmpT500Idx.Kain_no = khnjh.Kain_no
                tmpT500Idx.Jgynusi_mei = khnjh.Jgynusi_mei  '事業主名
                tmpT500Idx.Gysh_kbn = khnjh.Gysh_kbn    '業種区分
                tmpT500Idx.Kaik_nend = khnjh.Kaik_nend
                tmpT500Idx.Fdsnchntikng_flg = khnjh.Fdsnchntikng_flg
                tmpT500Idx.Nogykng_flg = khnjh.Nogykng_flg  '農業会計

                Dim dMax As Integer?
                ' The derivation matches EA01FLayer: when Data_kbn is 2 no number is stored,
                ' otherwise it is Dnpysiban_no minus one, so 10 gives 9.
                If (khnjh.Data_kbn = 2) Then
                    dMax = Nothing
                Else
                    dMax = khnjh.Dnpysiban_no - 1
                End If
                tmpT500Idx.Ssyswkdnpy_no = dMax

                ' Unlike EA01FLayer, the update date here comes from the caller's updateData
                ' argument instead of keeping the row's old value.
                dataList.Update_date = updateData     '更新日時

                ' Ver_cd is replaced with the build version only when the edition check passes;
                ' otherwise it keeps its current value.
                If c.GetSecretariatNetEdition Then
                    dataList.Ver_cd = PackageEnv.SecretariatNetEdition.BuildVersion
                End If  'バージョン

                'パスワード
                If khnjh.Pswd_cd = "" Then
                    dataList.Pswd_flg = False
                Else
                    dataList.Pswd_flg = True
                End If

                dataList.Ssk_cd = khnjh.Hnnendz_kbn_mei
                dataList.Bk_mei = khnjh.Yknendz_kbn_mei   '備考
                dataList.Ht_flg = False
                dataList.Sishksn_date = sysDate
                dataList.Sishksnusr_mei = UserInfo.UserId
                ' Ksn_cnt cycles through 0 to 100: 100 becomes 0, and any other value goes up by
                ' one, so 42 becomes 43.
                If dataList.Ksn_cnt = 100 Then
                    dataList.Ksn_cnt = 0

                Else
                    dataList.Ksn_cnt = dataList.Ksn_cnt + 1
                End If

                ' tmpT500Idx is set from dataList again, so the row passed to UpdateT500Idx is
                ' dataList with every field set above.
                tmpT500Idx = dataList
                datalayer.UpdateT500Idx("EA02", tmpT500Idx)

            Catch ex As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try

        End Sub

        ''' <summary>
        ''' インデックステーブル登録処理
        ''' </summary>
        ''' <param name="fileName"></param>
        ''' <param name="filePath"></param>
        ''' <param name="bikoInf"></param>
        ''' <remarks></remarks>
        Public Sub InsertIndexTbl(ByVal fileName As String, ByVal filePath As String, ByVal bikoInf As String, ByVal khnjh As T000_khnjh)
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            ' A fresh row is built here, and its Ver_cd comes from khnjh.Seir_no, so no edition
            ' check is involved.
            Dim tmpT500Idx As T500_idx = New T500_idx
            Dim datalayer As SdfFileCommonFLayer = New SdfFileCommonFLayer()

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")

                'システム日付取得
                Dim sysDate As DateTime = DateTime.Now
                tmpT500Idx.Ver_cd = khnjh.Seir_no
                tmpT500Idx.Kain_no = khnjh.Kain_no
                tmpT500Idx.Jgynusi_mei = khnjh.Jgynusi_mei  '事業主名
                tmpT500Idx.Gysh_kbn = khnjh.Gysh_kbn    '業種区分
                tmpT500Idx.Kaik_nend = khnjh.Kaik_nend
                ' Update_date comes from khnjh.Sishksn_date, while the new row's Sishksn_date gets
                ' the current time.
                tmpT500Idx.Update_date = khnjh.Sishksn_date     '更新日時
                tmpT500Idx.Trkm_mei = filePath         '格納パス名
                tmpT500Idx.Fdsnchntikng_flg = khnjh.Fdsnchntikng_flg
                tmpT500Idx.Nogykng_flg = khnjh.Nogykng_flg  '農業会計

                Dim dMax As Integer?
                If (khnjh.Data_kbn = 2) Then
                    dMax = Nothing
                Else
                    dMax = khnjh.Dnpysiban_no - 1
                End If
                tmpT500Idx.Ssyswkdnpy_no = dMax
                tmpT500Idx.File_mei = fileName               'ファイル名

                'パスワード
                If khnjh.Pswd_cd = "" Then
                    tmpT500Idx.Pswd_flg = False
                Else
                    tmpT500Idx.Pswd_flg = True
                End If

                tmpT500Idx.Ssk_cd = khnjh.Hnnendz_kbn_mei
                tmpT500Idx.Bk_mei = khnjh.Yknendz_kbn_mei           '備考
                tmpT500Idx.Ht_flg = False
                tmpT500Idx.Sishksn_date = sysDate
                tmpT500Idx.Sishksnusr_mei = UserInfo.UserId
                ' New rows start their counter at 0, which SearchIdxTblKsnCnt reads and
                ' UpdateIndexTbl advances.
                tmpT500Idx.Ksn_cnt = 0

                datalayer.InsertT500Idx("EA02", tmpT500Idx)
            Catch ex As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                ' Other failures are logged with their detail and reach the caller as a
                ' BRASystemException with code ZZM499E, and Finally logs METHOD_END in every case.
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Sub

    End Class
End Namespace
