Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T002knjkmkDLayer.SelectT002knjkmk10List の入力
    ''' </summary>
    Public Class T002knjkmkDLayer_SelectT002knjkmk10ListIn

        ''' <summary>
        ''' Single Boolean filter for SelectT002knjkmk10List. It is False unless the caller sets it.
        ''' </summary>
        Public Property Othe_flg As Boolean

    End Class

End Namespace
