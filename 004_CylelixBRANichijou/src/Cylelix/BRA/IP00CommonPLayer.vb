' Finds T001_swk records that repeat the same account codes, sub-account codes and amounts, and
' returns them grouped and tagged. GetIP00SwkDataList loads the records for the period held in a
' session object. It keeps those whose Fti_jh_kbn is 1 or 3 and groups them by a key that widens
' with two flags: Denp_date when dateCheckFlag is set, and Krkt_z_kbn and Kskt_z_kbn when
' syhiKbnCheckFlag is set. Each group with more than one member is looked up again in the full
' list to recover its own records. Those records are wrapped in JfkswkList entries and tagged 0 or
' 1 in turn, so that neighbouring groups can be told apart.
Option Explicit On

Imports Cylelix.BRA.Nichijou
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer


Namespace Global.Cylelix.BRA

''' <summary>
''' Holds a logger and one query method and keeps no other state between calls, so each call
''' rebuilds its result from the session and a fresh search.
''' </summary>
Public Class IP00CommonPLayer

    ''' <summary>
    ''' Named from the declaring type, so every log line written here carries the class name as its
    ''' source.
    ''' </summary>
    Dim _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    ''' <summary>
    ''' 科目待避日計仕訳データで取得する。
    ''' </summary>
    ''' <param name="dateCheckFlag">日別金額考慮チェック状態</param>
    ''' <param name="syhiKbnCheckFlag">消費税区分考慮チェック状態</param>
    ''' <param name="gamenId">画面ID</param>
    ''' <returns>科目待避日計仕訳データリスト</returns>
    Public Function GetIP00SwkDataList(ByVal dateCheckFlag As Boolean, ByVal syhiKbnCheckFlag As Boolean, ByVal gamenId As String) As List(Of JfkswkList)
        ' メソッド名称取得
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim khnjhTbl As New T000_khnjh
        Dim nichijouCommon = New NichijouCommonFLayer
        ' Key values of the group being expanded, copied out of getSWkList(i) so the re-query
        ' filters compare against plain locals. They are reassigned for every duplicate group.
        ' krktZKbn and ksktZKbn are set only in branches where the matching field has a value.
        Dim krktKmkCd As String
        Dim krktHjKmkCd As String
        Dim ksktKmkCd As String
        Dim ksktHjKmkCd As String
        Dim krktKmkKngk As Decimal
        Dim ksktKmkKngk As Decimal
        Dim denpDate As DateTime
        Dim krktZKbn As Integer
        Dim ksktZKbn As Integer
        Try
            _logger.WriteInfoLog(MethodName, "METHOD_START", Nothing, Nothing)

            ' Result list that grows one entry per record of each repeated group, in group order.
            Dim lstJfkswkList As New List(Of JfkswkList)

            Dim getSWkList As New List(Of T001_swk)
            Dim JfkData As JfkswkList
            ' Tag given to every record of the current group; it flips between 0 and 1 from one
            ' emitted group to the next.
            Dim groupKbn As Integer

            ' The period bounds come from the T000_khnjh object stored in the session under
            ' NCJ.IF_KhnjhTbl. That entry must be present before this method runs, because its two
            ' date fields are read straight away.
            khnjhTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            ' Kaiszndksete_date and Kaikkknend_date are passed as the two dates and gamenId is
            ' forwarded unchanged. The returned list is the single source for both the grouping
            ' and the later re-queries.
            Dim l1T001_swk = nichijouCommon.SearchSwkList(Convert.ToDateTime(khnjhTbl.Kaiszndksete_date), Convert.ToDateTime(khnjhTbl.Kaikkknend_date), gamenId)

            '処理日順でソート
            l1T001_swk = l1T001_swk.OrderBy(Function(s) s.Denp_date).ToList

            ' Each of the four branches groups only records whose Fti_jh_kbn is 1 or 3 and stores
            ' the member count in Shse_cnt; they differ only in the key. The source is already
            ' sorted by Denp_date and grouping keeps first-seen order, so groups come out ordered
            ' by their earliest date. Example: two records with equal codes and amounts 1000/1000,
            ' dated on different days, form one group with Shse_cnt 2 here.
            If syhiKbnCheckFlag = False AndAlso dateCheckFlag = False Then
                getSWkList = (From s In l1T001_swk
                                     Where s.Fti_jh_kbn = 1 OrElse s.Fti_jh_kbn = 3
                                     Group s By s.Krkt_kmk_cd, s.Krkt_hj_kmk_cd, s.Kskt_kmk_cd, s.Kskt_hj_kmk_cd, s.Krkt_kmk_kngk, s.Kskt_kmk_kngk Into Group
                                     Select New T001_swk With {
                                            .Krkt_kmk_cd = Krkt_kmk_cd,
                                            .Krkt_hj_kmk_cd = Krkt_hj_kmk_cd,
                                            .Kskt_kmk_cd = Kskt_kmk_cd,
                                            .Kskt_hj_kmk_cd = Kskt_hj_kmk_cd,
                                            .Krkt_kmk_kngk = Krkt_kmk_kngk,
                                            .Kskt_kmk_kngk = Kskt_kmk_kngk,
                                            .Shse_cnt = Group.Count()}).ToList

            ElseIf syhiKbnCheckFlag = False AndAlso dateCheckFlag = True Then
                ' Adds Denp_date to the key, so records match only on the same DateTime value,
                ' time part included. The two records from the example above now fall into
                ' separate groups of 1 and are dropped later.
                getSWkList = (From s In l1T001_swk
                                     Where s.Fti_jh_kbn = 1 OrElse s.Fti_jh_kbn = 3
                                     Group s By s.Krkt_kmk_cd, s.Krkt_hj_kmk_cd, s.Kskt_kmk_cd, s.Kskt_hj_kmk_cd, s.Krkt_kmk_kngk, s.Kskt_kmk_kngk, s.Denp_date Into Group
                                     Select New T001_swk With {
                                            .Krkt_kmk_cd = Krkt_kmk_cd,
                                            .Krkt_hj_kmk_cd = Krkt_hj_kmk_cd,
                                            .Kskt_kmk_cd = Kskt_kmk_cd,
                                            .Kskt_hj_kmk_cd = Kskt_hj_kmk_cd,
                                            .Krkt_kmk_kngk = Krkt_kmk_kngk,
                                            .Kskt_kmk_kngk = Kskt_kmk_kngk,
                                            .Denp_date = Denp_date,
                                            .Shse_cnt = Group.Count()}).ToList

            ElseIf syhiKbnCheckFlag = True AndAlso dateCheckFlag = False Then
                ' Adds Krkt_z_kbn and Kskt_z_kbn to the key. Grouping treats two empty values as
                ' equal, so records lacking a tax kind still pair up, and the re-query below has
                ' to reproduce that.
                getSWkList = (From s In l1T001_swk
                                      Where s.Fti_jh_kbn = 1 OrElse s.Fti_jh_kbn = 3
                                      Group s By s.Krkt_kmk_cd, s.Krkt_hj_kmk_cd, s.Kskt_kmk_cd, s.Kskt_hj_kmk_cd, s.Krkt_kmk_kngk, s.Kskt_kmk_kngk, s.Krkt_z_kbn, s.Kskt_z_kbn Into Group
                                      Select New T001_swk With {
                                            .Krkt_kmk_cd = Krkt_kmk_cd,
                                             .Krkt_hj_kmk_cd = Krkt_hj_kmk_cd,
                                             .Kskt_kmk_cd = Kskt_kmk_cd,
                                             .Kskt_hj_kmk_cd = Kskt_hj_kmk_cd,
                                             .Krkt_kmk_kngk = Krkt_kmk_kngk,
                                             .Kskt_kmk_kngk = Kskt_kmk_kngk,
                                             .Krkt_z_kbn = Krkt_z_kbn,
                                             .Kskt_z_kbn = Kskt_z_kbn,
                                             .Shse_cnt = Group.Count()}).ToList
            ElseIf syhiKbnCheckFlag = True AndAlso dateCheckFlag = True Then
                ' Strictest key: codes, amounts, both tax kinds and Denp_date must all match.
                ' Together the four branches cover every flag combination, so getSWkList is always
                ' assigned.
                getSWkList = (From s In l1T001_swk
                                      Where s.Fti_jh_kbn = 1 OrElse s.Fti_jh_kbn = 3
                                      Group s By s.Krkt_kmk_cd, s.Krkt_hj_kmk_cd, s.Kskt_kmk_cd, s.Kskt_hj_kmk_cd, s.Krkt_kmk_kngk, s.Kskt_kmk_kngk, s.Krkt_z_kbn, s.Kskt_z_kbn, s.Denp_date Into Group
                                      Select New T001_swk With {
                                             .Krkt_kmk_cd = Krkt_kmk_cd,
                                             .Krkt_hj_kmk_cd = Krkt_hj_kmk_cd,
                                             .Kskt_kmk_cd = Kskt_kmk_cd,
                                             .Kskt_hj_kmk_cd = Kskt_hj_kmk_cd,
                                             .Krkt_kmk_kngk = Krkt_kmk_kngk,
                                             .Kskt_kmk_kngk = Kskt_kmk_kngk,
                                             .Krkt_z_kbn = Krkt_z_kbn,
                                             .Kskt_z_kbn = Kskt_z_kbn,
                                             .Denp_date = Denp_date,
                                             .Shse_cnt = Group.Count()}).ToList
            End If

            Dim tempList As New List(Of T001_swk)
            ' Counts only groups that are actually emitted, so the 0/1 tag alternates over output
            ' groups rather than over all groups.
            Dim groupKbnCnt As Integer = 0

            ' Walks the groups in first-date order. A group with Shse_cnt of 1 has no duplicate
            ' and adds nothing, so an input with no repeats yields an empty list.
            For i As Integer = 0 To getSWkList.Count _
                                - 1 Step +1
                ' Only repeated keys are expanded. A count of 0 cannot occur, because every group
                ' holds at least one record.
                If getSWkList(i).Shse_cnt > 1 Then
                    '科目特定情報を取得
                    If syhiKbnCheckFlag = False AndAlso dateCheckFlag = False Then
                        ' The grouped row carries only keys and a count, so the members are found
                        ' again by filtering the full list on the same key. The Fti_jh_kbn test is
                        ' repeated because l1T001_swk still holds other kinds that could share the
                        ' key. Without it, those records would join the output.
                        krktKmkCd = getSWkList(i).Krkt_kmk_cd
                        krktHjKmkCd = getSWkList(i).Krkt_hj_kmk_cd
                        ksktKmkCd = getSWkList(i).Kskt_kmk_cd
                        ksktHjKmkCd = getSWkList(i).Kskt_hj_kmk_cd
                        krktKmkKngk = getSWkList(i).Krkt_kmk_kngk
                        ksktKmkKngk = getSWkList(i).Kskt_kmk_kngk
                        '変数を上書きする
                        tempList = (From s In l1T001_swk
                                    Where (s.Fti_jh_kbn = 1 OrElse s.Fti_jh_kbn = 3) AndAlso s.Krkt_kmk_cd = krktKmkCd _
                                        AndAlso s.Krkt_hj_kmk_cd = krktHjKmkCd _
                                        AndAlso s.Kskt_kmk_cd = ksktKmkCd _
                                        AndAlso s.Kskt_hj_kmk_cd = ksktHjKmkCd _
                                        AndAlso s.Krkt_kmk_kngk = krktKmkKngk _
                                        AndAlso s.Kskt_kmk_kngk = ksktKmkKngk
                                    Select s).OrderBy(Function(s) s.Denp_date).ToList

                    ElseIf syhiKbnCheckFlag = False AndAlso dateCheckFlag = True Then
                        ' Same lookup with Denp_date added, matching the key used when grouping
                        ' with dateCheckFlag set.
                        krktKmkCd = getSWkList(i).Krkt_kmk_cd
                        krktHjKmkCd = getSWkList(i).Krkt_hj_kmk_cd
                        ksktKmkCd = getSWkList(i).Kskt_kmk_cd
                        ksktHjKmkCd = getSWkList(i).Kskt_hj_kmk_cd
                        krktKmkKngk = getSWkList(i).Krkt_kmk_kngk
                        ksktKmkKngk = getSWkList(i).Kskt_kmk_kngk
                        denpDate = getSWkList(i).Denp_date
                        '変数を上書きする
                        tempList = (From s In l1T001_swk
                                    Where (s.Fti_jh_kbn = 1 OrElse s.Fti_jh_kbn = 3) AndAlso s.Krkt_kmk_cd = krktKmkCd _
                                        AndAlso s.Krkt_hj_kmk_cd = krktHjKmkCd _
                                        AndAlso s.Kskt_kmk_cd = ksktKmkCd _
                                        AndAlso s.Kskt_hj_kmk_cd = ksktHjKmkCd _
                                        AndAlso s.Krkt_kmk_kngk = krktKmkKngk _
                                        AndAlso s.Kskt_kmk_kngk = ksktKmkKngk _
                                        AndAlso s.Denp_date = denpDate
                                    Select s).OrderBy(Function(s) s.Denp_date).ToList

                    ElseIf syhiKbnCheckFlag = True AndAlso dateCheckFlag = False Then
                        ' Codes and amounts are copied here; the tax kinds are handled per case
                        ' below.
                        krktKmkCd = getSWkList(i).Krkt_kmk_cd
                        krktHjKmkCd = getSWkList(i).Krkt_hj_kmk_cd
                        ksktKmkCd = getSWkList(i).Kskt_kmk_cd
                        ksktHjKmkCd = getSWkList(i).Kskt_hj_kmk_cd
                        krktKmkKngk = getSWkList(i).Krkt_kmk_kngk
                        ksktKmkKngk = getSWkList(i).Kskt_kmk_kngk
                        ' The tax-kind fields can be empty, and an equality test against an empty
                        ' value gives no match in a Where clause. Copying an empty value into the
                        ' Integer locals would also turn it into 0. Each empty/non-empty
                        ' combination therefore gets its own query, using Is Nothing for the empty
                        ' side, so groups with an empty tax kind still find their records.
                        If getSWkList(i).Krkt_z_kbn Is Nothing AndAlso getSWkList(i).Kskt_z_kbn Is Nothing Then
                            '変数を上書きする
                            tempList = (From s In l1T001_swk
                                        Where (s.Fti_jh_kbn = 1 OrElse s.Fti_jh_kbn = 3) AndAlso s.Krkt_kmk_cd = krktKmkCd _
                                            AndAlso s.Krkt_hj_kmk_cd = krktHjKmkCd _
                                            AndAlso s.Kskt_kmk_cd = ksktKmkCd _
                                            AndAlso s.Kskt_hj_kmk_cd = ksktHjKmkCd _
                                            AndAlso s.Krkt_kmk_kngk = krktKmkKngk _
                                            AndAlso s.Kskt_kmk_kngk = ksktKmkKngk _
                                            AndAlso s.Krkt_z_kbn Is Nothing _
                                            AndAlso s.Kskt_z_kbn Is Nothing
                                        Select s).OrderBy(Function(s) s.Denp_date).ToList

                        ElseIf getSWkList(i).Krkt_z_kbn IsNot Nothing AndAlso getSWkList(i).Kskt_z_kbn Is Nothing Then
                            ' Only Krkt_z_kbn has a value, so only it is copied. ksktZKbn may
                            ' still hold a value from an earlier group, which does not matter
                            ' because this query does not read it.
                            krktZKbn = getSWkList(i).Krkt_z_kbn
                            '変数を上書きする
                            tempList = (From s In l1T001_swk
                                        Where (s.Fti_jh_kbn = 1 OrElse s.Fti_jh_kbn = 3) AndAlso s.Krkt_kmk_cd = krktKmkCd _
                                            AndAlso s.Krkt_hj_kmk_cd = krktHjKmkCd _
                                            AndAlso s.Kskt_kmk_cd = ksktKmkCd _
                                            AndAlso s.Kskt_hj_kmk_cd = ksktHjKmkCd _
                                            AndAlso s.Krkt_kmk_kngk = krktKmkKngk _
                                            AndAlso s.Kskt_kmk_kngk = ksktKmkKngk _
                                            AndAlso s.Krkt_z_kbn = krktZKbn _
                                            AndAlso s.Kskt_z_kbn Is Nothing
                                        Select s).OrderBy(Function(s) s.Denp_date).ToList

                        ElseIf getSWkList(i).Krkt_z_kbn Is Nothing AndAlso getSWkList(i).Kskt_z_kbn IsNot Nothing Then
                            ' Mirror case: only Kskt_z_kbn has a value and Krkt_z_kbn must be
                            ' empty.
                            ksktZKbn = getSWkList(i).Kskt_z_kbn
                            '変数を上書きする
                            tempList = (From s In l1T001_swk
                                        Where (s.Fti_jh_kbn = 1 OrElse s.Fti_jh_kbn = 3) AndAlso s.Krkt_kmk_cd = krktKmkCd _
                                            AndAlso s.Krkt_hj_kmk_cd = krktHjKmkCd _
                                            AndAlso s.Kskt_kmk_cd = ksktKmkCd _
                                            AndAlso s.Kskt_hj_kmk_cd = ksktHjKmkCd _
                                            AndAlso s.Krkt_kmk_kngk = krktKmkKngk _
                                            AndAlso s.Kskt_kmk_kngk = ksktKmkKngk _
                                            AndAlso s.Krkt_z_kbn Is Nothing _
                                            AndAlso s.Kskt_z_kbn = ksktZKbn
                                        Select s).OrderBy(Function(s) s.Denp_date).ToList

                        Else
                            ' Both tax kinds have values, so plain equality is used on both.
                            krktZKbn = getSWkList(i).Krkt_z_kbn
                            ksktZKbn = getSWkList(i).Kskt_z_kbn
                            '変数を上書きする
                            tempList = (From s In l1T001_swk
                                        Where (s.Fti_jh_kbn = 1 OrElse s.Fti_jh_kbn = 3) AndAlso s.Krkt_kmk_cd = krktKmkCd _
                                            AndAlso s.Krkt_hj_kmk_cd = krktHjKmkCd _
                                            AndAlso s.Kskt_kmk_cd = ksktKmkCd _
                                            AndAlso s.Kskt_hj_kmk_cd = ksktHjKmkCd _
                                            AndAlso s.Krkt_kmk_kngk = krktKmkKngk _
                                            AndAlso s.Kskt_kmk_kngk = ksktKmkKngk _
                                            AndAlso s.Krkt_z_kbn = krktZKbn _
                                            AndAlso s.Kskt_z_kbn = ksktZKbn
                                        Select s).OrderBy(Function(s) s.Denp_date).ToList
                        End If

                    ElseIf syhiKbnCheckFlag = True AndAlso dateCheckFlag = True Then
                        ' Repeats the tax-kind cases above with Denp_date also required to match,
                        ' as in the strictest grouping key.
                        krktKmkCd = getSWkList(i).Krkt_kmk_cd
                        krktHjKmkCd = getSWkList(i).Krkt_hj_kmk_cd
                        ksktKmkCd = getSWkList(i).Kskt_kmk_cd
                        ksktHjKmkCd = getSWkList(i).Kskt_hj_kmk_cd
                        krktKmkKngk = getSWkList(i).Krkt_kmk_kngk
                        ksktKmkKngk = getSWkList(i).Kskt_kmk_kngk
                        denpDate = getSWkList(i).Denp_date
                        ' Both tax kinds empty: matched with Is Nothing on each side, plus the
                        ' date.
                        If getSWkList(i).Krkt_z_kbn Is Nothing AndAlso getSWkList(i).Kskt_z_kbn Is Nothing Then
                            '変数を上書きする
                            tempList = (From s In l1T001_swk
                                        Where (s.Fti_jh_kbn = 1 OrElse s.Fti_jh_kbn = 3) AndAlso s.Krkt_kmk_cd = krktKmkCd _
                                            AndAlso s.Krkt_hj_kmk_cd = krktHjKmkCd _
                                            AndAlso s.Kskt_kmk_cd = ksktKmkCd _
                                            AndAlso s.Kskt_hj_kmk_cd = ksktHjKmkCd _
                                            AndAlso s.Krkt_kmk_kngk = krktKmkKngk _
                                            AndAlso s.Kskt_kmk_kngk = ksktKmkKngk _
                                            AndAlso s.Denp_date = denpDate _
                                            AndAlso s.Krkt_z_kbn Is Nothing _
                                            AndAlso s.Kskt_z_kbn Is Nothing
                                        Select s).OrderBy(Function(s) s.Denp_date).ToList

                        ElseIf getSWkList(i).Krkt_z_kbn IsNot Nothing AndAlso getSWkList(i).Kskt_z_kbn Is Nothing Then
                            ' Only Krkt_z_kbn has a value; Kskt_z_kbn must be empty on the matched
                            ' records.
                            krktZKbn = getSWkList(i).Krkt_z_kbn
                            '変数を上書きする
                            tempList = (From s In l1T001_swk
                                        Where (s.Fti_jh_kbn = 1 OrElse s.Fti_jh_kbn = 3) AndAlso s.Krkt_kmk_cd = krktKmkCd _
                                            AndAlso s.Krkt_hj_kmk_cd = krktHjKmkCd _
                                            AndAlso s.Kskt_kmk_cd = ksktKmkCd _
                                            AndAlso s.Kskt_hj_kmk_cd = ksktHjKmkCd _
                                            AndAlso s.Krkt_kmk_kngk = krktKmkKngk _
                                            AndAlso s.Kskt_kmk_kngk = ksktKmkKngk _
                                            AndAlso s.Denp_date = denpDate _
                                            AndAlso s.Krkt_z_kbn = krktZKbn _
                                            AndAlso s.Kskt_z_kbn Is Nothing
                                        Select s).OrderBy(Function(s) s.Denp_date).ToList

                        ElseIf getSWkList(i).Krkt_z_kbn Is Nothing AndAlso getSWkList(i).Kskt_z_kbn IsNot Nothing Then
                            ' Only Kskt_z_kbn has a value; Krkt_z_kbn must be empty on the matched
                            ' records.
                            ksktZKbn = getSWkList(i).Kskt_z_kbn
                            '変数を上書きする
                            tempList = (From s In l1T001_swk
                                        Where (s.Fti_jh_kbn = 1 OrElse s.Fti_jh_kbn = 3) AndAlso s.Krkt_kmk_cd = krktKmkCd _
                                            AndAlso s.Krkt_hj_kmk_cd = krktHjKmkCd _
                                            AndAlso s.Kskt_kmk_cd = ksktKmkCd _
                                            AndAlso s.Kskt_hj_kmk_cd = ksktHjKmkCd _
                                            AndAlso s.Krkt_kmk_kngk = krktKmkKngk _
                                            AndAlso s.Kskt_kmk_kngk = ksktKmkKngk _
                                            AndAlso s.Denp_date = denpDate _
                                            AndAlso s.Krkt_z_kbn Is Nothing _
                                            AndAlso s.Kskt_z_kbn = ksktZKbn
                                        Select s).OrderBy(Function(s) s.Denp_date).ToList

                        Else
                            ' Both tax kinds have values, so all key fields are compared by
                            ' equality.
                            krktZKbn = getSWkList(i).Krkt_z_kbn
                            ksktZKbn = getSWkList(i).Kskt_z_kbn
                            '変数を上書きする
                            tempList = (From s In l1T001_swk
                                        Where (s.Fti_jh_kbn = 1 OrElse s.Fti_jh_kbn = 3) AndAlso s.Krkt_kmk_cd = krktKmkCd _
                                            AndAlso s.Krkt_hj_kmk_cd = krktHjKmkCd _
                                            AndAlso s.Kskt_kmk_cd = ksktKmkCd _
                                            AndAlso s.Kskt_hj_kmk_cd = ksktHjKmkCd _
                                            AndAlso s.Krkt_kmk_kngk = krktKmkKngk _
                                            AndAlso s.Kskt_kmk_kngk = ksktKmkKngk _
                                            AndAlso s.Denp_date = denpDate _
                                            AndAlso s.Krkt_z_kbn = krktZKbn _
                                            AndAlso s.Kskt_z_kbn = ksktZKbn
                                        Select s).OrderBy(Function(s) s.Denp_date).ToList
                        End If

                    End If

                    '古い情報を上書きする
                    If groupKbnCnt Mod 2 = 0 Then
                        ' Example: with group counts 3, 1, 2 in order, the first group's 3 records
                        ' get 0 and the single record is skipped. The third group's 2 records get
                        ' 1, because the counter moved only once.
                        groupKbn = 0
                    Else
                        groupKbn = 1
                    End If
                    ' Every member of the group gets the same tag and stays in Denp_date order, so
                    ' a group's records sit next to each other in the result.
                    For j As Integer = 0 To tempList.Count - 1 Step +1
                        JfkData = New JfkswkList
                        ' Holds the element taken from tempList, a record from the searched list,
                        ' not the grouped summary row, so the record's fields beyond the key are
                        ' available to the caller.
                        JfkData.JfkSwkData = tempList(j)
                        JfkData.GroupKbn = groupKbn
                        lstJfkswkList.Add(JfkData)
                    Next j

                    ' Advanced once per emitted group, after all its records are added, so the
                    ' next group gets the other tag.
                    groupKbnCnt += +1
                End If
            Next i
            ' Contains only records from groups of two or more, kept together and tagged; it is
            ' empty when nothing repeats.
            Return lstJfkswkList
        Catch
            ' Exceptions from the session lookup, the search or the queries reach the caller
            ' unchanged.
            Throw
        Finally
            ' Runs on both success and failure, so every METHOD_START entry has a matching
            ' METHOD_END.
            _logger.WriteInfoLog(MethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

End Class

End Namespace
