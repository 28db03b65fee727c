Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player

    ''' <summary>
    ''' 検索条件（FB01）による仕訳の検索
    ''' </summary>
    Partial Public Class FB01FLayer

        ''' <summary>決算整理仕訳を含まない（決算整理仕訳の選択）</summary>
        Private Const KS_SWK_FUKUMANAI As String = "2"
        ''' <summary>借方だけ（貸借の選択）</summary>
        Private Const FSK_KRKT As String = "2"
        ''' <summary>貸方だけ（貸借の選択）</summary>
        Private Const FSK_KSKT As String = "3"
        ''' <summary>摘要の条件：で始まる</summary>
        Private Const TKY_JKEN_STARTS As String = "2"
        ''' <summary>摘要の条件：で終わる</summary>
        Private Const TKY_JKEN_ENDS As String = "3"
        ''' <summary>摘要の条件：と一致する</summary>
        Private Const TKY_JKEN_EQUALS As String = "4"

        ''' <summary>
        ''' 期間内の仕訳のうち、検索条件（伝票番号・勘定科目・金額・消費税区分・摘要・決算整理仕訳）に合うものを返す
        ''' </summary>
        ''' <param name="fb01List">検索条件（空の条件は絞り込まない）</param>
        ''' <param name="strDate">期間の開始日</param>
        ''' <param name="endDate">期間の終了日</param>
        ''' <param name="khnjhTbl">基本情報</param>
        ''' <returns>日付・伝票番号・副番号の順の仕訳</returns>
        Public Function SearchAllSwkDateList(ByVal fb01List As FB01List, ByVal strDate As DateTime, ByVal endDate As DateTime,
                                             ByVal khnjhTbl As T000_khnjh) As List(Of T001_swk)
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")

                ' Each filter below adds a deferred Where to this sequence. Nothing is evaluated
                ' until the final ToList.
                Dim swkList As IEnumerable(Of T001_swk) = New NichijouCommonFLayer().SearchSwkList(strDate, endDate, "FB01")
                If fb01List Is Nothing Then
                    ' With no criteria, the list is returned in the order SearchSwkList produced,
                    ' without the date and slip sort applied below.
                    Return swkList.ToList()
                End If

                '決算整理仕訳
                If String.Equals(Trim(fb01List.KsSwkSelect), KS_SWK_FUKUMANAI) Then
                    ' A KsSwkSelect of "2" removes entries whose Fti_jh_kbn is 3 or 4. Any other
                    ' selection keeps them.
                    swkList = swkList.Where(Function(s) s.Fti_jh_kbn <> 3 AndAlso s.Fti_jh_kbn <> 4)
                End If

                '伝票番号
                If IsNumeric(fb01List.DnpyNoStart) Then
                    ' Bounds are inclusive. A blank or non-numeric bound is ignored, leaving that
                    ' end open.
                    swkList = swkList.Where(Function(s) s.Dnpy_main_no >= CInt(fb01List.DnpyNoStart))
                End If
                If IsNumeric(fb01List.DnpyNoEnd) Then
                    swkList = swkList.Where(Function(s) s.Dnpy_main_no <= CInt(fb01List.DnpyNoEnd))
                End If

                '勘定科目（貸借の選択に応じて借方・貸方のどちらかが範囲内）
                Dim fsk As String = Trim(fb01List.KjKmkFskKbn)
                ' This filter runs only when a start or end code is given. A blank code makes
                ' KmkKey return "" for the start, which is below every key, or ChrW(&HFFFF) for
                ' the end, which is above every key.
                If Not String.IsNullOrEmpty(Trim(fb01List.KjKmkCodeStart)) OrElse Not String.IsNullOrEmpty(Trim(fb01List.KjKmkCodeEnd)) Then
                    Dim kmkFrom As String = KmkKey(fb01List.KjKmkCodeStart, fb01List.KjKmkHjCodeStart, "")
                    Dim kmkTo As String = KmkKey(fb01List.KjKmkCodeEnd, fb01List.KjKmkHjCodeEnd, ChrW(&HFFFF))
                    Dim inRange As Func(Of String, String, Boolean) =
                        Function(kmkCd, hjKmkCd)
                            ' The key is "code|sub", compared ordinally. Example: code 101 as both
                            ' ends with no sub codes gives "101|" to "101|" + ChrW(&HFFFF), so an
                            ' entry keyed "101|05" matches. Entries with a blank code never match.
                            Dim key As String = Trim(kmkCd) & "|" & Trim(hjKmkCd)
                            Return Not String.IsNullOrEmpty(Trim(kmkCd)) AndAlso
                                   String.CompareOrdinal(key, kmkFrom) >= 0 AndAlso String.CompareOrdinal(key, kmkTo) <= 0
                        End Function
                    ' A fsk of "2" checks only the debit side, "3" checks only the credit side,
                    ' and any other value accepts a match on either side.
                    swkList = swkList.Where(Function(s) (fsk <> FSK_KSKT AndAlso inRange(s.Krkt_kmk_cd, s.Krkt_hj_kmk_cd)) OrElse
                                                        (fsk <> FSK_KRKT AndAlso inRange(s.Kskt_kmk_cd, s.Kskt_hj_kmk_cd)))
                End If

                '金額
                If IsNumeric(fb01List.KngkStart) Then
                    Dim kngk As Decimal = CDec(fb01List.KngkStart)
                    ' The minimum treats a missing side as 0, but the maximum requires the side to
                    ' have a value. The two bounds may be met by different sides. Example: with
                    ' min 1000 and max 2000, debit 5000 and credit 100 pass both.
                    swkList = swkList.Where(Function(s) If(s.Krkt_kmk_kngk, 0D) >= kngk OrElse If(s.Kskt_kmk_kngk, 0D) >= kngk)
                End If
                If IsNumeric(fb01List.KngkEnd) Then
                    Dim kngk As Decimal = CDec(fb01List.KngkEnd)
                    swkList = swkList.Where(Function(s) (s.Krkt_kmk_kngk.HasValue AndAlso s.Krkt_kmk_kngk.Value <= kngk) OrElse
                                                        (s.Kskt_kmk_kngk.HasValue AndAlso s.Kskt_kmk_kngk.Value <= kngk))
                End If

                '消費税区分（貸借の選択に応じて借方・貸方のどちらかが範囲内）
                Dim zeiFrom As DisplayItem(Of ZeikubunCode) = fb01List.SyhziKbnStart
                Dim zeiTo As DisplayItem(Of ZeikubunCode) = fb01List.SyhziKbnEnd
                ' This filter applies when either end is set, and an empty end leaves that side
                ' open. Codes are compared by IDNumber. A side with no tax code never matches, and
                ' SohiKbnFsk selects sides the same way fsk does.
                If (zeiFrom IsNot Nothing AndAlso Not zeiFrom.IsEmpty()) OrElse (zeiTo IsNot Nothing AndAlso Not zeiTo.IsEmpty()) Then
                    Dim zeiFsk As String = Trim(fb01List.SohiKbnFsk)
                    Dim zeiInRange As Func(Of Byte?, Boolean) =
                        Function(zKbn)
                            Return zKbn.HasValue AndAlso
                                   (zeiFrom Is Nothing OrElse zeiFrom.IsEmpty() OrElse zKbn.Value >= CByte(zeiFrom.Value.IDNumber)) AndAlso
                                   (zeiTo Is Nothing OrElse zeiTo.IsEmpty() OrElse zKbn.Value <= CByte(zeiTo.Value.IDNumber))
                        End Function
                    swkList = swkList.Where(Function(s) (zeiFsk <> FSK_KSKT AndAlso zeiInRange(s.Krkt_z_kbn)) OrElse
                                                        (zeiFsk <> FSK_KRKT AndAlso zeiInRange(s.Kskt_z_kbn)))
                End If

                '摘要
                If fb01List.KhkuSelect Then
                    swkList = swkList.Where(Function(s) String.IsNullOrWhiteSpace(s.Tky_mei))
                ElseIf fb01List.TkyoSelectElse AndAlso Not String.IsNullOrEmpty(fb01List.TkyoSelect) Then
                    Dim tky As String = fb01List.TkyoSelect
                    ' Starts-with and ends-with compare ordinally, and equality is exact. Any
                    ' other condition value falls to contains. Null summaries fail every condition
                    ' except equality with a null search text.
                    Select Case Trim(fb01List.TkyoSelectJken)
                        Case TKY_JKEN_STARTS
                            swkList = swkList.Where(Function(s) s.Tky_mei IsNot Nothing AndAlso s.Tky_mei.StartsWith(tky, StringComparison.Ordinal))
                        Case TKY_JKEN_ENDS
                            swkList = swkList.Where(Function(s) s.Tky_mei IsNot Nothing AndAlso s.Tky_mei.EndsWith(tky, StringComparison.Ordinal))
                        Case TKY_JKEN_EQUALS
                            swkList = swkList.Where(Function(s) String.Equals(s.Tky_mei, tky))
                        Case Else
                            swkList = swkList.Where(Function(s) s.Tky_mei IsNot Nothing AndAlso s.Tky_mei.Contains(tky))
                    End Select
                End If

                Return swkList.OrderBy(Function(s) s.Denp_date).ThenBy(Function(s) s.Dnpy_main_no).ThenBy(Function(s) s.Dnpy_sub_no).ToList()
            Catch ex As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Function

        ''' <summary>
        ''' 科目の範囲比較用のキー（科目コード｜補助科目コード）。科目コードが空の時は既定値。
        ''' </summary>
        Private Shared Function KmkKey(ByVal kmkCd As String, ByVal hjKmkCd As String, ByVal blank As String) As String
            ' "" as the start default sorts before every key, and ChrW(&HFFFF) as the end default
            ' sorts after every key, so a blank code leaves that end open.
            If String.IsNullOrEmpty(Trim(kmkCd)) Then
                Return blank
            End If
            If String.IsNullOrEmpty(Trim(hjKmkCd)) Then
                ' 補助科目の指定がない時は、開始は補助科目の先頭から、終了は末尾まで
                Return Trim(kmkCd) & "|" & If(blank.Length = 0, "", ChrW(&HFFFF))
            End If
            Return Trim(kmkCd) & "|" & Trim(hjKmkCd)
        End Function

    End Class

End Namespace
