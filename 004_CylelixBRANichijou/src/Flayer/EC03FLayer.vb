' Searches, flags, deletes and reads counts of the index records that SdfFileCommonFLayer keeps
' under the key "EC03". SearchIndexTblData loads every record once, builds one filtered list for
' each screen condition that was filled in, then joins the lists by intersection or union and
' sorts the result. UpdateHtFlg, DeleteIndexTbl and SearchIdxTblKsnCnt each pass a single record,
' or its file name and path, to the same storage layer. Every public method logs its start and
' end. Each one passes BRASystemException through without logging it, and logs any other exception
' before replacing it with BRASystemException "ZZM499E".
Imports BRCommon.Common
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Entity
Imports Cylelix.BRA.Common.XMLSerialize
Imports Cylelix.BRA.Nichijou.Common

Namespace Flayer
Public Class EC03FLayer

    ''' <summary>
    ''' Shared by all methods; the log source is the class name, read through reflection.
    ''' </summary>
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name)

    ''' <summary>
    ''' Returns the EC03 index records that match the screen conditions in gamenInfoList. Each
    ''' filled condition adds one list to searchConditionsList. Every such list is filtered from the
    ''' full list, not from earlier results, so the combining step at the end decides whether
    ''' conditions narrow or widen the result.
    ''' </summary>
    Public Function SearchIndexTblData(ByVal gamenInfoList As EC01List) As List(Of T500_idx)

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        ' Reused by the three range conditions to record whether the start bound was given; each
        ' range sets it again before using it.
        Dim isExistAndFlag As Boolean = True

        Dim sdfFLayer As New SdfFileCommonFLayer

        ' These keep Date's default value unless the screen supplies the bound, and only supplied
        ' bounds are compared.
        Dim SishKsnStartYMD As New Date
        Dim SishKsnEndYMD As New Date

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' searchT500IdxList starts empty, which matters for the union branch below.
            Dim allT500IdxList As New List(Of T500_idx)
            Dim searchT500IdxList As New List(Of T500_idx)
            Dim searchConditionsList As New List(Of List(Of T500_idx))

            '全件取得する
            allT500IdxList = sdfFLayer.SearchT500IdxAll("EC03")

            ' On first display no condition is applied, and the full list goes straight to the
            ' year filter and the sort.
            If gamenInfoList.FormLoadFlag = True Then
                '検索条件がない場合(初期表示処理)
                '全件取得したリストを返す

                searchT500IdxList = allT500IdxList

            Else

                Dim searchTblKaiteiNendoList As New List(Of T500_idx)
                ' An empty string means the condition is not set; otherwise the year must match
                ' exactly.
                If "".Equals(gamenInfoList.KaikNen) Then
                    '検索条件がない場合
                Else
                    searchTblKaiteiNendoList = (From IndexTbl In allT500IdxList _
                                                         Where IndexTbl.Kaik_nend = gamenInfoList.KaikNen _
                                                         Select IndexTbl).ToList
                    searchConditionsList.Add(searchTblKaiteiNendoList)
                End If

                Dim searchTblJgyNsMeiList As New List(Of T500_idx)
                If "".Equals(gamenInfoList.JgynusiMei) Then
                    '検索条件がない場合
                Else
                    ' Prefix match: an input of "AB" keeps only names that begin with "AB".
                    searchTblJgyNsMeiList = (From IndexTbl In allT500IdxList _
                                                         Where IndexTbl.Jgynusi_mei.StartsWith(gamenInfoList.JgynusiMei) _
                                                         Select IndexTbl).ToList
                    searchConditionsList.Add(searchTblJgyNsMeiList)
                End If

                Dim searchTblKainNoList As New List(Of T500_idx)
                ' A range condition is added when either bound is set, and a missing bound leaves
                ' that side open.
                If "".Equals(gamenInfoList.KainNoStart) Then
                    isExistAndFlag = False
                Else
                    isExistAndFlag = True
                End If

                If "".Equals(gamenInfoList.KainNoEnd) Then
                    '終了条件なし
                    If isExistAndFlag = True Then
                        ' Bounds are compared as trimmed strings, not as numbers. With start "10",
                        ' a Kain_no of "9" is kept, because "9" sorts after "10". Records with no
                        ' Kain_no never match.
                        searchTblKainNoList = (From IndexTbl In allT500IdxList _
                                               Where IndexTbl.Kain_no IsNot Nothing AndAlso Not IndexTbl.Kain_no.Trim() < gamenInfoList.KainNoStart _
                                               Select IndexTbl).ToList
                        searchConditionsList.Add(searchTblKainNoList)
                    End If
                Else
                    '終了条件あり
                    If isExistAndFlag = True Then
                        ' Both bounds are inclusive (not below start and not above end), so start
                        ' "0100" and end "0200" keep "0100", "0150" and "0200".
                        searchTblKainNoList = (From IndexTbl In allT500IdxList _
                                               Where IndexTbl.Kain_no IsNot Nothing AndAlso Not IndexTbl.Kain_no.Trim() < gamenInfoList.KainNoStart AndAlso Not IndexTbl.Kain_no.Trim() > gamenInfoList.KainNoEnd _
                                               Select IndexTbl).ToList
                    Else
                        ' Only the end bound is set here, so every Kain_no up to and including it
                        ' matches.
                        searchTblKainNoList = (From IndexTbl In allT500IdxList _
                                               Where IndexTbl.Kain_no IsNot Nothing AndAlso Not IndexTbl.Kain_no.Trim() > gamenInfoList.KainNoEnd _
                                               Select IndexTbl).ToList
                    End If
                    searchConditionsList.Add(searchTblKainNoList)
                End If

                Dim searchTblSishKsnStartList As New List(Of T500_idx)
                ' The update-date range follows the same rules as the Kain_no range but compares
                ' dates.
                If "".Equals(gamenInfoList.SishKsnStartYMD) Then
                    isExistAndFlag = False
                Else
                    isExistAndFlag = True
                    ' Screen text is parsed with Convert.ToDateTime under the current culture's
                    ' date format. Text it cannot read throws and ends as ZZM499E.
                    SishKsnStartYMD = Convert.ToDateTime(gamenInfoList.SishKsnStartYMD)
                End If

                If "".Equals(gamenInfoList.SishKsnEndYMD) Then
                    '終了条件なし
                    If isExistAndFlag = True Then
                        ' FormatDate cuts each Update_date to midnight before it is compared, so a
                        ' record updated at any hour of a bound day falls inside the range.
                        searchTblSishKsnStartList = (From IndexTbl In allT500IdxList _
                                                     Where IndexTbl.Update_date IsNot Nothing AndAlso Not FormatDate(Convert.ToDateTime(IndexTbl.Update_date)) < SishKsnStartYMD _
                                                     Select IndexTbl).ToList
                        searchConditionsList.Add(searchTblSishKsnStartList)
                    End If
                Else
                    '終了条件あり
                    SishKsnEndYMD = Convert.ToDateTime(gamenInfoList.SishKsnEndYMD)
                    If isExistAndFlag = True Then
                        ' FormatDate can run twice per record here, and each call writes its own
                        ' start and end log lines.
                        searchTblSishKsnStartList = (From IndexTbl In allT500IdxList _
                                                     Where IndexTbl.Update_date IsNot Nothing AndAlso Not FormatDate(Convert.ToDateTime(IndexTbl.Update_date)) < SishKsnStartYMD AndAlso Not FormatDate(Convert.ToDateTime(IndexTbl.Update_date)) > SishKsnEndYMD _
                                                     Select IndexTbl).ToList
                    Else
                        searchTblSishKsnStartList = (From IndexTbl In allT500IdxList _
                                                     Where IndexTbl.Update_date IsNot Nothing AndAlso Not FormatDate(Convert.ToDateTime(IndexTbl.Update_date)) > SishKsnEndYMD _
                                                     Select IndexTbl).ToList
                    End If
                    searchConditionsList.Add(searchTblSishKsnStartList)
                End If

                ' Same open-ended range logic as Kain_no, applied to the trimmed Ssk_cd string.
                Dim searchTblSkmCdList As New List(Of T500_idx)
                If "".Equals(gamenInfoList.SskCdStart) Then
                    '検索条件がない場合
                    isExistAndFlag = False
                Else
                    isExistAndFlag = True
                End If

                If "".Equals(gamenInfoList.SskCdEnd) Then
                    '終了条件なし
                    If isExistAndFlag = True Then
                        searchTblSkmCdList = (From IndexTbl In allT500IdxList _
                                              Where IndexTbl.Ssk_cd IsNot Nothing AndAlso Not IndexTbl.Ssk_cd.Trim() < gamenInfoList.SskCdStart _
                                              Select IndexTbl).ToList
                        searchConditionsList.Add(searchTblSkmCdList)
                    End If

                Else
                    '終了条件あり
                    If isExistAndFlag = True Then
                        searchTblSkmCdList = (From IndexTbl In allT500IdxList _
                                              Where IndexTbl.Ssk_cd IsNot Nothing AndAlso Not IndexTbl.Ssk_cd.Trim() < gamenInfoList.SskCdStart AndAlso Not IndexTbl.Ssk_cd.Trim() > gamenInfoList.SskCdEnd _
                                              Select IndexTbl).ToList
                    Else
                        searchTblSkmCdList = (From IndexTbl In allT500IdxList _
                                              Where IndexTbl.Ssk_cd IsNot Nothing AndAlso Not IndexTbl.Ssk_cd.Trim() > gamenInfoList.SskCdEnd _
                                              Select IndexTbl).ToList
                    End If
                    searchConditionsList.Add(searchTblSkmCdList)
                End If

                ' Only Nothing skips this condition. An empty string still filters, keeping
                ' records whose Trkm_mei equals it exactly.
                If gamenInfoList.TrkmMei Is Nothing Then
                    '検索条件がない場合
                Else

                    Dim searchData As New List(Of T500_idx)

                    searchData = (From IndexTbl In allT500IdxList _
                                  Where IndexTbl.Trkm_mei.Equals(gamenInfoList.TrkmMei) _
                                  Select IndexTbl).ToList
                    searchConditionsList.Add(searchData)
                End If

                ' AND starts from the full list and intersects it with each condition list, so
                ' with no conditions every record is returned. Any other value unions the lists
                ' into the initially empty searchT500IdxList, so with no conditions nothing is
                ' returned. Both ways match records because every condition list holds elements
                ' taken from allT500IdxList.
                If " AND ".Equals(gamenInfoList.KensakuJyoken) Then

                    searchT500IdxList = allT500IdxList

                    For i As Integer = 0 To searchConditionsList.Count - 1
                        searchT500IdxList = (searchT500IdxList.Intersect(searchConditionsList(i))).ToList()
                    Next

                Else

                    ' A record that matches several conditions appears only once, since Union
                    ' drops duplicates.
                    For i As Integer = 0 To searchConditionsList.Count - 1
                        '１件でも検索条件にヒットしたらリストに追加
                        searchT500IdxList = (searchT500IdxList.Union(searchConditionsList(i))).ToList()
                    Next

                End If

            End If

            ' Runs after either branch, including first display. It keeps records whose Kaik_nend
            ' is at least NCJ_NENDO converted to Integer.
            If gamenInfoList.TaishoKaikNenOnly = True Then
                searchT500IdxList = (From idx In searchT500IdxList _
                                     Where idx.Kaik_nend >= CInt(NCJConst.NCJ_NENDO) _
                                     Select idx).ToList
            End If

            'Kain_no、Jgynusi_meiの昇順、Kaik_nendの降順に並べる
            Dim ret As List(Of T500_idx) = (From data In searchT500IdxList _
                   Select data _
                   Order By data.Kain_no, data.Jgynusi_mei, data.Kaik_nend Descending).ToList

            '取得したTBLデータを返す
            Return ret

        Catch ex As BRASystemException
            'エラーログの出力はここではしない
            Throw
        Catch ex As Exception
            'ログの出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            ' The original exception goes only to the log; the caller receives just the message
            ' code.
            Throw New BRASystemException("ZZM499E")
        Finally
            '処理終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

    End Function

    ''' <summary>
    ''' Sets Ht_flg to True and writes that one record back under EC03. The flag is set on the
    ''' caller's object before the write, so if the write fails the object still shows True.
    ''' </summary>
    Public Sub UpdateHtFlg(ByRef indexTbl As T500_idx)

        '処理の名前をフィールドにセット
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Dim sdfFLayer As New SdfFileCommonFLayer

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            indexTbl.Ht_flg = True

            '1レコードの更新を行う
            sdfFLayer.UpdateT500Idx("EC03", indexTbl)

        Catch ex As BRASystemException
            'エラーログの出力はここではしない
            Throw
        Catch ex As Exception
            'ログの出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            Throw New BRASystemException("ZZM499E")
        Finally
            '処理終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

    End Sub

    ''' <summary>
    ''' Removes the single EC03 index record keyed by file name and path; both values are passed on
    ''' unchanged.
    ''' </summary>
    Public Sub DeleteIndexTbl(ByRef fileName As String, ByRef filePath As String)

        '処理の名前をフィールドにセット
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim sdfFLayer As New SdfFileCommonFLayer

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            '1レコードの削除を行う
            sdfFLayer.DeleteT500Idx("EC03", fileName, filePath)


        Catch ex As BRASystemException
            'エラーログの出力はここではしない
            Throw
        Catch ex As Exception
            'ログの出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            Throw New BRASystemException("ZZM499E")
        Finally
            '処理終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

    End Sub

    ''' <summary>
    ''' Returns the record's Ksn_cnt as an Integer, or -1 when no record has this file name and
    ''' path. The -1 keeps a missing record apart from a count of zero.
    ''' </summary>
    Public Function SearchIdxTblKsnCnt(ByRef fileName As String, ByRef filePath As String) As Integer

        Dim ksnCnt As Integer

        '処理の名前をフィールドにセット
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim sdfFLayer As New SdfFileCommonFLayer

        Dim indexTbl As T500_idx
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            '1レコードの検索を行う
            indexTbl = sdfFLayer.SearchT500IdxByKey("EC03", fileName, filePath)

            If indexTbl IsNot Nothing Then
                ksnCnt = Convert.ToInt32(indexTbl.Ksn_cnt)
            Else
                ksnCnt = -1
            End If

            Return ksnCnt

        Catch ex As BRASystemException
            'エラーログの出力はここではしない
            Throw
        Catch ex As Exception
            'ログの出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            Throw New BRASystemException("ZZM499E")
        Finally
            '処理終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function

    ''' <summary>
    ''' Drops the time of day by formatting the date as yyyy/MM/dd and parsing it back, so any two
    ''' times on the same day compare equal.
    ''' </summary>
    Private Function FormatDate(ByVal checkedDate As Date) As Date

        '処理の名前をフィールドにセット
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Dim retDate As Date

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            retDate = Convert.ToDateTime(checkedDate.ToString("yyyy/MM/dd"))

            Return retDate
        Catch ex As Exception
            ' Errors go back to SearchIndexTblData, which logs them and raises ZZM499E.
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

    End Function


End Class
End Namespace
