Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T114gnkssnDLayer.SelectT114gnkssn03List の入力
    ''' </summary>
    Public Class T114gnkssnDLayer_SelectT114gnkssn03ListIn

        ''' <summary>
        ''' Both read 0 when unset. The amount is a Decimal, so base-10 values such as 0.1 stay
        ''' exact.
        ''' </summary>
        Public Property Swk_trk_umu_kbn As Integer
        Public Property Hnnbn_shkyk_gk_kngk As Decimal

    End Class

End Namespace
