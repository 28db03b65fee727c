' Computes, for each T008_kjbn record read from the database, an amount to transfer and builds the
' list of transfer-journal inputs. GetKajianbunShiwakeSeiseiList drives the flow. It fetches
' records through SearchKjAnbnList and asks GetKngk for the account's balance, either as one total
' or as one amount per fixed summary unit. It then scales each amount with CalcKajiFurikaeGaku.
' GetKngk reads only the master and journal lists given to the constructor, so those lists must
' hold the period's data before the first call. The summary units built in the constructor select
' journal lines by tax class through the Target* predicates.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Dlayer
Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Nichijou.Common

Namespace Flayer

Public Class IN02FLayer
    Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    'BatchBの際に取得して持っておいても問題ないマスタデータ
    '抽象テーブル作成の共通処理で必要になる
    Private _khnjhTbl As T000_khnjh
    ''' <summary>
    ''' Account master rows. GetKngk takes the account's flags from the row with a blank sub-account
    ''' code, and takes opening balances from the rows matching the sub-account.
    ''' </summary>
    Private _kjbnKnjkmkTbl As List(Of T002_knjkmk)

    ''' <summary>
    ''' Journal lines whose debit and credit amounts GetKngk sums per account, optionally narrowed
    ''' by sub-account and tax class.
    ''' </summary>
    Private _swkTbl As List(Of T001_swk)

    ''' <summary>
    ''' Each entry is (unit name, category, predicate on a journal line's tax class). The list order
    ''' fixes the order of GetKngk's per-unit results.
    ''' </summary>
    Private _shukeiTaniList As List(Of Tuple(Of String, SumCategory, Func(Of Byte?, Boolean)))

    Public Sub New(khnjhTbl As T000_khnjh, kjbnKnjkmkTbl As List(Of T002_knjkmk), swkTbl As List(Of T001_swk))

        _khnjhTbl = khnjhTbl
        _kjbnKnjkmkTbl = kjbnKnjkmkTbl
        _swkTbl = swkTbl

        _shukeiTaniList = New List(Of Tuple(Of String, SumCategory, Func(Of Byte?, Boolean)))

        '標準の集計単位(固定)を作成する
        _shukeiTaniList.Add(CreateShukeiTani("消費税(5%分)", SumCategory.税率別, AddressOf Target5pc))
        _shukeiTaniList.Add(CreateShukeiTani("消費税(8%分)", SumCategory.税率別, AddressOf Target8pc))
        _shukeiTaniList.Add(CreateShukeiTani("消費税(軽減8%分)", SumCategory.税率別, AddressOf TargetKeigen8pc))
        _shukeiTaniList.Add(CreateShukeiTani("消費税(10%分)", SumCategory.税率別, AddressOf Target10pc))
        _shukeiTaniList.Add(CreateShukeiTani("消費税(非課税・税外等)", SumCategory.課税以外, AddressOf TargetHiKazei))
        ' The opening-balance unit has no predicate. GetKngk checks the category before calling
        ' the predicate, so this Nothing is never invoked.
        _shukeiTaniList.Add(CreateShukeiTani("開始残高設定額", SumCategory.開始残高設定, Nothing))
    End Sub

    Private Shared Function CreateShukeiTani(name As String, category As SumCategory, containsTarget税率 As Func(Of Byte?, Boolean)) As Tuple(Of String, SumCategory, Func(Of Byte?, Boolean))
        Return Tuple.Create(name, category, containsTarget税率)
    End Function

    ''' <summary>
    ''' 界分の振替仕訳を作成する
    ''' </summary>
    ''' <returns>振替仕訳作成データ(界分, 繰延額, 期間税区分, 集計単位名)</returns>
    Public Function GetKajianbunShiwakeSeiseiList() As List(Of Tuple(Of T008_kjbn, Decimal, Byte?, String))

        Dim result As New List(Of Tuple(Of T008_kjbn, Decimal, Byte?, String))

        'DBから界分一覧を取得
        Dim kjbnTblList As List(Of T008_kjbn) = SearchKjAnbnList()

        For Each kjbnTbl As T008_kjbn In kjbnTblList

            '界分の仕訳フラグが立っていれば対象としない
            If kjbnTbl.Swk_kjbn_flg = True Then Continue For

            '仕訳作成用繰延額+期間税区分取得
            Dim kns = GetKngk(kjbnTbl)

            For Each kn In kns
                '仕訳作成用繰延額算出
                Dim kngk As Decimal = CalcKajiFurikaeGaku(kn.Item2, kjbnTbl)

                '繰延額が0以下であれば対象としない
                If kngk <= 0 Then Continue For

                '振替仕訳作成情報作成
                result.Add(New Tuple(Of T008_kjbn, Decimal, Byte?, String)(kjbnTbl, kngk, kn.Item3, kn.Item1))
            Next
        Next

        Return result
    End Function

    ''' <summary>
    ''' 仕訳作成用繰延額を取得する
    ''' </summary>
    ''' <param name="kjbnTbl">処理対象の界分マスタ</param>
    ''' <returns></returns>
    Public Function GetKngk(kjbnTbl As T008_kjbn) As List(Of Tuple(Of String, Decimal, Byte?))

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            '勘定科目コード
            Dim kmk_cd As String = kjbnTbl.Kmk_cd

            '補助科目コード
            Dim hoj_kmk_cd As String = kjbnTbl.Hj_kmk_cd


            '界分一覧.科目コードが一致する【全科目】一覧を取得する
            Dim kmk_List = (From k As T002_knjkmk In _kjbnKnjkmkTbl _
                            Where k.Kmk_main_cd <> "   " AndAlso _
                                  k.Kmk_sub_cd <> "   " AndAlso _
                                  k.Kmk_cd = kmk_cd AndAlso _
                                  k.Hj_kmk_cd = "   " _
                            Order By k.Kmk_cd _
                            Select k).ToList

            ' kmk_List(0) below is the account's own master row, with non-blank main and sub codes
            ' and a blank sub-account code. At least one such row must exist, or indexing it
            ' throws; the exception reaches the caller after METHOD_END is logged.
            Dim karikata As Decimal ' 借方金額
            Dim kasikata As Decimal ' 貸方金額
            Dim zandaka As Decimal  ' 残高
            Dim shusei As Decimal  ' 残高

            '補助科目使用区分 0:未使用　1:使用
            If kmk_List(0).Hj_kmk_umu_kbn = 1 Then
                ' Sub-accounts in use: journal totals and opening balances are restricted to this
                ' record's sub-account code. shusei sums the debit-side opening balance column and
                ' zandaka sums the credit-side one.
                karikata = _swkTbl.Where(Function(k) k.Krkt_kmk_cd = kmk_cd AndAlso k.Krkt_hj_kmk_cd = hoj_kmk_cd).Sum(Function(k) k.Krkt_kmk_kngk)

                kasikata = _swkTbl.Where(Function(k) k.Kskt_kmk_cd = kmk_cd AndAlso k.Kskt_hj_kmk_cd = hoj_kmk_cd).Sum(Function(k) k.Kskt_kmk_kngk)

                shusei = (From k As T002_knjkmk In _kjbnKnjkmkTbl _
                                Where k.Kmk_main_cd <> "   " AndAlso _
                                      k.Kmk_sub_cd <> "   " AndAlso _
                                      k.Kmk_cd = kmk_cd AndAlso _
                                      k.Hj_kmk_cd = hoj_kmk_cd _
                                Order By k.Kmk_cd _
                                Select k.Krkt_kaiszndk_kngk).Sum()

                zandaka = (From k As T002_knjkmk In _kjbnKnjkmkTbl _
                                Where k.Kmk_main_cd <> "   " AndAlso _
                                      k.Kmk_sub_cd <> "   " AndAlso _
                                      k.Kmk_cd = kmk_cd AndAlso _
                                      k.Hj_kmk_cd = hoj_kmk_cd _
                                Order By k.Kmk_cd _
                                Select k.Kskt_kaiszndk_kngk).Sum()
            Else
                ' Sub-accounts not in use: every journal line on the account counts, and opening
                ' balances come from the account-level master rows only.
                karikata = _swkTbl.Where(Function(k) k.Krkt_kmk_cd = kmk_cd).Sum(Function(k) k.Krkt_kmk_kngk)

                kasikata = _swkTbl.Where(Function(k) k.Kskt_kmk_cd = kmk_cd).Sum(Function(k) k.Kskt_kmk_kngk)

                shusei = (From k As T002_knjkmk In _kjbnKnjkmkTbl _
                                Where k.Kmk_main_cd <> "   " AndAlso _
                                      k.Kmk_sub_cd <> "   " AndAlso _
                                      k.Kmk_cd = kmk_cd AndAlso _
                                      k.Hj_kmk_cd = "   " _
                                Order By k.Kmk_cd _
                                Select k.Krkt_kaiszndk_kngk).Sum()

                zandaka = (From k As T002_knjkmk In _kjbnKnjkmkTbl _
                                Where k.Kmk_main_cd <> "   " AndAlso _
                                      k.Kmk_sub_cd <> "   " AndAlso _
                                      k.Kmk_cd = kmk_cd AndAlso _
                                      k.Hj_kmk_cd = "   " _
                                Order By k.Kmk_cd _
                                Select k.Kskt_kaiszndk_kngk).Sum()
            End If

            Dim kngk As Decimal
            '貸借科目区分により繰延額を算出
            If kmk_List(0).Fsk_kbn = 1 Then

                ' Fsk_kbn 1 takes the debit side. For example, a debit opening balance of 1,000
                ' with debits of 500 and credits of 200 gives 1,300.
                kngk = shusei + (karikata - kasikata)
            Else


                ' Any other Fsk_kbn uses the credit opening balance plus net credits. A negative
                ' result is kept here and is filtered by the caller after scaling.
                kngk = zandaka + (kasikata - karikata)
            End If

            '繰延額が0なら終了
            '繰延額
            Dim l_rtn_list As List(Of Tuple(Of String, Decimal, Byte?)) = New List(Of Tuple(Of String, Decimal, Byte?))()

            ' A zero overall balance returns an empty list, even where per-tax-class balances
            ' would cancel each other out.
            If kngk = 0 Then Return l_rtn_list

            '端数処理対象レコード作成が"対象としない"の場合、
            'または端数処理区分が2で且つ、科目のフラグがFalseの場合
            If _khnjhTbl.Tndshhiz_flg = False OrElse _
                    (_khnjhTbl.Tndshhiz_kbn = 2 AndAlso _
                     kmk_List(0).Knikz_flg = False) Then

                '税区分を指定せずに繰延額を返却
                l_rtn_list.Add(New Tuple(Of String, Decimal, Byte?)("", kngk, Nothing))
            Else
                '期間中の仕訳データの税区分を変更不可の場合
                If kmk_List(0).Modifiable_zei_kbn_flg = False Then

                    ' Tax class cannot change within the period, so one total is returned, tagged
                    ' with the account's own tax class.
                    l_rtn_list.Add(New Tuple(Of String, Decimal, Byte?)("", kngk, kmk_List(0).Shhz_kbn))
                    Return l_rtn_list
                End If

                '期間中の仕訳データの税区分を変更可能の場合

                '標準の集計単位を取得
                For Each shukeiTani In _shukeiTaniList

                    Dim name As String = shukeiTani.Item1

                    Dim category = shukeiTani.Item2

                    Dim containsZei = shukeiTani.Item3

                    ' The overall total above is dropped. Each unit starts from zero, and karikata
                    ' and kasikata are reused for that unit's filtered sums.
                    kngk = 0

                    ' The opening-balance unit takes only that side's opening balance. The
                    ' tax-rate units below sum only journal lines, so opening balances are never
                    ' spread across rates.
                    If category = SumCategory.開始残高設定 Then
                        If kmk_List(0).Fsk_kbn = 1 Then
                            kngk += shusei

                        Else
                            kngk += zandaka

                        End If
                    Else

                        If kmk_List(0).Hj_kmk_umu_kbn = 1 Then
                            ' containsZei tests the tax class column of the same side, so one
                            ' journal line can count in different units for its debit side and its
                            ' credit side.
                            karikata = _swkTbl.Where(Function(k) k.Krkt_kmk_cd = kmk_cd AndAlso k.Krkt_hj_kmk_cd = hoj_kmk_cd AndAlso containsZei(k.Krkt_z_kbn)).Sum(Function(k) k.Krkt_kmk_kngk)

                            kasikata = _swkTbl.Where(Function(k) k.Kskt_kmk_cd = kmk_cd AndAlso k.Kskt_hj_kmk_cd = hoj_kmk_cd AndAlso containsZei(k.Kskt_z_kbn)).Sum(Function(k) k.Kskt_kmk_kngk)

                        Else
                            karikata = _swkTbl.Where(Function(k) k.Krkt_kmk_cd = kmk_cd AndAlso containsZei(k.Krkt_z_kbn)).Sum(Function(k) k.Krkt_kmk_kngk)

                            kasikata = _swkTbl.Where(Function(k) k.Kskt_kmk_cd = kmk_cd AndAlso containsZei(k.Kskt_z_kbn)).Sum(Function(k) k.Kskt_kmk_kngk)


                        End If

                        If kmk_List(0).Fsk_kbn = 1 Then
                            kngk = kngk + (karikata - kasikata)

                        Else
                            kngk = kngk + (kasikata - karikata)

                        End If
                    End If

                    ' Every unit is appended, including zero and negative amounts. All of them
                    ' carry the account's Shhz_kbn rather than a tax class per unit.
                    l_rtn_list.Add(New Tuple(Of String, Decimal, Byte?)(name, kngk, kmk_List(0).Shhz_kbn))
                Next
            End If
            Return l_rtn_list

        Catch ex As Exception

            '例外がスローされた場合

            Throw ex
        Finally

            ' Runs on normal return and on exception alike.
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Function

    ''' <summary>
    ''' 界分一覧を取得する
    ''' </summary>
    ''' <returns>結果</returns>
    Public Function SearchKjAnbnList() As List(Of T008_kjbn)

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Built with "IN02" and Nothing. The records come from the T008_kjbnlist of its
            ' SelectT008kjbn02List result.
            Dim st008DLayer As New T008kjbnDLayer("IN02", Nothing)

            Dim SelectT008kjbn02ListIn As T008kjbnDLayer_SelectT008kjbn02ListOut = st008DLayer.SelectT008kjbn02List

            Dim rtnValue As New List(Of T008_kjbn)

            rtnValue = SelectT008kjbn02ListIn.T008_kjbnlist

            Return rtnValue


        Catch ex As BRASystemException

            Throw ex

        Catch ex As Exception
            ' Any exception other than BRASystemException is logged and replaced by a
            ' BRASystemException with code ZZM499E, so callers only ever see that type. A
            ' BRASystemException is rethrown unchanged above.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            Throw New BRASystemException("ZZM499E", Nothing)

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' 仕訳作成用繰延額を算出する
    ''' </summary>
    ''' <param name="kngk">繰延額</param>
    ''' <returns>仕訳作成用繰延額</returns>
    ''' <remarks>戻り値は小数点以下を切り捨てる</remarks>
    Public Function CalcKajiFurikaeGaku(kngk As Decimal,
                                        _kjbn As T008_kjbn) As Decimal

        ' Anbn_kbn 1 selects the percentage branch. Any other value falls to the Kjbn_bs__su /
        ' Kjbn_bb_su ratio.
        If _kjbn.Anbn_kbn = 1 Then

            '界分区分が%指定であれば、その割合で算出
            Dim ps As Decimal

            If _kjbn.Kjbn_ps_su IsNot Nothing Then ps = CDec(_kjbn.Kjbn_ps_su)

            ' A missing Kjbn_ps_su leaves ps at 0, which yields 0. For example, 12,345 at 30 gives
            ' 3,703.5, floored to 3,703. Math.Floor rounds negatives downward, so -3,703.5 becomes
            ' -3,704.
            Return Math.Floor(kngk * ps / 100)

        Else
            Dim bs As Integer

            If _kjbn.Kjbn_bs__su IsNot Nothing Then bs = CInt(_kjbn.Kjbn_bs__su)

            Dim bb As Integer

            If _kjbn.Kjbn_bb_su IsNot Nothing Then bb = CInt(_kjbn.Kjbn_bb_su)

            ' A missing or zero Kjbn_bb_su returns 0 instead of dividing by zero. A missing
            ' Kjbn_bs__su leaves bs at 0, which also yields 0.
            If bb = 0 Then Return 0

            ' For example, 1,000 with bs 1 and bb 3 gives 333.33…, floored to 333.
            Return Math.Floor(kngk * bs / bb)

        End If


    End Function

    Private Shared Function Target5pc(lvar税区分Number As Byte?) As Boolean
        ' ZeikubunCode.Get税率 maps the tax class to a rate category. A journal line with no tax
        ' class matches none of the rate units.
        Return lvar税区分Number.HasValue AndAlso ZeikubunCode.Get税率(lvar税区分Number.Value) = ZeikubunIDBaseNumber.税率5pc
    End Function

    Private Shared Function Target8pc(lvar税区分Number As Byte?) As Boolean
        Return lvar税区分Number.HasValue AndAlso ZeikubunCode.Get税率(lvar税区分Number.Value) = ZeikubunIDBaseNumber.税率8pc
    End Function

    Private Shared Function TargetKeigen8pc(lvar税区分Number As Byte?) As Boolean
        Return lvar税区分Number.HasValue AndAlso ZeikubunCode.Get税率(lvar税区分Number.Value) = ZeikubunIDBaseNumber.税率軽減8pc
    End Function

    Private Shared Function Target10pc(lvar税区分Number As Byte?) As Boolean
        Return lvar税区分Number.HasValue AndAlso ZeikubunCode.Get税率(lvar税区分Number.Value) = ZeikubunIDBaseNumber.税率10pc
    End Function

    Private Shared Function TargetHiKazei(lvar税区分Number As Byte?) As Boolean
        ' Unlike the rate predicates, a missing tax class counts as a match here, so lines without
        ' a tax class are summed into the non-taxable unit.
        Return Not lvar税区分Number.HasValue OrElse ZeikubunCode.Get税率(lvar税区分Number.Value) = ZeikubunIDBaseNumber.課税以外
    End Function

    ''' <summary>
    ''' GetKngk handles only 開始残高設定 specially. 税率別 and 課税以外 are both summed through their
    ''' predicates.
    ''' </summary>
    Private Enum SumCategory As Integer
        税率別 = 0
        課税以外 = 1
        開始残高設定 = 2
    End Enum

End Class

End Namespace
