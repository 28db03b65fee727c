Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T002knjkmkDLayer.SelectT002knjkmk03List の入力
    ''' </summary>
    Public Class T002knjkmkDLayer_SelectT002knjkmk03ListIn

        ''' <summary>
        ''' Single Boolean filter for SelectT002knjkmk03List. It is False unless the caller sets it.
        ''' </summary>
        Public Property Siz_flg As Boolean

    End Class

End Namespace
