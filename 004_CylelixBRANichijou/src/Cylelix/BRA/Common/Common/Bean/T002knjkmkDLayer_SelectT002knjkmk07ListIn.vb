Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T002knjkmkDLayer.SelectT002knjkmk07List の入力
    ''' </summary>
    Public Class T002knjkmkDLayer_SelectT002knjkmk07ListIn

        ''' <summary>
        ''' Single Boolean filter for SelectT002knjkmk07List. It is False unless the caller sets it.
        ''' </summary>
        Public Property Unso_flg As Boolean

    End Class

End Namespace
