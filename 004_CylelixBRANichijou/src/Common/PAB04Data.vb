' Holds one row of a reconciliation table: account code and name, adjusted trial balance total,
' two adjusted target amounts and a difference, all as strings, plus an integer row tag.
' Properties only store and return their fields.
Namespace Common
Public Class PAB04Data

    ' {科目コード}@Str
    Private _kmkCd As String

    ' {科目名}@Str
    Private _kmkMei As String

    ' {整合後の合計試算残高}@Long
    Private _zngtznGk As String

    ' {整合後の損益計算書}@Long
    Private _ksktTgtGk As String

    ' {整合後の貸借対照表}@Long
    Private _krktTgtGk As String

    ' {差異}@Str
    Private _zndk As String

    ' 表データの行TAG
    Private _rowTag As Integer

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

    Public Property ZngtznGk() As String
        Get
            Return _zngtznGk
        End Get
        Set(ByVal value As String)
            _zngtznGk = value
        End Set
    End Property

    ''' <summary>
    ''' KrktTgtGk and KsktTgtGk are independent fields; their declaration order differs from the
    ''' property order, which has no effect.
    ''' </summary>
    Public Property KrktTgtGk() As String
        Get
            Return _krktTgtGk
        End Get
        Set(ByVal value As String)
            _krktTgtGk = value
        End Set
    End Property

    Public Property KsktTgtGk() As String
        Get
            Return _ksktTgtGk
        End Get
        Set(ByVal value As String)
            _ksktTgtGk = value
        End Set
    End Property

    ''' <summary>
    ''' The difference is stored as set and is not computed from ZngtznGk, KrktTgtGk or KsktTgtGk
    ''' here, so callers must keep it in step with them.
    ''' </summary>
    Public Property Zndk() As String
        Get
            Return _zndk
        End Get
        Set(ByVal value As String)
            _zndk = value
        End Set
    End Property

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
