Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T001swkDLayer.UpdateT001swk03 の入力
    ''' </summary>
    Public Class T001swkDLayer_UpdateT001swk03In

        ''' <summary>
        ''' The two String codes default to Nothing, while the two Integer values default to 0 when
        ''' unset.
        ''' </summary>
        Public Property Krkt_z_kbn As Integer
        Public Property Krkt_kmk_cd As String
        Public Property Krkt_hj_kmk_cd As String
        Public Property Kaik_nend As Integer

    End Class

End Namespace
