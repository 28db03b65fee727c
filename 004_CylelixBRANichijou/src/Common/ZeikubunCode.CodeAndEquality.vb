Namespace Common
''' <summary>
''' 税区分コードの比較とコード番号（振替伝票入力の事例照合・印刷で使う）
''' </summary>
Partial Public Class ZeikubunCode

    ''' <summary>
    ''' 税区分番号（仕訳の借方・貸方税区分に格納する値）
    ''' </summary>
    Public ReadOnly Property コード As Byte
        Get
            ' CByte throws when _idNumber lies outside 0 to 255 or cannot be converted.
            Return CByte(_idNumber)
        End Get
    End Property

    ''' <summary>
    ''' 税区分番号が一致すれば等しい（どちらも Nothing の場合も等しい）
    ''' </summary>
    Public Shared Operator =(ByVal left As ZeikubunCode, ByVal right As ZeikubunCode) As Boolean
        ' With a Nothing operand Equals cannot be called, so the result is True only when both
        ' sides are Nothing.
        If left Is Nothing OrElse right Is Nothing Then
            Return left Is right
        End If
        Return left.Equals(right)
    End Operator

    Public Shared Operator <>(ByVal left As ZeikubunCode, ByVal right As ZeikubunCode) As Boolean
        ' Defined through = so both operators always agree.
        Return Not left = right
    End Operator

End Class
End Namespace
