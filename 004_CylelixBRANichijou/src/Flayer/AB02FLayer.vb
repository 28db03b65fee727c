' Provides the business-layer operations for editing a T002_knjkmk record: a duplicate-name check
' and a transactional update. CheckKnjkmkMei only reads, and it runs without a transaction.
' UpdateKnjkmk opens one transaction on the shared DBConnection and reloads the stored row. It
' then builds a replacement record, lets SetGyshKng set flags on it and writes it. On the non-"1"
' path it also pushes those flags to related rows through UpdateHjkmk and, for Hj_kbn 2, deletes
' rows in four other tables, committing only after all of this succeeds. Each method logs
' METHOD_START and METHOD_END through the shared _logger and turns unexpected exceptions into
' BRASystemException with code ZZM499E.
Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Common.Common

Namespace Flayer
    ''' <summary>
    ''' @クラス名 : AB02FLayer
    ''' @クラス概要 : [機能]F層クラス
    ''' @作成日 : 2017/06/21
    ''' </summary>
    Partial Public Class AB02FLayer

        '共通クラス呼び出し
        Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name)


        ''' <summary>
        ''' @メソッド名 : 科目名称重複チェック(CheckKnjkmkMei)
        ''' @機能概要 : [機能]科目名称重複チェックをする
        ''' @作成日 : 2017/06/21
        ''' </summary>
        ''' <param name="kmkCd">[IN]科目コード</param>
        ''' <param name="kmkMei">[IN]科目名称</param>
        ''' <returns>True:重複あり、False:重複なし</returns>
        ''' <remarks></remarks>
        Public Function CheckKnjkmkMei(ByVal kmkCd As String, ByVal kmkMei As String) As Boolean
            ' logHead holds the running method's name so that the start, end and error log entries
            ' of one call can be matched.
            Dim logHead As String = System.Reflection.MethodBase.GetCurrentMethod.Name
            Try
                _logger.WriteInfoLog(logHead, "METHOD_START", Nothing, Nothing)
                ' Nothing is passed as the transaction, so this select runs outside any
                ' transaction; the check only reads and never writes.
                Dim dlayer As T002knjkmkDLayer = New T002knjkmkDLayer("AB02", Nothing)

                Dim innerBean As Bean.T002knjkmkDLayer_SelectT002knjkmk11ListIn

                innerBean = New Bean.T002knjkmkDLayer_SelectT002knjkmk11ListIn()

                ' The four code fields get three-space values and only the name comes from the
                ' caller, so the lookup is driven by Kmk_mei; which rows come back for this
                ' combination is decided by SelectT002knjkmk11List.
                innerBean.Kmk_main_cd = "   "
                innerBean.Kmk_sub_cd = "   "
                innerBean.Kmk_cd = "   "
                innerBean.Hj_kmk_cd = "   "
                innerBean.Kmk_mei = kmkMei

                Dim outerBean As Bean.T002knjkmkDLayer_SelectT002knjkmk11ListOut

                outerBean = dlayer.SelectT002knjkmk11List(innerBean)

                ' An empty result means no record carries the name, so the answer is False without
                ' any filtering.
                If (outerBean.T002_knjkmklist.Count > 0) Then
                    ' Rows whose Kmk_cd equals kmkCd are dropped, so the record being edited is
                    ' not reported as a duplicate of itself. Example: the select returns codes
                    ' "101" and "205" and kmkCd is "101"; "205" remains, Count is 1 and the result
                    ' is True. If only "101" came back, the filtered list is empty and the result
                    ' is False.
                    Dim knjkmkEdt As IList(Of T002_knjkmk) = _
                        (From k In outerBean.T002_knjkmklist
                        Where k.Kmk_cd <> kmkCd Select k).ToList

                    If (knjkmkEdt.Count > 0) Then
                        'データが存在する場合、重複あり
                        Return True
                    End If

                    'データが存在しない場合、重複なし
                    Return False
                Else
                    'データが取得できない場合、重複なし
                    Return False
                End If

            Catch ex As Exception
                ' A BRASystemException raised further down has already been coded, so it is
                ' rethrown unchanged. Any other exception is logged once here and replaced by a
                ' ZZM499E system exception, so the caller never sees its original type.
                If (TypeOf (ex) Is BRASystemException) Then
                    Throw
                Else
                    _logger.WriteErrorLog(logHead, ex, "ZZM499E", Nothing)
                    Throw New BRASystemException("ZZM499E", Nothing)
                End If
            Finally
                ' Finally runs on every Return and on exceptions, so each METHOD_START is paired
                ' with a METHOD_END.
                _logger.WriteInfoLog(logHead, "METHOD_END", Nothing, Nothing)
            End Try
        End Function

        ''' <summary>
        ''' @メソッド名 : 科目テーブル更新(UpdateKnjkmk)
        ''' @機能概要 : [機能]科目テーブルを更新する
        ''' @作成日 : 2017/06/21
        ''' </summary>
        ''' <param name="shoriKbn">[IN]処理区分</param>
        ''' <param name="khnjhTbl">[IN]過年度申請変更/前期移行(T000_khnjh)</param>
        ''' <param name="destiKmk">[IN]科目テーブル</param>
        ''' <remarks></remarks>
        Public Sub UpdateKnjkmk(ByVal shoriKbn As String, ByVal khnjhTbl As T000_khnjh, _
                                ByVal destiKmk As T002_knjkmk)

            Dim logHead As String = System.Reflection.MethodBase.GetCurrentMethod.Name
            ' This starts as Nothing so the Catch block can tell whether there is an open
            ' transaction to roll back.
            Dim dbTransaction As SqlCeTransaction = Nothing
            Try
                _logger.WriteInfoLog(logHead, "METHOD_START", Nothing, Nothing)

                'システム日付取得
                Dim nowDt As Date = Date.Now

                Dim knjkmkDLayer As T002knjkmkDLayer

                ' These four delete beans are filled and used only on the Hj_kbn = 2 path further
                ' down.
                Dim updateKnjkmkInnerBean As Bean.T002knjkmkDLayer_UpdateT002knjkmkIn
                Dim deleteSwklyrDLayer As Bean.T003swkjrDLayer_DeleteT003swkjr01In
                Dim deleteTkyjLayer As Bean.T004tkyjrDLayer_DeleteT004tkyjr01In
                Dim deleteMnryrLayer As Bean.T005mnnyrykDLayer_DeleteT005mnnyryk01In
                Dim deleteKjbnLayer As Bean.T008kjbnDLayer_DeleteT008kjbn01In

                ' Every DLayer object created below receives this same transaction. As a result,
                ' the main update, the related-row updates and the deletes either all commit or
                ' all roll back.
                dbTransaction = DBConnection.BeginTransaction()
                knjkmkDLayer = New T002knjkmkDLayer("AB02", dbTransaction)

                Dim innerBean As Bean.T002knjkmkDLayer_SelectT002knjkmkIn
                Dim outerBean As Bean.T002knjkmkDLayer_SelectT002knjkmkOut

                innerBean = New Bean.T002knjkmkDLayer_SelectT002knjkmkIn()

                ' The stored row is looked up by main, sub and code from destiKmk with a
                ' three-space Hj_kmk_cd, the same key shape UpdateHjkmk uses for its list.
                innerBean.Kmk_main_cd = destiKmk.Kmk_main_cd
                innerBean.Kmk_sub_cd = destiKmk.Kmk_sub_cd
                innerBean.Kmk_cd = destiKmk.Kmk_cd
                innerBean.Hj_kmk_cd = "   "

                outerBean = knjkmkDLayer.SelectT002knjkmk(innerBean)

                ' A missing row aborts with the application message AZM025E, logged at info level
                ' rather than as an error; the Catch below rolls back and rethrows it unchanged.
                If (outerBean.T002_knjkmk Is Nothing) Then
                    _logger.WriteInfoLog(logHead, "AZM025E", Nothing, Nothing)
                    Throw New BRAApplicationException("AZM025E", Nothing)
                End If

                ' Only the exact string "1" takes the reset path. Any other value, including
                ' Nothing, takes the Else path that keeps the stored flags, since String.Equals
                ' with Nothing simply returns False.
                If String.Equals(shoriKbn, "1") Then
                    updateKnjkmkInnerBean = New Bean.T002knjkmkDLayer_UpdateT002knjkmkIn()

                    ' Keys, Fsk_kbn, both balance amounts, Wpold_cd and the management flags come
                    ' from the stored row. Name, Shhz_kbn, both keyword names and Hj_kbn come from
                    ' destiKmk.
                    updateKnjkmkInnerBean.T002_knjkmk = New T002_knjkmk()
                    updateKnjkmkInnerBean.T002_knjkmk.Kmk_main_cd = outerBean.T002_knjkmk.Kmk_main_cd
                    updateKnjkmkInnerBean.T002_knjkmk.Kmk_sub_cd = outerBean.T002_knjkmk.Kmk_sub_cd
                    updateKnjkmkInnerBean.T002_knjkmk.Kmk_cd = outerBean.T002_knjkmk.Kmk_cd
                    updateKnjkmkInnerBean.T002_knjkmk.Hj_kmk_cd = outerBean.T002_knjkmk.Hj_kmk_cd
                    updateKnjkmkInnerBean.T002_knjkmk.Kmk_mei = destiKmk.Kmk_mei
                    ' All ten administrative flags start False here, so after SetGyshKng at most
                    ' one of them is True.
                    updateKnjkmkInnerBean.T002_knjkmk.Kurors_flg = False
                    updateKnjkmkInnerBean.T002_knjkmk.Srvc_flg = False
                    updateKnjkmkInnerBean.T002_knjkmk.Siz_flg = False
                    updateKnjkmkInnerBean.T002_knjkmk.Knchk_flg = False
                    updateKnjkmkInnerBean.T002_knjkmk.Inshk_flg = False
                    updateKnjkmkInnerBean.T002_knjkmk.Rbyo_flg = False
                    updateKnjkmkInnerBean.T002_knjkmk.Unso_flg = False
                    updateKnjkmkInnerBean.T002_knjkmk.Fdsnchnti_flg = False
                    updateKnjkmkInnerBean.T002_knjkmk.Nogy_flg = False
                    updateKnjkmkInnerBean.T002_knjkmk.Othe_flg = False
                    updateKnjkmkInnerBean.T002_knjkmk.Fsk_kbn = outerBean.T002_knjkmk.Fsk_kbn
                    updateKnjkmkInnerBean.T002_knjkmk.Krkt_kaiszndk_kngk = outerBean.T002_knjkmk.Krkt_kaiszndk_kngk
                    updateKnjkmkInnerBean.T002_knjkmk.Kskt_kaiszndk_kngk = outerBean.T002_knjkmk.Kskt_kaiszndk_kngk
                    updateKnjkmkInnerBean.T002_knjkmk.Hj_kmk_umu_kbn = outerBean.T002_knjkmk.Hj_kmk_umu_kbn
                    updateKnjkmkInnerBean.T002_knjkmk.Shhz_kbn = destiKmk.Shhz_kbn
                    updateKnjkmkInnerBean.T002_knjkmk.Kwd_roman_mei = destiKmk.Kwd_roman_mei
                    updateKnjkmkInnerBean.T002_knjkmk.Kwd_kana_mei = destiKmk.Kwd_kana_mei
                    updateKnjkmkInnerBean.T002_knjkmk.Wpold_cd = outerBean.T002_knjkmk.Wpold_cd
                    updateKnjkmkInnerBean.T002_knjkmk.Hj_kbn = destiKmk.Hj_kbn
                    ' On this path Systmmng_flg and Use_cnt are cleared and Modifiable_zei_kbn_flg
                    ' is forced True. The Else path copies all three from the stored row instead.
                    updateKnjkmkInnerBean.T002_knjkmk.Systmmng_flg = False
                    updateKnjkmkInnerBean.T002_knjkmk.Fdsnchntikng_flg = outerBean.T002_knjkmk.Fdsnchntikng_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Nogykng_flg = outerBean.T002_knjkmk.Nogykng_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Szgenkaksn_flg = outerBean.T002_knjkmk.Szgenkaksn_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Knikz_flg = outerBean.T002_knjkmk.Knikz_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Use_cnt = 0
                    updateKnjkmkInnerBean.T002_knjkmk.Kaiszndk_nyrk_flg = outerBean.T002_knjkmk.Kaiszndk_nyrk_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Kjbn_flg = outerBean.T002_knjkmk.Kjbn_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Modifiable_zei_kbn_flg = True
                    ' The update time and user are taken from this call and the logged-in user,
                    ' not from destiKmk.
                    updateKnjkmkInnerBean.T002_knjkmk.Sishksn_date = nowDt
                    updateKnjkmkInnerBean.T002_knjkmk.Sishksnusr_mei = UserInfo.UserId

                    ' SetGyshKng runs only after every field is filled, because it reads
                    ' Kmk_main_cd, Kmk_cd and Hj_kbn from this new record and changes its flags
                    ' before the write below.
                    Call SetGyshKng(updateKnjkmkInnerBean.T002_knjkmk, khnjhTbl.Gysh_kbn, _
                                    khnjhTbl.Fdsnchntikng_flg, khnjhTbl.Nogykng_flg)

                    ' On this path only the main row is written; related rows and the other tables
                    ' are left as they are.
                    knjkmkDLayer.UpdateT002knjkmk(updateKnjkmkInnerBean)
                Else
                    updateKnjkmkInnerBean = New Bean.T002knjkmkDLayer_UpdateT002knjkmkIn()

                    updateKnjkmkInnerBean.T002_knjkmk = New T002_knjkmk()
                    updateKnjkmkInnerBean.T002_knjkmk.Kmk_main_cd = outerBean.T002_knjkmk.Kmk_main_cd
                    updateKnjkmkInnerBean.T002_knjkmk.Kmk_sub_cd = outerBean.T002_knjkmk.Kmk_sub_cd
                    updateKnjkmkInnerBean.T002_knjkmk.Kmk_cd = outerBean.T002_knjkmk.Kmk_cd
                    updateKnjkmkInnerBean.T002_knjkmk.Hj_kmk_cd = outerBean.T002_knjkmk.Hj_kmk_cd
                    updateKnjkmkInnerBean.T002_knjkmk.Kmk_mei = destiKmk.Kmk_mei
                    ' The Else path keeps every stored administrative flag. When SetGyshKng
                    ' reaches its Gysh_kbn choice, it changes only the one flag it selects.
                    ' Example: stored Srvc_flg True with Gysh_kbn 4 sets Knchk_flg and leaves
                    ' Srvc_flg True.
                    updateKnjkmkInnerBean.T002_knjkmk.Kurors_flg = outerBean.T002_knjkmk.Kurors_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Srvc_flg = outerBean.T002_knjkmk.Srvc_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Siz_flg = outerBean.T002_knjkmk.Siz_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Knchk_flg = outerBean.T002_knjkmk.Knchk_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Inshk_flg = outerBean.T002_knjkmk.Inshk_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Rbyo_flg = outerBean.T002_knjkmk.Rbyo_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Unso_flg = outerBean.T002_knjkmk.Unso_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Fdsnchnti_flg = outerBean.T002_knjkmk.Fdsnchnti_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Nogy_flg = outerBean.T002_knjkmk.Nogy_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Othe_flg = outerBean.T002_knjkmk.Othe_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Fsk_kbn = outerBean.T002_knjkmk.Fsk_kbn
                    updateKnjkmkInnerBean.T002_knjkmk.Krkt_kaiszndk_kngk = outerBean.T002_knjkmk.Krkt_kaiszndk_kngk
                    updateKnjkmkInnerBean.T002_knjkmk.Kskt_kaiszndk_kngk = outerBean.T002_knjkmk.Kskt_kaiszndk_kngk
                    updateKnjkmkInnerBean.T002_knjkmk.Hj_kmk_umu_kbn = outerBean.T002_knjkmk.Hj_kmk_umu_kbn
                    updateKnjkmkInnerBean.T002_knjkmk.Shhz_kbn = destiKmk.Shhz_kbn
                    updateKnjkmkInnerBean.T002_knjkmk.Kwd_roman_mei = destiKmk.Kwd_roman_mei
                    updateKnjkmkInnerBean.T002_knjkmk.Kwd_kana_mei = destiKmk.Kwd_kana_mei
                    updateKnjkmkInnerBean.T002_knjkmk.Wpold_cd = outerBean.T002_knjkmk.Wpold_cd
                    updateKnjkmkInnerBean.T002_knjkmk.Hj_kbn = destiKmk.Hj_kbn
                    updateKnjkmkInnerBean.T002_knjkmk.Systmmng_flg = outerBean.T002_knjkmk.Systmmng_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Fdsnchntikng_flg = outerBean.T002_knjkmk.Fdsnchntikng_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Nogykng_flg = outerBean.T002_knjkmk.Nogykng_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Szgenkaksn_flg = outerBean.T002_knjkmk.Szgenkaksn_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Knikz_flg = outerBean.T002_knjkmk.Knikz_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Use_cnt = outerBean.T002_knjkmk.Use_cnt
                    updateKnjkmkInnerBean.T002_knjkmk.Kaiszndk_nyrk_flg = outerBean.T002_knjkmk.Kaiszndk_nyrk_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Kjbn_flg = outerBean.T002_knjkmk.Kjbn_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Modifiable_zei_kbn_flg = outerBean.T002_knjkmk.Modifiable_zei_kbn_flg
                    updateKnjkmkInnerBean.T002_knjkmk.Sishksn_date = nowDt
                    updateKnjkmkInnerBean.T002_knjkmk.Sishksnusr_mei = UserInfo.UserId

                    Call SetGyshKng(updateKnjkmkInnerBean.T002_knjkmk, khnjhTbl.Gysh_kbn, _
                                    khnjhTbl.Fdsnchntikng_flg, khnjhTbl.Nogykng_flg)

                    knjkmkDLayer.UpdateT002knjkmk(updateKnjkmkInnerBean)

                    ' UpdateHjkmk follows the main write and shares its transaction, so related
                    ' rows receive the flags just written. If it fails, the main update is rolled
                    ' back with it.
                    Call UpdateHjkmk(updateKnjkmkInnerBean.T002_knjkmk, dbTransaction)

                    ' For Hj_kbn 2, rows tied to this code are removed from T003, T004, T008 and
                    ' T005. SetGyshKng has already turned the selected flag False for this value,
                    ' since 2 is neither 1 nor 3.
                    If (destiKmk.Hj_kbn = 2) Then

                        Dim kmkSwkbnDLayer As New T003swkjrDLayer("AB02", dbTransaction)

                        deleteSwklyrDLayer = New Bean.T003swkjrDLayer_DeleteT003swkjr01In

                        ' Both code fields get the same code; how DeleteT003swkjr01 combines them
                        ' in its condition is decided by that method.
                        deleteSwklyrDLayer.Krkt_kmk_cd = destiKmk.Kmk_cd
                        deleteSwklyrDLayer.Kskt_kmk_cd = destiKmk.Kmk_cd

                        kmkSwkbnDLayer.DeleteT003swkjr01(deleteSwklyrDLayer)

                        Dim kmkTkyjDLayer As New T004tkyjrDLayer("AB02", dbTransaction)

                        deleteTkyjLayer = New Bean.T004tkyjrDLayer_DeleteT004tkyjr01In

                        deleteTkyjLayer.Krkt_kmk_cd = destiKmk.Kmk_cd
                        deleteTkyjLayer.Kskt_kmk_cd = destiKmk.Kmk_cd

                        kmkTkyjDLayer.DeleteT004tkyjr01(deleteTkyjLayer)

                        Dim deleteKjbnDLayer As New T008kjbnDLayer("AB02", dbTransaction)

                        deleteKjbnLayer = New Bean.T008kjbnDLayer_DeleteT008kjbn01In

                        ' The T008 delete takes a single Kmk_cd field, unlike the other three
                        ' deletes.
                        deleteKjbnLayer.Kmk_cd = destiKmk.Kmk_cd

                        deleteKjbnDLayer.DeleteT008kjbn01(deleteKjbnLayer)

                        Dim kmkMnyrDLayer As New T005mnnyrykDLayer("AB02", dbTransaction)

                        deleteMnryrLayer = New Bean.T005mnnyrykDLayer_DeleteT005mnnyryk01In

                        deleteMnryrLayer.Krkt_kmk_cd = destiKmk.Kmk_cd
                        deleteMnryrLayer.Kskt_kmk_cd = destiKmk.Kmk_cd

                        kmkMnyrDLayer.DeleteT005mnnyryk01(deleteMnryrLayer)
                    End If

                End If

                ' The commit is reached only after every write and delete above has succeeded.
                dbTransaction.Commit()
                dbTransaction = Nothing
                ' UpdateTitle runs after the commit and outside the transaction. If it throws, the
                ' T002 changes stay saved while the caller still receives an exception. It
                ' receives the record built in whichever branch ran.
                Call UpdateTitle(updateKnjkmkInnerBean.T002_knjkmk, khnjhTbl)
            Catch ex As Exception
                ' dbTransaction is Nothing when BeginTransaction itself fails or after the commit,
                ' and there is then nothing to roll back.
                If (dbTransaction Is Nothing) Then
                Else
                    ' One rollback undoes the main update, the related-row updates and the deletes
                    ' together.
                    dbTransaction.Rollback()
                End If

                ' Application and system exceptions pass through untouched so their message codes
                ' reach the caller; anything else is logged and converted to ZZM499E.
                If (TypeOf (ex) Is BRAApplicationException) Then
                    Throw
                ElseIf (TypeOf (ex) Is BRASystemException) Then
                    Throw
                Else
                    _logger.WriteErrorLog(logHead, ex, "ZZM499E", Nothing)
                    Throw New BRASystemException("ZZM499E", Nothing)
                End If
            Finally
                _logger.WriteInfoLog(logHead, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub

        ''' <summary>
        ''' @メソッド名 : 行政管理(SetGyshKng)
        ''' @機能概要 : [機能]行政管理の設定を行う
        ''' @作成日 : 2017/06/21
        ''' </summary>
        ''' <param name="knjKmk">[IN/OUT]科目テーブル</param>
        ''' <param name="gyshKbn">[IN]行政管理のチェックされたボタン</param>
        ''' <param name="fdsnchntikngFlg">[IN]負担能力FLG</param>
        ''' <param name="nogykngFlg">[IN]農業経営FLG</param>
        ''' <remarks></remarks>
        Private Sub SetGyshKng(ByVal knjKmk As T002_knjkmk, ByVal gyshKbn As Byte, _
                               ByVal fdsnchntikngFlg As Boolean, ByVal nogykngFlg As Boolean)
            Dim logHead As String = System.Reflection.MethodBase.GetCurrentMethod.Name
            Try
                ' The checks run in a fixed order, and the first three groups each end the method.
                ' Main code 005 or 009 sets only Fdsnchntikng_flg, and 006 or 010 sets only
                ' Nogykng_flg. The listed Kmk_cd values set only Szgenkaksn_flg. In each case the
                ' flag becomes True when Hj_kbn is 1 or 3 and False otherwise. Example: main "009"
                ' with Hj_kbn 2 gives Fdsnchntikng_flg False, and no administrative flag changes.
                _logger.WriteInfoLog(logHead, "METHOD_START", Nothing, Nothing)
                '科目メイン:「005」or「009」の場合

                If (String.Equals(knjKmk.Kmk_main_cd, "005") _
                    OrElse String.Equals(knjKmk.Kmk_main_cd, "009")) Then
                    '補助区分が1または3の場合は自動チェックON

                    If (knjKmk.Hj_kbn = 1 OrElse _
                        knjKmk.Hj_kbn = 3) Then
                        knjKmk.Fdsnchntikng_flg = True
                    Else
                        knjKmk.Fdsnchntikng_flg = False
                    End If

                    ' Exit Sub inside the Try still runs Finally, so METHOD_END is logged on early
                    ' exits too.
                    Exit Sub
                End If

                '科目メイン:「006」or「010」の場合
                '補助区分が1または3の場合は自動チェックON
                If (String.Equals(knjKmk.Kmk_main_cd, "006") _
                    OrElse String.Equals(knjKmk.Kmk_main_cd, "010")) Then
                    If (knjKmk.Hj_kbn = 1 OrElse _
                        knjKmk.Hj_kbn = 3) Then
                        knjKmk.Nogykng_flg = True
                    Else
                        knjKmk.Nogykng_flg = False
                    End If

                    Exit Sub
                End If

                ' Kmk_cd is checked only when the main code is none of 005, 006, 009 or 010. The
                ' set holds fifteen codes from 601 to 619; 604, 606, 607 and 608 are not among
                ' them.
                If (String.Equals(knjKmk.Kmk_cd, "601") _
                    OrElse String.Equals(knjKmk.Kmk_cd, "602") _
                    OrElse String.Equals(knjKmk.Kmk_cd, "603") _
                    OrElse String.Equals(knjKmk.Kmk_cd, "605") _
                    OrElse String.Equals(knjKmk.Kmk_cd, "609") _
                    OrElse String.Equals(knjKmk.Kmk_cd, "610") _
                    OrElse String.Equals(knjKmk.Kmk_cd, "611") _
                    OrElse String.Equals(knjKmk.Kmk_cd, "612") _
                    OrElse String.Equals(knjKmk.Kmk_cd, "613") _
                    OrElse String.Equals(knjKmk.Kmk_cd, "614") _
                    OrElse String.Equals(knjKmk.Kmk_cd, "615") _
                    OrElse String.Equals(knjKmk.Kmk_cd, "616") _
                    OrElse String.Equals(knjKmk.Kmk_cd, "617") _
                    OrElse String.Equals(knjKmk.Kmk_cd, "618") _
                    OrElse String.Equals(knjKmk.Kmk_cd, "619")) Then

                    '補助区分が1または3の場合は自動チェックON
                    If (knjKmk.Hj_kbn = 1 OrElse _
                        knjKmk.Hj_kbn = 3) Then
                        knjKmk.Szgenkaksn_flg = True
                    Else
                        knjKmk.Szgenkaksn_flg = False
                    End If

                    Exit Sub
                End If

                ' From here on, the two management flags and one administrative flag may all
                ' change in the same call. With the screen flag on, a stored True stays True only
                ' for Hj_kbn 1 or 3 and otherwise turns False; a stored False is never switched on
                ' here. Example: Fdsnchntikng_flg True with Hj_kbn 2 becomes False.
                If (fdsnchntikngFlg = True) Then
                    '前期過年度申請/変更画面の負担能力自動チェック状態がONの場合(1)

                    If (knjKmk.Fdsnchntikng_flg = True) Then
                        If (knjKmk.Hj_kbn = 1 OrElse _
                            knjKmk.Hj_kbn = 3) Then
                            knjKmk.Fdsnchntikng_flg = True
                        Else
                            knjKmk.Fdsnchntikng_flg = False
                        End If
                    End If
                End If

                ' Same rule as above for Nogykng_flg: a stored True can only be cleared, never
                ' set, when Hj_kbn is outside 1 and 3.
                If (nogykngFlg = True) Then
                    '前期過年度申請/変更画面の農業経営自動チェック状態がONの場合(2)

                    If (knjKmk.Nogykng_flg = True) Then
                        If (knjKmk.Hj_kbn = 1 OrElse _
                            knjKmk.Hj_kbn = 3) Then
                            knjKmk.Nogykng_flg = True
                        Else
                            knjKmk.Nogykng_flg = False
                        End If
                    End If
                End If

                ' gyshKbn picks one of ten flags. Values 1 to 9 each map to their own flag, and
                ' any other value, including 0, falls to Othe_flg. The chosen flag is True for
                ' Hj_kbn 1 or 3 and False otherwise, and the other nine keep whatever the caller
                ' set. Example: gyshKbn 4 with Hj_kbn 3 sets Knchk_flg True.
                If (gyshKbn = 1) Then      '高齢部

                    If (knjKmk.Hj_kbn = 1 OrElse _
                    knjKmk.Hj_kbn = 3) Then
                        knjKmk.Kurors_flg = True
                    Else
                        knjKmk.Kurors_flg = False
                    End If
                ElseIf (gyshKbn = 2) Then  'サービス
                    If (knjKmk.Hj_kbn = 1 OrElse _
                      knjKmk.Hj_kbn = 3) Then
                        knjKmk.Srvc_flg = True
                    Else
                        knjKmk.Srvc_flg = False
                    End If
                ElseIf (gyshKbn = 3) Then  '給付
                    If (knjKmk.Hj_kbn = 1 OrElse _
                      knjKmk.Hj_kbn = 3) Then
                        knjKmk.Siz_flg = True
                    Else
                        knjKmk.Siz_flg = False
                    End If
                ElseIf (gyshKbn = 4) Then  '介護
                    If (knjKmk.Hj_kbn = 1 OrElse _
                        knjKmk.Hj_kbn = 3) Then
                        knjKmk.Knchk_flg = True
                    Else
                        knjKmk.Knchk_flg = False
                    End If
                ElseIf (gyshKbn = 5) Then  '障害
                    If (knjKmk.Hj_kbn = 1 OrElse _
                        knjKmk.Hj_kbn = 3) Then
                        knjKmk.Inshk_flg = True
                    Else
                        knjKmk.Inshk_flg = False
                    End If
                ElseIf (gyshKbn = 6) Then  '老人部
                    If (knjKmk.Hj_kbn = 1 OrElse _
                        knjKmk.Hj_kbn = 3) Then
                        knjKmk.Rbyo_flg = True
                    Else
                        knjKmk.Rbyo_flg = False
                    End If
                ElseIf (gyshKbn = 7) Then  '運賃等
                    If (knjKmk.Hj_kbn = 1 OrElse _
                        knjKmk.Hj_kbn = 3) Then
                        knjKmk.Unso_flg = True
                    Else
                        knjKmk.Unso_flg = False
                    End If
                ElseIf (gyshKbn = 8) Then  '府助成
                    If (knjKmk.Hj_kbn = 1 OrElse _
                        knjKmk.Hj_kbn = 3) Then
                        knjKmk.Fdsnchnti_flg = True
                    Else
                        knjKmk.Fdsnchnti_flg = False
                    End If
                ElseIf (gyshKbn = 9) Then  '農業
                    If (knjKmk.Hj_kbn = 1 OrElse _
                        knjKmk.Hj_kbn = 3) Then
                        knjKmk.Nogy_flg = True
                    Else
                        knjKmk.Nogy_flg = False
                    End If
                Else    'その他
                    If (knjKmk.Hj_kbn = 1 OrElse _
                        knjKmk.Hj_kbn = 3) Then
                        knjKmk.Othe_flg = True
                    Else
                        knjKmk.Othe_flg = False
                    End If
                End If

            Catch ex As Exception
                ' Every exception here is logged and wrapped as ZZM499E. Unlike the other methods,
                ' a BRASystemException is not passed through first.
                _logger.WriteErrorLog(logHead, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                _logger.WriteInfoLog(logHead, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' @メソッド名 : 補助科目行政管理の更新(UpdateHjkmk)
        ''' @機能概要 : [機能]補助科目テーブルの行政管理の更新を行う
        ''' @作成日 : 2017/06/21
        ''' </summary>
        ''' <param name="knjkmk">[IN]科目テーブル</param>
        ''' <param name="dbTransaction">[IN]DBコネクション</param>
        ''' <remarks></remarks>
        Private Sub UpdateHjkmk(ByVal knjkmk As T002_knjkmk, ByVal dbTransaction As SqlCeTransaction)

            Dim logHead As String = System.Reflection.MethodBase.GetCurrentMethod.Name
            Try
                _logger.WriteInfoLog(logHead, "METHOD_START", Nothing, Nothing)

                'システム日付取得
                Dim nowDt As Date = Date.Now

                ' The caller's transaction is used, so these updates become permanent only when
                ' UpdateKnjkmk commits and disappear on its rollback. The time stamp here is read
                ' separately from the caller's, so it can differ slightly from the main row's.
                Dim knjkmkDLayer As New T002knjkmkDLayer("AB02", dbTransaction)
                Dim updateKnjkmkInnerBean As Bean.T002knjkmkDLayer_UpdateT002knjkmkIn

                Dim innerBean As Bean.T002knjkmkDLayer_SelectT002knjkmk29ListIn
                Dim outerBean As Bean.T002knjkmkDLayer_SelectT002knjkmk29ListOut

                '抽出条件
                innerBean = New Bean.T002knjkmkDLayer_SelectT002knjkmk29ListIn()

                ' The key comes from the record just written, with a three-space Hj_kmk_cd; which
                ' rows SelectT002knjkmk29List returns for it is decided by that query.
                innerBean.Kmk_main_cd = knjkmk.Kmk_main_cd
                innerBean.Kmk_sub_cd = knjkmk.Kmk_sub_cd
                innerBean.Kmk_cd = knjkmk.Kmk_cd
                innerBean.Hj_kmk_cd = "   "

                '科目テーブルから該当するデータを取得
                outerBean = knjkmkDLayer.SelectT002knjkmk29List(innerBean)

                ' With an empty list the body never runs and nothing is written. The index i
                ' follows the order in which the select returns rows, and both "112" rules below
                ' depend on that order.
                For i As Integer = 0 To outerBean.T002_knjkmklist.Count - 1

                    updateKnjkmkInnerBean = New Bean.T002knjkmkDLayer_UpdateT002knjkmkIn()

                    ' The row object from the list is edited and sent back as it is, so any field
                    ' not set below keeps its stored value.
                    updateKnjkmkInnerBean.T002_knjkmk = outerBean.T002_knjkmklist(i)

                    ' Rows with Kmk_cd "112" at indexes 4 through 7 are skipped and not written at
                    ' all. Example: with twelve "112" rows, indexes 0 to 3 and 8 get the parent's
                    ' flags, 4 to 7 are untouched, and 9 to 11 get the fixed values below.
                    If (("112".Equals(updateKnjkmkInnerBean.T002_knjkmk.Kmk_cd) = True) AndAlso (i > 3 AndAlso i < 8)) Then

                    Else
                        ' The ten administrative flags, Hj_kbn and the three management flags are
                        ' copied from the parent record, along with this call's time and user.
                        updateKnjkmkInnerBean.T002_knjkmk.Kurors_flg = knjkmk.Kurors_flg
                        updateKnjkmkInnerBean.T002_knjkmk.Srvc_flg = knjkmk.Srvc_flg
                        updateKnjkmkInnerBean.T002_knjkmk.Siz_flg = knjkmk.Siz_flg
                        updateKnjkmkInnerBean.T002_knjkmk.Knchk_flg = knjkmk.Knchk_flg
                        updateKnjkmkInnerBean.T002_knjkmk.Inshk_flg = knjkmk.Inshk_flg
                        updateKnjkmkInnerBean.T002_knjkmk.Rbyo_flg = knjkmk.Rbyo_flg
                        updateKnjkmkInnerBean.T002_knjkmk.Unso_flg = knjkmk.Unso_flg
                        updateKnjkmkInnerBean.T002_knjkmk.Fdsnchnti_flg = knjkmk.Fdsnchnti_flg
                        updateKnjkmkInnerBean.T002_knjkmk.Nogy_flg = knjkmk.Nogy_flg
                        updateKnjkmkInnerBean.T002_knjkmk.Othe_flg = knjkmk.Othe_flg
                        updateKnjkmkInnerBean.T002_knjkmk.Hj_kbn = knjkmk.Hj_kbn
                        updateKnjkmkInnerBean.T002_knjkmk.Fdsnchntikng_flg = knjkmk.Fdsnchntikng_flg
                        updateKnjkmkInnerBean.T002_knjkmk.Nogykng_flg = knjkmk.Nogykng_flg
                        updateKnjkmkInnerBean.T002_knjkmk.Szgenkaksn_flg = knjkmk.Szgenkaksn_flg

                        updateKnjkmkInnerBean.T002_knjkmk.Sishksn_date = nowDt
                        updateKnjkmkInnerBean.T002_knjkmk.Sishksnusr_mei = UserInfo.UserId

                        ' For "112" rows from index 9 on, the copied values are overwritten: all
                        ' ten administrative flags and Kaiszndk_nyrk_flg become True, and
                        ' Systmmng_flg, Kjbn_flg and the three management flags become False.
                        ' Index 8 matches neither "112" rule, so it keeps the parent's values.
                        If ("112".Equals(updateKnjkmkInnerBean.T002_knjkmk.Kmk_cd) = True AndAlso (i > 8)) Then
                            updateKnjkmkInnerBean.T002_knjkmk.Kurors_flg = True
                            updateKnjkmkInnerBean.T002_knjkmk.Srvc_flg = True
                            updateKnjkmkInnerBean.T002_knjkmk.Siz_flg = True
                            updateKnjkmkInnerBean.T002_knjkmk.Knchk_flg = True
                            updateKnjkmkInnerBean.T002_knjkmk.Inshk_flg = True
                            updateKnjkmkInnerBean.T002_knjkmk.Rbyo_flg = True
                            updateKnjkmkInnerBean.T002_knjkmk.Unso_flg = True
                            updateKnjkmkInnerBean.T002_knjkmk.Fdsnchnti_flg = True
                            updateKnjkmkInnerBean.T002_knjkmk.Nogy_flg = True
                            updateKnjkmkInnerBean.T002_knjkmk.Othe_flg = True
                            updateKnjkmkInnerBean.T002_knjkmk.Systmmng_flg = False
                            updateKnjkmkInnerBean.T002_knjkmk.Fdsnchntikng_flg = False
                            updateKnjkmkInnerBean.T002_knjkmk.Nogykng_flg = False
                            updateKnjkmkInnerBean.T002_knjkmk.Szgenkaksn_flg = False
                            updateKnjkmkInnerBean.T002_knjkmk.Kaiszndk_nyrk_flg = True
                            updateKnjkmkInnerBean.T002_knjkmk.Kjbn_flg = False
                        End If

                        ' One UpdateT002knjkmk call is made for each row that was not skipped, all
                        ' inside the caller's transaction.
                        knjkmkDLayer.UpdateT002knjkmk(updateKnjkmkInnerBean)
                    End If

                Next

            Catch ex As Exception
                ' A BRASystemException from the data layer passes through unchanged, and the
                ' caller's Catch then rolls the whole transaction back.
                If (TypeOf (ex) Is BRASystemException) Then
                    Throw
                Else
                    _logger.WriteErrorLog(logHead, ex, "ZZM499E", Nothing)
                    Throw New BRASystemException("ZZM499E", Nothing)
                End If
            Finally
                _logger.WriteInfoLog(logHead, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

    End Class
End Namespace
