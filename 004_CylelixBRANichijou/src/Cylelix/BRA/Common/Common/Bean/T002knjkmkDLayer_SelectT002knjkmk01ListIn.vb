Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T002knjkmkDLayer.SelectT002knjkmk01List の入力
    ''' </summary>
    Public Class T002knjkmkDLayer_SelectT002knjkmk01ListIn

        ''' <summary>
        ''' Single Boolean filter for SelectT002knjkmk01List. It is False unless the caller sets it.
        ''' </summary>
        Public Property Kurors_flg As Boolean

    End Class

End Namespace
