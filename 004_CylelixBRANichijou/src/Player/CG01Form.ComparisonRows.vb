Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
Partial Public Class CG01Form

#Region "テーブル更新"
    ''' <summary>
    ''' 年次対比・月次対比テーブル更新
    ''' </summary>
    ''' <remarks>
    ''' 表示期間が「年間」なら年次対比（TmpTblNjThhList）、「月別」なら月次対比（TmpTblGjThhList、開始残高列あり）を使う。
    ''' 科目区分ごとに見出し行、中分類行（1.～）、科目行・補助科目行、区分計行を作り、最後に空行と当期利益行を置く。
    ''' 残高は本年・前年・前々年の仕訳（月次は 1 月から選んだ月まで）を区分の貸借の向きで合計し、本年は開始残高を加える。
    ''' ％は ％基準の年の残高に対する割合。科目マスタにない過年度の科目（T012）も加える。
    ''' </remarks>
    Private Sub UpdateTblNjThhList()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' _templateFlg is true when CmbNjGtjHj holds "1" (the yearly template). It is set
            ' before any row is built because SumSwk reads it to decide whether to cap months, and
            ' SetKmkColumn reads it to decide whether to fill the opening-balance column.
            _templateFlg = "1".Equals(Trim(CmbNjGtjHj.SelectedValue))
            TblNjGjThhList.Rows.Clear()
            If _templateFlg Then
                TblNjGjThhList.Template = TmpTblNjThhList
            Else
                TblNjGjThhList.Template = TmpTblGjThhList
            End If
            ' SetTitleColumn runs after the template swap, so it writes into the layout that was
            ' just chosen.
            SetTitleColumn()

            Dim nend As Integer = _khnjhTbl.Kaik_nend.GetValueOrDefault
            ' Each flag is true when at least one entry in _swkList belongs to that year. For
            ' example, nend 2024 checks 2023 for _znSnziFlg and 2022 for _zznSnziFlg.
            _znSnziFlg = _swkList.Any(Function(s) s.Kaik_nend = nend - 1)
            _zznSnziFlg = _swkList.Any(Function(s) s.Kaik_nend = nend - 2)

            '集計値の初期化
            _rowCount = 0
            _subNameRowCount = 0
            _subKmkIndex = 1
            _ksZndkKngkTotal = 0
            _hnZndkKngkTotal = 0
            _znZndkKngkTotal = 0
            _zznZndkKngkTotal = 0
            _tmpHnZndkKngkTotal = 0
            _tmpZnZndkKngkTotal = 0
            _tmpZznZndkKngkTotal = 0
            _syunyu = 0
            _keihi = 0
            ' With _rowCount at 0, row 0 must already exist for the first write. NextRow then
            ' keeps one row available at each new _rowCount.
            TblNjGjThhList.RowCount = 1

            '科目マスタと、科目マスタにない過年度の科目
            Dim kmkList As New List(Of T002_knjkmk)(_knjkmkList)
            ' A T012 item is added only when no entry already has the same four codes. If two T012
            ' items share all four codes, only the first is added, because the second then finds
            ' it in kmkList.
            For Each nnjhkkmk As T012_nnjhkkmk In _nnjhkkmkList
                If Not kmkList.Any(Function(k) k.Kmk_main_cd = nnjhkkmk.Kmk_main_cd AndAlso k.Kmk_sub_cd = nnjhkkmk.Kmk_sub_cd _
                                       AndAlso k.Kmk_cd = nnjhkkmk.Kmk_cd AndAlso k.Hj_kmk_cd = nnjhkkmk.Hj_kmk_cd) Then
                    kmkList.Add(MakeKnjkmk(nnjhkkmk, FskKbnChecker.Check(nnjhkkmk.Kmk_main_cd)))
                End If
            Next
            ' The loop below starts a new section whenever the sub code is blank. This order keeps
            ' each main-code group together, so its heading, middle categories and accounts follow
            ' one another.
            kmkList = kmkList.OrderBy(Function(k) k.Kmk_main_cd).ThenBy(Function(k) k.Kmk_sub_cd) _
                             .ThenBy(Function(k) k.Kmk_cd).ThenBy(Function(k) k.Hj_kmk_cd).ToList

            Dim kmkMainCd As String = Nothing
            Dim lastKnjkmk As T002_knjkmk = Nothing
            For count As Integer = 0 To kmkList.Count - 1
                Dim knjkmk As T002_knjkmk = kmkList(count)
                ' The blank code decides the row kind. A blank sub code gives a section heading, a
                ' blank Kmk_cd gives a middle-category row, and anything else gives an account or
                ' sub-account row.
                If "".Equals(NXStringUtil.Trim(knjkmk.Kmk_sub_cd)) Then
                    '科目区分の見出し（前の区分を締める）
                    If kmkMainCd Is Nothing Then
                        _KmkMainMei = knjkmk.Kmk_mei
                    Else
                        ' The previous section is closed with its total first, using the old
                        ' kmkMainCd, and a blank row follows. For example, main codes 001 then 002
                        ' produce: 001 heading … 001 total, blank, 002 heading.
                        SetKmkKbnSkColumn(count, knjkmk, kmkMainCd)
                        NextRow()
                        SetSpaceColumn()
                        NextRow()
                    End If
                    ' kmkMainCd is updated only after the previous total is written, because that
                    ' total must use the old code.
                    kmkMainCd = knjkmk.Kmk_main_cd
                    SetMainNameColumn(count, knjkmk)
                    NextRow()
                ElseIf "".Equals(NXStringUtil.Trim(knjkmk.Kmk_cd)) Then
                    '中分類
                    SetSubNameColumn(count, knjkmk)
                    NextRow()
                Else
                    SetKmkColumn(knjkmk)
                    NextRow()
                End If
                lastKnjkmk = knjkmk
            Next
            ' If the list held no heading row, kmkMainCd stays Nothing and no section total is
            ' written. The index passed is one past the last item.
            If kmkMainCd IsNot Nothing Then
                SetKmkKbnSkColumn(kmkList.Count, lastKnjkmk, kmkMainCd)
            End If
            '当期利益の前の空行（印刷・CSV の対象外）と当期利益
            NextRow()
            ' The first call moves past the last section total. The second leaves the blank row,
            ' and the profit row goes at the new position.
            NextRow()
            SetTokiRiekiColumn()

        Catch ex As Exception
            Throw
        Finally
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 次の行へ進む（行がなければ追加する）
    ''' </summary>
    Private Sub NextRow()
        _rowCount = _rowCount + 1
        ' The table grows only when needed. For example, when _rowCount moves from 4 to 5,
        ' RowCount becomes at least 6, so row 5 can be written.
        If TblNjGjThhList.RowCount < _rowCount + 1 Then
            TblNjGjThhList.RowCount = _rowCount + 1
        End If
    End Sub

    ''' <summary>
    ''' データセット(科目・補助科目)
    ''' </summary>
    ''' <param name="knjkmk">科目（補助科目コードが空白でなければ補助科目）</param>
    Private Sub SetKmkColumn(ByVal knjkmk As T002_knjkmk)
        Dim hjkmk As Boolean = Not "".Equals(NXStringUtil.Trim(knjkmk.Hj_kmk_cd))
        Dim nend As Integer = _khnjhTbl.Kaik_nend.GetValueOrDefault
        ' Balances are computed as debit minus credit. They are negated when FskKbnChecker returns
        ' 2. Example: debit 200 and credit 500 give -300, which becomes 300.
        Dim sign As Decimal = If(FskKbnChecker.Check(knjkmk) = 2, -1D, 1D)

        '開始残高（本年のみ）
        Dim kaiszndk As Decimal
        If hjkmk Then
            kaiszndk = sign * (knjkmk.Krkt_kaiszndk_kngk.GetValueOrDefault - knjkmk.Kskt_kaiszndk_kngk.GetValueOrDefault)
        Else
            ' A main account takes the opening balance of every master row with the same Kmk_cd,
            ' including its sub-account rows. Rows added from T012 are not in _knjkmkList, so they
            ' contribute no opening balance.
            kaiszndk = sign * _knjkmkList.Where(Function(k) k.Kmk_cd = knjkmk.Kmk_cd) _
                                        .Sum(Function(k) k.Krkt_kaiszndk_kngk.GetValueOrDefault - k.Kskt_kaiszndk_kngk.GetValueOrDefault)
        End If
        ' Index 0 is this year, 1 is the prior year and 2 is two years back. Only this year
        ' includes the opening balance.
        Dim zndk() As Decimal = {kaiszndk + sign * SumSwk(knjkmk, hjkmk, nend), _
                                 sign * SumSwk(knjkmk, hjkmk, nend - 1), _
                                 sign * SumSwk(knjkmk, hjkmk, nend - 2)}
        ' CmbKjNHj index 0, 1 or 2 picks the base year for the percentages. No selection (-1)
        ' falls back to this year.
        Dim kjn As Decimal = zndk(Math.Max(0, CmbKjNHj.SelectedIndex))

        Dim row As GrapeCity.Win.MultiRow.Row = TblNjGjThhList.Rows(_rowCount)
        row.Cells("LbcKnjkmkCd").Value = If(hjkmk, knjkmk.Hj_kmk_cd, knjkmk.Kmk_cd)
        row.Cells("LbcKmkMei").Value = knjkmk.Kmk_mei
        ' Only the monthly template has the opening-balance column.
        If _templateFlg <> True Then
            row.Cells("LbcKaiszndk").Value = FormatZndk(kaiszndk)
        End If
        row.Cells("LbcHnZndk").Value = FormatZndk(zndk(0))
        row.Cells("LbcHnPst").Value = FormatPst(zndk(0), kjn)
        row.Cells("LbcZnZndk").Value = FormatZndk(zndk(1))
        row.Cells("LbcZnPst").Value = FormatPst(zndk(1), kjn)
        row.Cells("LbcZznZndk").Value = FormatZndk(zndk(2))
        row.Cells("LbcZznPst").Value = FormatPst(zndk(2), kjn)
        row.Tag = If(hjkmk, NCJConst.NCJ_ROW_STYLE.ASSISTANT, NCJConst.NCJ_ROW_STYLE.COMMON_WITH_ASSISTANT)

        ' 補助科目は科目に含まれるので区分計・収入・経費に加えない
        If Not hjkmk Then
            _ksZndkKngkTotal = _ksZndkKngkTotal + kaiszndk
            _tmpHnZndkKngkTotal = _tmpHnZndkKngkTotal + zndk(0)
            _tmpZnZndkKngkTotal = _tmpZnZndkKngkTotal + zndk(1)
            _tmpZznZndkKngkTotal = _tmpZznZndkKngkTotal + zndk(2)
            ' Only this year's balance feeds the profit figures. Main codes 004–006 add to
            ' _syunyu, codes 007–010 add to _keihi, and any other code adds to neither.
            Select Case knjkmk.Kmk_main_cd
                Case "004", "005", "006"
                    _syunyu = _syunyu + zndk(0)
                Case "007", "008", "009", "010"
                    _keihi = _keihi + zndk(0)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' 会計年度の仕訳の借方－貸方（月次は 1 月から選んだ月まで）
    ''' </summary>
    Private Function SumSwk(ByVal knjkmk As T002_knjkmk, ByVal hjkmk As Boolean, ByVal nend As Integer) As Decimal
        Dim lastMonth As Integer = 12
        ' In monthly mode with a month chosen, entries are capped by calendar month number. For
        ' example, a selection of 3 keeps entries dated January to March of that fiscal year and
        ' drops the rest.
        If Not _templateFlg AndAlso CmbGtHj.SelectedValue IsNot Nothing AndAlso Trim(CmbGtHj.SelectedValue) <> "" Then
            lastMonth = CInt(CmbGtHj.SelectedValue)
        End If
        Dim nendList = _swkList.Where(Function(s) s.Kaik_nend = nend AndAlso s.Denp_date.Month <= lastMonth)
        ' A main account (hjkmk False) matches on Kmk_cd alone, so all of its sub-accounts'
        ' entries are included. A sub-account also needs a matching sub code. Missing amounts
        ' count as 0.
        Dim krkt As Decimal = nendList.Where(Function(s) s.Krkt_kmk_cd = knjkmk.Kmk_cd AndAlso (Not hjkmk OrElse s.Krkt_hj_kmk_cd = knjkmk.Hj_kmk_cd)) _
                                      .Sum(Function(s) s.Krkt_kmk_kngk.GetValueOrDefault)
        Dim kskt As Decimal = nendList.Where(Function(s) s.Kskt_kmk_cd = knjkmk.Kmk_cd AndAlso (Not hjkmk OrElse s.Kskt_hj_kmk_cd = knjkmk.Hj_kmk_cd)) _
                                      .Sum(Function(s) s.Kskt_kmk_kngk.GetValueOrDefault)
        Return krkt - kskt
    End Function

    ''' <summary>
    ''' 残高の表示（0 は "-"）
    ''' </summary>
    Private Shared Function FormatZndk(ByVal zndk As Decimal) As String
        If zndk = 0 Then
            Return "-"
        End If
        Return NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", zndk)
    End Function

    ''' <summary>
    ''' ％基準の年の残高に対する割合（整数の％、基準が 0 なら "-"）
    ''' </summary>
    Private Shared Function FormatPst(ByVal zndk As Decimal, ByVal kjn As Decimal) As String
        ' A zero base gives "-" instead of dividing by zero.
        If kjn = 0 Then
            Return "-"
        End If
        ' The percentage is rounded half away from zero. Example: 1234 / 5000 gives 24.68, shown
        ' as 25, and -2.5 becomes -3.
        Return (Math.Round(zndk * 100D / kjn, 0, MidpointRounding.AwayFromZero)).ToString("0")
    End Function
#End Region

End Class
End Namespace
