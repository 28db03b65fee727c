Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T002knjkmkDLayer.SelectT002knjkmk31List の入力
    ''' </summary>
    Public Class T002knjkmkDLayer_SelectT002knjkmk31ListIn

        ''' <summary>
        ''' Defaults to False when left unset, as any Boolean auto-property does.
        ''' </summary>
        Public Property Nogykng_flg As Boolean

    End Class

End Namespace
