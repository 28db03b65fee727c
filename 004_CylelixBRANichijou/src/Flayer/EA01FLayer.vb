' Maintains the index rows stored under the "EA01" key through SdfFileCommonFLayer. One method
' reads all of them, one refreshes an existing row from a T000_khnjh record, and one builds and
' inserts a new row for a file. Each method logs METHOD_START and METHOD_END around its work. Each
' passes BRASystemException through unchanged, and logs any other exception under ZZM499E before
' replacing it with a BRASystemException of that code. The update and insert paths copy the same
' khnjh fields, derive Ssyswkdnpy_no and Pswd_flg the same way, and stamp the current time and
' UserInfo.UserId. They differ in how Ver_cd and Ksn_cnt are set.
Imports System.Reflection
Imports Cylelix.BRA.Common.Common


Namespace Flayer
    Public Class EA01FLayer

        Private _logger As BRALogger

        Public Sub New()
            ' The logger is tagged with the declaring type's name, here EA01FLayer, which is read
            ' by reflection rather than written as a literal.
            _logger = New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)

        End Sub

        ''' <summary>
        ''' インデクステーブルデータを取得する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SearchIndexTblData() As List(Of T500_idx)

            Dim methodName As String = MethodBase.GetCurrentMethod().Name

            Dim datalayer As SdfFileCommonFLayer = New SdfFileCommonFLayer()

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")
                ' The "EA01" key selects which rows SearchT500IdxAll returns, and the Finally
                ' block still logs METHOD_END after this Return.
                Return datalayer.SearchT500IdxAll("EA01")

            Catch ex As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                ' The exception detail is logged first and then replaced, so the caller receives
                ' only the ZZM499E code, not the original exception.
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try

        End Function

        ''' <summary>
        ''' インデックステーブル更新処理
        ''' </summary>
        ''' <param name="tmpT500Idx"></param>
        ''' <remarks></remarks>
        Public Sub UpdateIndexTbl(ByVal tmpT500Idx As T500_idx, ByVal khnjh As T000_khnjh)

            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            Dim c As New EditionCheck
            Dim datalayer As SdfFileCommonFLayer = New SdfFileCommonFLayer()

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")

                'システム日付取得
                Dim sysDate As DateTime = DateTime.Now

                ' The identifying and account fields of the given row are overwritten from khnjh,
                ' while File_mei, Trkm_mei and Update_date keep the values the row already had.
                tmpT500Idx.Kain_no = khnjh.Kain_no
                tmpT500Idx.Jgynusi_mei = khnjh.Jgynusi_mei  '事業主名
                tmpT500Idx.Gysh_kbn = khnjh.Gysh_kbn    '業種区分
                tmpT500Idx.Kaik_nend = khnjh.Kaik_nend
                tmpT500Idx.Fdsnchntikng_flg = khnjh.Fdsnchntikng_flg
                tmpT500Idx.Nogykng_flg = khnjh.Nogykng_flg  '農業会計

                Dim dMax As Integer?
                ' When Data_kbn is 2, no number is stored; otherwise the stored number is one less
                ' than Dnpysiban_no, so 51 gives 50.
                If (khnjh.Data_kbn = 2) Then
                    dMax = Nothing
                Else
                    dMax = khnjh.Dnpysiban_no - 1
                End If
                tmpT500Idx.Ssyswkdnpy_no = dMax

                ' Ver_cd changes only when the edition check passes; otherwise the row keeps its
                ' previous version code.
                If c.GetSecretariatNetEdition Then
                    tmpT500Idx.Ver_cd = PackageEnv.SecretariatNetEdition.BuildVersion
                End If  'バージョン

                'パスワード
                If khnjh.Pswd_cd = "" Then
                    tmpT500Idx.Pswd_flg = False
                Else
                    tmpT500Idx.Pswd_flg = True
                End If

                tmpT500Idx.Ssk_cd = khnjh.Hnnendz_kbn_mei
                tmpT500Idx.Bk_mei = khnjh.Yknendz_kbn_mei           '備考
                tmpT500Idx.Ht_flg = False
                ' Sishksn_date records the time of this call, and the user comes from
                ' UserInfo.UserId.
                tmpT500Idx.Sishksn_date = sysDate
                tmpT500Idx.Sishksnusr_mei = UserInfo.UserId
                ' Ksn_cnt wraps around: 99 becomes 100, and 100 returns to 0, so a counter started
                ' at 0 by InsertIndexTbl stays within 0 to 100.
                If tmpT500Idx.Ksn_cnt = 100 Then
                    tmpT500Idx.Ksn_cnt = 0
                Else
                    tmpT500Idx.Ksn_cnt = tmpT500Idx.Ksn_cnt + 1
                End If

                ''テーブルの更新処理
                datalayer.UpdateT500Idx("EA01", tmpT500Idx)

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
            Dim c As New EditionCheck
            Dim tmpT500Idx As T500_idx = New T500_idx
            Dim datalayer As SdfFileCommonFLayer = New SdfFileCommonFLayer()

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")

                'システム日付取得
                Dim sysDate As DateTime = DateTime.Now
                ' Insert takes Ver_cd from khnjh.Seir_no rather than from the edition build
                ' version that UpdateIndexTbl uses.
                tmpT500Idx.Ver_cd = khnjh.Seir_no
                tmpT500Idx.Kain_no = khnjh.Kain_no
                tmpT500Idx.Jgynusi_mei = khnjh.Jgynusi_mei  '事業主名
                tmpT500Idx.Gysh_kbn = khnjh.Gysh_kbn    '業種区分
                tmpT500Idx.Kaik_nend = khnjh.Kaik_nend
                ' Update_date takes the khnjh timestamp, while Sishksn_date below takes the
                ' current time.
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
                ' A new row starts its counter at 0, the value that UpdateIndexTbl then increments
                ' and wraps.
                tmpT500Idx.Ksn_cnt = 0

                datalayer.InsertT500Idx("EA01", tmpT500Idx)

            Catch ex As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Sub

    End Class
End Namespace
