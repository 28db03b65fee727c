Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T002knjkmkDLayer.SelectT002knjkmk02List の入力
    ''' </summary>
    Public Class T002knjkmkDLayer_SelectT002knjkmk02ListIn

        ''' <summary>
        ''' Single Boolean filter for SelectT002knjkmk02List. It is False unless the caller sets it.
        ''' </summary>
        Public Property Srvc_flg As Boolean

    End Class

End Namespace
