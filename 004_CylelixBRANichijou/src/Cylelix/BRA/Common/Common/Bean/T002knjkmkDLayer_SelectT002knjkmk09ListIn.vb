Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T002knjkmkDLayer.SelectT002knjkmk09List の入力
    ''' </summary>
    Public Class T002knjkmkDLayer_SelectT002knjkmk09ListIn

        ''' <summary>
        ''' Single Boolean filter for SelectT002knjkmk09List. It is False unless the caller sets it.
        ''' </summary>
        Public Property Nogy_flg As Boolean

    End Class

End Namespace
