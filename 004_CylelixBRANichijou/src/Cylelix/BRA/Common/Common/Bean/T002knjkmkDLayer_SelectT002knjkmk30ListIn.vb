Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T002knjkmkDLayer.SelectT002knjkmk30List の入力
    ''' </summary>
    Public Class T002knjkmkDLayer_SelectT002knjkmk30ListIn

        ''' <summary>
        ''' A Boolean, so it reads False when the caller never sets it.
        ''' </summary>
        Public Property Fdsnchntikng_flg As Boolean

    End Class

End Namespace
