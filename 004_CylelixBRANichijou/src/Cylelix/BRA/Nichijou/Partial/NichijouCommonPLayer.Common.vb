Imports Cylelix.BRA.Common.Common
Imports Hitachi.Cocktail.NXpand.Util

Namespace Global.Cylelix.BRA.Nichijou.Player

    ''' <summary>
    ''' 日次共通Ｐレイヤー（勘定科目の絞り込み条件）
    ''' </summary>
    ''' <remarks>
    ''' 科目の絞り込み条件は、直前に CheckOnHKCd で確認した科目コード・補助科目コードと比べる
    ''' （画面は借方・貸方それぞれ CheckOnHKCd の後に絞り込む）。
    ''' </remarks>
    Partial Public Class NichijouCommonPLayer

        ''' <summary>CheckOnHKCd で確認した科目コード</summary>
        Private _checkedKmkCd As String
        ''' <summary>CheckOnHKCd で確認した補助科目コード</summary>
        Private _checkedHjkmkCd As String

        ''' <summary>
        ''' 絞り込み対象の科目コード・補助科目コードを覚える
        ''' </summary>
        Private Sub SetCheckedKmk(ByVal kmkCd As String, ByVal hjkmkCd As String)
            _checkedKmkCd = kmkCd
            _checkedHjkmkCd = hjkmkCd
        End Sub

        ''' <summary>
        ''' 借方科目の主科目（補助科目なし）か
        ''' </summary>
        Public Function IsKarikataKmkCodeEqual1(ByVal knjkmk As T002_knjkmk) As Boolean
            Return IsKmkCodeEqual(knjkmk)
        End Function

        ''' <summary>
        ''' 貸方科目の主科目（補助科目なし）か
        ''' </summary>
        Public Function IsKashikataKmkCodeEqual1(ByVal knjkmk As T002_knjkmk) As Boolean
            Return IsKmkCodeEqual(knjkmk)
        End Function

        ''' <summary>
        ''' 借方科目の補助科目か（補助科目コードの前後の空白は無視する）
        ''' </summary>
        Public Function IsKarikanaKmkEqualByLike1(ByVal knjkmk As T002_knjkmk) As Boolean
            Return IsHjkmkCodeEqual(knjkmk)
        End Function

        ''' <summary>
        ''' 貸方科目の補助科目か（補助科目コードの前後の空白は無視する）
        ''' </summary>
        Public Function IsKashikanaKmkEqualByLike1(ByVal knjkmk As T002_knjkmk) As Boolean
            Return IsHjkmkCodeEqual(knjkmk)
        End Function

        Private Function IsKmkCodeEqual(ByVal knjkmk As T002_knjkmk) As Boolean
            Return knjkmk.Kmk_cd = _checkedKmkCd AndAlso "".Equals(NXStringUtil.Trim(knjkmk.Hj_kmk_cd))
        End Function

        Private Function IsHjkmkCodeEqual(ByVal knjkmk As T002_knjkmk) As Boolean
            Return knjkmk.Kmk_cd = _checkedKmkCd AndAlso
                NXStringUtil.Trim(knjkmk.Hj_kmk_cd) = NXStringUtil.Trim(_checkedHjkmkCd) AndAlso
                Not "".Equals(NXStringUtil.Trim(_checkedHjkmkCd))
        End Function
    End Class
End Namespace
