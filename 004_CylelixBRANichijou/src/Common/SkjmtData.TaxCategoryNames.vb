Namespace Common
''' <summary>証憑データを格納するクラス（印刷用の税区分表示）</summary>
Partial Public Class SkjmtData

    ''' <summary>相手科目の税区分（表示番号）</summary>
    Public Property SkjmtZeiKbn As String

    ''' <summary>借方（タイトル科目）の税区分（表示名）</summary>
    Public Property KrktZeiKbn As String

    ''' <summary>貸方（タイトル科目）の税区分（表示名）</summary>
    Public Property KsktZeiKbn As String

End Class
End Namespace
