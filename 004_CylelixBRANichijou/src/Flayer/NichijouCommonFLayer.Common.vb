Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Common.Common.Bean
Imports Cylelix.BRA.Nichijou.Common
Imports Hitachi.Cocktail.NXpand.Util
Imports System.Data.SqlServerCe

Namespace Global.Cylelix.BRA.Nichijou.Flayer

    ''' <summary>
    ''' 日次共通Ｆレイヤー（画面共通のデータ取得・仕訳削除）
    ''' </summary>
    Partial Public Class NichijouCommonFLayer

        ''' <summary>システム作成区分：削除</summary>
        Private Const SYSSKJ_KBN_SAKUJO As Integer = 1

        ''' <summary>
        ''' 画面共通のデータ（基本情報・勘定科目・仕訳・入力ロック）を取得する
        ''' </summary>
        ''' <param name="formId">formId</param>
        ''' <param name="nyryklockMode">入力ロックモード（0：閲覧専用、1：ロックあり、2：ロックなし）</param>
        ''' <returns>NCJCommonView（仕訳は期首残高設定日から期末の3か月後の月末まで）</returns>
        Public Function GetNichijouCommonView(ByVal formId As String, ByVal nyryklockMode As Integer) As NCJCommonView

            ' Exceptions of the two BRA types pass through unchanged, and any other exception is
            ' logged and replaced by a BRASystemException carrying ZZM499E; the method-end log
            ' runs in Finally on every path.
            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                ' GetKhnjh supplies the basic-information row, and its dates set the journal range
                ' used below.
                Dim khnjh As T000_khnjh = GetKhnjh(formId)
                ' Kaikkknend_date must convert to a Date, or the generic Catch reports ZZM499E.
                ' The end date on the next line is the last day of the third month after the
                ' period end, so a period ending on 31 December gives 31 March of the next year.
                Dim endDate As Date = CDate(khnjh.Kaikkknend_date)
                ' 決算整理期間（期末の3か月後の月末）までの仕訳を含める
                Dim lastDate As Date = New Date(endDate.Year, endDate.Month, 1).AddMonths(4).AddDays(-1)

                ' The range starts at the opening-balance date, so journal entries before it are
                ' not loaded.
                Return CreateView(formId, khnjh, CDate(khnjh.Kaiszndksete_date), lastDate)
            Catch ex As BRAApplicationException
                Throw
            Catch ex As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try
        End Function

        ''' <summary>
        ''' 画面共通のデータを集計期間で取得する
        ''' </summary>
        ''' <param name="formId">formId</param>
        ''' <param name="nyryklockMode">入力ロックモード</param>
        ''' <param name="stkkFrom">集計期間（From）</param>
        ''' <param name="stkkTo">集計期間（To）</param>
        ''' <param name="ksnFlg">決算整理仕訳の選択（画面の検索条件として保持される値）</param>
        ''' <returns>NCJCommonView（仕訳は集計期間内）</returns>
        Public Function GetNichijouCommonViewKikan(ByVal formId As String, ByVal nyryklockMode As Integer,
                                                   ByVal stkkFrom As Date, ByVal stkkTo As Date,
                                                   ByVal ksnFlg As Integer) As NCJCommonView

            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                ' Unlike GetNichijouCommonView, the journal range comes straight from the caller,
                ' and the period-end rule is not applied.
                Return CreateView(formId, GetKhnjh(formId), stkkFrom, stkkTo)
            Catch ex As BRAApplicationException
                Throw
            Catch ex As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try
        End Function

        ''' <summary>
        ''' 画面共通のデータを組み立てる
        ''' </summary>
        Private Function CreateView(ByVal formId As String, ByVal khnjh As T000_khnjh,
                                    ByVal strDate As Date, ByVal endDate As Date) As NCJCommonView
            Dim view As New NCJCommonView()
            view.KhnjhTbl = khnjh
            ' Each flag field goes through CInt or CBool. A value that does not convert throws
            ' here, and the calling method turns that into ZZM499E.
            view.KnjkmkList = SearchKnjkmkList(CInt(khnjh.Gysh_kbn), CBool(khnjh.Fdsnchntikng_flg),
                                               CBool(khnjh.Nogykng_flg), CBool(khnjh.Szgenkaksn_flg), formId)
            ' SearchSwkList receives the range exactly as given, so the caller decides whether the
            ' end date includes the settlement months.
            view.SwkList = SearchSwkList(strDate, endDate, formId)
            view.NyryklockTbl = GetNyrykLock(formId)
            Return view
        End Function

        ''' <summary>
        ''' 仕訳を削除する（削除した仕訳はシステム作成仕訳に削除記録として残す）
        ''' </summary>
        ''' <param name="swkList">削除する仕訳（会計年度・伝票主番号・伝票副番号で特定する）</param>
        ''' <param name="knjkmkList">勘定科目（削除記録の科目名に使う）</param>
        Public Sub DeleteSwk(ByVal swkList As List(Of T001_swk), ByVal knjkmkList As List(Of T002_knjkmk))

            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim tran As SqlCeTransaction = Nothing
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                '引数がない場合
                If swkList Is Nothing Then
                    ' A Nothing list is rejected before any transaction starts, so the
                    ' application-exception Catch has nothing to roll back. An empty list still
                    ' opens a transaction and commits it with no rows changed.
                    _logger.WriteInfoLog(METHOD_NAME, "AZM026E")
                    Throw New BRAApplicationException("AZM026E")
                End If

                ' One timestamp is taken for the whole batch, so every deletion record gets the
                ' same Sysskj_date and Sishksn_date.
                Dim sysDltDateTime As DateTime = DateTime.Now 'システム処理年月日

                ' Both D-layers share this transaction, so the deletion records and the deletes
                ' are committed together or rolled back together.
                tran = DBConnection.BeginTransaction()
                Dim swkDlayer As New T001swkDLayer("NCJ", tran)
                Dim swksysskjDlayer As New T010swksysskjDLayer("NCJ", tran)

                ' For each entry the record is inserted before the delete. The record copies the
                ' entry's fields, and the names are resolved from knjkmkList because T001_swk
                ' supplies only codes here.
                For Each swk As T001_swk In swkList
                    '削除記録を作成
                    Dim swksysskjData As New T010_swksysskj
                    swksysskjData.Sysskj_date = sysDltDateTime
                    swksysskjData.Sysskj_kbn = SYSSKJ_KBN_SAKUJO
                    swksysskjData.Kaik_nend = swk.Kaik_nend
                    swksysskjData.Dnpy_main_no = swk.Dnpy_main_no
                    swksysskjData.Dnpy_sub_no = swk.Dnpy_sub_no
                    swksysskjData.Denp_date = swk.Denp_date
                    swksysskjData.Krkt_kmk_cd = swk.Krkt_kmk_cd
                    swksysskjData.Krkt_hj_kmk_cd = swk.Krkt_hj_kmk_cd
                    ' The three-space sub-code asks FindKmkMei for the main account, and the row
                    ' is matched when both sub-codes are equal after trimming.
                    swksysskjData.Krkt_kmk_mei = FindKmkMei(knjkmkList, swk.Krkt_kmk_cd, "   ")
                    ' The sub-account name is looked up only when the sub-code is not blank after
                    ' trimming; otherwise it is stored as an empty string.
                    swksysskjData.Krkt_hj_kmk_mei = If("".Equals(NXStringUtil.Trim(swk.Krkt_hj_kmk_cd)), "", FindKmkMei(knjkmkList, swk.Krkt_kmk_cd, swk.Krkt_hj_kmk_cd))
                    swksysskjData.Krkt_kmk_kngk = swk.Krkt_kmk_kngk
                    swksysskjData.Krkt_z_kbn = swk.Krkt_z_kbn
                    swksysskjData.Kskt_kmk_cd = swk.Kskt_kmk_cd
                    swksysskjData.Kskt_hj_kmk_cd = swk.Kskt_hj_kmk_cd
                    swksysskjData.Kskt_kmk_mei = FindKmkMei(knjkmkList, swk.Kskt_kmk_cd, "   ")
                    swksysskjData.Kskt_hj_kmk_mei = If("".Equals(NXStringUtil.Trim(swk.Kskt_hj_kmk_cd)), "", FindKmkMei(knjkmkList, swk.Kskt_kmk_cd, swk.Kskt_hj_kmk_cd))
                    swksysskjData.Kskt_kmk_kngk = swk.Kskt_kmk_kngk
                    swksysskjData.Kskt_z_kbn = swk.Kskt_z_kbn
                    swksysskjData.Tky_mei = swk.Tky_mei
                    swksysskjData.Fti_jh_kbn = swk.Fti_jh_kbn
                    swksysskjData.Shse_cnt = swk.Shse_cnt
                    swksysskjData.Sishksn_date = sysDltDateTime
                    swksysskjData.Sishksnusr_mei = UserInfo.UserId

                    Dim swksysskjInsertIn As New T010swksysskjDLayer_InsertT010swksysskjIn()
                    swksysskjInsertIn.T010_swksysskj = swksysskjData
                    ' The record is written first, so an insert failure leaves the entry undeleted
                    ' when the transaction rolls back.
                    swksysskjDlayer.InsertT010swksysskj(swksysskjInsertIn)

                    '仕訳削除
                    Dim swkDeleteIn As New T001swkDLayer_DeleteT001swkIn()
                    ' The delete key is the fiscal year plus the main and sub voucher numbers, the
                    ' same three fields copied into the record above.
                    swkDeleteIn.KAIK_NEND = swk.Kaik_nend
                    swkDeleteIn.DNPY_MAIN_NO = swk.Dnpy_main_no
                    swkDeleteIn.DNPY_SUB_NO = swk.Dnpy_sub_no
                    swkDlayer.DeleteT001swk(swkDeleteIn)
                Next

                tran.Commit()
                ' Clearing tran after Commit keeps the Catch blocks from calling Rollback on a
                ' transaction that is already committed.
                tran = Nothing
            Catch ex As BRAApplicationException
                Throw
            Catch ex As BRASystemException
                ' A rollback happens only if BeginTransaction was reached. A failure before it, or
                ' one while opening it, leaves tran as Nothing.
                If tran IsNot Nothing Then
                    tran.Rollback()
                End If
                Throw
            Catch ex As Exception
                If tran IsNot Nothing Then
                    tran.Rollback()
                End If
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' 勘定科目一覧から科目名を取得する（補助科目コード "   " は主科目。科目コードが空、または該当なしは空文字）
        ''' </summary>
        Private Shared Function FindKmkMei(ByVal knjkmkList As List(Of T002_knjkmk), ByVal kmkCd As String, ByVal hjKmkCd As String) As String
            ' A missing list, a blank account code or a Nothing sub-code gives an empty name, so a
            ' deletion record is never blocked by a missing name.
            If knjkmkList Is Nothing OrElse "".Equals(NXStringUtil.Trim(kmkCd)) OrElse hjKmkCd Is Nothing Then
                Return ""
            End If
            ' The first match wins. Kmk_cd is compared as stored, while the sub-codes are compared
            ' after NXStringUtil.Trim, which lets the three-space argument match the main-account
            ' row.
            Dim knjkmk As T002_knjkmk = knjkmkList.FirstOrDefault(
                Function(k) k.Kmk_cd = kmkCd AndAlso NXStringUtil.Trim(k.Hj_kmk_cd) = NXStringUtil.Trim(hjKmkCd))
            ' No matching account also gives an empty string rather than an error, so the deletion
            ' goes ahead with a blank name in the record.
            If knjkmk Is Nothing Then
                Return ""
            End If
            Return knjkmk.Kmk_mei
        End Function
    End Class
End Namespace
