Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T002knjkmkDLayer.SelectT002knjkmk06List の入力
    ''' </summary>
    Public Class T002knjkmkDLayer_SelectT002knjkmk06ListIn

        ''' <summary>
        ''' Single Boolean filter for SelectT002knjkmk06List. It is False unless the caller sets it.
        ''' </summary>
        Public Property Rbyo_flg As Boolean

    End Class

End Namespace
