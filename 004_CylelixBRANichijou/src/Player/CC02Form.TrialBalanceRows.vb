Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player
Partial Public Class CC02Form

#Region "メソッド"
    ''' <summary>
    ''' 月別合計残高試算表リスト更新
    ''' </summary>
    ''' <remarks>
    ''' 科目区分（資産・負債・純資産・売上…）ごとに見出し行、科目行（補助科目行を含む）、区分計行を作り、
    ''' 貸借科目の後に貸借科目計、損益科目の後に損益科目計、最後に合計行を加える。
    ''' 前月残と残高は区分の貸借（FskKbnChecker）の向きで表し、貸借科目計・損益科目計・合計は借方を正とする。
    ''' 借方当月合計・貸方当月合計はそのままの額を合計する（合計行で借方と貸方が一致する）。
    ''' </remarks>
    Private Sub UpdateTblGtbtZndkList()
        ' The method name is read once so the start and end log entries carry the same name.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' A new list is made on each call, so a repeated update starts from an empty table.
            tblGtbtZndkDataList = New List(Of PAB04Data)
            '当月の初日
            Dim monthStart As New DateTime(stkkk.Year, stkkk.Month, 1)
            '区分計（区分の向き）
            Dim kbn(3) As Decimal
            '貸借科目計・損益科目計（借方を正）
            Dim tsk(3) As Decimal
            ' Each array holds four amounts in this order: prior-month balance, this-month debit,
            ' this-month credit and balance. kbn is in the section's own direction. tsk and sek
            ' are debit-positive.
            Dim sek(3) As Decimal
            Dim kbnMei As String = ""
            Dim kbnMainCd As String = ""
            ' Holds the code of the previous account row. It is cleared at each header, so the
            ' first account row of a section is never taken as a sub-account row.
            Dim lastKmkCd As String = ""

            For Each knjkmk As T002_knjkmk In knjkmkList
                Dim kmkCd As String = NXStringUtil.Trim(knjkmk.Kmk_cd)
                ' A row with a blank Kmk_sub_cd is a section header. A row whose sub code is set
                ' but whose trimmed Kmk_cd is blank matches neither branch and is skipped.
                If "".Equals(NXStringUtil.Trim(knjkmk.Kmk_sub_cd)) Then
                    '区分の見出し（前の区分を締める）
                    If kbnMainCd <> "" Then
                        ' The next section's code lets CloseKmkKbn tell whether the balance-sheet
                        ' sections (below "004") have just ended.
                        CloseKmkKbn(kbnMei, kbnMainCd, kbn, tsk, sek, knjkmk.Kmk_main_cd)
                    End If
                    kbnMei = knjkmk.Kmk_mei
                    kbnMainCd = knjkmk.Kmk_main_cd
                    SetKmkKbnMeiColumn(kbnMei)
                    lastKmkCd = ""
                ElseIf kmkCd <> "" Then
                    ' This relies on knjkmkList order. Sub-account rows must directly follow their
                    ' account row and share its Kmk_cd, because any row whose code repeats the
                    ' previous one is treated as a sub-account row.
                    Dim hjkmk As Boolean = lastKmkCd.Equals(kmkCd)
                    ' Passing Nothing makes SumKrkt and SumKskt match every sub-account code, so
                    ' an account row totals all journal lines of the account.
                    Dim hjKmkCd As String = If(hjkmk, knjkmk.Hj_kmk_cd, Nothing)
                    '開始残高（科目行は補助科目を含む同じ科目コードの合計）
                    Dim krktKaiszndk As Decimal
                    Dim ksktKaiszndk As Decimal
                    If hjkmk Then
                        krktKaiszndk = knjkmk.Krkt_kaiszndk_kngk.GetValueOrDefault
                        ksktKaiszndk = knjkmk.Kskt_kaiszndk_kngk.GetValueOrDefault
                    Else
                        ' For an account row, the opening balances of every master row with the
                        ' same Kmk_cd are summed, including its sub-account rows.
                        krktKaiszndk = knjkmkList.Where(Function(k) k.Kmk_cd = knjkmk.Kmk_cd).Sum(Function(k) k.Krkt_kaiszndk_kngk.GetValueOrDefault)
                        ksktKaiszndk = knjkmkList.Where(Function(k) k.Kmk_cd = knjkmk.Kmk_cd).Sum(Function(k) k.Kskt_kaiszndk_kngk.GetValueOrDefault)
                    End If
                    ' The two date ranges meet at the first day of the month without overlap.
                    ' Entries before it form the prior-month movement, and entries on or after it
                    ' form this month's figures.
                    Dim krktZngt As Decimal = SumKrkt(knjkmk.Kmk_cd, hjKmkCd, DateTime.MinValue, monthStart)
                    Dim ksktZngt As Decimal = SumKskt(knjkmk.Kmk_cd, hjKmkCd, DateTime.MinValue, monthStart)
                    Dim krktTgt As Decimal = SumKrkt(knjkmk.Kmk_cd, hjKmkCd, monthStart, DateTime.MaxValue)
                    Dim ksktTgt As Decimal = SumKskt(knjkmk.Kmk_cd, hjKmkCd, monthStart, DateTime.MaxValue)

                    '区分の向き（借方区分は借方－貸方、貸方区分は貸方－借方）
                    Dim sign As Decimal = If(FskKbnChecker.Check(knjkmk) = 2, -1D, 1D)
                    Dim zngtzn As Decimal = sign * (krktKaiszndk + krktZngt - ksktKaiszndk - ksktZngt)
                    Dim zndk As Decimal = zngtzn + sign * (krktTgt - ksktTgt)

                    ' A sub-account row shows Hj_kmk_cd as its code, and an account row shows the
                    ' trimmed Kmk_cd.
                    SetMeisaiColumn(If(hjkmk, knjkmk.Hj_kmk_cd, kmkCd), knjkmk.Kmk_mei, zngtzn, krktTgt, ksktTgt, zndk, _
                                    hjkmk, knjkmk.Hj_kmk_umu_kbn.ToString)

                    ' 補助科目行は科目行に含まれるので区分計に加えない
                    If Not hjkmk Then
                        kbn(0) += zngtzn
                        kbn(1) += krktTgt
                        kbn(2) += ksktTgt
                        kbn(3) += zndk
                    End If
                    lastKmkCd = kmkCd
                End If
            Next

            If kbnMainCd <> "" Then
                CloseKmkKbn(kbnMei, kbnMainCd, kbn, tsk, sek, Nothing)
            End If
            ' This is a string comparison of zero-padded codes. The P/L subtotal row appears only
            ' when the last section is "004" or later, and it is skipped when there were no
            ' sections at all.
            If kbnMainCd >= "004" Then
                SetSekkmkColumn(sek(0), sek(1), sek(2), sek(3))
            End If

            '合計行
            SetTotalColumn(tsk(0) + sek(0), tsk(1) + sek(1), tsk(2) + sek(2), tsk(3) + sek(3))

        Catch ex As Exception
            ' Rethrowing leaves error handling to the caller, and Finally still logs the end.
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 科目区分を締める（区分計行を加え、貸借科目計・損益科目計へ借方を正として積む）
    ''' </summary>
    ''' <param name="kbnMei">科目区分名</param>
    ''' <param name="kbnMainCd">科目区分コード</param>
    ''' <param name="kbn">区分計（前月残・借方当月・貸方当月・残高）。締めた後 0 に戻す</param>
    ''' <param name="tsk">貸借科目計</param>
    ''' <param name="sek">損益科目計</param>
    ''' <param name="nextMainCd">次の科目区分コード（最後の区分は Nothing）</param>
    Private Sub CloseKmkKbn(ByVal kbnMei As String, ByVal kbnMainCd As String, ByVal kbn() As Decimal, _
                            ByVal tsk() As Decimal, ByVal sek() As Decimal, ByVal nextMainCd As String)
        SetKmkKbnSkColumn(kbnMei, kbn(0), kbn(1), kbn(2), kbn(3))
        ' The sign turns the section's own direction into debit-positive. A credit section with a
        ' prior balance of 700 adds −700.
        Dim sign As Decimal = If(FskKbnChecker.Check(kbnMainCd) = 2, -1D, 1D)
        ' Sections "001"–"003" go to the balance-sheet subtotal and all later codes to the P/L
        ' subtotal.
        Dim target() As Decimal = If(kbnMainCd < "004", tsk, sek)
        target(0) += sign * kbn(0)
        ' Monthly debit and credit are added unsigned, so the grand total row's debit and credit
        ' columns can agree.
        target(1) += kbn(1)
        target(2) += kbn(2)
        target(3) += sign * kbn(3)
        ' The caller's array is zeroed in place, because the same kbn array is reused for the next
        ' section.
        For i As Integer = 0 To 3
            kbn(i) = 0
        Next
        '貸借科目（001～003）が終わったところで貸借科目計
        If kbnMainCd < "004" AndAlso (nextMainCd Is Nothing OrElse nextMainCd >= "004") Then
            SetTskkmkColumn(tsk(0), tsk(1), tsk(2), tsk(3))
        End If
    End Sub

    ''' <summary>
    ''' 科目（補助科目）の借方金額を期間で合計する（fromDate 以上 toDate 未満）
    ''' </summary>
    Private Function SumKrkt(ByVal kmkCd As String, ByVal hjKmkCd As String, ByVal fromDate As DateTime, ByVal toDate As DateTime) As Decimal
        ' Debit lines are matched on the debit-side account code. A Nothing hjKmkCd accepts any
        ' sub-account, fromDate is inclusive and toDate exclusive, and missing amounts count as
        ' zero.
        Return swkList.Where(Function(k) k.Krkt_kmk_cd = kmkCd AndAlso (hjKmkCd Is Nothing OrElse k.Krkt_hj_kmk_cd = hjKmkCd) _
                                 AndAlso k.Denp_date >= fromDate AndAlso k.Denp_date < toDate) _
                      .Sum(Function(k) k.Krkt_kmk_kngk.GetValueOrDefault)
    End Function

    ''' <summary>
    ''' 科目（補助科目）の貸方金額を期間で合計する（fromDate 以上 toDate 未満）
    ''' </summary>
    Private Function SumKskt(ByVal kmkCd As String, ByVal hjKmkCd As String, ByVal fromDate As DateTime, ByVal toDate As DateTime) As Decimal
        ' This mirrors SumKrkt on the credit side, using the credit-side account, sub-account and
        ' amount fields.
        Return swkList.Where(Function(k) k.Kskt_kmk_cd = kmkCd AndAlso (hjKmkCd Is Nothing OrElse k.Kskt_hj_kmk_cd = hjKmkCd) _
                                 AndAlso k.Denp_date >= fromDate AndAlso k.Denp_date < toDate) _
                      .Sum(Function(k) k.Kskt_kmk_kngk.GetValueOrDefault)
    End Function
#End Region

End Class
End Namespace
