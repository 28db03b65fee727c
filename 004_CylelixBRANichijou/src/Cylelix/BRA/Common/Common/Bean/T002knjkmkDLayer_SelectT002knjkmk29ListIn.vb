Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T002knjkmkDLayer.SelectT002knjkmk29List の入力
    ''' </summary>
    Public Class T002knjkmkDLayer_SelectT002knjkmk29ListIn

        ''' <summary>
        ''' The same four String codes as the 11 input, without Kmk_mei. Each one is Nothing when
        ''' the caller does not set it.
        ''' </summary>
        Public Property Kmk_main_cd As String
        Public Property Kmk_sub_cd As String
        Public Property Kmk_cd As String
        Public Property Hj_kmk_cd As String

    End Class

End Namespace
