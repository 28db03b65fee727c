Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T002knjkmkDLayer.SelectT002knjkmk04List の入力
    ''' </summary>
    Public Class T002knjkmkDLayer_SelectT002knjkmk04ListIn

        ''' <summary>
        ''' Single Boolean filter for SelectT002knjkmk04List. It is False unless the caller sets it.
        ''' </summary>
        Public Property Knchk_flg As Boolean

    End Class

End Namespace
