' Sits between the screens and the per-table D-layer classes: most methods build a fresh D-layer
' object with a form ID, fill its In objects, call its select, insert, update or delete methods
' and return the Out object's list or row. The write paths chain together. InsertSwk opens one
' transaction per row, advances the voucher counter in T000_khnjh and hands the row to
' TourokuSwkShori, which calls SwkInsert and then InsertKnjkmk (through GetKnjkmk) to raise
' account usage counts. UpdateSwk goes through SwkUpdate, which copies a voucher's stored rows
' into T010_swksysskj, deletes them and inserts the edited row. Methods that take a
' SqlCeTransaction run inside the caller's transaction and never commit; InsertTkyjr, InsertSwk,
' UpdateSwk, InitializeShohizei10pc and UpdateShiwakeJirei open and commit their own through
' DBConnection. The only instance state is the logger, and the user name stamped on rows comes
' from UserInfo.UserId.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Dlayer
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common.Bean
Imports System.Data.SqlServerCe
Namespace Flayer
    ''' <summary>
    ''' Holds no per-call data between methods, so InsertSwk, UpdateSwk and GetLastSwkData can
    ''' create throwaway instances of it to reach sibling methods.
    ''' </summary>
    Public Class NichijouCommonFLayer

        ''' <summary>
        ''' ログ
        ''' </summary>
        Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

        ''' <summary>
        ''' 符号マスタより情報を取得する
        ''' </summary>
        ''' <param name="cdKbn">符号区分</param>
        ''' <param name="formId">formId</param>
        ''' <returns>T006_cdリスト</returns>
        ''' <remarks></remarks>
        Public Function SearchCdList( _
                                    ByVal cdKbn As String, _
                                    ByVal formId As String _
                                  ) As List(Of T006_cd)

            ' Reflection gives the method's own name for the log. The same start/end pattern
            ' recurs below, and the Finally block writes METHOD_END whether the method returns or
            ' throws.
            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                Dim lstT006cd As New List(Of T006_cd)() '符号マスタリスト
                Dim t006cdDlayer As New T006cdDLayer(formId) 'Ｄｌａｙｅｒクラス
                Dim t006cdListIn As New T006cdDLayer_SelectT006cdListIn '符号マスタ取得用In
                Dim t006cdListOut As T006cdDLayer_SelectT006cdListOut '符号マスタ取得用Out
                ' Only the code kind goes into the query filter; formId is passed to the D-layer
                ' constructor, not into the filter.
                t006cdListIn.Code_kbn = cdKbn
                t006cdListOut = t006cdDlayer.SelectT006cdList(t006cdListIn)
                ' The empty list from the declaration is discarded; the caller receives exactly
                ' the list the D-layer produced, including an empty one when nothing matches.
                lstT006cd = t006cdListOut.T006_cdlist

                Return lstT006cd
            Catch ex As BRASystemException
                'そのまま返す。
                Throw
            Catch ex As Exception
                'BRA一般例外に変換
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                ' A BRASystemException raised deeper down is rethrown unchanged by the handler
                ' above. Any other exception is logged with its details and replaced by a new
                ' BRASystemException carrying ZZM499E, so callers get a BRA exception type instead
                ' of the raw one.
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try

        End Function

        ''' <summary>
        ''' 仕訳情報を取得する 
        ''' </summary>
        ''' <param name="strDate">開始年月日</param>
        ''' <param name="endDate">終了年月日</param>
        ''' <param name="formId">formId</param>
        ''' <returns>List(Of T001_swk)</returns>
        ''' <remarks></remarks>
        Public Function SearchSwkList( _
                                        ByVal strDate As DateTime, _
                                        ByVal endDate As DateTime, _
                                        ByVal formId As String _
                                      ) As List(Of T001_swk)
            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                Dim lstT001swk As New List(Of T001_swk)() '仕訳情報リスト
                Dim t001swkDlayer As New T001swkDLayer(formId) 'Ｄｌａｙｅｒクラス
                Dim t001swkListIn As New T001swkDLayer_SelectT001swk01ListIn '仕訳情報取得用In
                Dim t001swkListOut As T001swkDLayer_SelectT001swk01ListOut '仕訳情報取得用Out
                ' Both ends of the voucher date range go to the select as Denp_date1 and
                ' Denp_date2; how the bounds are compared is decided inside SelectT001swk01List.
                t001swkListIn.Denp_date1 = strDate
                t001swkListIn.Denp_date2 = endDate
                t001swkListOut = t001swkDlayer.SelectT001swk01List(t001swkListIn)
                lstT001swk = t001swkListOut.T001_swklist

                Return lstT001swk
            Catch ex As BRASystemException
                'そのまま返す。
                Throw
            Catch ex As Exception
                'BRA一般例外に変換
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try
        End Function

        ''' <summary>
        ''' 勘定科目情報の取得 
        ''' </summary>
        ''' <param name="gyshKbn">業種区分</param>
        ''' <param name="fdsnchntikngFlg">Fdsnchntikng_flg の科目を含めるかどうか</param>
        ''' <param name="nogykngFlg">Nogykng_flg の科目を含めるかどうか</param>
        ''' <param name="szgenkaksnFlg">Szgenkaksn_flg の科目を含めるかどうか</param>
        ''' <param name="formId">formId</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SearchKnjkmkList( _
                                        ByVal gyshKbn As Integer, _
                                        ByVal fdsnchntikngFlg As Boolean, _
                                        ByVal nogykngFlg As Boolean, _
                                        ByVal szgenkaksnFlg As Boolean, _
                                        ByVal formId As String _
                                       ) As List(Of T002_knjkmk)
            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")
                ' One D-layer instance serves every select in this method.
                Dim t002knjkmkDlayer As New T002knjkmkDLayer(formId) 'Ｄｌａｙｅｒクラス
                ' The four partial lists start empty, so the Union chain below works whatever
                ' combination of queries actually ran.
                Dim lstGyshT002knjkmk As New List(Of T002_knjkmk)() '業種区分に該当する勘定科目情報リスト
                Dim lstFdsnchntikngT002knjkmk As New List(Of T002_knjkmk)() 'Fdsnchntikng_flg の勘定科目情報リスト
                Dim lstNogykngT002knjkmk As New List(Of T002_knjkmk)() 'Nogykng_flg の勘定科目情報リスト
                Dim lstSzgenkaksnT002knjkmk As New List(Of T002_knjkmk)() 'Szgenkaksn_flg の勘定科目情報リスト

                ' For gyshKbn 1 to 10, exactly one of queries 16 to 25 runs. Each sets its own
                ' flag to True, with the same Hj_kbn1 = 1 and Hj_kbn2 = 3. Any other value runs
                ' none of them and leaves the industry list empty, so the result then holds only
                ' the optional lists below. Example: gyshKbn = 3 runs query 18 with Siz_flg set.
                If gyshKbn = 1 Then '業種区分「1」の場合
                    Dim t002knjkmk16ListIn As New T002knjkmkDLayer_SelectT002knjkmk16ListIn '勘定科目情報取得用In
                    Dim t002knjkmk16ListOut As T002knjkmkDLayer_SelectT002knjkmk16ListOut '勘定科目情報取得用Out
                    t002knjkmk16ListIn.Kurors_flg = True
                    t002knjkmk16ListIn.Hj_kbn1 = 1
                    t002knjkmk16ListIn.Hj_kbn2 = 3
                    t002knjkmk16ListOut = t002knjkmkDlayer.SelectT002knjkmk16List(t002knjkmk16ListIn)
                    lstGyshT002knjkmk = t002knjkmk16ListOut.T002_knjkmklist
                ElseIf gyshKbn = 2 Then '業種区分「2」の場合
                    Dim t002knjkmk17ListIn As New T002knjkmkDLayer_SelectT002knjkmk17ListIn '勘定科目情報取得用In
                    Dim t002knjkmk17ListOut As T002knjkmkDLayer_SelectT002knjkmk17ListOut '勘定科目情報取得用Out
                    t002knjkmk17ListIn.Srvc_flg = True
                    t002knjkmk17ListIn.Hj_kbn1 = 1
                    t002knjkmk17ListIn.Hj_kbn2 = 3
                    t002knjkmk17ListOut = t002knjkmkDlayer.SelectT002knjkmk17List(t002knjkmk17ListIn)
                    lstGyshT002knjkmk = t002knjkmk17ListOut.T002_knjkmklist
                ElseIf gyshKbn = 3 Then '業種区分「3」の場合
                    Dim t002knjkmk18ListIn As New T002knjkmkDLayer_SelectT002knjkmk18ListIn '勘定科目情報取得用In
                    Dim t002knjkmk18ListOut As T002knjkmkDLayer_SelectT002knjkmk18ListOut '勘定科目情報取得用Out
                    t002knjkmk18ListIn.Siz_flg = True
                    t002knjkmk18ListIn.Hj_kbn1 = 1
                    t002knjkmk18ListIn.Hj_kbn2 = 3
                    t002knjkmk18ListOut = t002knjkmkDlayer.SelectT002knjkmk18List(t002knjkmk18ListIn)
                    lstGyshT002knjkmk = t002knjkmk18ListOut.T002_knjkmklist
                ElseIf gyshKbn = 4 Then '業種区分「4」の場合
                    Dim t002knjkmk19ListIn As New T002knjkmkDLayer_SelectT002knjkmk19ListIn '勘定科目情報取得用In
                    Dim t002knjkmk19ListOut As T002knjkmkDLayer_SelectT002knjkmk19ListOut '勘定科目情報取得用Out
                    t002knjkmk19ListIn.Knchk_flg = True
                    t002knjkmk19ListIn.Hj_kbn1 = 1
                    t002knjkmk19ListIn.Hj_kbn2 = 3
                    t002knjkmk19ListOut = t002knjkmkDlayer.SelectT002knjkmk19List(t002knjkmk19ListIn)
                    lstGyshT002knjkmk = t002knjkmk19ListOut.T002_knjkmklist
                ElseIf gyshKbn = 5 Then '業種区分「5」の場合
                    Dim t002knjkmk20ListIn As New T002knjkmkDLayer_SelectT002knjkmk20ListIn '勘定科目情報取得用In
                    Dim t002knjkmk20ListOut As T002knjkmkDLayer_SelectT002knjkmk20ListOut '勘定科目情報取得用Out
                    t002knjkmk20ListIn.Inshk_flg = True
                    t002knjkmk20ListIn.Hj_kbn1 = 1
                    t002knjkmk20ListIn.Hj_kbn2 = 3
                    t002knjkmk20ListOut = t002knjkmkDlayer.SelectT002knjkmk20List(t002knjkmk20ListIn)
                    lstGyshT002knjkmk = t002knjkmk20ListOut.T002_knjkmklist
                ElseIf gyshKbn = 6 Then '業種区分「6」の場合
                    Dim t002knjkmk21ListIn As New T002knjkmkDLayer_SelectT002knjkmk21ListIn '勘定科目情報取得用In
                    Dim t002knjkmk21ListOut As T002knjkmkDLayer_SelectT002knjkmk21ListOut '勘定科目情報取得用Out
                    t002knjkmk21ListIn.Rbyo_flg = True
                    t002knjkmk21ListIn.Hj_kbn1 = 1
                    t002knjkmk21ListIn.Hj_kbn2 = 3
                    t002knjkmk21ListOut = t002knjkmkDlayer.SelectT002knjkmk21List(t002knjkmk21ListIn)
                    lstGyshT002knjkmk = t002knjkmk21ListOut.T002_knjkmklist
                ElseIf gyshKbn = 7 Then '業種区分「7」の場合
                    Dim t002knjkmk22ListIn As New T002knjkmkDLayer_SelectT002knjkmk22ListIn '勘定科目情報取得用In
                    Dim t002knjkmk22ListOut As T002knjkmkDLayer_SelectT002knjkmk22ListOut '勘定科目情報取得用Out
                    t002knjkmk22ListIn.Unso_flg = True
                    t002knjkmk22ListIn.Hj_kbn1 = 1
                    t002knjkmk22ListIn.Hj_kbn2 = 3
                    t002knjkmk22ListOut = t002knjkmkDlayer.SelectT002knjkmk22List(t002knjkmk22ListIn)
                    lstGyshT002knjkmk = t002knjkmk22ListOut.T002_knjkmklist
                ElseIf gyshKbn = 8 Then '業種区分「8」の場合
                    Dim t002knjkmk23ListIn As New T002knjkmkDLayer_SelectT002knjkmk23ListIn '勘定科目情報取得用In
                    Dim t002knjkmk23ListOut As T002knjkmkDLayer_SelectT002knjkmk23ListOut '勘定科目情報取得用Out
                    t002knjkmk23ListIn.Fdsnchnti_flg = True
                    t002knjkmk23ListIn.Hj_kbn1 = 1
                    t002knjkmk23ListIn.Hj_kbn2 = 3
                    t002knjkmk23ListOut = t002knjkmkDlayer.SelectT002knjkmk23List(t002knjkmk23ListIn)
                    lstGyshT002knjkmk = t002knjkmk23ListOut.T002_knjkmklist
                ElseIf gyshKbn = 9 Then '業種区分「9」の場合
                    Dim t002knjkmk24ListIn As New T002knjkmkDLayer_SelectT002knjkmk24ListIn '勘定科目情報取得用In
                    Dim t002knjkmk24ListOut As T002knjkmkDLayer_SelectT002knjkmk24ListOut '勘定科目情報取得用Out
                    t002knjkmk24ListIn.Nogy_flg = True
                    t002knjkmk24ListIn.Hj_kbn1 = 1
                    t002knjkmk24ListIn.Hj_kbn2 = 3
                    t002knjkmk24ListOut = t002knjkmkDlayer.SelectT002knjkmk24List(t002knjkmk24ListIn)
                    lstGyshT002knjkmk = t002knjkmk24ListOut.T002_knjkmklist
                ElseIf gyshKbn = 10 Then '業種区分「10」の場合
                    Dim t002knjkmk25ListIn As New T002knjkmkDLayer_SelectT002knjkmk25ListIn '勘定科目情報取得用In
                    Dim t002knjkmk25ListOut As T002knjkmkDLayer_SelectT002knjkmk25ListOut '勘定科目情報取得用Out
                    t002knjkmk25ListIn.Othe_flg = True
                    t002knjkmk25ListIn.Hj_kbn1 = 1
                    t002knjkmk25ListIn.Hj_kbn2 = 3
                    t002knjkmk25ListOut = t002knjkmkDlayer.SelectT002knjkmk25List(t002knjkmk25ListIn)
                    lstGyshT002knjkmk = t002knjkmk25ListOut.T002_knjkmklist
                End If

                ' The three optional groups are independent of gyshKbn and of each other. Each
                ' True flag adds one more select with the same Hj_kbn values. Example: gyshKbn = 3
                ' with only nogykngFlg True runs queries 18 and 27.
                If fdsnchntikngFlg Then 'Fdsnchntikng_flg の科目を含める場合
                    Dim t002knjkmk26ListIn As New T002knjkmkDLayer_SelectT002knjkmk26ListIn '勘定科目情報取得用In
                    Dim t002knjkmk26ListOut As T002knjkmkDLayer_SelectT002knjkmk26ListOut '勘定科目情報取得用Out
                    t002knjkmk26ListIn.Fdsnchntikng_flg = True
                    t002knjkmk26ListIn.Hj_kbn1 = 1
                    t002knjkmk26ListIn.Hj_kbn2 = 3
                    t002knjkmk26ListOut = t002knjkmkDlayer.SelectT002knjkmk26List(t002knjkmk26ListIn)
                    lstFdsnchntikngT002knjkmk = t002knjkmk26ListOut.T002_knjkmklist
                End If

                If nogykngFlg Then 'Nogykng_flg の科目を含める場合
                    Dim t002knjkmk27ListIn As New T002knjkmkDLayer_SelectT002knjkmk27ListIn '勘定科目情報取得用In
                    Dim t002knjkmk27ListOut As T002knjkmkDLayer_SelectT002knjkmk27ListOut '勘定科目情報取得用Out
                    t002knjkmk27ListIn.Nogykng_flg = True
                    t002knjkmk27ListIn.Hj_kbn1 = 1
                    t002knjkmk27ListIn.Hj_kbn2 = 3
                    t002knjkmk27ListOut = t002knjkmkDlayer.SelectT002knjkmk27List(t002knjkmk27ListIn)
                    lstNogykngT002knjkmk = t002knjkmk27ListOut.T002_knjkmklist
                End If

                If szgenkaksnFlg Then 'Szgenkaksn_flg の科目を含める場合
                    Dim t002knjkmk28ListIn As New T002knjkmkDLayer_SelectT002knjkmk28ListIn '勘定科目情報取得用In
                    Dim t002knjkmk28ListOut As T002knjkmkDLayer_SelectT002knjkmk28ListOut '勘定科目情報取得用Out
                    t002knjkmk28ListIn.Szgenkaksn_flg = True
                    t002knjkmk28ListIn.Hj_kbn1 = 1
                    t002knjkmk28ListIn.Hj_kbn2 = 3
                    t002knjkmk28ListOut = t002knjkmkDlayer.SelectT002knjkmk28List(t002knjkmk28ListIn)
                    lstSzgenkaksnT002knjkmk = t002knjkmk28ListOut.T002_knjkmklist
                End If

                Dim lstSearchT002knjkmk As New List(Of T002_knjkmk)()
                ' Union drops only items that are equal under T002_knjkmk's default equality, so
                ' the same account returned by two different selects can still appear twice at
                ' this point.
                lstSearchT002knjkmk = lstGyshT002knjkmk.Union(lstFdsnchntikngT002knjkmk).Union(lstNogykngT002knjkmk).Union(lstSzgenkaksnT002knjkmk).ToList()
                ' T002KnjkmkComparer decides which rows count as the same account; Distinct keeps
                ' the first occurrence in the united list.
                lstSearchT002knjkmk = lstSearchT002knjkmk.Distinct(New Common.T002KnjkmkComparer).ToList() '重複した科目を削除する
                ' Sorting by Kmk_main_cd, then Kmk_sub_cd, Kmk_cd and Hj_kmk_cd makes the order
                ' independent of which query produced a row or which flags were passed.
                lstSearchT002knjkmk = lstSearchT002knjkmk.OrderBy(Function(k) k.Kmk_main_cd).ThenBy(Function(k) k.Kmk_sub_cd).ThenBy(Function(k) k.Kmk_cd).ThenBy(Function(k) k.Hj_kmk_cd).ToList()

                Return lstSearchT002knjkmk
            Catch ex As BRASystemException
                'そのまま返す。
                Throw
            Catch ex As Exception
                'BRA一般例外に変換
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try
        End Function

        ''' <summary>
        ''' 摘要辞書マスタより情報を取得する
        ''' </summary>
        ''' <param name="formId">formId</param>
        ''' <returns>List(Of T004_tkyjr)</returns>
        ''' <remarks></remarks>
        Public Function GetTkyjr( _
            ByVal formId As String _
            ) As List(Of T004_tkyjr)

            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                Dim t004tkyjrDlayer As New T004tkyjrDLayer(formId) 'Ｄｌａｙｅｒクラス
                ' No filter is passed, so the whole result of select 01 on T004_tkyjr comes back.
                Dim t004tkyjrListOut As T004tkyjrDLayer_SelectT004tkyjr01ListOut = t004tkyjrDlayer.SelectT004tkyjr01List() '摘要辞書マスタ取得用Out
                Dim lstTkyjr As List(Of T004_tkyjr) = t004tkyjrListOut.T004_tkyjrlist

                Return lstTkyjr
            Catch ex As BRASystemException
                'そのまま返す。
                Throw
            Catch ex As Exception
                'BRA一般例外に変換
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try

        End Function

        ''' <summary>
        ''' 仕訳事例マスタより情報を取得する
        ''' </summary>
        ''' <param name="formId">formId</param>
        ''' <returns>List(Of T003_swkjr)</returns>
        ''' <remarks></remarks>
        Public Function GetSwkjr( _
            ByVal formId As String _
            ) As List(Of T003_swkjr)

            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                Dim t003swkjrDlayer As New T003swkjrDLayer(formId) 'Ｄｌａｙｅｒクラス
                Dim t003swkjrListOut As T003swkjrDLayer_SelectT003swkjr01ListOut = t003swkjrDlayer.SelectT003swkjr01List() '仕訳事例マスタ取得用Out
                Dim lstSwkjr As List(Of T003_swkjr) = t003swkjrListOut.T003_swkjrlist
                ' Each row's raw Krkt_z_kbn and Kskt_z_kbn are turned into ZeikubunCode objects in
                ' place. Callers therefore get the same row objects with Karikata_zei_kbn and
                ' Kashikata_zei_kbn filled in; GetSwkjrByKbn does not do this step.
                For Each swkjr As T003_swkjr In lstSwkjr
                    swkjr.Karikata_zei_kbn = Global.Cylelix.BRA.Nichijou.Common.ZeikubunCode.Create(swkjr.Krkt_z_kbn)
                    swkjr.Kashikata_zei_kbn = Global.Cylelix.BRA.Nichijou.Common.ZeikubunCode.Create(swkjr.Kskt_z_kbn)
                Next

                Return lstSwkjr
            Catch ex As BRASystemException
                'そのまま返す。
                Throw
            Catch ex As Exception
                'BRA一般例外に変換
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try

        End Function

        ''' <summary>
        ''' 区分を指定して仕訳事例マスタより情報を取得する
        ''' </summary>
        ''' <param name="gameId">formId</param>
        ''' <param name="fkgKbn">符号区分</param>
        ''' <param name="swkKbn">仕訳区分</param>
        ''' <returns>List(Of T003_swkjr)</returns>
        ''' <remarks></remarks>
        Public Function GetSwkjrByKbn( _
            ByVal gameId As String, _
            ByVal fkgKbn As Integer, _
            ByVal swkKbn As Integer _
            ) As List(Of T003_swkjr)

            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                ' gameId is used as the form ID for the D-layer.
                Dim t003swkjrDlayer As New T003swkjrDLayer(gameId) 'Ｄｌａｙｅｒクラス
                Dim t003swkjrListIn As New T003swkjrDLayer_SelectT003swkjr02ListIn '仕訳事例マスタ取得用In
                ' Convert.ToByte throws OverflowException for values outside 0 to 255; that lands
                ' in the general handler and becomes ZZM499E.
                t003swkjrListIn.Fkg_kbn = Convert.ToByte(fkgKbn)
                t003swkjrListIn.Swk_kbn = Convert.ToByte(swkKbn)
                Dim t003swkjrListOut As T003swkjrDLayer_SelectT003swkjr02ListOut = t003swkjrDlayer.SelectT003swkjr02List(t003swkjrListIn) '仕訳事例マスタ取得用Out
                Dim lstSwkjr As List(Of T003_swkjr) = t003swkjrListOut.T003_swkjrlist

                Return lstSwkjr
            Catch ex As BRASystemException
                'そのまま返す。
                Throw ex
            Catch ex As Exception
                'BRA一般例外に変換
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try

        End Function

        ''' <summary>
        ''' 摘要辞書マスタに情報を登録する
        ''' </summary>
        ''' <param name="formId">formId</param>
        ''' <param name="tmpTkyjrTbl">登録用の T004_tkyjr オブジェクト</param>
        ''' <remarks></remarks>
        Public Sub InsertTkyjr( _
            ByVal formId As String, _
            ByVal tmpTkyjrTbl As T004_tkyjr _
            )
            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim tran As SqlCeTransaction = Nothing 'トランザクション
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                '引数がない場合
                If tmpTkyjrTbl Is Nothing Then
                    _logger.WriteInfoLog(METHOD_NAME, "AZM026E")
                    Throw New BRAApplicationException("AZM026E")
                End If

                ' One timestamp taken up front becomes the new row's Sishksn_date.
                Dim sysDltDateTime As DateTime = DateTime.Now 'システム処理年月日

                'トランザクション開始
                tran = DBConnection.BeginTransaction()

                ' Both the max lookup and the insert go through this D-layer bound to tran, so
                ' they run inside the single transaction opened just above.
                Dim tkyjrDlayer As New T004tkyjrDLayer(formId, tran)
                Dim max_knr_no As Integer '管理番号の最大値
                'データが存在しない場合は管理番号の最大値を0とする
                Dim t004tkyjrListOut As T004tkyjrDLayer_SelectT004tkyjr01ListOut = tkyjrDlayer.SelectT004tkyjr01List() '登録済みデータを検索
                ' An empty table gives a max of 0; otherwise SelectT004tkyjr01 supplies
                ' Max_knr_no. The new Knr_no is that plus 1: with existing numbers up to 7 the new
                ' row gets 8, and on an empty table it gets 1.
                If t004tkyjrListOut.T004_tkyjrlist.Count <= 0 Then
                    max_knr_no = 0
                Else
                    Dim t004tkyjrOut As T004tkyjrDLayer_SelectT004tkyjr01Out = tkyjrDlayer.SelectT004tkyjr01() '管理番号の最大値を取得
                    max_knr_no = t004tkyjrOut.Max_knr_no
                End If

                Dim tkyjrInsertIn As New T004tkyjrDLayer_InsertT004tkyjrIn()
                ' A fresh row is built, and only the name, the four account code fields and the
                ' user name are copied from the argument. Knr_no and Sishksn_date are always set
                ' here, so any values the caller put in them are ignored.
                Dim tkyjrData As New T004_tkyjr
                tkyjrData.Knr_no = max_knr_no + 1

                tkyjrData.Tky_mei = tmpTkyjrTbl.Tky_mei
                tkyjrData.Krkt_kmk_cd = tmpTkyjrTbl.Krkt_kmk_cd
                tkyjrData.Krkt_hj_kmk_cd = tmpTkyjrTbl.Krkt_hj_kmk_cd
                tkyjrData.Kskt_kmk_cd = tmpTkyjrTbl.Kskt_kmk_cd
                tkyjrData.Kskt_hj_kmk_cd = tmpTkyjrTbl.Kskt_hj_kmk_cd
                tkyjrData.Sishksn_date = sysDltDateTime
                tkyjrData.Sishksnusr_mei = tmpTkyjrTbl.Sishksnusr_mei


                tkyjrInsertIn.T004_tkyjr = tkyjrData
                'インサート
                tkyjrDlayer.InsertT004tkyjr(tkyjrInsertIn)

                ' The commit comes only after the insert succeeds; the handlers below roll back
                ' when a transaction exists.
                tran.Commit()

            Catch ex As BRAApplicationException
                Throw

            Catch ex As BRASystemException
                ' tran stays Nothing if the failure came before BeginTransaction, which is the
                ' case this check guards.
                If tran Is Nothing Then
                Else
                    tran.Rollback()
                End If
                'そのまま返す。
                Throw

            Catch ex As Exception
                If tran Is Nothing Then
                Else
                    tran.Rollback()
                End If
                'BRA一般例外に変換
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try

        End Sub


        ''' <summary>
        ''' 基本情報を取得する
        ''' </summary>
        ''' <param name="formId">formId</param>
        ''' <returns>T000_khnjh</returns>
        ''' <remarks></remarks>
        Public Function GetKhnjh( _
            ByVal formId As String _
            ) As T000_khnjh

            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                Dim khnjhDlayer As New T000khnjhDLayer(formId) 'Ｄｌａｙｅｒクラス

                Dim khnjhListOut As T000khnjhDLayer_SelectT000khnjh01ListOut = khnjhDlayer.SelectT000khnjh01List() 'DBから基本情報を検索
                ' When there is no base-info row, AZM025E is raised as an application error; when
                ' rows exist, only the first is returned.
                If khnjhListOut.T000_khnjhlist.Count = 0 Then
                    _logger.WriteInfoLog(METHOD_NAME, "AZM025E")
                    Throw New BRAApplicationException("AZM025E")
                End If
                Dim khnjhTbl As T000_khnjh = khnjhListOut.T000_khnjhlist(0)

                Return khnjhTbl
            Catch ex As BRAApplicationException
                'そのまま返す。
                Throw ex
            Catch ex As BRASystemException
                'そのまま返す。
                Throw ex
            Catch ex As Exception
                'BRA一般例外に変換
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try

        End Function

        ''' <summary>
        ''' 入力ロック情報を取得する
        ''' </summary>
        ''' <param name="formId">formId</param>
        ''' <returns>T009_nyryklock</returns>
        ''' <remarks></remarks>
        Public Function GetNyrykLock( _
            ByVal formId As String _
            ) As T009_nyryklock

            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                Dim nyrykLockDlayer As New T009nyryklockDLayer(formId) 'Ｄｌａｙｅｒクラス

                Dim nyrykLockTbl As T009_nyryklock
                Dim nyrykLocListOut As T009nyryklockDLayer_SelectT009nyryklock01ListOut = nyrykLockDlayer.SelectT009nyryklock01List() 'DBから入力ロック情報を検索
                ' Same rule as in GetKhnjh: an empty lock table raises AZM025E, and only the first
                ' lock row is used.
                If nyrykLocListOut.T009_nyryklocklist.Count = 0 Then
                    _logger.WriteInfoLog(METHOD_NAME, "AZM025E")
                    Throw New BRAApplicationException("AZM025E")
                End If
                nyrykLockTbl = nyrykLocListOut.T009_nyryklocklist(0)

                Return nyrykLockTbl
            Catch ex As BRAApplicationException
                'そのまま返す。
                Throw ex
            Catch ex As BRASystemException
                'そのまま返す。
                Throw ex
            Catch ex As Exception
                'BRA一般例外に変換
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try

        End Function

        ''' <summary>
        ''' システム作成仕訳を検索する
        ''' </summary>
        ''' <param name="formId">フォームＩＤ</param>
        ''' <returns>List(Of T010_swksysskj)</returns>
        ''' <remarks></remarks>
        Public Function SearchTblSwkSysSkjList( _
            ByVal formId As String _
            ) As List(Of T010_swksysskj)

            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                Dim retList As List(Of T010_swksysskj) = New List(Of T010_swksysskj)()
                Dim layer As T010swksysskjDLayer = New T010swksysskjDLayer(formId)

                ' The initial empty list is replaced by whatever select 01 on T010_swksysskj
                ' returns, with no filter.
                retList = layer.SelectT010swksysskj01List().T010_swksysskjlist

                Return retList

            Catch ex As BRASystemException
                Throw ex

            Catch ex As Exception
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")

            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try
        End Function

        ''' <summary>
        ''' T001_swkテーブルへ情報の登録
        ''' </summary>
        ''' <param name="formId">formId</param>
        ''' <param name="swkList">仕訳情報</param>
        ''' <param name="dbTransaction">トランザクション</param>
        ''' <remarks></remarks>
        Public Sub TourokuSwkShori( _
            ByVal formId As String, _
            ByVal swkList As List(Of T001_swk), _
            ByVal dbTransaction As SqlCeTransaction _
            )
            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim swk As T001_swk
            Dim knjkmkSwkList As List(Of T001_swk)
            Dim knjkmkCnt As Integer
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                ' Both null checks happen before the loop, so a null list or a null form ID
                ' inserts nothing.
                If swkList Is Nothing Then
                    _logger.WriteInfoLog(METHOD_NAME, "AZM026E")
                    Throw New BRAApplicationException("AZM026E")
                End If
                If formId Is Nothing Then
                    _logger.WriteInfoLog(METHOD_NAME, "AZM026E")
                    Throw New BRAApplicationException("AZM026E")
                End If

                ' For each row, the insert comes first and the usage counts follow, all inside the
                ' caller's dbTransaction; this method never commits or rolls back.
                For i = 0 To swkList.Count - 1
                    '仕訳情報を作成する
                    SwkInsert(formId, swkList(i), dbTransaction)

                    ' swk is captured by the lambdas below. Each Where is forced at once by
                    ' ToList, so it always sees the current row.
                    swk = swkList(i)
                    ' 借方科目：科目コードに値がセットされている場合
                    If Not "".Equals(NXStringUtil.Trim(swkList(i).Krkt_kmk_cd)) Then
                        '使用件数をカウントする
                        knjkmkSwkList = swkList.Where(Function(k)
                                                          ' AndAlso binds tighter than OrElse, so a row counts
                                                          ' when either its Krkt pair or its Kskt pair equals
                                                          ' this row's Krkt code and sub-code. The count spans
                                                          ' the whole swkList and includes the current row.
                                                          ' Example: from InsertSwk the list holds one row, so
                                                          ' the count is 1 and Use_cnt rises by 1 for each
                                                          ' filled side.
                                                          If k.Krkt_kmk_cd = swk.Krkt_kmk_cd _
                                                                AndAlso k.Krkt_hj_kmk_cd = swk.Krkt_hj_kmk_cd _
                                                                OrElse _
                                                             k.Kskt_kmk_cd = swk.Krkt_kmk_cd _
                                                                AndAlso k.Kskt_hj_kmk_cd = swk.Krkt_hj_kmk_cd Then
                                                              Return True
                                                          End If
                                                          Return False
                                                      End Function).ToList()
                        knjkmkCnt = knjkmkSwkList.Count
                        '件数を勘定科目テーブルに書き込む
                        InsertKnjkmk(swkList(i).Krkt_kmk_cd, swkList(i).Krkt_hj_kmk_cd, formId, dbTransaction, knjkmkCnt)
                    End If

                    ' 貸方科目：科目コードに値がセットされている場合
                    If Not "".Equals(NXStringUtil.Trim(swkList(i).Kskt_kmk_cd)) Then
                        '使用件数をカウントする
                        knjkmkSwkList = swkList.Where(Function(k)
                                                          ' Mirror of the Krkt case, using this row's Kskt
                                                          ' code and sub-code. A row whose two sides use the
                                                          ' same account gets one increment per side, two in
                                                          ' total.
                                                          If k.Krkt_kmk_cd = swk.Kskt_kmk_cd _
                                                             AndAlso k.Krkt_hj_kmk_cd = swk.Kskt_hj_kmk_cd _
                                                                OrElse _
                                                             k.Kskt_kmk_cd = swk.Kskt_kmk_cd _
                                                             AndAlso k.Kskt_hj_kmk_cd = swk.Kskt_hj_kmk_cd Then
                                                              Return True
                                                          End If
                                                          Return False
                                                      End Function).ToList()
                        knjkmkCnt = knjkmkSwkList.Count
                        '件数を勘定科目テーブルに書き込む
                        InsertKnjkmk(swkList(i).Kskt_kmk_cd, swkList(i).Kskt_hj_kmk_cd, formId, dbTransaction, knjkmkCnt)
                    End If

                Next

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

        End Sub

        ''' <summary>
        ''' 仕訳情報を作成する
        ''' </summary>
        ''' <param name="formId">formId</param>
        ''' <param name="swkList">仕訳情報</param>
        ''' <param name="dbTransaction">トランザクション</param>
        ''' <remarks></remarks>
        Public Sub SwkInsert( _
            ByVal formId As String, _
            ByVal swkList As T001_swk, _
            ByVal dbTransaction As SqlCeTransaction _
            )
            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                '引数がない場合
                If swkList Is Nothing Then
                    _logger.WriteInfoLog(METHOD_NAME, "AZM026E")
                    Throw New BRAApplicationException("AZM026E")
                End If
                If formId Is Nothing Then
                    _logger.WriteInfoLog(METHOD_NAME, "AZM026E")
                    Throw New BRAApplicationException("AZM026E")
                End If

                Dim swkData As T001_swk 'データ格納用
                ' One timestamp per call; when called from TourokuSwkShori, each row therefore
                ' gets its own.
                Dim sysDltDateTime As DateTime = DateTime.Now 'システム処理年月日

                Dim swkDlayer As New T001swkDLayer(formId, dbTransaction)
                Dim swkInsertIn As New T001swkDLayer_InsertT001swkIn()

                swkData = New T001_swk
                ' swkData ends up pointing at the argument itself. The field copies below
                ' therefore change nothing, and the timestamp and user written at the end land on
                ' the caller's row object as well.
                swkData = swkList

                swkData.Kaik_nend = swkList.Kaik_nend
                swkData.Dnpy_main_no = swkList.Dnpy_main_no
                swkData.Dnpy_sub_no = swkList.Dnpy_sub_no
                swkData.Denp_date = swkList.Denp_date
                swkData.Krkt_kmk_cd = swkList.Krkt_kmk_cd
                swkData.Krkt_hj_kmk_cd = swkList.Krkt_hj_kmk_cd
                swkData.Krkt_kmk_kngk = swkList.Krkt_kmk_kngk
                swkData.Kskt_kmk_cd = swkList.Kskt_kmk_cd
                swkData.Kskt_hj_kmk_cd = swkList.Kskt_hj_kmk_cd
                swkData.Kskt_kmk_kngk = swkList.Kskt_kmk_kngk
                swkData.Tky_mei = swkList.Tky_mei
                swkData.Fti_jh_kbn = swkList.Fti_jh_kbn
                swkData.Krkt_z_kbn = swkList.Krkt_z_kbn
                swkData.Kskt_z_kbn = swkList.Kskt_z_kbn
                swkData.Shse_cnt = swkList.Shse_cnt
                swkData.Sishksn_date = sysDltDateTime
                ' The user name always comes from UserInfo.UserId, replacing whatever the row
                ' carried.
                swkData.Sishksnusr_mei = UserInfo.UserId

                swkInsertIn.T001_swk = swkData
                'インサート
                swkDlayer.InsertT001swk(swkInsertIn)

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

        End Sub

        ''' <summary>
        ''' 勘定科目の使用回数を更新する
        ''' </summary>
        ''' <param name="kmkCd">科目コード</param>
        ''' <param name="hjKmkCd">補助科目コード</param>
        ''' <param name="formId">formId</param>
        ''' <param name="dbTransaction">トランザクション</param>
        ''' <param name="useCount">加算する使用回数</param>
        ''' <remarks></remarks>
        Public Sub InsertKnjkmk(
                                 ByVal kmkCd As String, _
                                 ByVal hjKmkCd As String, _
                                 ByVal formId As String, _
                                 ByVal dbTransaction As SqlCeTransaction, _
                                 ByVal useCount As Integer)

            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim knjkmkDlayer As T002knjkmkDLayer  'Ｄｌａｙｅｒクラス
            Dim knjkmkUpdateIn As T002knjkmkDLayer_UpdateT002knjkmkIn '勘定科目情報更新用In

            Dim knjkmkData As T002_knjkmk  '取得した勘定科目データ

            Dim sysDltDateTime As DateTime 'システム処理年月日
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")
                ' All three arguments must be non-null; empty strings pass these checks.
                If kmkCd Is Nothing Then
                    _logger.WriteInfoLog(METHOD_NAME, "AZM026E")
                    Throw New BRAApplicationException("AZM026E")
                End If
                If hjKmkCd Is Nothing Then
                    _logger.WriteInfoLog(METHOD_NAME, "AZM026E")
                    Throw New BRAApplicationException("AZM026E")
                End If
                If formId Is Nothing Then
                    _logger.WriteInfoLog(METHOD_NAME, "AZM026E")
                    Throw New BRAApplicationException("AZM026E")
                End If

                'システム処理年月日を取得
                sysDltDateTime = DateTime.Now
                '科目コード、補助科目コードより勘定科目情報を取得する
                knjkmkData = GetKnjkmk(kmkCd, hjKmkCd, formId)
                ' The stored count grows by useCount: a stored Use_cnt of 4 with useCount 1 is
                ' written back as 5.
                knjkmkData.Use_cnt += useCount 'カウントアップ
                knjkmkData.Sishksn_date = sysDltDateTime
                knjkmkData.Sishksnusr_mei = UserInfo.UserId

                knjkmkDlayer = New T002knjkmkDLayer(formId, dbTransaction)
                knjkmkUpdateIn = New T002knjkmkDLayer_UpdateT002knjkmkIn()

                knjkmkUpdateIn.T002_knjkmk = knjkmkData
                '更新
                knjkmkDlayer.UpdateT002knjkmk(knjkmkUpdateIn)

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
        End Sub

        ''' <summary>
        ''' 科目コード、補助科目コードより勘定科目情報を取得する
        ''' </summary>
        ''' <param name="kmkCd">科目コード</param>
        ''' <param name="hjKmkCd">補助科目コード</param>
        ''' <param name="formId">formId</param>
        ''' <remarks></remarks>
        Public Function GetKnjkmk( _
                                 ByVal kmkCd As String, _
                                 ByVal hjKmkCd As String, _
                                 ByVal formId As String _
                                 ) As T002_knjkmk

            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim knjkmkDlayer As T002knjkmkDLayer  'Ｄｌａｙｅｒクラス
            Dim knjkmkListIn As T002knjkmkDLayer_SelectT002knjkmk38ListIn '勘定科目情報取得用In

            Dim knjkmkData As T002_knjkmk '取得した勘定科目データ

            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")
                '引数がない場合
                If kmkCd Is Nothing Then
                    _logger.WriteInfoLog(METHOD_NAME, "AZM026E")
                    Throw New BRAApplicationException("AZM026E")
                End If
                If hjKmkCd Is Nothing Then
                    _logger.WriteInfoLog(METHOD_NAME, "AZM026E")
                    Throw New BRAApplicationException("AZM026E")
                End If
                If formId Is Nothing Then
                    _logger.WriteInfoLog(METHOD_NAME, "AZM026E")
                    Throw New BRAApplicationException("AZM026E")
                End If

                ' The empty object created here is replaced by the query result below.
                knjkmkData = New T002_knjkmk
                knjkmkDlayer = New T002knjkmkDLayer(formId)
                knjkmkListIn = New T002knjkmkDLayer_SelectT002knjkmk38ListIn()

                knjkmkListIn.Kmk_cd = kmkCd
                knjkmkListIn.Hj_kmk_cd = hjKmkCd
                '検索
                Dim knjkmkListOut As T002knjkmkDLayer_SelectT002knjkmk38ListOut = knjkmkDlayer.SelectT002knjkmk38List(knjkmkListIn)
                ' Only the first row matching the code and sub-code is used. An empty result makes
                ' the index throw, which the general handler turns into ZZM499E.
                knjkmkData = knjkmkListOut.T002_knjkmklist(0)

                Return knjkmkData

            Catch ex As BRAApplicationException
                'そのまま返す。
                Throw ex

            Catch ex As BRASystemException
                'そのまま返す。
                Throw

            Catch ex As Exception
                'BRA一般例外に変換
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")

            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try
        End Function

        ''' <summary>
        ''' 仕訳情報を更新する
        ''' </summary>
        ''' <param name="swkList">List(Of T001_swk)</param>
        ''' <param name="formId">formId</param>
        ''' <param name="dbTransaction">トランザクション</param>
        ''' <remarks></remarks>
        Public Sub SwkUpdate(ByVal swkList As List(Of T001_swk), _
                             ByVal formId As String, _
                             ByVal dbTransaction As SqlCeTransaction)

            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim shohizeiFlg As Boolean '消費税利用フラグ
            Dim shohizeiKbn As Integer '消費税区分
            Dim knikzFlg As Boolean '科目の消費税フラグ
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                '引数がない場合
                If swkList Is Nothing Then
                    _logger.WriteInfoLog(METHOD_NAME, "AZM026E")
                    Throw New BRAApplicationException("AZM026E")
                End If
                If formId Is Nothing Then
                    _logger.WriteInfoLog(METHOD_NAME, "AZM026E")
                    Throw New BRAApplicationException("AZM026E")
                End If

                ' Holds the voucher main number handled last. Rows sharing it reuse swkMainList
                ' instead of fetching and archiving again, so rows of one voucher are expected to
                ' be consecutive in swkList.
                Dim upDnpyMainNoBefor As Integer = 0 '更新前伝票主番号

                Dim sysDltDateTime As DateTime = DateTime.Now 'システム処理年月日

                Dim swkDlayer As New T001swkDLayer(formId, dbTransaction)
                Dim swkDeleteIn As New T001swkDLayer_DeleteT001swkIn()
                Dim swkInsertIn As New T001swkDLayer_InsertT001swkIn()
                ' Both D-layers share dbTransaction, so the archive inserts, deletes and
                ' re-inserts commit or roll back together under the caller's control.
                Dim swksysskjDlayer As New T010swksysskjDLayer(formId, dbTransaction)
                Dim swksysskjInsertIn As New T010swksysskjDLayer_InsertT010swksysskjIn()

                '仕訳情報取得用
                Dim swkMainData As T001_swk
                Dim swkMainList As New List(Of T001_swk)

                ' Base info is read through SearchKhnjhList, which uses a fixed form ID rather
                ' than formId. Its Kaikkknend_date decides between the Tndshhiz and Jndshhiz tax
                ' settings below.
                Dim khnjh As T000_khnjh = SearchKhnjhList()

                '編集された仕訳の件数分、処理を繰り返す
                For i = 0 To swkList.Count - 1

                    Dim swkData As T001_swk = swkList(i)

                    '前回処理時と伝票主番号が異なる場合
                    If upDnpyMainNoBefor <> swkData.Dnpy_main_no Then
                        '仕訳抽出条件設定
                        Dim swkListIn As New T001swkDLayer_SelectT001swk06ListIn
                        ' Every stored row of the voucher is fetched by fiscal year and main
                        ' number, however many of them were edited.
                        swkListIn.Kaik_nend = swkData.Kaik_nend
                        swkListIn.Dnpy_main_no = swkData.Dnpy_main_no
                        '該当する仕訳を取得
                        swkMainList = swkDlayer.SelectT001swk06List(swkListIn).T001_swklist

                        '取得した仕訳の件数分、システム作成仕訳へ退避して削除する
                        For j = 0 To swkMainList.Count - 1

                            'システム作成仕訳作成
                            swkMainData = swkMainList.Item(j)
                            ' Each stored row is copied to T010_swksysskj with Sysskj_kbn 0 and
                            ' then deleted, so the old version survives only in that table.
                            Dim swksysskjData As New T010_swksysskj
                            swksysskjData.Sysskj_date = sysDltDateTime
                            swksysskjData.Sysskj_kbn = 0 'システム作成区分
                            swksysskjData.Kaik_nend = swkMainData.Kaik_nend
                            swksysskjData.Dnpy_main_no = swkMainData.Dnpy_main_no
                            swksysskjData.Dnpy_sub_no = swkMainData.Dnpy_sub_no
                            swksysskjData.Denp_date = swkMainData.Denp_date
                            swksysskjData.Krkt_kmk_cd = swkMainData.Krkt_kmk_cd
                            swksysskjData.Krkt_hj_kmk_cd = swkMainData.Krkt_hj_kmk_cd
                            swksysskjData.Krkt_kmk_kngk = swkMainData.Krkt_kmk_kngk
                            swksysskjData.Kskt_kmk_cd = swkMainData.Kskt_kmk_cd
                            swksysskjData.Kskt_hj_kmk_cd = swkMainData.Kskt_hj_kmk_cd
                            swksysskjData.Kskt_kmk_kngk = swkMainData.Kskt_kmk_kngk
                            swksysskjData.Tky_mei = swkMainData.Tky_mei
                            swksysskjData.Fti_jh_kbn = swkMainData.Fti_jh_kbn

                            ' For the names, a main account name is read with a sub-code of three
                            ' spaces, and a sub-account name with the row's real code pair. A
                            ' blank code leaves the main name unset; a blank sub-code sets an
                            ' empty sub name.
                            If "".Equals(NXStringUtil.Trim(swkMainData.Krkt_kmk_cd)) Then
                                '借方科目コードが空の場合、借方科目名に値をセットしない
                            Else
                                '借方科目名にマスタより取得した科目名をセットする
                                swksysskjData.Krkt_kmk_mei = GetKnjkmk(swkMainData.Krkt_kmk_cd, "   ", formId).Kmk_mei
                            End If

                            If "".Equals(NXStringUtil.Trim(swkMainData.Krkt_hj_kmk_cd)) Then
                                'ブランクの場合、借方補助科目名に空文字をセットする
                                swksysskjData.Krkt_hj_kmk_mei = ""
                            Else
                                '借方補助科目名にマスタより取得した科目名をセットする
                                swksysskjData.Krkt_hj_kmk_mei = GetKnjkmk(swkMainData.Krkt_kmk_cd, swkMainData.Krkt_hj_kmk_cd, formId).Kmk_mei
                            End If

                            If "".Equals(NXStringUtil.Trim(swkMainData.Kskt_kmk_cd)) Then
                                '貸方科目コードが空の場合、貸方科目名に値をセットしない
                            Else
                                '貸方科目名にマスタより取得した科目名をセットする
                                swksysskjData.Kskt_kmk_mei = GetKnjkmk(swkMainData.Kskt_kmk_cd, "   ", formId).Kmk_mei
                            End If

                            If "".Equals(NXStringUtil.Trim(swkMainData.Kskt_hj_kmk_cd)) Then
                                'ブランクの場合、貸方補助科目名に空文字をセットする
                                swksysskjData.Kskt_hj_kmk_mei = ""
                            Else
                                '貸方補助科目名にマスタより取得した科目名をセットする
                                swksysskjData.Kskt_hj_kmk_mei = GetKnjkmk(swkMainData.Kskt_kmk_cd, swkMainData.Kskt_hj_kmk_cd, formId).Kmk_mei
                            End If

                            '伝票日付が当年度か翌年度かで消費税の設定を判定する
                            If swkMainData.Denp_date <= khnjh.Kaikkknend_date Then
                                shohizeiFlg = CBool(khnjh.Tndshhiz_flg)
                                shohizeiKbn = CInt(khnjh.Tndshhiz_kbn)
                            ElseIf swkMainData.Denp_date > khnjh.Kaikkknend_date Then
                                shohizeiFlg = CBool(khnjh.Jndshhiz_flg)
                                shohizeiKbn = CInt(khnjh.Jndshhiz_kbn)
                            End If

                            ' When tax use is off for that period, both tax classes are stored as
                            ' Nothing, whatever the stored row held.
                            If Not shohizeiFlg Then
                                '消費税を利用しない場合、消費税区分をセットしない
                                swksysskjData.Krkt_z_kbn = Nothing
                                swksysskjData.Kskt_z_kbn = Nothing
                            Else
                                ' A filled side keeps its tax class unless the kind is 2 and that
                                ' account's Knikz_flg is False. Example: kind 2 with a Krkt
                                ' account whose Knikz_flg is False gives Nothing, while kind 1
                                ' copies the stored Krkt_z_kbn. A blank side always gets Nothing.
                                If Not String.Equals(swkMainData.Krkt_kmk_cd.Trim, "") Then
                                    knikzFlg = CBool(GetKnjkmk(swkMainData.Krkt_kmk_cd, "   ", formId).Knikz_flg)
                                    If shohizeiKbn = 2 AndAlso Not knikzFlg Then
                                        swksysskjData.Krkt_z_kbn = Nothing
                                    Else
                                        swksysskjData.Krkt_z_kbn = swkMainData.Krkt_z_kbn
                                    End If
                                Else
                                    swksysskjData.Krkt_z_kbn = Nothing
                                End If

                                ' The same rule applies to the Kskt side, using the Kskt account's
                                ' Knikz_flg.
                                If Not String.Equals(swkMainData.Kskt_kmk_cd.Trim, "") Then
                                    knikzFlg = CBool(GetKnjkmk(swkMainData.Kskt_kmk_cd, "   ", formId).Knikz_flg)
                                    If shohizeiKbn = 2 AndAlso Not knikzFlg Then
                                        swksysskjData.Kskt_z_kbn = Nothing
                                    Else
                                        swksysskjData.Kskt_z_kbn = swkMainData.Kskt_z_kbn
                                    End If
                                Else
                                    swksysskjData.Kskt_z_kbn = Nothing
                                End If
                            End If

                            '削除前にシステム作成仕訳にインサート
                            swksysskjData.Shse_cnt = swkMainData.Shse_cnt + 1 '訂正回数＝既存の訂正回数＋1
                            swksysskjData.Sishksn_date = sysDltDateTime
                            swksysskjData.Sishksnusr_mei = UserInfo.UserId

                            swksysskjInsertIn.T010_swksysskj = swksysskjData

                            swksysskjDlayer.InsertT010swksysskj(swksysskjInsertIn)

                            '仕訳削除
                            swkDeleteIn.KAIK_NEND = swkData.Kaik_nend
                            swkDeleteIn.DNPY_MAIN_NO = swkData.Dnpy_main_no
                            swkDeleteIn.DNPY_SUB_NO = swkMainList(j).Dnpy_sub_no

                            swkDlayer.DeleteT001swk(swkDeleteIn)
                        Next j

                        ' Marks the voucher as done, so later rows with this main number skip the
                        ' fetch and archive.
                        upDnpyMainNoBefor = swkData.Dnpy_main_no
                    End If

                    '仕訳登録
                    swkData.Shse_cnt = swkMainList(0).Shse_cnt + 1  '訂正回数＝既存の訂正回数＋1
                    swkData.Sishksn_date = sysDltDateTime
                    swkData.Sishksnusr_mei = UserInfo.UserId

                    swkInsertIn.T001_swk = swkData
                    ' The edited row object itself is inserted after its Shse_cnt and stamps are
                    ' set, so the caller's object is changed.
                    swkDlayer.InsertT001swk(swkInsertIn)
                Next i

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
        End Sub

        ''' <summary>
        ''' 仕訳を新規登録する
        ''' </summary>
        ''' <param name="khnjhTbl">基本情報</param>
        ''' <param name="swkList">仕訳情報</param>
        ''' <remarks></remarks>
        Public Sub InsertSwk( _
            ByVal khnjhTbl As T000_khnjh, _
                              ByVal swkList As List(Of T001_swk) _
                              )
            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim tran As SqlCeTransaction = Nothing 'トランザクション
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                Dim sysDltDateTime As DateTime = DateTime.Now 'システム処理年月日

                Dim khnjhDlayer As T000khnjhDLayer  'Ｄｌａｙｅｒクラス
                Dim khnjhUpdateIn As New T000khnjhDLayer_UpdateT000khnjhIn() '基本情報更新用In

                ' A separate instance is used to call TourokuSwkShori; the only thing it shares
                ' with this one is the class code.
                Dim searchSwk As New NichijouCommonFLayer
                Dim tmpSwkList As List(Of T001_swk)
                Dim swkData As T001_swk

                ' Each row is handled in its own transaction, so rows already committed stay saved
                ' if a later row fails.
                For i = 0 To swkList.Count - 1

                    tmpSwkList = New List(Of T001_swk) 'Listオブジェクト生成
                    swkData = New T001_swk()

                    ' A date from Kaikkknstr_date to Kaikkknend_date, both ends included, goes to
                    ' Kaik_nend with Dnpysiban_no. Any other date, before or after that range,
                    ' goes to Kaik_nend + 1 with Dnpysiban_jnd_no. Example: Kaik_nend 5,
                    ' Dnpysiban_no 12 and an in-range date give year 5 and main number 12.
                    If swkList(i).Denp_date >= khnjhTbl.Kaikkknstr_date AndAlso _
                        swkList(i).Denp_date <= khnjhTbl.Kaikkknend_date Then '伝票日付が期首～期末の間なら当年度
                        swkData.Kaik_nend = khnjhTbl.Kaik_nend '会計年度
                        swkData.Dnpy_main_no = khnjhTbl.Dnpysiban_no '伝票主番号
                    Else '期首～期末の間でないなら翌年度
                        swkData.Kaik_nend = khnjhTbl.Kaik_nend + 1 '会計年度
                        swkData.Dnpy_main_no = khnjhTbl.Dnpysiban_jnd_no '伝票主番号
                    End If

                    ' Every row becomes its own voucher: sub-number 1, with Fti_jh_kbn 1 and
                    ' Shse_cnt 0 set below whatever the input held.
                    swkData.Dnpy_sub_no = 1 '伝票副番号
                    swkData.Denp_date = swkList(i).Denp_date '伝票日付
                    swkData.Krkt_kmk_cd = swkList(i).Krkt_kmk_cd '借方科目コード
                    swkData.Krkt_hj_kmk_cd = swkList(i).Krkt_hj_kmk_cd '借方補助科目コード
                    swkData.Krkt_kmk_kngk = swkList(i).Krkt_kmk_kngk '借方科目金額
                    swkData.Kskt_kmk_cd = swkList(i).Kskt_kmk_cd '貸方科目コード
                    swkData.Kskt_hj_kmk_cd = swkList(i).Kskt_hj_kmk_cd '貸方補助科目コード
                    swkData.Kskt_kmk_kngk = swkList(i).Kskt_kmk_kngk '貸方科目金額
                    swkData.Tky_mei = swkList(i).Tky_mei '摘要名
                    swkData.Fti_jh_kbn = 1 '付帯情報区分
                    swkData.Krkt_z_kbn = swkList(i).Krkt_z_kbn '借方消費税区分
                    swkData.Kskt_z_kbn = swkList(i).Kskt_z_kbn '貸方消費税区分
                    swkData.Shse_cnt = 0 '訂正回数
                    swkData.Sishksn_date = sysDltDateTime '最終更新日時
                    swkData.Sishksnusr_mei = UserInfo.UserId '最終更新ユーザー名

                    tmpSwkList.Add(swkData) 'Listオブジェクトに格納

                    ' The same date test advances the counter that was just used, so the next row
                    ' in the loop gets the next number; in the example above, Dnpysiban_no becomes
                    ' 13. The caller's khnjhTbl carries the advanced counters.
                    If swkList(i).Denp_date >= khnjhTbl.Kaikkknstr_date AndAlso _
                      swkList(i).Denp_date <= khnjhTbl.Kaikkknend_date Then '伝票日付が期首～期末の間なら当年度
                        khnjhTbl.Dnpysiban_no += 1
                    Else '期首～期末の間でないなら翌年度
                        khnjhTbl.Dnpysiban_jnd_no += 1
                    End If

                    khnjhTbl.Sishksn_date = sysDltDateTime
                    khnjhTbl.Sishksnusr_mei = UserInfo.UserId

                    ' The whole khnjhTbl, with the advanced counter and stamps, is written back in
                    ' the same transaction as the journal insert. A failure undoes both in the
                    ' database, but the counter already advanced in memory stays advanced.
                    khnjhUpdateIn.T000_khnjh = khnjhTbl

                    'トランザクション開始
                    tran = DBConnection.BeginTransaction()

                    ' The fixed form ID BB01 is used here and for TourokuSwkShori; no parameter
                    ' supplies it.
                    khnjhDlayer = New T000khnjhDLayer("BB01", tran)
                    'DBのデータ更新
                    khnjhDlayer.UpdateT000khnjh(khnjhUpdateIn)

                    '仕訳の登録時の処理
                    searchSwk.TourokuSwkShori("BB01", tmpSwkList, tran)

                    tran.Commit()
                    ' Cleared after the commit so the handlers below do not roll back a
                    ' transaction that has already been committed.
                    tran = Nothing

                Next i

            Catch ex As BRAApplicationException
                ' Only the transaction for the failing row is rolled back; earlier rows remain
                ' committed.
                If tran Is Nothing Then
                Else
                    tran.Rollback()
                End If
                Throw ex

            Catch ex As BRASystemException
                If tran Is Nothing Then
                Else
                    tran.Rollback()
                End If
                'そのまま返す
                Throw

            Catch ex As Exception
                If tran Is Nothing Then
                Else
                    tran.Rollback()
                End If
                'BRA一般例外に変換
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")

            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try

        End Sub


        ''' <summary>
        ''' 仕訳を更新する
        ''' </summary>
        ''' <param name="khnjhTbl">基本情報</param>
        ''' <param name="swkList">仕訳情報</param>
        ''' <remarks></remarks>
        Public Sub UpdateSwk( _
            ByVal khnjhTbl As T000_khnjh, _
            ByVal swkList As List(Of T001_swk) _
        )

            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim tran As SqlCeTransaction = Nothing 'トランザクション

            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                Dim sysDltDateTime As DateTime = DateTime.Now 'システム処理年月日
                Dim searchSwk As NichijouCommonFLayer
                Dim tmpSwkList As List(Of T001_swk)
                Dim swkData As T001_swk
                For i = 0 To swkList.Count - 1

                    tmpSwkList = New List(Of T001_swk) 'Listオブジェクト生成
                    swkData = New T001_swk()

                    ' Only the fiscal year is derived from the date, with the same inclusive range
                    ' test as InsertSwk; the main and sub numbers come unchanged from the input
                    ' row.
                    If swkList(i).Denp_date >= khnjhTbl.Kaikkknstr_date AndAlso _
                        swkList(i).Denp_date <= khnjhTbl.Kaikkknend_date Then '伝票日付が期首～期末の間なら当年度
                        swkData.Kaik_nend = khnjhTbl.Kaik_nend '会計年度
                    Else '期首～期末の間でないなら翌年度
                        swkData.Kaik_nend = khnjhTbl.Kaik_nend + 1 '会計年度
                    End If

                    swkData.Dnpy_main_no = swkList(i).Dnpy_main_no
                    swkData.Dnpy_sub_no = swkList(i).Dnpy_sub_no
                    swkData.Denp_date = swkList(i).Denp_date '伝票日付
                    swkData.Krkt_kmk_cd = swkList(i).Krkt_kmk_cd '借方科目コード
                    swkData.Krkt_hj_kmk_cd = swkList(i).Krkt_hj_kmk_cd '借方補助科目コード
                    swkData.Krkt_kmk_kngk = swkList(i).Krkt_kmk_kngk '借方科目金額
                    swkData.Kskt_kmk_cd = swkList(i).Kskt_kmk_cd '貸方科目コード
                    swkData.Kskt_hj_kmk_cd = swkList(i).Kskt_hj_kmk_cd '貸方補助科目コード
                    swkData.Kskt_kmk_kngk = swkList(i).Kskt_kmk_kngk '貸方科目金額
                    swkData.Tky_mei = swkList(i).Tky_mei '摘要名
                    swkData.Fti_jh_kbn = swkList(i).Fti_jh_kbn '付帯情報区分
                    swkData.Krkt_z_kbn = swkList(i).Krkt_z_kbn '借方消費税区分
                    swkData.Kskt_z_kbn = swkList(i).Kskt_z_kbn '貸方消費税区分
                    ' Shse_cnt and the stamps are not final here: SwkUpdate overwrites the count
                    ' from the stored voucher and sets the date and user.
                    swkData.Shse_cnt = swkList(i).Shse_cnt '訂正回数

                    tmpSwkList.Add(swkData) 'Listオブジェクトに格納

                    ' Each row is passed to SwkUpdate as a one-row list in its own transaction, so
                    ' SwkUpdate fetches and archives that row's voucher on every call.
                    searchSwk = New NichijouCommonFLayer()

                    'トランザクション開始
                    tran = DBConnection.BeginTransaction()

                    '仕訳の更新時の処理
                    searchSwk.SwkUpdate(tmpSwkList, "BB01", tran)

                    tran.Commit()
                    ' Cleared after the commit for the same reason as in InsertSwk.
                    tran = Nothing

                Next i

            Catch ex As BRAApplicationException
                ' As in InsertSwk, a failure rolls back only the current row's transaction.
                If tran Is Nothing Then
                Else
                    tran.Rollback()
                End If
                Throw ex

            Catch ex As BRASystemException
                If tran Is Nothing Then
                Else
                    tran.Rollback()
                End If
                'そのまま返す
                Throw

            Catch ex As Exception
                If tran Is Nothing Then
                Else
                    tran.Rollback()
                End If
                'BRA一般例外に変換
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")

            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try

        End Sub

        ''' <summary>
        ''' Returns the journal row with the highest voucher numbers in either the current-period
        ''' range or the later range, choosing between the two by Sishksn_date, or Nothing when both
        ''' ranges are empty.
        ''' </summary>
        Public Function GetLastSwkData(ByVal formId As String) As T001_swk
            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim khnjh As T000_khnjh
            Dim dlayer As T001swkDLayer 'Ｄｌａｙｅｒクラス
            Dim swkTable As T001_swk
            Dim swkList As List(Of T001_swk)
            Dim listSwks As List(Of T001_swk)
            Dim listSwkJr As List(Of T001_swk)
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")
                Dim commonFLayer As NichijouCommonFLayer = New NichijouCommonFLayer()
                ' GetKhnjh raises AZM025E when there is no base info, so this method never
                ' continues without period dates.
                khnjh = commonFLayer.GetKhnjh(formId)

                dlayer = New T001swkDLayer(formId)
                ' All journal rows come from select 04; the split by period is done in memory
                ' below.
                Dim swkListOut As T001swkDLayer_SelectT001swk04ListOut = dlayer.SelectT001swk04List()
                swkList = swkListOut.T001_swklist

                ' Rows dated from Kaiszndksete_date to Kaikkknend_date, sorted by main and then
                ' sub number in descending order, so element 0 is the highest-numbered row.
                listSwks = (From swk In swkList _
                            Where swk.Denp_date >= khnjh.Kaiszndksete_date _
                            AndAlso swk.Denp_date <= khnjh.Kaikkknend_date _
                            Order By swk.Dnpy_main_no Descending, swk.Dnpy_sub_no Descending _
                            Select swk).ToList
                ' Rows dated after Kaikkknend_date, ordered the same way. A row dated before
                ' Kaiszndksete_date falls into neither list.
                listSwkJr = (From swk In swkList _
                             Where swk.Denp_date > khnjh.Kaikkknend_date _
                             Order By swk.Dnpy_main_no Descending, swk.Dnpy_sub_no Descending _
                             Select swk).ToList

                If listSwks.Count() > 0 AndAlso listSwkJr.Count() > 0 Then
                    ' When both lists have rows, the current-period head wins only if its
                    ' Sishksn_date is strictly later; equal or earlier stamps return the
                    ' later-period head.
                    If listSwks(0).Sishksn_date > listSwkJr(0).Sishksn_date Then
                        swkTable = listSwks(0)
                        Return swkTable
                    Else
                        swkTable = listSwkJr(0)
                        Return swkTable
                    End If
                ElseIf listSwks.Count() > 0 Then
                    swkTable = listSwks(0)
                    Return swkTable
                ElseIf listSwkJr.Count() > 0 Then
                    swkTable = listSwkJr(0)
                    Return swkTable
                End If

                ' Reached only when both lists are empty.
                Return Nothing

            Catch ex As BRAApplicationException
                'そのまま返す。
                Throw ex

            Catch ex As BRASystemException
                'そのまま返す。
                Throw

            Catch ex As Exception
                'BRA一般例外に変換
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")

            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try

        End Function

        ''' <summary>
        ''' 基本情報を取得
        ''' </summary>
        ''' <returns>T000_khnjh</returns>
        ''' <remarks></remarks>
        Public Function SearchKhnjhList() As T000_khnjh

            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                ' The form ID is fixed at HA01 here, whichever screen calls this.
                Dim khnjhDLayer As New T000khnjhDLayer("HA01") 'Ｄｌａｙｅｒクラス
                Dim khnjhList As New T000khnjhDLayer_SelectT000khnjh01ListOut
                khnjhList = khnjhDLayer.SelectT000khnjh01List() '基本情報をすべて取得
                Dim T000_khnjhData As New T000_khnjh
                '値が存在する場合、取得した値を返す。
                If khnjhList.T000_khnjhlist.Count <> 0 Then
                    T000_khnjhData = khnjhList.T000_khnjhlist(0)
                Else
                    T000_khnjhData = Nothing
                End If

                Return T000_khnjhData
            Catch ex As BRASystemException
                ' Only BRASystemException is caught; any other exception leaves unchanged, without
                ' the ZZM499E conversion.
                Throw ex

            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try

        End Function


        ''' <summary>
        ''' Returns the main numbers of current-period vouchers whose Krkt and Kskt amount totals
        ''' differ, joined with commas; the string contains no numbers when every voucher balances.
        ''' </summary>
        Public Function validateSwk() As String


            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim result As New List(Of String)

            Try
                '基本情報を検索
                Dim khnjh As T000_khnjh = GetKhnjh(Nothing)
                Dim swkList As List(Of T001_swk) = SearchSwkList(khnjh.Kaikkknstr_date, khnjh.Kaikkknend_date, Nothing)

                ' A sentinel row with main number 0 and zero amounts is appended, so the last real
                ' voucher is checked when the loop reaches the sentinel; the sentinel itself is
                ' never reported.
                Dim swk As New T001_swk
                Dim dnp_main_no As Integer = 0
                Dim total_kskt As Decimal = 0
                Dim total_krkt As Decimal = 0
                swk.Dnpy_main_no = 0
                swk.Krkt_kmk_kngk = 0
                swk.Kskt_kmk_kngk = 0

                swkList.Add(swk) '空行を追加

                For Each swkRow As T001_swk In swkList '仕訳情報を1行ずつループ
                    ' A change of main number closes the previous voucher, so rows of one voucher
                    ' must come in a single consecutive run; the order comes from SearchSwkList.
                    If dnp_main_no <> swkRow.Dnpy_main_no Then 'それまで集計した伝票主番号と現在のものが異なる場合
                        ' At the first row, both totals are 0 and the main number is 0, so nothing
                        ' is added. Example: voucher 7 with Krkt amounts 100 and 0 and Kskt
                        ' amounts 0 and 90 ends at 100 against 90, and 7 is added when the next
                        ' voucher starts.
                        If total_krkt <> total_kskt Then
                            result.Add(dnp_main_no)  '借方合計と貸方合計が一致しない
                        End If
                        dnp_main_no = swkRow.Dnpy_main_no
                        ' On a new voucher, the totals restart from this row's amounts, with a
                        ' Nothing amount counted as 0.
                        If swkRow.Kskt_kmk_kngk IsNot Nothing Then
                            total_kskt = swkRow.Kskt_kmk_kngk
                        Else
                            total_kskt = 0
                        End If
                        If swkRow.Krkt_kmk_kngk IsNot Nothing Then
                            total_krkt = swkRow.Krkt_kmk_kngk
                        Else
                            total_krkt = 0
                        End If
                    Else
                        ' Nothing amounts are skipped when adding to a running total.
                        If swkRow.Kskt_kmk_kngk IsNot Nothing Then
                            total_kskt += swkRow.Kskt_kmk_kngk
                        End If
                        If swkRow.Krkt_kmk_kngk IsNot Nothing Then
                            total_krkt += swkRow.Krkt_kmk_kngk
                        End If
                    End If
                Next

            Catch ex As BRAApplicationException
                'そのまま返す。
                Throw ex

            Catch ex As BRASystemException
                'そのまま返す。
                Throw

            Catch ex As Exception
                'BRA一般例外に変換
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")

            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try

            ' The join runs after the Try block, so any exception above skips it.
            Return String.Join(",", result.ToArray)

        End Function

        ''' <summary>
        ''' Loads every T014_zeikubun_seigyo row through a data context rather than a D-layer; no
        ''' error conversion is done here.
        ''' </summary>
        Public Function GetT014税区分制御List() As List(Of T014_zeikubun_seigyo)

            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Dim result As List(Of T014_zeikubun_seigyo)

            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                'データベースに接続できない場合は処理しない
                If Not DBConnection.CanGetConnection Then
                    Throw New InvalidOperationException
                End If

                ' ToList runs the query before the Using block disposes the context, so the
                ' returned list is already fully loaded.
                Using context As New BRADataContext(DBConnection.GetConnection())
                    result = context.T014_zeikubun_seigyo.ToList
                End Using

            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try

            Return result

        End Function

        ''' <summary>
        ''' When swk is Nothing, dt keeps the default Date value, which is never after any
        ''' Kaikkknend_date, so the Tndshhiz flag is returned for a non-null khnjh.
        ''' </summary>
        Public Function CheckUsedShohizei(ByVal khnjh As T000_khnjh,
                                          ByVal swk As T001_swk) As Boolean?
            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                Dim dt As Date
                If Not IsNothing(swk) Then
                    dt = swk.Denp_date
                End If
                Return CheckUsedShohizei(khnjh, dt)
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try
        End Function

        ''' <summary>
        ''' A date strictly after Kaikkknend_date returns Jndshhiz_flg, and any other date returns
        ''' Tndshhiz_flg; a Nothing khnjh returns False. Example: a date equal to Kaikkknend_date
        ''' still counts as the current period.
        ''' </summary>
        Public Function CheckUsedShohizei(ByVal khnjh As T000_khnjh,
                                          ByVal chkdate As DateTime) As Boolean?

            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                If Not IsNothing(khnjh) Then
                    If khnjh.Kaikkknend_date < chkdate Then
                        Return khnjh.Jndshhiz_flg
                    Else
                        Return khnjh.Tndshhiz_flg
                    End If
                End If
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try
            Return False

        End Function

        ''' <summary>
        ''' 税率10%の適用開始後、軽減税率の制御情報を切り替える
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub InitializeShohizei10pc(ByVal khnjh As T000_khnjh)
            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim tran As SqlCeTransaction = Nothing

            Try
                If Not IsNothing(khnjh) Then
                    ' Both conditions must hold: Kaik_nend at least the year of StartDateOf税率10pc,
                    ' and the current clock time at or after that date. Otherwise nothing is read
                    ' or written.
                    Dim tmpdate As Date = DateTime.Now
                    '会計年度とシステム日付が税率10%の適用開始以降の場合
                    If (khnjh.Kaik_nend >= Common.ZeikubunCode.StartDateOf税率10pc.Year) _
                        AndAlso (tmpdate >= Common.ZeikubunCode.StartDateOf税率10pc) Then

                        'データベースに接続できない場合は処理しない
                        If Not DBConnection.CanGetConnection Then
                            ' This throw happens before the transaction starts, so tran is still
                            ' Nothing and there is nothing to roll back.
                            Throw New InvalidOperationException
                        End If
                        'トランザクション開始
                        tran = DBConnection.BeginTransaction()

                        ' The context is built on the transaction's connection; its queued changes
                        ' are sent by SubmitChanges before tran.Commit.
                        Dim context As New BRADataContext(tran.Connection)
                        ' ToList followed by SingleOrDefault yields Nothing for an empty table and
                        ' throws InvalidOperationException when there is more than one row.
                        Dim config As T021_keigen_seigyo = context.T021_keigen_seigyo.ToList().SingleOrDefault()
                        '税率切替が行われていない場合
                        If Not (IsNothing(config)) AndAlso Not config.Taxrate_switch_flg Then


                            Dim reduced_krkt_hmkm_sisu_flg As Boolean?
                            Dim reduced_uamd_hmkm_sisu_flg As Boolean?

                            '現在の適用有無を退避する
                            For Each zec As T014_zeikubun_seigyo In context.T014_zeikubun_seigyo
                                ' VB Select Case does not fall through. Cases 6 and 7 have empty
                                ' bodies, so only kubun 5 and 8 save their Tekiyo_umu values.
                                Select Case zec.Zeiritsu_kubun
                                    Case 5
                                        reduced_krkt_hmkm_sisu_flg = zec.Tekiyo_umu
                                    Case 6
                                    Case 7
                                    Case 8
                                        reduced_uamd_hmkm_sisu_flg = zec.Tekiyo_umu
                                End Select
                            Next

                            '制御情報を削除して、切替済みとして登録し直す
                            context.T021_keigen_seigyo.DeleteOnSubmit(config)
                            config = Nothing
                            config = New T021_keigen_seigyo()
                            config.Taxrate_switch_flg = True
                            config.Saishukoshin_date = tmpdate
                            config.Saishukoshin_user = khnjh.Sishksnusr_mei
                            context.T021_keigen_seigyo.InsertOnSubmit(config)


                            '退避した適用有無を戻し、対象の区分を適用有にする
                            For Each zec As T014_zeikubun_seigyo In context.T014_zeikubun_seigyo
                                ' Kubun 5 and 8 get their saved values written back. Kubun 10 and
                                ' 18 are switched on only if currently False, with the stamp and
                                ' user set. The empty Cases leave every other kubun as it was.
                                Select Case zec.Zeiritsu_kubun
                                    Case 5
                                        zec.Tekiyo_umu = reduced_krkt_hmkm_sisu_flg
                                    Case 6
                                    Case 7
                                    Case 8
                                        zec.Tekiyo_umu = reduced_uamd_hmkm_sisu_flg
                                    Case 9
                                    Case 10, 18
                                        If zec.Tekiyo_umu = False Then
                                            zec.Tekiyo_umu = True
                                            zec.Saishukoshin_date = tmpdate
                                            zec.Saishukoshin_user = khnjh.Sishksnusr_mei
                                        End If
                                    Case 11
                                    Case 12
                                    Case 13
                                    Case 14
                                    Case 15
                                    Case 16
                                    Case 17
                                End Select
                            Next

                        End If

                        ' SubmitChanges and Commit run whenever the date conditions held, even if
                        ' the switch was already done and nothing is pending.
                        context.SubmitChanges()
                        tran.Commit()

                    End If
                End If
            Catch ex As BRASystemException
                ' Only BRASystemException reaches this rollback; other exception types leave
                ' through the Finally block alone.
                If tran Is Nothing Then
                Else
                    tran.Rollback()
                End If
                'そのまま返す。
                Throw ex
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' 仕訳事例の消費税区分をクリアする
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub UpdateShiwakeJirei()
            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim tran As SqlCeTransaction = Nothing

            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")
                'トランザクション開始
                tran = DBConnection.BeginTransaction()
                ' The D-layer is bound to the transaction, so every update below joins it.
                Dim dlayer As New T003swkjrDLayer("", tran)
                ' All T003_swkjr rows are loaded once and filtered in memory.
                Dim swj02listout = dlayer.SelectT003swkjr01List()
                Dim allswkjr = swj02listout.T003_swkjrlist
                Dim dlayerin As New T003swkjrDLayer_UpdateT003swkjrIn
                ' The Krkt filter keeps rows whose Krkt_z_kbn has a value other than 0 or 8 and
                ' whose Swk_kbn is 2, 3 or 4. Example: Krkt_z_kbn 5 with Swk_kbn 3 is cleared,
                ' while 8, 0, Nothing or Swk_kbn 1 is left alone.
                Dim updata As List(Of T003_swkjr)
                '借方消費税区分をクリアする対象
                updata = (From t In allswkjr _
                            Where t.Krkt_z_kbn.HasValue AndAlso t.Krkt_z_kbn <> 0 _
                            AndAlso t.Krkt_z_kbn <> 8 _
                            AndAlso (t.Swk_kbn = 2 Or t.Swk_kbn = 3 Or t.Swk_kbn = 4) _
                            Select t).ToList()

                For i As Integer = 0 To updata.Count - 1
                    Dim d = New T003_swkjr()
                    ' d is replaced by the list item itself, so clearing it also changes the
                    ' object inside allswkjr. A row that matches both filters is updated twice,
                    ' and the second update carries both cleared classes.
                    d = updata.Item(i)
                    d.Krkt_z_kbn = Nothing
                    ' One In object is reused; each call sends the row currently assigned to it.
                    dlayerin.T003_swkjr = d
                    dlayer.UpdateT003swkjr(dlayerin)
                Next

                '貸方消費税区分をクリアする対象
                updata = (From t In allswkjr _
                            Where t.Kskt_z_kbn.HasValue AndAlso t.Kskt_z_kbn <> 0 _
                            AndAlso t.Kskt_z_kbn <> 8 _
                            AndAlso (t.Swk_kbn = 2 Or t.Swk_kbn = 3 Or t.Swk_kbn = 4) _
                            Select t).ToList()

                ' The Kskt side uses the same rule on Kskt_z_kbn; the earlier Krkt clear does not
                ' affect this filter.
                For i As Integer = 0 To updata.Count - 1
                    Dim d = New T003_swkjr()
                    d = updata.Item(i)
                    d.Kskt_z_kbn = Nothing
                    dlayerin.T003_swkjr = d
                    dlayer.UpdateT003swkjr(dlayerin)
                Next

                ' A single commit covers every update from both loops.
                tran.Commit()

            Catch ex As BRASystemException
                ' Only BRASystemException triggers the rollback here.
                If tran Is Nothing Then
                Else
                    tran.Rollback()
                End If
                'そのまま返す。
                Throw ex

            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try

        End Sub

    End Class
End Namespace
