Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T002knjkmkDLayer.SelectT002knjkmk27List の入力
    ''' </summary>
    Public Class T002knjkmkDLayer_SelectT002knjkmk27ListIn

        ''' <summary>
        ''' The Boolean defaults to False and both Integer values default to 0 when the caller
        ''' leaves them unset.
        ''' </summary>
        Public Property Nogykng_flg As Boolean
        Public Property Hj_kbn1 As Integer
        Public Property Hj_kbn2 As Integer

    End Class

End Namespace
