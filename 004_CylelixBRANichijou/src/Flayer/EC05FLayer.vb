' Searches, filters and updates the "EC02" index records (T500_idx) through SdfFileCommonFLayer.
' SearchIndexTblData loads every index row, then either returns them all on first display or
' builds one filtered list per filled-in screen condition and merges those lists by intersection
' or union. It then optionally drops older years and sorts by Kain_no, then Jgynusi_mei, then
' Kaik_nend descending. UpdateHtFlg and UpdateIndex write one index row back, UpdateKhnjh rewrites
' the basic-info record inside the SDF file that an index row names, and SearchIdxTblKsnCnt reads
' a stored count. Every public method logs start and end, rethrows BRASystemException unchanged,
' and logs any other exception before replacing it with BRASystemException "ZZM499E".
Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Nichijou.Common

Namespace Flayer

    ''' <summary>
    ''' EC05検索画面
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Class EC05FLayer

        ''' <summary>ログ管理マネージャ</summary>
        Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

        ''' <summary>
        ''' インデックステーブル検索処理を行う
        ''' </summary>
        ''' <param name="gamenInfoList">画面⇔論理層用一覧クラス</param>
        ''' <remarks>
        ''' </remarks>
        Public Function SearchIndexTblData(ByVal gamenInfoList As EC01List) As List(Of T500_idx)

            ' The method name read by reflection is the key for every log entry written by this
            ' call.
            Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            '-----------------------------------------------
            '○インデックスファイル情報取得用
            '-----------------------------------------------
            '共通クラスの生成
            Dim sdfFileCommon As SdfFileCommonFLayer = New SdfFileCommonFLayer

            ' These dates are declared outside the filters because the lambdas capture them; each
            ' Where is materialised at once with ToList, so the lambdas use the value assigned
            ' just before.
            Dim CheckDate1 As Date
            Dim CheckDate2 As Date

            Try
                _logger.WriteInfoLog(MethodName, "METHOD_START", Nothing, Nothing)

                '検索結果返却用リスト
                Dim slectData As New List(Of T500_idx)

                ' Outside first display this list is still empty when the merge starts, which
                ' matters for the OR branch below.
                Dim ReturnData As New List(Of T500_idx)

                ' Holds one result list per screen condition that was actually entered; an empty
                ' condition adds no list.
                Dim TempListOfList As New List(Of List(Of T500_idx))

                '検索結果格納用リスト
                slectData = sdfFileCommon.SearchT500IdxAll("EC02")

                ' On first display no screen condition is applied, and only the year filter and
                ' the sort further down still act on the rows.
                If gamenInfoList.FormLoadFlag Then
                    '初期表示時の場合
                    ReturnData = slectData
                Else

                    Dim kaiknenSearch As New List(Of T500_idx)

                    If "".Equals(gamenInfoList.KaikNen) Then
                    Else
                        ' Kaik_nend is converted to text and must equal KaikNen exactly, so no
                        ' range or partial match is possible for the year.
                        kaiknenSearch =
                            slectData.Where(Function(i As T500_idx) CStr(i.Kaik_nend) = gamenInfoList.KaikNen).Select(Function(i As T500_idx) i).ToList()
                        TempListOfList.Add(kaiknenSearch)
                    End If
                    Dim jgynusimeiSearch As New List(Of T500_idx)
                    '受給者氏名
                    If "".Equals(gamenInfoList.JgynusiMei) Then
                    Else

                        ' Names match by prefix, so an entered "AB" keeps "ABC" but not "XABC".
                        jgynusimeiSearch =
                            slectData.Where(Function(i As T500_idx) i.Jgynusi_mei.StartsWith(gamenInfoList.JgynusiMei)).Select(Function(i As T500_idx) i).ToList()
                        TempListOfList.Add(jgynusimeiSearch)
                    End If
                    ' Kain_no has a start and an end bound: start only keeps values >= start, end
                    ' only keeps values <= end, and both give an inclusive range; rows with
                    ' Kain_no Nothing are dropped whenever a bound is given.
                    Dim kainnoSearch As New List(Of T500_idx)
                    Dim kainnoCheck As Boolean
                    If "".Equals(gamenInfoList.KainNoStart) Then
                        kainnoCheck = False
                    Else
                        kainnoCheck = True
                    End If

                    If "".Equals(gamenInfoList.KainNoEnd) Then
                        If kainnoCheck Then
                            ' String.Compare on trimmed text is a text comparison, not a numeric
                            ' one: with start "100" and end "200", "1500" is kept because "1500"
                            ' sorts between them.
                            kainnoSearch =
                            slectData.Where(
                            Function(i As T500_idx) i.Kain_no IsNot Nothing _
                            AndAlso String.Compare(i.Kain_no.Trim(), gamenInfoList.KainNoStart) >= 0).Select(Function(i As T500_idx) i).ToList()
                            TempListOfList.Add(kainnoSearch)
                        End If
                    Else
                        If kainnoCheck Then
                            kainnoSearch = slectData.Where(
                                Function(i As T500_idx) i.Kain_no IsNot Nothing _
                                AndAlso String.Compare(i.Kain_no.Trim(), gamenInfoList.KainNoStart) >= 0 _
                                AndAlso String.Compare(i.Kain_no.Trim(), gamenInfoList.KainNoEnd) <= 0).Select(Function(i As T500_idx) i).ToList()
                        Else
                            '終了のみ指定されているので終了以前
                            kainnoSearch =
                                slectData.Where(Function(i As T500_idx) i.Kain_no IsNot Nothing _
                                                                 AndAlso String.Compare(i.Kain_no.Trim(), gamenInfoList.KainNoEnd) <= 0).Select(Function(i As T500_idx) i).ToList()
                        End If
                        ' Added only inside the end-bound branch because here at least one bound
                        ' is known to be present.
                        TempListOfList.Add(kainnoSearch)
                    End If
                    Dim sishksnymdSearch As New List(Of T500_idx)
                    Dim sishksnymdCheck As Boolean
                    '指示対象検索日
                    If "".Equals(gamenInfoList.SishKsnStartYMD) Then
                        sishksnymdCheck = False
                    Else
                        sishksnymdCheck = True
                        ' Convert.ToDateTime parses with the current culture; text it cannot parse
                        ' throws, and the outer Catch turns that into "ZZM499E".
                        CheckDate1 = Convert.ToDateTime(gamenInfoList.SishKsnStartYMD)
                    End If
                    If "".Equals(gamenInfoList.SishKsnEndYMD) Then
                        ' With only a start date, every row whose update day is on or after that
                        ' day is kept.
                        If sishksnymdCheck Then
                            '検索開始日のみ入っている場合⇒指定より以降を検索
                            sishksnymdSearch = slectData.Where(Function(i As T500_idx) i.Update_date IsNot Nothing _
                                              AndAlso FormatDate(i.Update_date) >= CheckDate1).Select(Function(i As T500_idx) i).ToList()
                            TempListOfList.Add(sishksnymdSearch)
                        End If
                    Else
                        '終了日⇒指定日の当日を含む

                        CheckDate2 = Convert.ToDateTime(gamenInfoList.SishKsnEndYMD)
                        ' Both dates given gives an inclusive day range; CheckDate1 was set above
                        ' only in this case.
                        If sishksnymdCheck Then
                            '検索開始日が入っている場合⇒指定日より以降から指定日以前を検索
                            sishksnymdSearch = slectData.Where(Function(i As T500_idx) i.Update_date IsNot Nothing _
                                               AndAlso FormatDate(i.Update_date) >= CheckDate1 AndAlso FormatDate(i.Update_date) <= CheckDate2).Select(Function(i As T500_idx) i).ToList()
                        Else

                            ' Only an end date keeps every row updated on or before that day.
                            sishksnymdSearch = slectData.Where(Function(i As T500_idx) i.Update_date IsNot Nothing _
                                       AndAlso FormatDate(i.Update_date) <= CheckDate2).Select(Function(i As T500_idx) i).ToList()
                        End If
                        ' Reached only when an end date exists, so one list is added for the date
                        ' range in every end-date case.
                        TempListOfList.Add(sishksnymdSearch)
                    End If

                    ' Ssk_cd follows the same start/end pattern as Kain_no, including the text
                    ' comparison and the exclusion of Nothing values.
                    Dim sskcdSearch As New List(Of T500_idx)
                    Dim sskcdCheck As Boolean
                    If "".Equals(gamenInfoList.SskCdStart) Then
                        sskcdCheck = False
                    Else
                        sskcdCheck = True
                    End If
                    If "".Equals(gamenInfoList.SskCdEnd) Then
                        If sskcdCheck Then
                            sskcdSearch = slectData.Where(Function(i As T500_idx) i.Ssk_cd IsNot Nothing _
                            AndAlso String.Compare(i.Ssk_cd.Trim(), gamenInfoList.SskCdStart) >= 0).Select(Function(i As T500_idx) i).ToList()
                            ' Start only: keeps every code at or after the start code.
                            TempListOfList.Add(sskcdSearch)
                        End If
                        '指定条件から開始より後は開始以降指定なしなので以降
                    Else
                        '以前から終了まで
                        If sskcdCheck Then
                            ' Both bounds: inclusive range on the trimmed code.
                            sskcdSearch = slectData.Where(
                                Function(i As T500_idx) i.Ssk_cd IsNot Nothing _
                                AndAlso String.Compare(i.Ssk_cd.Trim(), gamenInfoList.SskCdStart) >= 0 _
                                AndAlso String.Compare(i.Ssk_cd.Trim(), gamenInfoList.SskCdEnd) <= 0).Select(Function(i As T500_idx) i).ToList()
                        Else
                            ' End only: keeps every code at or before the end code.
                            sskcdSearch = slectData.Where(Function(i As T500_idx) i.Ssk_cd IsNot Nothing _
                                                 AndAlso String.Compare(i.Ssk_cd.Trim(), gamenInfoList.SskCdEnd) <= 0).Select(Function(i As T500_idx) i).ToList()
                        End If
                        TempListOfList.Add(sskcdSearch)
                    End If


                    ' Unlike the other fields this one is tested against Nothing, so an empty
                    ' string still adds an exact-match filter.
                    If gamenInfoList.TrkmMei Is Nothing Then
                    Else
                        Dim trkmmeiSearch As New List(Of T500_idx) '登録名検索結果
                        ' Equals is an exact, case-sensitive match on the stored name.
                        trkmmeiSearch = slectData.Where(Function(i As T500_idx) i.Trkm_mei.Equals(gamenInfoList.TrkmMei)).Select(Function(i As T500_idx) i).ToList()
                        TempListOfList.Add(trkmmeiSearch)
                    End If

                    '検索条件判定
                    If (" AND ").Equals(gamenInfoList.KensakuJyoken) Then
                        ' AND starts from all rows and narrows them by each condition list; if no
                        ' condition was entered the loop does nothing and every row is returned.
                        ReturnData = slectData '検索結果用List
                        '検索条件" AND "
                        '比較件数分IntersectでReturnDataからTemplistを検索し、ReturnDataに格納※LINQの構文ではTrimを入れられない
                        For count As Integer = 0 To TempListOfList.Count - 1 Step 1
                            ' Intersect and Union use the type's default equality; every list
                            ' holds objects taken from the same slectData, so a row in two lists
                            ' is the same object, and duplicates are removed.
                            ReturnData = ReturnData.Intersect(TempListOfList(count)).ToList()
                        Next
                    Else
                        '検索条件" OR "
                        '比較件数分UnionでReturnDataからTemplistを検索し、ReturnDataに格納※LINQの構文ではTrimを入れられない
                        For count As Integer = 0 To TempListOfList.Count - 1 Step 1
                            ' OR starts from the empty ReturnData, so the result is every row
                            ' matching at least one condition, and no conditions at all give an
                            ' empty result; any KensakuJyoken other than exactly " AND " takes
                            ' this branch.
                            ReturnData = ReturnData.Union(TempListOfList(count)).ToList()
                        Next
                    End If
                End If

                '台帳完了済を対象外にする場合のみ
                If gamenInfoList.TaishoKaikNenOnly = True Then

                    ' Applies after both first display and search, keeping only rows whose
                    ' Kaik_nend is at least the NCJ_NENDO constant converted to an integer.
                    ReturnData = ReturnData.Where(Function(i) i.Kaik_nend >= CInt(NCJConst.NCJ_NENDO)).Select(Function(i) i).ToList
                End If

                '並び順は､介護番号・受給者氏名の昇順、介護年度の降順とする
                ReturnData =
                    ReturnData.Select(Function(i As T500_idx) i) _
                             .OrderBy(Function(i As T500_idx) i.Kain_no) _
                             .ThenBy(Function(i As T500_idx) i.Jgynusi_mei) _
                             .ThenByDescending(Function(i As T500_idx) i.Kaik_nend).ToList()

                '戻り値
                Return ReturnData

            Catch ex As BRASystemException
                ' Exceptions already converted by lower layers pass through without being logged
                ' again.
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(MethodName, ex, "ZZM499E", Nothing)
                ' The original exception is written to the log only; callers receive just the
                ' message code.
                Throw New BRASystemException("ZZM499E", Nothing)

            Finally
                ' Runs on both success and failure, so every start entry has a matching end entry.
                _logger.WriteInfoLog(MethodName, "METHOD_END", Nothing, Nothing)

            End Try

        End Function

        ''' <summary>
        ''' インデックスファイル更新処理(訪問状況のみ)
        ''' </summary>
        ''' <param name="indexTbl">インデックスファイルクラス</param>
        ''' <remarks>
        ''' </remarks>
        Public Sub UpdateHtFlg(ByRef indexTbl As T500_idx)

            Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            '共通クラスの生成
            Dim sdfFileCommon As SdfFileCommonFLayer = New SdfFileCommonFLayer

            Try
                _logger.WriteInfoLog(MethodName, "METHOD_START", Nothing, Nothing)

                ' Ht_flg is forced on regardless of its incoming value, and the caller's object
                ' carries the change after the call.
                indexTbl.Ht_flg = True 'Rev3.04 チェックのON/OFFに関わらず常にONとする件 20190415 時点では日次2は関係なし20190709

                '介護予防日常生活支援総合事業費受給者台帳テーブル（索引）
                sdfFileCommon.UpdateT500Idx("EC02", indexTbl)

            Catch ex As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(MethodName, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)

            Finally
                _logger.WriteInfoLog(MethodName, "METHOD_END", Nothing, Nothing)

            End Try

        End Sub

        ''' <summary>
        ''' インデックスファイル更新処理
        ''' </summary>
        ''' <param name="indexTbl">インデックスファイルクラス</param>
        ''' <remarks>
        ''' </remarks>
        Public Sub UpdateIndex(ByRef indexTbl As T500_idx)

            Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            '共通クラスの生成
            Dim sdfFileCommon As SdfFileCommonFLayer = New SdfFileCommonFLayer

            ' Writes the row exactly as passed; unlike UpdateHtFlg no field is changed first.
            Try
                _logger.WriteInfoLog(MethodName, "METHOD_START", Nothing, Nothing)


                '介護予防日常生活支援総合事業費受給者台帳テーブル（索引）
                sdfFileCommon.UpdateT500Idx("EC02", indexTbl)


            Catch ex As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(MethodName, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)

            Finally
                _logger.WriteInfoLog(MethodName, "METHOD_END", Nothing, Nothing)

            End Try

        End Sub

        ''' <summary>
        ''' 基本情報(Khnjh)テーブルのデータを最新化するために削除後再作成
        ''' </summary>
        ''' <param name="indexTbl">インデックスファイルクラス</param>
        Public Sub UpdateKhnjh(ByRef indexTbl As T500_idx)

            Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Dim sdfFileCommon As SdfFileCommonFLayer = New SdfFileCommonFLayer

            ' These flags record what the Finally must undo: a transaction to roll back and an SDF
            ' file to close.
            Dim tran As SqlCeTransaction = Nothing
            Dim committed As Boolean = False
            Dim sdfOpened As Boolean = False
            Dim T000 As T000_khnjh = Nothing

            ' The user settings are read before any work and written back in the Finally whether
            ' or not the update succeeds.
            Dim UserData As UserXmlList = Cylelix.BRA.Nichijou.Common.BRAUserXml.GetUserXml

            Try
                _logger.WriteInfoLog(MethodName, "METHOD_START", Nothing, Nothing)

                '対象ファイル名取得
                Dim seikyuMeisaiTbl As String = indexTbl.Trkm_mei

                ' The master-side path is resolved from Trkm_mei and passed with File_mei to open
                ' the target SDF file.
                Dim detailPath As String

                '保険者ファイルパス取得(マスター側パスを取得)
                detailPath = sdfFileCommon _
                            .GetMasterAbsolutePath(seikyuMeisaiTbl)

                '対象SDFファイルを開く()
                sdfFileCommon.OpenKkSdfFile(Nothing, seikyuMeisaiTbl, detailPath, indexTbl.File_mei, Nothing)
                ' Set only after the open succeeds, so the Finally never tries to close a file
                ' that failed to open.
                sdfOpened = True

                'トランザクション開始
                tran = DBConnection.BeginTransaction()
                ' The data layer runs on the transaction just started, so the delete and insert
                ' below commit or roll back together.
                Dim Dlayer As T000khnjhDLayer = New T000khnjhDLayer("EC02", tran)
                Dim OutInfo = Dlayer.SelectT000khnjh01List()
                Dim T000Data As List(Of T000_khnjh) = OutInfo.T000_khnjhlist
                ' Only the first record is used; an empty result throws on this index and is
                ' reported as "ZZM499E".
                T000 = T000Data(0)
                If T000 IsNot Nothing Then
                    ' The index row's Ssk_cd and Bk_mei are copied into the record's two name
                    ' fields.
                    T000.Hnnendz_kbn_mei = indexTbl.Ssk_cd
                    T000.Yknendz_kbn_mei = indexTbl.Bk_mei
                End If
                ' The record is stamped with the current time and logged-in user as part of the
                ' rewrite.
                T000.Sishksn_date = System.DateTime.Now
                T000.Sishksnusr_mei = UserInfo.UserId

                ' The record is replaced by a delete followed by an insert of the edited copy; a
                ' failure between them is undone by the rollback in the Finally.
                Dlayer.DeleteT000khnjh()

                Dim t000InData As New T000khnjhDLayer_InsertT000khnjhIn
                t000InData.T000_khnjh = T000

                Dlayer.InsertT000khnjh(t000InData)

                'コミット
                tran.Commit()
                ' Set straight after Commit so the Finally does not roll back a finished
                ' transaction.
                committed = True

                'SDFファイルクローズ
                sdfFileCommon.CloseKkSdfFile(Nothing, indexTbl, T000, False)
                ' Cleared after the normal close so the Finally does not close the file a second
                ' time.
                sdfOpened = False

            Catch ex As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(MethodName, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)

            Finally
                ' Cleanup has its own Try so a failing rollback or close is only logged and does
                ' not replace the exception already being thrown.
                Try
                    If tran IsNot Nothing Then
                        If Not committed Then tran.Rollback()
                        tran.Dispose()
                    End If
                    ' On the error path T000 is passed as it stands, which is Nothing if the
                    ' failure came before the record was read.
                    If sdfOpened Then sdfFileCommon.CloseKkSdfFile(Nothing, indexTbl, T000, False)
                Catch ex2 As Exception
                    _logger.WriteErrorLog(MethodName, ex2, "ZZM499E", Nothing)
                End Try
                ' Restores the snapshot taken at the start, on success and on failure alike.
                Cylelix.BRA.Nichijou.Common.BRAUserXml.SetUserXml(UserData)
                _logger.WriteInfoLog(MethodName, "METHOD_END", Nothing, Nothing)

            End Try

        End Sub

        ''' <summary>
        ''' インデックス検索件数取得
        ''' </summary>
        ''' <param name="fileName">ファイル名</param>
        ''' <param name="filePath">パス</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SearchIdxTblKsnCnt(ByRef fileName As String, ByRef filePath As String) As Integer

            Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Dim sdfFileCommon As New SdfFileCommonFLayer

            Try
                _logger.WriteInfoLog(MethodName, "METHOD_START", Nothing, Nothing)

                ' The row is looked up by file name and path; neither ByRef argument is changed
                ' here.
                Dim data As T500_idx = sdfFileCommon.SearchT500IdxByKey("EC02", fileName, filePath)

                '該当結果が0件の時は-1を返却する
                If data IsNot Nothing Then
                    ' Ksn_cnt is converted to an integer and returned as stored.
                    Return Convert.ToInt32(data.Ksn_cnt)
                Else
                    ' -1 separates "no index row" from a row whose count is 0.
                    Return -1
                End If

            Catch ex As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(MethodName, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)

            Finally
                _logger.WriteInfoLog(MethodName, "METHOD_END", Nothing, Nothing)

            End Try

        End Function

        ''' <summary>
        ''' 日付型の時間部分を削除し、年月日だけにする(MMPToolの日付、年月のQuery判定のため)
        ''' </summary>
        ''' <param name="checkedDate">チェック対象の日付</param>
        ''' <returns>変換後の日付</returns>
        Private Function FormatDate(ByVal checkedDate As Date) As Date
            Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(MethodName, "METHOD_START", Nothing, Nothing)

                Dim newDate As Date
                ' Round-tripping through "yyyy/MM/dd" text drops the time, e.g. 15:30 on some day
                ' becomes midnight of that day; the separator and the parse both follow the
                ' current culture.
                newDate = Convert.ToDateTime(checkedDate.ToString("yyyy/MM/dd"))
                '戻り値
                Return newDate

            Catch ex As Exception
                'エラーログ出力は呼び出し元で実施
                Throw ex
            Finally
                ' This runs once per row per date comparison, so a date search writes two log
                ' lines for each row checked.
                _logger.WriteInfoLog(MethodName, "METHOD_END", Nothing, Nothing)

            End Try
        End Function

    End Class


End Namespace
