Namespace Common
''' <summary>
''' 仕訳帳（BB01）明細一覧の1行分の表示データ
''' </summary>
Public Class SwkLayoutRowData

    ''' <summary>伝票№（決算整理「*」・軽減税率「軽」の印付き）</summary>
    Public Property DenpNo As String

End Class
End Namespace
