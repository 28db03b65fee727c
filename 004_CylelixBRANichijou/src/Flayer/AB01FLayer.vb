' Builds lists of T002_knjkmk rows for list controls in two ways. GetHjKnjkmkTbl picks one of ten
' selector queries on T002knjkmkDLayer from gyshKbn and appends the results of up to three further
' queries chosen by its Boolean arguments. It then removes duplicates and rows with a three-space
' code or an empty name. GetKnjkmkTbl runs a single query, filters its rows in memory by the
' combination of its three flags, and sorts them by four code columns. The two methods share only
' the _logger field and each call creates its own data-layer object, so no call order is needed;
' both log start and end and turn unexpected errors into a BRASystemException carrying ZZM499E.
Imports System.Data.SqlServerCe
Imports System.Reflection
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Nichijou.Common

Namespace Flayer

    ''' <summary>
    ''' リストコントロールのデータソースを作成するFlayerクラスです。
    ''' </summary>
    Partial Public Class AB01FLayer

        ''' <summary>
        ''' ロガー
        ''' </summary>
        ''' <remarks></remarks>
        Private _logger As BRALogger = New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)
        ''' <summary>
        ''' Gets its result in three stages: one base query picked by gyshKbn, optional extra
        ''' queries appended in the fixed order 30, 31, 32, and a final de-duplication and blank
        ''' filter. Because gyshKbn is a Byte, only 1 to 9 have their own branch, and every other
        ''' value from 0 to 255 uses the query 10 branch. For example, gyshKbn = 3 with only
        ''' szgenkaksnFlg True returns the rows of query 03, followed by those rows of query 32 that
        ''' the comparer does not treat as duplicates of earlier rows.
        ''' </summary>
        Public Function GetHjKnjkmkTbl(ByVal gyshKbn As Byte,
                                       ByVal fdsnchntikngFlg As Boolean,
                                       ByVal nogykngFlg As Boolean,
                                       ByVal szgenkaksnFlg As Boolean) As List(Of T002_knjkmk)
            ' Read once through reflection so that the start, end and error log entries all carry
            ' this method's name without a hard-coded string.
            Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name

            ' The Finally block writes METHOD_END whether the method returns normally or throws,
            ' so each METHOD_START entry is paired with an end entry.
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

                ' A single data-layer instance, created with the same "AB01" and Nothing arguments
                ' as in GetKnjkmkTbl, serves the base query and any extra queries made in this
                ' call.
                Dim tbl As T002knjkmkDLayer = New T002knjkmkDLayer("AB01", Nothing)
                ' Every branch of the following If chain assigns this variable, because the Else
                ' branch catches all remaining gyshKbn values, so the extra rows below are always
                ' appended to the list taken from the chosen base query.
                Dim knjkmkList As List(Of T002_knjkmk) = New List(Of T002_knjkmk)

                '業種区分が「農業」の場合
                If gyshKbn = 1 Then

                    ' Each branch follows the same pattern: create that query's own input type,
                    ' set its single flag property to True, call the matching Select method and
                    ' take T002_knjkmklist from its output. Supporting another gyshKbn value means
                    ' adding another branch of this shape before the Else.
                    Dim in1 As T002knjkmkDLayer_SelectT002knjkmk01ListIn = New T002knjkmkDLayer_SelectT002knjkmk01ListIn()

                    '繰越系フラグ
                    in1.Kurors_flg = True

                    '弥生システム項目マスタ（補助科目）テーブルを取得する。
                    Dim out1 As T002knjkmkDLayer_SelectT002knjkmk01ListOut = tbl.SelectT002knjkmk01List(in1)

                    ' Should a query output hold Nothing here, the later AddRange or Distinct call
                    ' throws, and the Catch block reports it as ZZM499E.
                    knjkmkList = out1.T002_knjkmklist

                    '業種区分が「サービス」の場合
                ElseIf gyshKbn = 2 Then

                    Dim in2 As T002knjkmkDLayer_SelectT002knjkmk02ListIn = New T002knjkmkDLayer_SelectT002knjkmk02ListIn()

                    '繰越系フラグ
                    in2.Srvc_flg = True

                    '弥生システム項目マスタ（補助科目）テーブルを取得する。
                    Dim out2 As T002knjkmkDLayer_SelectT002knjkmk02ListOut = tbl.SelectT002knjkmk02List(in2)

                    knjkmkList = out2.T002_knjkmklist

                    '業種区分が「産業廃棄物」の場合
                ElseIf gyshKbn = 3 Then

                    Dim in3 As T002knjkmkDLayer_SelectT002knjkmk03ListIn = New T002knjkmkDLayer_SelectT002knjkmk03ListIn()

                    '産業廃棄物用繰越系フラグ
                    in3.Siz_flg = True

                    '弥生システム項目マスタ（補助科目）テーブルを取得する。
                    Dim out3 As T002knjkmkDLayer_SelectT002knjkmk03ListOut = tbl.SelectT002knjkmk03List(in3)

                    knjkmkList = out3.T002_knjkmklist

                    '業種区分が「建設」の場合
                ElseIf gyshKbn = 4 Then

                    Dim in4 As T002knjkmkDLayer_SelectT002knjkmk04ListIn = New T002knjkmkDLayer_SelectT002knjkmk04ListIn()

                    '建設用繰越系フラグ
                    in4.Knchk_flg = True

                    '弥生システム項目マスタ（補助科目）テーブルを取得する。
                    Dim out4 As T002knjkmkDLayer_SelectT002knjkmk04ListOut = tbl.SelectT002knjkmk04List(in4)

                    knjkmkList = out4.T002_knjkmklist

                    '業種区分が「印刷」の場合
                ElseIf gyshKbn = 5 Then

                    Dim in5 As T002knjkmkDLayer_SelectT002knjkmk05ListIn = New T002knjkmkDLayer_SelectT002knjkmk05ListIn()

                    '印刷用繰越系フラグ
                    in5.Inshk_flg = True

                    '弥生システム項目マスタ（補助科目）テーブルを取得する。
                    Dim out5 As T002knjkmkDLayer_SelectT002knjkmk05ListOut = tbl.SelectT002knjkmk05List(in5)

                    knjkmkList = out5.T002_knjkmklist

                    '業種区分が「飲食店」の場合
                ElseIf gyshKbn = 6 Then

                    Dim in6 As T002knjkmkDLayer_SelectT002knjkmk06ListIn = New T002knjkmkDLayer_SelectT002knjkmk06ListIn()

                    '飲食店用繰越系フラグ
                    in6.Rbyo_flg = True

                    '弥生システム項目マスタ（補助科目）テーブルを取得する。
                    Dim out6 As T002knjkmkDLayer_SelectT002knjkmk06ListOut = tbl.SelectT002knjkmk06List(in6)

                    knjkmkList = out6.T002_knjkmklist

                    '業種区分が「運送業」の場合
                ElseIf gyshKbn = 7 Then

                    Dim in7 As T002knjkmkDLayer_SelectT002knjkmk07ListIn = New T002knjkmkDLayer_SelectT002knjkmk07ListIn()

                    in7.Unso_flg = True

                    '弥生システム項目マスタ（補助科目）テーブルを取得する。
                    Dim out7 As T002knjkmkDLayer_SelectT002knjkmk07ListOut = tbl.SelectT002knjkmk07List(in7)

                    knjkmkList = out7.T002_knjkmklist

                    '業種区分が「不動産」の場合
                ElseIf gyshKbn = 8 Then

                    Dim in8 As T002knjkmkDLayer_SelectT002knjkmk08ListIn = New T002knjkmkDLayer_SelectT002knjkmk08ListIn()

                    '不動産用繰越系フラグ
                    in8.Fdsnchnti_flg = True

                    '弥生システム項目マスタ（補助科目）テーブルを取得する。
                    Dim out8 As T002knjkmkDLayer_SelectT002knjkmk08ListOut = tbl.SelectT002knjkmk08List(in8)

                    knjkmkList = out8.T002_knjkmklist

                    '業種区分が「農工共通」の場合
                ElseIf gyshKbn = 9 Then

                    Dim in9 As T002knjkmkDLayer_SelectT002knjkmk09ListIn = New T002knjkmkDLayer_SelectT002knjkmk09ListIn()

                    '農工共通用繰越系フラグ
                    in9.Nogy_flg = True

                    '弥生システム項目マスタ（補助科目）テーブルを取得する。
                    Dim out9 As T002knjkmkDLayer_SelectT002knjkmk09ListOut = tbl.SelectT002knjkmk09List(in9)

                    knjkmkList = out9.T002_knjkmklist

                Else
                    ' Reached for gyshKbn 0 and for 10 to 255, so an unlisted category value still
                    ' yields the query 10 rows instead of an empty list or an error.
                    Dim inA As T002knjkmkDLayer_SelectT002knjkmk10ListIn = New T002knjkmkDLayer_SelectT002knjkmk10ListIn()

                    inA.Othe_flg = True

                    '弥生システム項目マスタ（補助科目）テーブルを取得する。
                    Dim outA As T002knjkmkDLayer_SelectT002knjkmk10ListOut = tbl.SelectT002knjkmk10List(inA)

                    knjkmkList = outA.T002_knjkmklist
                End If

                '不動産仲介業の設定を取得する場合
                If fdsnchntikngFlg = True Then
                    ' The three flag blocks are independent of each other and of gyshKbn. Any
                    ' combination runs, and with all three True the method makes four queries in
                    ' total, each one appending after the rows already gathered.
                    Dim in30 As T002knjkmkDLayer_SelectT002knjkmk30ListIn = New T002knjkmkDLayer_SelectT002knjkmk30ListIn()

                    '不動産仲介業フラグ
                    in30.Fdsnchntikng_flg = True

                    '弥生システム項目マスタ（補助科目）テーブルを取得する。
                    Dim out30 As T002knjkmkDLayer_SelectT002knjkmk30ListOut = tbl.SelectT002knjkmk30List(in30)

                    ' AddRange appends without checking for rows already present; overlap between
                    ' the base rows and these rows is removed later by Distinct.
                    knjkmkList.AddRange(out30.T002_knjkmklist)
                End If

                '農業の経営の設定を取得する場合
                If nogykngFlg = True Then
                    Dim in31 As T002knjkmkDLayer_SelectT002knjkmk31ListIn = New T002knjkmkDLayer_SelectT002knjkmk31ListIn()

                    in31.Nogykng_flg = True

                    '弥生システム項目マスタ（補助科目）テーブルを取得する。
                    Dim out31 As T002knjkmkDLayer_SelectT002knjkmk31ListOut = tbl.SelectT002knjkmk31List(in31)

                    knjkmkList.AddRange(out31.T002_knjkmklist)
                End If

                '原価償却資産項目を取得する場合
                If szgenkaksnFlg = True Then
                    Dim in32 As T002knjkmkDLayer_SelectT002knjkmk32ListIn = New T002knjkmkDLayer_SelectT002knjkmk32ListIn()

                    in32.Szgenkaksn_flg = True

                    '弥生システム項目マスタ（補助科目）テーブルを取得する。
                    Dim out32 As T002knjkmkDLayer_SelectT002knjkmk32ListOut = tbl.SelectT002knjkmk32List(in32)

                    knjkmkList.AddRange(out32.T002_knjkmklist)
                End If

                ' Distinct keeps the first row of each group that T002KnjkmkComparer treats as
                ' equal and preserves the original order. When a row appears in both the base
                ' result and an extra result, the base copy survives, and the remaining extra rows
                ' keep their 30, 31, 32 order.
                knjkmkList = knjkmkList.Distinct(New T002KnjkmkComparer).ToList()
                ' Runs after de-duplication and drops rows whose Kmk_cd is exactly three spaces or
                ' whose Kmk_mei is empty. VB string comparison treats Nothing as an empty string,
                ' so a Kmk_mei of Nothing is dropped too. A Kmk_cd that is Nothing, empty or two
                ' spaces is kept, because only the three-space value is matched.
                knjkmkList = knjkmkList.Where(
                    Function(k As T002_knjkmk)
                        Return k.Kmk_cd <> "   " AndAlso k.Kmk_mei <> String.Empty
                    End Function).ToList()

                ' The list is returned in gathering order and is not sorted, unlike the results of
                ' GetKnjkmkTbl; an empty list comes back when the queries yield no usable rows.
                Return knjkmkList

            Catch ex As Exception
                ' A BRASystemException raised by a called method is rethrown unchanged with its
                ' own message code and is not logged a second time here.
                If TypeOf ex Is BRASystemException Then
                    Throw
                End If
                ' Any other exception is written to the error log with its details and then
                ' replaced, so callers receive a BRASystemException either way.
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                ' Logged after the return value is fixed or the replacement exception is thrown,
                ' so the end entry follows any ZZM499E error entry.
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
            End Try
        End Function


        ''' <summary>
        ''' Unlike GetHjKnjkmkTbl, this method makes one query and derives every result from the
        ''' same rows in memory; it neither de-duplicates nor drops blank codes, and its result is
        ''' sorted. The branches follow one rule. A False fdsnchntikngFlg excludes Kmk_main_cd 005
        ''' and 009, a False nogykngFlg excludes 006 and 010, and a False szgenkaksnFlg excludes
        ''' Kmk_cd 601 to 603, 605 and 609 to 619. A True fdsnchntikngFlg or nogykngFlg requires the
        ''' matching Fdsnchntikng_flg or Nogykng_flg column to have a value.
        ''' </summary>
        Public Function GetKnjkmkTbl(ByVal fdsnchntikngFlg As Boolean,
                                     ByVal nogykngFlg As Boolean,
                                     ByVal szgenkaksnFlg As Boolean) As List(Of T002_knjkmk)
            Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

                ' Same construction as in GetHjKnjkmkTbl; here the instance serves a single query.
                Dim tbl As T002knjkmkDLayer = New T002knjkmkDLayer("AB01", Nothing)


                ' The query takes no input object. All eight branches below filter this one list,
                ' so changing what a branch returns means changing its predicate, not the query.
                Dim outList As T002knjkmkDLayer_SelectT002knjkmk37ListOut
                '弥生システム項目マスタテーブルを検索し、取得する。
                outList = tbl.SelectT002knjkmk37List()

                ' All three flags False applies every exclusion: main codes 005, 009, 006 and 010
                ' plus the Kmk_cd list, with no requirement on either flag column.
                If fdsnchntikngFlg = False AndAlso nogykngFlg = False AndAlso szgenkaksnFlg = False Then
                    Return outList.T002_knjkmklist.Where(Function(k)
                                                             Return k.Kmk_main_cd <> "005" AndAlso k.Kmk_main_cd <> "009" AndAlso
                                                                 k.Kmk_main_cd <> "006" AndAlso k.Kmk_main_cd <> "010" AndAlso
                                                                 k.Kmk_cd <> "601" AndAlso k.Kmk_cd <> "602" AndAlso k.Kmk_cd <> "603" AndAlso
                                                                 k.Kmk_cd <> "605" AndAlso k.Kmk_cd <> "609" AndAlso k.Kmk_cd <> "610" AndAlso
                                                                 k.Kmk_cd <> "611" AndAlso k.Kmk_cd <> "612" AndAlso k.Kmk_cd <> "613" AndAlso
                                                                 k.Kmk_cd <> "614" AndAlso k.Kmk_cd <> "615" AndAlso k.Kmk_cd <> "616" AndAlso
                                                                 k.Kmk_cd <> "617" AndAlso k.Kmk_cd <> "618" AndAlso k.Kmk_cd <> "619"
                                                         End Function).OrderBy(
                                                            Function(t)
                                                                ' All branches share this sort: Kmk_main_cd, then
                                                                ' Kmk_sub_cd, then Kmk_cd, then Hj_kmk_cd. OrderBy
                                                                ' and ThenBy are stable, so rows equal on all four
                                                                ' keys keep the order the query returned them in.
                                                                Return t.Kmk_main_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Kmk_sub_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Kmk_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Hj_kmk_cd
                                                            End Function).Select(
                                                            Function(t)
                                                                ' This identity Select passes rows through
                                                                ' unchanged; ToList then materialises the filtered,
                                                                ' sorted sequence as a new list for the caller.
                                                                Return t
                                                            End Function).ToList()
                ElseIf fdsnchntikngFlg = True AndAlso nogykngFlg = True AndAlso szgenkaksnFlg = True Then
                    Return outList.T002_knjkmklist.Where(Function(k)
                                                             ' HasValue tests only that the nullable column holds
                                                             ' a value, so a row whose Fdsnchntikng_flg is False
                                                             ' passes just as one whose value is True; only rows
                                                             ' with Nothing in either column are dropped.
                                                             Return k.Fdsnchntikng_flg.HasValue AndAlso k.Nogykng_flg.HasValue
                                                         End Function).OrderBy(
                                                            Function(t)
                                                                Return t.Kmk_main_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Kmk_sub_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Kmk_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Hj_kmk_cd
                                                            End Function).Select(
                                                            Function(t)
                                                                Return t
                                                            End Function).ToList()
                ElseIf fdsnchntikngFlg = True And nogykngFlg = True And szgenkaksnFlg = False Then
                    Return outList.T002_knjkmklist.Where(Function(k)
                                                             Return k.Fdsnchntikng_flg.HasValue AndAlso k.Nogykng_flg.HasValue AndAlso
                                                                 k.Kmk_cd <> "601" AndAlso k.Kmk_cd <> "602" AndAlso k.Kmk_cd <> "603" AndAlso
                                                                 k.Kmk_cd <> "605" AndAlso k.Kmk_cd <> "609" AndAlso k.Kmk_cd <> "610" AndAlso
                                                                 k.Kmk_cd <> "611" AndAlso k.Kmk_cd <> "612" AndAlso k.Kmk_cd <> "613" AndAlso
                                                                 k.Kmk_cd <> "614" AndAlso k.Kmk_cd <> "615" AndAlso k.Kmk_cd <> "616" AndAlso
                                                                 k.Kmk_cd <> "617" AndAlso k.Kmk_cd <> "618" AndAlso k.Kmk_cd <> "619"
                                                         End Function).OrderBy(
                                                            Function(t)
                                                                Return t.Kmk_main_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Kmk_sub_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Kmk_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Hj_kmk_cd
                                                            End Function).Select(
                                                            Function(t)
                                                                Return t
                                                            End Function).ToList()
                ElseIf fdsnchntikngFlg = True AndAlso nogykngFlg = False AndAlso szgenkaksnFlg = True Then
                    ' Covers fdsnchntikngFlg and szgenkaksnFlg True with nogykngFlg False.
                    ' Fdsnchntikng_flg must have a value and main codes 006 and 010 are removed,
                    ' while rows with Kmk_cd 601 to 619 stay because szgenkaksnFlg is True.
                    Return outList.T002_knjkmklist.Where(Function(k)
                                                             Return k.Fdsnchntikng_flg.HasValue AndAlso
                                                                 k.Kmk_main_cd <> "006" AndAlso k.Kmk_main_cd <> "010"
                                                         End Function).OrderBy(
                                                            Function(t)
                                                                Return t.Kmk_main_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Kmk_sub_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Kmk_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Hj_kmk_cd
                                                            End Function).Select(
                                                            Function(t)
                                                                Return t
                                                            End Function).ToList()
                ElseIf fdsnchntikngFlg = False AndAlso nogykngFlg = True AndAlso szgenkaksnFlg = True Then
                    ' Covers nogykngFlg and szgenkaksnFlg True with fdsnchntikngFlg False: main
                    ' codes 005 and 009 are removed and Nogykng_flg must have a value, the mirror
                    ' image of the previous branch.
                    Return outList.T002_knjkmklist.Where(Function(k)
                                                             Return k.Kmk_main_cd <> "005" AndAlso k.Kmk_main_cd <> "009" AndAlso
                                                                 k.Nogykng_flg.HasValue
                                                         End Function).OrderBy(
                                                            Function(t)
                                                                Return t.Kmk_main_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Kmk_sub_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Kmk_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Hj_kmk_cd
                                                            End Function).Select(
                                                            Function(t)
                                                                Return t
                                                            End Function).ToList()
                ElseIf fdsnchntikngFlg = False AndAlso nogykngFlg = False AndAlso szgenkaksnFlg = True Then
                    ' Covers only szgenkaksnFlg True. All four main codes are removed, but rows
                    ' with the listed Kmk_cd values are kept and no flag column is checked. The
                    ' result is the all-False result plus those Kmk_cd rows.
                    Return outList.T002_knjkmklist.Where(Function(k)
                                                             Return k.Kmk_main_cd <> "005" AndAlso k.Kmk_main_cd <> "009" AndAlso
                                                                 k.Kmk_main_cd <> "006" AndAlso k.Kmk_main_cd <> "010"
                                                         End Function).OrderBy(
                                                            Function(t)
                                                                Return t.Kmk_main_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Kmk_sub_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Kmk_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Hj_kmk_cd
                                                            End Function).Select(
                                                            Function(t)
                                                                Return t
                                                            End Function).ToList()
                ElseIf fdsnchntikngFlg = False AndAlso nogykngFlg = True AndAlso szgenkaksnFlg = False Then
                    ' Covers only nogykngFlg True. For example, a row with Kmk_main_cd 006, Kmk_cd
                    ' 100 and Nogykng_flg False is kept: 006 is excluded only when nogykngFlg is
                    ' False, and the column has a value. The same row with Kmk_cd 605 is dropped
                    ' by the list applied while szgenkaksnFlg is False.
                    Return outList.T002_knjkmklist.Where(Function(k)
                                                             Return k.Nogykng_flg.HasValue AndAlso
                                                                 k.Kmk_main_cd <> "005" AndAlso k.Kmk_main_cd <> "009" AndAlso
                                                                 k.Kmk_cd <> "601" AndAlso k.Kmk_cd <> "602" AndAlso k.Kmk_cd <> "603" AndAlso
                                                                 k.Kmk_cd <> "605" AndAlso k.Kmk_cd <> "609" AndAlso k.Kmk_cd <> "610" AndAlso
                                                                 k.Kmk_cd <> "611" AndAlso k.Kmk_cd <> "612" AndAlso k.Kmk_cd <> "613" AndAlso
                                                                 k.Kmk_cd <> "614" AndAlso k.Kmk_cd <> "615" AndAlso k.Kmk_cd <> "616" AndAlso
                                                                 k.Kmk_cd <> "617" AndAlso k.Kmk_cd <> "618" AndAlso k.Kmk_cd <> "619"
                                                         End Function).OrderBy(
                                                            Function(t)
                                                                Return t.Kmk_main_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Kmk_sub_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Kmk_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Hj_kmk_cd
                                                            End Function).Select(
                                                            Function(t)
                                                                Return t
                                                            End Function).ToList()
                Else
                    ' Reached only when fdsnchntikngFlg is True and the other two are False, the
                    ' one combination the conditions above leave. Fdsnchntikng_flg must have a
                    ' value, main codes 006 and 010 are removed, and the Kmk_cd list applies.
                    Return outList.T002_knjkmklist.Where(Function(k)
                                                             Return k.Fdsnchntikng_flg.HasValue AndAlso
                                                                 k.Kmk_main_cd <> "006" AndAlso k.Kmk_main_cd <> "010" AndAlso
                                                                 k.Kmk_cd <> "601" AndAlso k.Kmk_cd <> "602" AndAlso k.Kmk_cd <> "603" AndAlso
                                                                 k.Kmk_cd <> "605" AndAlso k.Kmk_cd <> "609" AndAlso k.Kmk_cd <> "610" AndAlso
                                                                 k.Kmk_cd <> "611" AndAlso k.Kmk_cd <> "612" AndAlso k.Kmk_cd <> "613" AndAlso
                                                                 k.Kmk_cd <> "614" AndAlso k.Kmk_cd <> "615" AndAlso k.Kmk_cd <> "616" AndAlso
                                                                 k.Kmk_cd <> "617" AndAlso k.Kmk_cd <> "618" AndAlso k.Kmk_cd <> "619"
                                                         End Function).OrderBy(
                                                            Function(t)
                                                                Return t.Kmk_main_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Kmk_sub_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Kmk_cd
                                                            End Function).ThenBy(
                                                            Function(t)
                                                                Return t.Hj_kmk_cd
                                                            End Function).Select(
                                                            Function(t)
                                                                Return t
                                                            End Function).ToList()
                End If


            Catch ex As Exception
                ' Same error handling as GetHjKnjkmkTbl. An empty query result simply yields an
                ' empty list, so only thrown exceptions reach this block.
                If TypeOf ex Is BRASystemException Then
                    Throw
                End If
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                ' Also runs after each of the eight Return statements above, so the end entry is
                ' logged once the returned list has been built.
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
            End Try
        End Function

    End Class
End Namespace
