Namespace Global.Cylelix.BRA.Common.Player
    ''' <summary>
    ''' キーワード科目検索で選ばれた勘定科目
    ''' </summary>
    Public Class KnjKmkInfo
        ''' <summary>勘定科目コード</summary>
        Public Property KnjKmkCd As String
        ''' <summary>勘定科目名</summary>
        Public Property KnjKmkMei As String
        ''' <summary>補助科目コード</summary>
        Public Property HjkmkCd As String
        ''' <summary>補助科目名</summary>
        Public Property HjkmkMei As String
    End Class
End Namespace
