' Reads, updates and counts entries of the index table kept under the "EC04" key, passing every
' table access to SdfFileCommonFLayer. SearchIndexTblData lists the entries whose Ht_flg is still
' True, UpdateHtFlg marks one entry as issued and writes it back, and SearchIdxTblKsnCnt returns
' the issue count of the entry found by file name and path. The logger is the only shared state,
' and each method creates its own SdfFileCommonFLayer. Every method logs its start and end, and
' turns any unexpected exception into a BRASystemException with code ZZM499E.
Imports Cylelix.BRA.Common.Common

Namespace Flayer
    Public Class EC04FLayer
#Region "Private変数の宣言"
        ''' <summary>
        ''' ロガー
        ''' </summary>
        ''' <remarks></remarks>
        Private _logger As BRALogger
#End Region

#Region "Public関数の宣言"

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' The logger is tagged with the declaring type's name, so every log entry from these
            ' methods carries EC04FLayer.
            _logger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name)
        End Sub

        ''' <summary>
        ''' 日常ＤＢ索引テーブルのすべてのデータを検索する（未発行分を取り、かつ会員番号・事業主名・年度降順）
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SearchIndexTblData() As List(Of T500_idx)
            Dim strMethodName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Dim list = New List(Of T500_idx)

            '取得したデータが未設定の場合、インスタンスを生成する
            Dim indexTblList = New List(Of T500_idx)
            Dim sdfcFLayer = New SdfFileCommonFLayer

            Try
                'メソッド開始ログの記録
                _logger.WriteInfoLog(strMethodName, "METHOD_START")

                'データの検索を実施
                indexTblList = sdfcFLayer.SearchT500IdxAll("EC04")
                ' Only entries whose Ht_flg is True are kept. Descending applies to Kaik_nend
                ' alone, so rows sort by Kain_no and then Jgynusi_mei ascending, with the newest
                ' year first within each pair.
                list = (From idx In indexTblList _
                       Where idx.Ht_flg = True _
                       Order By idx.Kain_no, idx.Jgynusi_mei, idx.Kaik_nend Descending _
                       Select idx).ToList()
                Return list

            Catch ex As BRASystemException
                ' A BRASystemException already carries its code, so it is rethrown unchanged
                ' instead of being logged and wrapped a second time.
                Throw

            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                'メソッド終了ログの記録
                _logger.WriteInfoLog(strMethodName, "METHOD_END")
            End Try
        End Function

        ''' <summary>
        ''' 日常ＤＢの索引テーブルを更新する
        ''' </summary>
        ''' <param name="indexTbl"></param>
        ''' <remarks></remarks>
        Public Sub UpdateHtFlg(ByRef indexTbl As T500_idx)
            Dim strMethodName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Dim sysDate As Date
            Dim sdfcFLayer = New SdfFileCommonFLayer

            Try
                'メソッド開始ログの記録
                _logger.WriteInfoLog(strMethodName, "METHOD_START")

                'システム日時を取得
                sysDate = DateTime.Now

                '更新処理
                indexTbl.Ht_flg = False             '発行済みフラグを0とする
                indexTbl.Sishksn_date = sysDate     '最終発行日
                indexTbl.Sishksnusr_mei = UserInfo.UserId '最終発行ユーザー名
                '発行枚数カウント
                If indexTbl.Ksn_cnt = 100 Then
                    '発行枚数をリセット
                    indexTbl.Ksn_cnt = 0
                Else
                    '発行カウント
                    indexTbl.Ksn_cnt += 1
                End If
                ' The issue count runs from 0 to 100 and then wraps: 99 becomes 100, and 100
                ' becomes 0. Because indexTbl is ByRef and is modified before this write, the
                ' caller sees the new flag, date, user and count.
                sdfcFLayer.UpdateT500Idx("EC04", indexTbl)

            Catch ex As BRASystemException
                Throw

            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                'メソッド終了ログの記録
                _logger.WriteInfoLog(strMethodName, "METHOD_END")
            End Try

        End Sub

        ''' <summary>
        ''' 日常ＤＢの索引テーブルを検索する
        ''' </summary>
        ''' <param name="fileName">ファイル名</param>
        ''' <param name="filePath">ファイルパス</param>
        ''' <returns>検索結果</returns>
        ''' <remarks></remarks>
        Public Function SearchIdxTblKsnCnt(ByRef fileName As String, ByRef filePath As String) As Integer
            Dim strMethodName = System.Reflection.MethodBase.GetCurrentMethod.Name
            Dim resultIdx As T500_idx
            Dim sdfcFLayer = New SdfFileCommonFLayer
            Dim ksnCnt As Integer

            Try
                'メソッド開始ログの記録
                _logger.WriteInfoLog(strMethodName, "METHOD_START")

                resultIdx = sdfcFLayer.SearchT500IdxByKey("EC04", fileName, filePath)
                '取得した枚数を返す
                ksnCnt = Convert.ToInt32(CObj(resultIdx.Ksn_cnt))
                Return ksnCnt

            Catch ex As BRASystemException
                Throw

            Catch ex As Exception
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                'メソッド終了ログの記録
                _logger.WriteInfoLog(strMethodName, "METHOD_END")
            End Try
        End Function

#End Region
    End Class
End Namespace
