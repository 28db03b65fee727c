Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' TableCountDLayer の結果1行（テーブル）
    ''' </summary>
    Public Class TableCountDLayer_st

        ''' <summary>
        ''' Copied from the TABLE_NAME value returned by the lookup.
        ''' </summary>
        Public Property Table_Name As String

    End Class

End Namespace
