Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' TableCountDLayer.SelectSdfTable の入力
    ''' </summary>
    Public Class TableCountDLayer_SelectSdfTableIn

        ''' <summary>
        ''' Compared for exact equality with TABLE_NAME; no wildcard matching is done.
        ''' </summary>
        Public Property Table_Name As String

    End Class

End Namespace
