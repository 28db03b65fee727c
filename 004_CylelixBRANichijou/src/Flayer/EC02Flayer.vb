' Reads the index table records of the "EC02" function through SdfFileCommonFLayer and filters
' them by the screen's search conditions. It also marks one record as pasted, deletes a record by
' file name and path, and reads a record's count by the same key. Each public method makes its own
' SdfFileCommonFLayer and logs its start and end. A BRASystemException is passed on unchanged,
' while any other exception is logged and replaced by a BRASystemException with code ZZM499E. The
' search builds one list per given condition, then joins the lists by intersection or union, can
' limit them to the target fiscal year, and sorts the result.
Imports Cylelix.BRA.Common.Common
Imports BRKSCommon.Common
Imports Cylelix.BRA.Nichijou.Common

Namespace Flayer
''' <summary>
'''  機能名:完熟データ確認機能 EC02の F層
''' </summary>
''' <remarks></remarks>
Public Class EC02FLayer

    ''' <summary>
    ''' One logger, named after the declaring type, is shared by every method of the instance, so
    ''' all log lines carry this class name.
    ''' </summary>
    Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    ''' <summary>
    '''インデックステーブルから、全データを取得する
    ''' </summary>
    ''' <param name="gamenInfoList"> 業務に渡す画面情報</param>
    ''' <returns>綴り込み候補データリスト</returns>
    ''' <remarks></remarks>
    Public Function SearchIndexTblData(ByVal gamenInfoList As EC01List) As List(Of T500_idx)
        Const METHODNAME As String = NameOf(SearchIndexTblData)
        ' Reused by the three range conditions below; each range sets it from its own start value
        ' before reading it.
        Dim bFlag As Boolean = True
        Dim sdfLayer As New SdfFileCommonFLayer
        Dim srchResult As List(Of T500_idx)
        Dim iDxTblData As List(Of T500_idx)
        Dim iDxTblData4 As List(Of T500_idx)
        Dim KaikNen As List(Of T500_idx)
        Dim JgynnusiMei As List(Of T500_idx)
        Dim KainNo As List(Of T500_idx)
        Dim SisKsnYMD As List(Of T500_idx)
        Dim SskCd As List(Of T500_idx)
        Dim TrkmMei As List(Of T500_idx)
        Dim kikanStt As Date = New Date
        Dim kikanEnd As Date = New Date
        Try
            _logger.WriteInfoLog(METHODNAME, "METHOD_START")

            '返却値の初期化
            srchResult = New List(Of T500_idx)
            ' Starts empty so that OR mode unions onto nothing. With no conditions, OR mode then
            ' returns an empty list, while AND mode (which starts from all records) returns
            ' everything.
            iDxTblData4 = New List(Of T500_idx)
            '検索条件をリストに格納で、Listの数により、検索の有無を判断
            Dim jyokenList As New List(Of List(Of T500_idx))

            'インデックステーブルから全件の検索を行う
            iDxTblData = sdfLayer.SearchT500IdxAll("EC02")

            ' On the first screen load every filter is skipped. Only the year limit and the sort
            ' further down still apply.
            If gamenInfoList.FormLoadFlag Then
                '開催年度数1取得の為、全てごと処理する
                iDxTblData4 = iDxTblData
            Else
                KaikNen = New List(Of T500_idx)
                ' An empty string means "no condition", so no list is added to jyokenList. These
                ' screen strings must not be Nothing, because Equals on Nothing throws and the
                ' caller then sees ZZM499E.
                If gamenInfoList.KaikNen.Equals("") Then
                Else
                    KaikNen = (From indx As T500_idx In iDxTblData
                               Where (indx.Kaik_nend) = gamenInfoList.KaikNen
                               Select indx).ToList
                    jyokenList.Add(KaikNen)
                End If

                JgynnusiMei = New List(Of T500_idx)
                If gamenInfoList.JgynusiMei.Equals("") Then
                Else
                    ' Prefix match on the owner name. For example, the input "AB" matches "ABC"
                    ' but not "XAB".
                    JgynnusiMei = (From indx As T500_idx In iDxTblData
                                   Where (indx.Jgynusi_mei).StartsWith(gamenInfoList.JgynusiMei)
                                   Select indx).ToList
                    jyokenList.Add(JgynnusiMei)
                End If

                KainNo = New List(Of T500_idx)
                ' Member numbers are compared as trimmed strings, not as numbers, so ordering is
                ' character by character. For example, with start "100" and no end, "2" and "9"
                ' both pass, because "2" >= "100" as text.
                If gamenInfoList.KainNoStart.Equals("") Then
                    bFlag = False
                Else
                    bFlag = True
                End If
                ' If both bounds are empty, no list is added. If only the end is given, the
                ' end-only query runs and its list is added below.
                If gamenInfoList.KainNoEnd.Equals("") Then
                    If bFlag Then
                        KainNo = (From indx As T500_idx In iDxTblData
                                  Where (indx.Kain_no IsNot Nothing) AndAlso ((indx.Kain_no.Trim()) >= gamenInfoList.KainNoStart)
                                  Select indx).ToList
                        jyokenList.Add(KainNo)
                    End If
                Else
                    If bFlag Then
                        KainNo = (From indx As T500_idx In iDxTblData
                                  Where (indx.Kain_no IsNot Nothing) AndAlso ((indx.Kain_no.Trim()) >= gamenInfoList.KainNoStart) AndAlso ((indx.Kain_no.Trim()) <= gamenInfoList.KainNoEnd)
                                  Select indx).ToList
                    Else
                        KainNo = (From indx As T500_idx In iDxTblData
                                  Where (indx.Kain_no IsNot Nothing) AndAlso ((indx.Kain_no.Trim()) <= gamenInfoList.KainNoEnd)
                                  Select indx).ToList
                    End If
                    jyokenList.Add(KainNo)
                End If

                SisKsnYMD = New List(Of T500_idx)
                If gamenInfoList.SishKsnStartYMD.Equals("") Then
                    bFlag = False
                Else
                    bFlag = True
                    ' Parsed with the current culture; a text that cannot be parsed throws and
                    ' surfaces as ZZM499E.
                    kikanStt = Convert.ToDateTime(gamenInfoList.SishKsnStartYMD)
                End If
                If gamenInfoList.SishKsnEndYMD.Equals("") Then
                    If bFlag Then
                        ' FormatDate drops the time of day from Update_date before comparing.
                        ' Records without an Update_date never match this condition.
                        SisKsnYMD = (From indx As T500_idx In iDxTblData
                                     Where (indx.Update_date.HasValue) AndAlso (FormatDate(Convert.ToDateTime(indx.Update_date)) >= kikanStt)
                                     Select indx).ToList
                        jyokenList.Add(SisKsnYMD)
                    End If
                Else
                    ' The end date is parsed even when the start is empty, because the end-only
                    ' branch needs it.
                    kikanEnd = Convert.ToDateTime(gamenInfoList.SishKsnEndYMD)
                    If bFlag Then
                        ' Since the time is dropped, a record updated at 15:00 on the end day
                        ' still passes the `<= kikanEnd` test.
                        SisKsnYMD = (From indx As T500_idx In iDxTblData
                                     Where (indx.Update_date.HasValue) AndAlso (FormatDate(Convert.ToDateTime(indx.Update_date)) >= kikanStt) AndAlso (FormatDate(Convert.ToDateTime(indx.Update_date)) <= kikanEnd)
                                     Select indx).ToList
                    Else
                        SisKsnYMD = (From indx As T500_idx In iDxTblData
                                     Where (indx.Update_date.HasValue) AndAlso (FormatDate(Convert.ToDateTime(indx.Update_date)) <= kikanEnd)
                                     Select indx).ToList
                    End If
                    jyokenList.Add(SisKsnYMD)
                End If

                SskCd = New List(Of T500_idx)
                ' Same open-ended string range logic as the member number, applied to the trimmed
                ' Ssk_cd.
                If gamenInfoList.SskCdStart.Equals("") Then
                    bFlag = False
                Else
                    bFlag = True
                End If
                If gamenInfoList.SskCdEnd.Equals("") Then
                    If bFlag Then
                        SskCd = (From indx As T500_idx In iDxTblData
                                 Where (indx.Ssk_cd IsNot Nothing) AndAlso ((indx.Ssk_cd.Trim()) >= gamenInfoList.SskCdStart)
                                 Select indx).ToList
                        jyokenList.Add(SskCd)
                    End If
                Else
                    If bFlag Then
                        SskCd = (From indx As T500_idx In iDxTblData
                                 Where (indx.Ssk_cd IsNot Nothing) AndAlso ((indx.Ssk_cd.Trim()) >= gamenInfoList.SskCdStart) AndAlso ((indx.Ssk_cd.Trim()) <= gamenInfoList.SskCdEnd)
                                 Select indx).ToList
                    Else
                        SskCd = (From indx As T500_idx In iDxTblData
                                 Where (indx.Ssk_cd IsNot Nothing) AndAlso ((indx.Ssk_cd.Trim()) <= gamenInfoList.SskCdEnd)
                                 Select indx).ToList
                    End If
                    jyokenList.Add(SskCd)
                End If

                ' Unlike the other conditions, this one is checked with Is Nothing, so an empty
                ' string becomes a real condition that matches only records whose Trkm_mei equals
                ' "".
                If gamenInfoList.TrkmMei Is Nothing Then
                Else
                    TrkmMei = New List(Of T500_idx)
                    TrkmMei = (From indx As T500_idx In iDxTblData
                               Where (indx.Trkm_mei.Equals(gamenInfoList.TrkmMei))
                               Select indx).ToList
                    jyokenList.Add(TrkmMei)
                End If

                'AND検索の場合
                If " AND ".Equals(gamenInfoList.KensakuJyoken) Then
                    iDxTblData4 = iDxTblData
                    For Index As Integer = 0 To jyokenList.Count - 1
                        ' Intersect and Union also remove duplicates. They match records as the
                        ' same objects unless T500_idx overrides equality; this works because
                        ' every condition list was drawn from the same iDxTblData instances.
                        iDxTblData4 = iDxTblData4.Intersect(jyokenList(Index)).ToList
                    Next
                Else
                    ' In OR mode a record kept by several conditions appears once. Example:
                    ' condition lists {A,B} and {B,C} give {A,B,C}.
                    For Index As Integer = 0 To jyokenList.Count - 1
                        iDxTblData4 = iDxTblData4.Union(jyokenList(Index)).ToList
                    Next
                End If
            End If

            ' This limit runs after both the first-load path and the filtered path, and keeps only
            ' years at or above the value of NCJConst.NCJ_NENDO converted to an integer.
            If gamenInfoList.TaishoKaikNenOnly = True Then
                '対象開催年度を絞る
                iDxTblData4 = (From indx As T500_idx In iDxTblData4
                               Where (indx.Kaik_nend >= CInt(NCJConst.NCJ_NENDO))
                               Select indx).ToList
            End If

            '(4)ソート
            iDxTblData4 = (From indx As T500_idx In iDxTblData4
                           Order By (indx.Kain_no), (indx.Jgynusi_mei), (indx.Kaik_nend) Descending
                           Select indx).ToList

            ' The list is sorted by member number, then owner name, both ascending, then fiscal
            ' year descending; the Descending keyword applies to the last key only.
            Return iDxTblData4

        Catch exp As BRASystemException
            ' Exceptions that already carry a system code keep it; only unexpected exceptions are
            ' logged here and replaced with ZZM499E.
            Throw
        Catch exp As Exception
            _logger.WriteErrorLog(METHODNAME, exp, "ZZM499E")
            Throw New BRASystemException("ZZM499E")
        Finally
            ' Runs on success and on failure, so every METHOD_START has a matching METHOD_END.
            _logger.WriteInfoLog(METHODNAME, "METHOD_END")
        End Try
    End Function

    ''' <summary>
    '''インデックステーブルを更新する
    ''' </summary>
    ''' <param name="indexTbl"> インデックステーブルレコード </param>
    ''' <remarks></remarks>
    Public Sub UpdateHtFlg(ByRef indexTbl As T500_idx)
        Const METHODNAME As String = NameOf(UpdateHtFlg)

        ' The flag is set on the caller's own object before it is written. If UpdateT500Idx fails,
        ' that object still shows Ht_flg as True although the table was not updated.
        Dim sdfLayer As New SdfFileCommonFLayer
        Try
            _logger.WriteInfoLog(METHODNAME, "METHOD_START")

            '貼付済みフラグをtrue
            indexTbl.Ht_flg = True
            'インデックステーブル更新
            sdfLayer.UpdateT500Idx("EC02", indexTbl)

        Catch exp As BRASystemException
            Throw
        Catch exp As Exception
            _logger.WriteErrorLog(METHODNAME, exp, "ZZM499E")
            Throw New BRASystemException("ZZM499E")
        Finally
            _logger.WriteInfoLog(METHODNAME, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    '''インデックステーブルを物理削除する
    ''' </summary>
    ''' <param name="fileName"> ファイル名 </param>
    ''' <param name="filePath"> ファイルパス </param>
    ''' <remarks></remarks>
    Public Sub DeleteIndexTbl(ByRef fileName As String, ByRef filePath As String)
        Const METHODNAME As String = NameOf(DeleteIndexTbl)

        Dim sdfLayer As New SdfFileCommonFLayer
        ' Removes the "EC02" index record whose file name and file path match the arguments.
        Try
            _logger.WriteInfoLog(METHODNAME, "METHOD_START")

            '削除処理
            sdfLayer.DeleteT500Idx("EC02", fileName, filePath)
        Catch exp As BRASystemException
            Throw
        Catch exp As Exception
            _logger.WriteErrorLog(METHODNAME, exp, "ZZM499E")
            Throw New BRASystemException("ZZM499E")
        Finally
            _logger.WriteInfoLog(METHODNAME, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 一覧データのインデックスに該当するファイル一覧の件数を返す
    ''' </summary>
    ''' <param name="fileName">綴込みファイル名</param>
    ''' <param name="filePath">綴込みファイルパス</param>
    ''' <remarks></remarks>
    Public Function SearchIdxTblKsnCnt(ByRef fileName As String, ByRef filePath As String) As Integer
        Const METHODNAME As String = NameOf(SearchIdxTblKsnCnt)
        Dim sdfLayer As New SdfFileCommonFLayer
        Dim iDxTblData As T500_idx
        Try
            _logger.WriteInfoLog(METHODNAME, "METHOD_START")

            'インデックステーブルの件数取得
            iDxTblData = sdfLayer.SearchT500IdxByKey("EC02", fileName, filePath)

            ' Returns -1 when no record has this file name and path, so callers can tell "no
            ' record" from a stored count of 0.
            If Not iDxTblData Is Nothing Then
                Return Convert.ToInt32(iDxTblData.Ksn_cnt)
            Else
                Return -1
            End If

        Catch exp As BRASystemException
            Throw
        Catch exp As Exception
            _logger.WriteErrorLog(METHODNAME, exp, "ZZM499E")
            Throw New BRASystemException("ZZM499E")
        Finally
            _logger.WriteInfoLog(METHODNAME, "METHOD_END")
        End Try
    End Function

    ''' <summary>
    ''' 入力した日付の書式を整える
    ''' </summary>
    ''' <param name="checkedDate">検査対象の日付</param>
    ''' <returns>整えられた日付</returns>
    ''' <remarks></remarks>
    Private Function FormatDate(checkedDate As DateTime) As DateTime
        Const METHODNAME As String = NameOf(FormatDate)

        ' Each call writes a start and an end log line. The search calls this once or twice per
        ' record per date comparison, so a large table produces many log lines.
        Try
            _logger.WriteInfoLog(METHODNAME, "METHOD_START")

            '日付の書式をyyyy/mm/ddにする
            Dim setDate As DateTime = Convert.ToDateTime(checkedDate.ToString("yyyy/MM/dd"))
            Return setDate

        Catch exp As Exception
            ' Rethrown to the search, whose general catch logs it and turns it into ZZM499E.
            Throw exp
        Finally
            _logger.WriteInfoLog(METHODNAME, "METHOD_END")
        End Try
    End Function

End Class
End Namespace
