' Holds one row of an account summary: account code and name, debit and credit balance amounts,
' and debit and credit totals, each as a string, plus an integer row tag. Properties only store
' and return their fields, with no conversion or checks.
Namespace Common
Public Class PAB02Data
    ' {科目残高金額}@Long
    Private _krktZndkKngk As String

    ' {月初から終わりまで借方合計}@Long
    Private _krktSumRk As String

    ' {科目コード}@Str
    Private _kmkCd As String

    ' {科目名}@Str
    Private _kmkMei As String

    ' {科目残高金額}@Long
    Private _ksktZndkKngk As String

    ' {月初から終わりまで貸方合計}@Long
    Private _ksktSumRk As String

    ' 表データの行TAG
    Private _rowTag As Integer

    ''' <summary>
    ''' Amounts are strings even where the field comment names a Long, so callers parse them and
    ''' must allow for Nothing, the default.
    ''' </summary>
    Public Property KrktZndkKngk() As String
        Get
            Return _krktZndkKngk
        End Get
        Set(ByVal value As String)
            _krktZndkKngk = value
        End Set
    End Property

    Public Property KrktSumRk() As String
        Get
            Return _krktSumRk
        End Get
        Set(ByVal value As String)
            _krktSumRk = value
        End Set
    End Property

    Public Property KmkCd() As String
        Get
            Return _kmkCd
        End Get
        Set(ByVal value As String)
            _kmkCd = value
        End Set
    End Property

    Public Property KmkMei() As String
        Get
            Return _kmkMei
        End Get
        Set(ByVal value As String)
            _kmkMei = value
        End Set
    End Property

    Public Property KsktZndkKngk() As String
        Get
            Return _ksktZndkKngk
        End Get
        Set(ByVal value As String)
            _ksktZndkKngk = value
        End Set
    End Property

    Public Property KsktSumRk() As String
        Get
            Return _ksktSumRk
        End Get
        Set(ByVal value As String)
            _ksktSumRk = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 0 until assigned; no other field refers to it.
    ''' </summary>
    Public Property RowTag() As Integer
        Get
            Return _rowTag
        End Get
        Set(ByVal value As Integer)
            _rowTag = value
        End Set
    End Property

End Class
End Namespace
