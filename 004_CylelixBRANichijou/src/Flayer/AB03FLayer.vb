' Maintains sub-account rows that sit under a parent account row in the T002 account table.
' CheckHjkmkMei tells the caller whether a name is already used by another row under the same
' parent. UpdateHjkmk either inserts a new sub-account or edits an existing one, doing all its
' reads and writes in one DBConnection transaction so that a failure leaves nothing half written.
' A new sub-account inherits the parent's flags. When the parent's list query is empty at insert
' time, the new row also takes over the parent's opening balances, the parent's balances are
' zeroed, and UpdateOtherTbls runs in the same transaction.
Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean
Imports Cylelix.BRA.Common.Dlayer
Namespace Flayer
''' <summary>
''' タイトル: 科目名更新クラス
''' 説明　　: 
''' 作成日　: 2010/07/09
''' </summary>
Partial Public Class AB03FLayer

#Region "変数宣言"
    'DBアクセスログ
    Private _logger As BRALogger
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        '-----------------------------------------------------
        ' DBアクセスログを定義する
        '-----------------------------------------------------
        _logger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name)
    End Sub
#End Region

#Region "public加"
    ''' <summary>
    '''   科目名称の重複チェック
    ''' </summary>
    ''' <returns>重複あり：True</returns>
    ''' <remarks></remarks>
    Public Function CheckHjkmkMei(ByVal kmkMainCd As String, ByVal kmkSubCd As String, ByVal kmkCd As String, _
                                  ByVal hjkmkCd As String, ByVal hjkmkMei As String) As Boolean
        ' Both the START and END info logs use this name; END is written in Finally, so it appears
        ' on every exit path, including exceptions.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Nothing is passed as the transaction, so this read is not part of any transaction
            ' opened by this class.
            Dim dlayer As New T002knjkmkDLayer("AB03", Nothing)
            Dim SelIn As New T002knjkmkDLayer_SelectT002knjkmk29ListIn
            SelIn.Kmk_main_cd = kmkMainCd
            SelIn.Kmk_sub_cd = kmkSubCd
            SelIn.Kmk_cd = kmkCd
            ' Three spaces as Hj_kmk_cd is the same key value UpdateHjkmk uses to read the parent
            ' row.
            SelIn.Hj_kmk_cd = "   "

            Dim SelOut As T002knjkmkDLayer_SelectT002knjkmk29ListOut = dlayer.SelectT002knjkmk29List(SelIn)
            ' If the query returns no rows for this parent, no name can clash.
            If SelOut.T002_knjkmklist.Count = 0 Then
                Return False
            End If

            '2010-10-06 #GL状態を追加 開始
            '検索条件を追加
            Dim T002knjkmkList As List(Of T002_knjkmk) = SelOut.T002_knjkmklist.Where(Function(data) data.Hj_kmk_cd <> hjkmkCd AndAlso _
                                                                                          data.Kmk_mei = hjkmkMei).ToList()

            ' Only rows whose Hj_kmk_cd differs from hjkmkCd and whose Kmk_mei equals hjkmkMei
            ' exactly count, so the row being edited never clashes with itself; e.g. renaming code
            ' 001 to X returns True only if another row, say 002, is already named X.
            If T002knjkmkList.Count = 0 Then
                Return False
            End If
            Return True
            '2010-10-06 #GL状態を追加 終了

        Catch exSys As BRASystemException
            ' BRASystemException passes through unchanged rather than being wrapped again in
            ' ZZM499E below.
            Throw

        Catch ex As Exception
            ' Any other exception is logged with its detail and replaced by ZZM499E, so the caller
            ' does not receive the original exception.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            Throw New BRASystemException("ZZM499E", Nothing)

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    '''   被科目の更新処理
    ''' </summary>
    ''' <param name="shoriKbn">処理区分</param>
    ''' <param name="destiHjkmk">変更するレコード</param>
    ''' <returns>なし</returns>
    ''' <remarks></remarks>
    Public Sub UpdateHjkmk(ByVal shoriKbn As String, ByVal destiHjkmk As T002_knjkmk)

        ' Stays Nothing until BeginTransaction succeeds; the Catch block checks this before
        ' rolling back.
        Dim tran As SqlCeTransaction = Nothing
        ' Row count from the parent's list query, taken before the insert; 0 means the new row
        ' takes over the parent's opening balances.
        Dim swcount As Integer

        Dim insIn As T002knjkmkDLayer_InsertT002knjkmkIn
        Dim dLayer As T002knjkmkDLayer

        ' Captured once, so the inserted row and the updated parent carry the same Sishksn_date.
        Dim now As DateTime = DateTime.Now()

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Every read and write below, including UpdateOtherTbls, shares this transaction, so
            ' they commit or roll back together.
            tran = DBConnection.BeginTransaction()

            dLayer = New T002knjkmkDLayer("AB03", tran)

            ' "1" inserts a new sub-account; any other value, including Nothing, is handled as an
            ' edit of an existing row.
            If String.Equals(shoriKbn, "1") Then
                '処理区分が新規

                '親科目情報取得
                Dim SelInpk As New T002knjkmkDLayer_SelectT002knjkmkIn
                SelInpk.Kmk_main_cd = destiHjkmk.Kmk_main_cd
                SelInpk.Kmk_sub_cd = destiHjkmk.Kmk_sub_cd
                SelInpk.Kmk_cd = destiHjkmk.Kmk_cd
                SelInpk.Hj_kmk_cd = "   "

                Dim SelOutpk As T002knjkmkDLayer_SelectT002knjkmkOut = dLayer.SelectT002knjkmk(SelInpk)
                ' A missing parent aborts with AZM025E before anything is written, and the Catch
                ' block rolls back.
                If SelOutpk.T002_knjkmk Is Nothing Then
                    _logger.WriteInfoLog(methodName, "AZM025E", Nothing, Nothing)
                    Throw New BRAApplicationException("AZM025E", Nothing)
                End If
                '2010-10-06 #GL状態を追加 開始
                Dim SelP As New T002knjkmkDLayer_SelectT002knjkmk29ListIn

                SelP.Kmk_main_cd = destiHjkmk.Kmk_main_cd
                SelP.Kmk_sub_cd = destiHjkmk.Kmk_sub_cd
                SelP.Kmk_cd = destiHjkmk.Kmk_cd
                SelP.Hj_kmk_cd = "   "
                Dim parentSelOutput As T002knjkmkDLayer_SelectT002knjkmk29ListOut = dLayer.SelectT002knjkmk29List(SelP)

                ' Counted before the insert below, so the new row is not included in this count.
                swcount = parentSelOutput.T002_knjkmklist.Count

                '2010-10-06 #GL状態を追加 終了

                insIn = New T002knjkmkDLayer_InsertT002knjkmkIn
                insIn.T002_knjkmk = New T002_knjkmk
                insIn.T002_knjkmk.Kmk_main_cd = destiHjkmk.Kmk_main_cd
                insIn.T002_knjkmk.Kmk_sub_cd = destiHjkmk.Kmk_sub_cd
                insIn.T002_knjkmk.Kmk_cd = destiHjkmk.Kmk_cd
                insIn.T002_knjkmk.Hj_kmk_cd = destiHjkmk.Hj_kmk_cd
                insIn.T002_knjkmk.Kmk_mei = destiHjkmk.Kmk_mei
                ' Classification flags and Fsk_kbn come from the parent, not from destiHjkmk; only
                ' the key codes, name, keyword names and Shhz_kbn come from the caller.
                insIn.T002_knjkmk.Kurors_flg = SelOutpk.T002_knjkmk.Kurors_flg
                insIn.T002_knjkmk.Srvc_flg = SelOutpk.T002_knjkmk.Srvc_flg
                insIn.T002_knjkmk.Siz_flg = SelOutpk.T002_knjkmk.Siz_flg
                insIn.T002_knjkmk.Knchk_flg = SelOutpk.T002_knjkmk.Knchk_flg
                insIn.T002_knjkmk.Inshk_flg = SelOutpk.T002_knjkmk.Inshk_flg
                insIn.T002_knjkmk.Rbyo_flg = SelOutpk.T002_knjkmk.Rbyo_flg
                insIn.T002_knjkmk.Unso_flg = SelOutpk.T002_knjkmk.Unso_flg
                insIn.T002_knjkmk.Fdsnchnti_flg = SelOutpk.T002_knjkmk.Fdsnchnti_flg
                insIn.T002_knjkmk.Nogy_flg = SelOutpk.T002_knjkmk.Nogy_flg
                insIn.T002_knjkmk.Othe_flg = SelOutpk.T002_knjkmk.Othe_flg
                insIn.T002_knjkmk.Fsk_kbn = SelOutpk.T002_knjkmk.Fsk_kbn
                ' Example: the parent has a debit opening balance of 5000 and the list is empty,
                ' so the new row gets 5000 and the parent is set to 0 below; when rows already
                ' exist, the new row starts at 0 and the parent keeps its balance.
                If swcount = 0 Then
                    insIn.T002_knjkmk.Krkt_kaiszndk_kngk = SelOutpk.T002_knjkmk.Krkt_kaiszndk_kngk
                Else
                    insIn.T002_knjkmk.Krkt_kaiszndk_kngk = 0D
                End If
                If swcount = 0 Then
                    insIn.T002_knjkmk.Kskt_kaiszndk_kngk = SelOutpk.T002_knjkmk.Kskt_kaiszndk_kngk
                Else
                    insIn.T002_knjkmk.Kskt_kaiszndk_kngk = 0D
                End If
                '被科目存在区分：存在しない→被科目有り：新規時には存在する
                insIn.T002_knjkmk.Hj_kmk_umu_kbn = CByte(2)
                insIn.T002_knjkmk.Shhz_kbn = destiHjkmk.Shhz_kbn
                insIn.T002_knjkmk.Kwd_roman_mei = destiHjkmk.Kwd_roman_mei
                insIn.T002_knjkmk.Kwd_kana_mei = destiHjkmk.Kwd_kana_mei
                ' These fields start cleared, False and 0 rather than being copied from the
                ' parent.
                insIn.T002_knjkmk.Wpold_cd = Nothing
                insIn.T002_knjkmk.Hj_kbn = SelOutpk.T002_knjkmk.Hj_kbn
                insIn.T002_knjkmk.Systmmng_flg = False
                insIn.T002_knjkmk.Fdsnchntikng_flg = SelOutpk.T002_knjkmk.Fdsnchntikng_flg
                insIn.T002_knjkmk.Nogykng_flg = SelOutpk.T002_knjkmk.Nogykng_flg
                insIn.T002_knjkmk.Szgenkaksn_flg = SelOutpk.T002_knjkmk.Szgenkaksn_flg
                insIn.T002_knjkmk.Knikz_flg = SelOutpk.T002_knjkmk.Knikz_flg
                insIn.T002_knjkmk.Use_cnt = 0
                insIn.T002_knjkmk.Kaiszndk_nyrk_flg = SelOutpk.T002_knjkmk.Kaiszndk_nyrk_flg
                insIn.T002_knjkmk.Kjbn_flg = SelOutpk.T002_knjkmk.Kjbn_flg
                ' Rows inserted here always get True for this flag, whatever the parent holds.
                insIn.T002_knjkmk.Modifiable_zei_kbn_flg = True
                insIn.T002_knjkmk.Sishksn_date = now
                insIn.T002_knjkmk.Sishksnusr_mei = UserInfo.UserId

                ' The parent's balances were read into insIn above, before the update below sets
                ' the parent's balances to zero.
                dLayer.InsertT002knjkmk(insIn)
                '2010-10-06 #GL状態を追加 開始
                If swcount = 0 Then
                    '併合存在しない場合
                    '開始残高、開始残高金額（借方）と開始残高金額（貸方）に値を設定するのは必要のではない
                    Dim updIn1 As New T002knjkmkDLayer_UpdateT002knjkmkIn
                    '親科目基本情報を取得
                    updIn1.T002_knjkmk = SelOutpk.T002_knjkmk
                    ' The parent's balances have moved to the new row, so they are zeroed here to
                    ' keep the combined amount unchanged, and Hj_kmk_umu_kbn becomes 1.
                    updIn1.T002_knjkmk.Krkt_kaiszndk_kngk = 0D
                    updIn1.T002_knjkmk.Kskt_kaiszndk_kngk = 0D
                    updIn1.T002_knjkmk.Hj_kmk_umu_kbn = CByte(1)
                    updIn1.T002_knjkmk.Sishksn_date = now
                    updIn1.T002_knjkmk.Sishksnusr_mei = UserInfo.UserId
                    dLayer.UpdateT002knjkmk(updIn1)
                    ' UpdateOtherTbls receives the same transaction, so its changes roll back
                    ' together with the insert if a later step fails.
                    UpdateOtherTbls(destiHjkmk.Kmk_cd, destiHjkmk.Hj_kmk_cd, destiHjkmk.Kmk_mei, tran)
                Else
                    '併合存在する場合
                    '更新しない
                End If
                '2010-10-06 #GL状態を追加 終了
            Else
                '処理区分が変更

                '更新対象の科目レコードを取得
                Dim SelIn As New T002knjkmkDLayer_SelectT002knjkmkIn
                SelIn.Kmk_main_cd = destiHjkmk.Kmk_main_cd
                SelIn.Kmk_sub_cd = destiHjkmk.Kmk_sub_cd
                SelIn.Kmk_cd = destiHjkmk.Kmk_cd
                SelIn.Hj_kmk_cd = destiHjkmk.Hj_kmk_cd

                ' The edit path looks up the exact row using all four key parts, including the
                ' caller's Hj_kmk_cd.
                Dim SelOut As T002knjkmkDLayer_SelectT002knjkmkOut = dLayer.SelectT002knjkmk(SelIn)
                If SelOut.T002_knjkmk Is Nothing Then
                    _logger.WriteInfoLog(methodName, "AZM025E", Nothing, Nothing)
                    Throw New BRAApplicationException("AZM025E", Nothing)
                End If

                Dim updIn2 As New T002knjkmkDLayer_UpdateT002knjkmkIn
                updIn2.T002_knjkmk = SelOut.T002_knjkmk
                ' Only the name, keyword names, Shhz_kbn and the audit fields change; flags and
                ' balances keep their stored values.
                updIn2.T002_knjkmk.Kmk_mei = destiHjkmk.Kmk_mei
                updIn2.T002_knjkmk.Kwd_roman_mei = destiHjkmk.Kwd_roman_mei
                updIn2.T002_knjkmk.Kwd_kana_mei = destiHjkmk.Kwd_kana_mei
                updIn2.T002_knjkmk.Sishksn_date = now
                updIn2.T002_knjkmk.Shhz_kbn = destiHjkmk.Shhz_kbn
                updIn2.T002_knjkmk.Sishksnusr_mei = UserInfo.UserId

                dLayer.UpdateT002knjkmk(updIn2)
            End If

            'コミット
            tran.Commit()

        Catch ex As Exception
            ' Rolls back only when the transaction was started; a failure inside BeginTransaction
            ' leaves tran as Nothing.
            If tran IsNot Nothing Then
                'ロールバック
                tran.Rollback()
            End If

            ' After the rollback, application and system exceptions propagate unchanged; any other
            ' exception is logged and wrapped as ZZM499E.
            If TypeOf ex Is BRAApplicationException Then
                'ビジネス例外発生時
                Throw
            End If
            If TypeOf ex Is BRASystemException Then
                'BRA例外発生時
                Throw
            End If

            'その他の例外発生時
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            Throw New BRASystemException("ZZM499E", Nothing)
            '終了処理
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

#End Region

#Region "private加"

#End Region

End Class
End Namespace
