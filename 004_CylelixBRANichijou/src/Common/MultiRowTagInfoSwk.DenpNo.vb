Namespace Common
Partial Public Class MultiRowTagInfoSwk
    ''' <summary>行の伝票番号（表示の文字列）</summary>
    Public Property DenpNo As String = ""
End Class
End Namespace
