Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T002knjkmkDLayer.SelectT002knjkmk08List の入力
    ''' </summary>
    Public Class T002knjkmkDLayer_SelectT002knjkmk08ListIn

        ''' <summary>
        ''' Single Boolean filter for SelectT002knjkmk08List. It is False unless the caller
        ''' explicitly sets it.
        ''' </summary>
        Public Property Fdsnchnti_flg As Boolean

    End Class

End Namespace
