Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T002knjkmkDLayer.SelectT002knjkmk38List の入力
    ''' </summary>
    Public Class T002knjkmkDLayer_SelectT002knjkmk38ListIn

        ''' <summary>
        ''' Both codes are Strings and stay Nothing, not an empty string, when left unset.
        ''' </summary>
        Public Property Kmk_cd As String
        Public Property Hj_kmk_cd As String

    End Class

End Namespace
