Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T002knjkmkDLayer.SelectT002knjkmk05List の入力
    ''' </summary>
    Public Class T002knjkmkDLayer_SelectT002knjkmk05ListIn

        ''' <summary>
        ''' Single Boolean filter for SelectT002knjkmk05List. It is False unless the caller sets it.
        ''' </summary>
        Public Property Inshk_flg As Boolean

    End Class

End Namespace
