Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T001swkDLayer.UpdateT001swk04 の入力
    ''' </summary>
    Public Class T001swkDLayer_UpdateT001swk04In

        ''' <summary>
        ''' The two String codes default to Nothing, while the two Integer values default to 0 when
        ''' unset.
        ''' </summary>
        Public Property Kskt_z_kbn As Integer
        Public Property Kskt_kmk_cd As String
        Public Property Kskt_hj_kmk_cd As String
        Public Property Kaik_nend As Integer

    End Class

End Namespace
