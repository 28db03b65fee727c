' Predicate classes for picking account records (T002_knjkmk) and journal template records
' (T003_swkjr) out of larger sets. A caller sets a class's public code fields first, then calls
' its match methods once per record. Each method takes one record and returns Boolean, so it fits
' a Predicate(Of T). The value of exactly three spaces marks a code as unset, and the filters
' split records by whether the subsidiary code Hj_kmk_cd is set.
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.BunsurishoriUtility
Imports Cylelix.BRA.Common.Common.BIMultiCommonProcess
Imports Cylelix.BRA.Common.Common.BICommonProcess

Namespace Player
    Partial Public Class BI02Form
        Inherits BRABusinessBaseForm


#Region "プロパティ"
        Partial Friend Class HojoAriKamokuSelector
            ''' <summary>
            ''' Account code to match. It must be set before IsHojoAriKamoku is called.
            ''' </summary>
            Public KmkCd As String
            ''' <summary>【補助科目コード】が設定されている【科目コード】を返します。</summary>
            Public Function IsHojoAriKamoku(ByVal k As T002_knjkmk) As Boolean
                ' Only the exact three-space value counts as unset. A record must have main, sub
                ' and subsidiary codes all set before its account code is compared with KmkCd.
                If (k.Kmk_main_cd = "   ") OrElse (k.Kmk_sub_cd = "   ") OrElse (k.Hj_kmk_cd = "   ") Then Return False

                ' Reached only when all three codes are set. For example, with KmkCd "100", a
                ' record with Kmk_cd "100" and Hj_kmk_cd "005" returns True.
                If k.Kmk_cd <> KmkCd Then Return False

                Return True
            End Function
        End Class

        Friend Class HojoAriKamokuFilter
            Public KmkCd As String
            ''' <summary>【補助科目コード】が設定されている【科目コード】を返します。</summary>
            Public Function IsMatch(ByVal k As T002_knjkmk) As Boolean
                ' Same rule as HojoAriKamokuSelector.IsHojoAriKamoku.
                If (k.Kmk_main_cd = "   ") OrElse (k.Kmk_sub_cd = "   ") OrElse (k.Hj_kmk_cd = "   ") Then Return False

                If k.Kmk_cd <> KmkCd Then Return False

                Return True
            End Function
        End Class

        ''' <summary>
        ''' Matches one exact account and subsidiary pair without checking for blank codes. For
        ''' example, HjKmkCd "   " and KmkCd "100" select the record for account 100 that has no
        ''' subsidiary code.
        ''' </summary>
        Friend Class KamokuHojoCodeFilter
            Public HjKmkCd As String
            Public KmkCd As String
            Public Function IsMatch(ByVal kanjoKamoku As T002_knjkmk) As Boolean
                If kanjoKamoku.Kmk_cd <> KmkCd Then Return False

                If kanjoKamoku.Hj_kmk_cd <> HjKmkCd Then Return False

                Return True
            End Function
        End Class

        ''' <summary>
        ''' Applies the same two tests as KamokuHojoCodeFilter.
        ''' </summary>
        Friend Class KamokuHojoCodeFilter2
            Public HjKmkCd As String
            Public KmkCd As String
            Public Function IsMatch(ByVal kanjoKamoku As T002_knjkmk) As Boolean
                If kanjoKamoku.Kmk_cd <> KmkCd Then Return False

                If kanjoKamoku.Hj_kmk_cd <> HjKmkCd Then Return False

                Return True
            End Function
        End Class

        ''' <summary>
        ''' Keeps only records with no subsidiary code. A record is rejected if its sub code or
        ''' account code is the three-space value, or if Hj_kmk_cd is anything else. For example,
        ''' with KmkCd "100", Kmk_sub_cd "001", Kmk_cd "100" and Hj_kmk_cd "   " give True, while
        ''' Hj_kmk_cd "005" gives False.
        ''' </summary>
        Friend Class HojoNashiKamokuFilter
            Public KmkCd As String
            Public Function IsMatch(ByVal k As T002_knjkmk) As Boolean
                If (k.Kmk_sub_cd = "   ") OrElse (k.Kmk_cd = "   ") OrElse (k.Hj_kmk_cd <> "   ") Then Return False

                If k.Kmk_cd <> KmkCd Then Return False

                Return True
            End Function
        End Class
        ''' <summary>
        ''' Same test as HojoNashiKamokuFilter.
        ''' </summary>
        Friend Class HojoNashiKamokuFilter2
            Public KmkCd As String
            Public Function IsMatch(ByVal k As T002_knjkmk) As Boolean
                If (k.Kmk_sub_cd = "   ") OrElse (k.Kmk_cd = "   ") OrElse (k.Hj_kmk_cd <> "   ") Then Return False

                If k.Kmk_cd <> KmkCd Then Return False

                Return True
            End Function
        End Class

        ''' <summary>
        ''' Differs from KamokuHojoCodeFilter in one way: a record whose sub code or account code is
        ''' the three-space value is rejected. This happens even when HjKmkCd and KmkCd match the
        ''' record.
        ''' </summary>
        Friend Class KamokuHojoCodeFilter3
            Public HjKmkCd As String
            Public KmkCd As String
            Public Function IsMatch(ByVal k As T002_knjkmk) As Boolean
                If (k.Kmk_sub_cd = "   ") OrElse (k.Kmk_cd = "   ") OrElse (k.Hj_kmk_cd <> HjKmkCd) Then Return False

                If k.Kmk_cd <> KmkCd Then Return False

                Return True
            End Function
        End Class

        ''' <summary>
        ''' Same test as HojoNashiKamokuFilter.
        ''' </summary>
        Friend Class HojoNashiKamokuFilter3
            Public KmkCd As String
            Public Function IsMatch(ByVal k As T002_knjkmk) As Boolean
                If (k.Kmk_sub_cd = "   ") OrElse (k.Kmk_cd = "   ") OrElse (k.Hj_kmk_cd <> "   ") Then Return False

                If k.Kmk_cd <> KmkCd Then Return False

                Return True
            End Function
        End Class

        ''' <summary>
        ''' Same test as HojoNashiKamokuFilter.
        ''' </summary>
        Friend Class HojoNashiKamokuFilter4
            Public KmkCd As String
            Public Function IsMatch(ByVal k As T002_knjkmk) As Boolean
                If (k.Kmk_sub_cd = "   ") OrElse (k.Kmk_cd = "   ") OrElse (k.Hj_kmk_cd <> "   ") Then Return False

                If k.Kmk_cd <> KmkCd Then Return False

                Return True
            End Function
        End Class

        ''' <summary>
        ''' Same test as HojoNashiKamokuFilter.
        ''' </summary>
        Friend Class HojoNashiKamokuFilter5
            Public KmkCd As String
            Public Function IsMatch(ByVal k As T002_knjkmk) As Boolean
                If (k.Kmk_sub_cd = "   ") OrElse (k.Kmk_cd = "   ") OrElse (k.Hj_kmk_cd <> "   ") Then Return False
                If k.Kmk_cd <> KmkCd Then Return False

                Return True
            End Function
        End Class
        ''' <summary>
        ''' Holds two account codes so that one instance can test records against either one. Each
        ''' method applies the no-subsidiary rule of HojoNashiKamokuFilter. The methods ending in 2
        ''' repeat the tests of IsFirstMatch and IsSecondMatch.
        ''' </summary>
        Friend Class HojoNashiKamokuPairFilter
            Public FirstKmkCd As String
            Public SecondKmkCd As String
            Public Function IsFirstMatch(ByVal k As T002_knjkmk) As Boolean
                If (k.Kmk_sub_cd = "   ") OrElse (k.Kmk_cd = "   ") OrElse (k.Hj_kmk_cd <> "   ") Then Return False
                If k.Kmk_cd <> FirstKmkCd Then Return False

                Return True
            End Function

            Public Function IsSecondMatch(ByVal k As T002_knjkmk) As Boolean
                If (k.Kmk_sub_cd = "   ") OrElse (k.Kmk_cd = "   ") OrElse (k.Hj_kmk_cd <> "   ") Then Return False
                If k.Kmk_cd <> SecondKmkCd Then Return False

                Return True
            End Function

            Public Function IsFirstMatch2(ByVal k As T002_knjkmk) As Boolean
                If (k.Kmk_sub_cd = "   ") OrElse (k.Kmk_cd = "   ") OrElse (k.Hj_kmk_cd <> "   ") Then Return False
                If k.Kmk_cd <> FirstKmkCd Then Return False

                Return True
            End Function

            Public Function IsSecondMatch2(ByVal k As T002_knjkmk) As Boolean
                If (k.Kmk_sub_cd = "   ") OrElse (k.Kmk_cd = "   ") OrElse (k.Hj_kmk_cd <> "   ") Then Return False
                If k.Kmk_cd <> SecondKmkCd Then Return False

                Return True
            End Function
        End Class
        ''' <summary>
        ''' Each method tests one part of a journal template against the debit (Krkt) or credit
        ''' (Kskt) fields set here. A caller chooses which tests to combine.
        ''' </summary>
        Friend Class ShiwakeJireiFilter
            Public KariZeikubun As Common.ZeikubunCode '借方の税区分
            Public KashiZeikubun As Common.ZeikubunCode  '貸方の税区分
            Public KariHjKmkCd As String '借方補助科目コード
            Public KariKmkCd As String '借方科目コード
            Public KashiHjKmkCd As String '貸方補助科目コード
            Public KashiKmkCd As String '貸方科目コード
            Public TkyMei As String
            ''' <summary>
            ''' Compares only the debit and credit account codes. Subsidiary codes, tax categories
            ''' and the description are left to the other methods.
            ''' </summary>
            Public Function IsKamokuMatch(ByVal k As T003_swkjr) As Boolean

                If k.Krkt_kmk_cd <> KariKmkCd Then Return False
                If k.Kskt_kmk_cd <> KashiKmkCd Then Return False

                Return True

            End Function

            ''' <summary>
            ''' The comparison gives a nullable Boolean. If either side is Nothing, the result is
            ''' Nothing, and GetValueOrDefault turns it into False. KariZeikubun must be set,
            ''' because its IDNumber is read.
            ''' </summary>
            Public Function IsKariZeikubunMatch(ByVal k As T003_swkjr) As Boolean
                Return (k.Krkt_z_kbn = KariZeikubun.IDNumber).GetValueOrDefault()
            End Function
            Public Function IsKariHojoMatch(ByVal k As T003_swkjr) As Boolean
                Return k.Krkt_hj_kmk_cd = KariHjKmkCd
            End Function
            ''' <summary>
            ''' VB string equality treats Nothing and "" as equal. So a TkyMei of Nothing matches an
            ''' empty Tky_mei.
            ''' </summary>
            Public Function IsTekiyoMatch(ByVal k As T003_swkjr) As Boolean
                Return k.Tky_mei = TkyMei
            End Function

            Public Function IsKashiHojoMatch(ByVal k As T003_swkjr) As Boolean
                Return k.Kskt_hj_kmk_cd = KashiHjKmkCd
            End Function

            ''' <summary>
            ''' Same null rule as IsKariZeikubunMatch, applied to the credit side with
            ''' KashiZeikubun.
            ''' </summary>
            Public Function IsKashiZeikubunMatch(ByVal k As T003_swkjr) As Boolean
                Return (k.Kskt_z_kbn = KashiZeikubun.IDNumber).GetValueOrDefault()
            End Function
        End Class

#End Region

    End Class
End Namespace
