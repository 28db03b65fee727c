Namespace Common
''' <summary>
''' 仕訳の税区分番号との照合（仕訳帳入力の印刷で使う）
''' </summary>
Partial Public Class ZeikubunCode

    ''' <summary>
    ''' 税区分番号（仕訳の借方・貸方税区分に格納する値）
    ''' </summary>
    Public ReadOnly Property ZeiKubun As Byte
        Get
            Return コード
        End Get
    End Property

End Class
End Namespace
