' Holds one row of a two-column table: a left entry and a right entry, each with account code,
' name, amount as a string and its own integer row tag. The two sides are independent, so a row
' may carry only one side, with the other left as Nothing and tag 0.
Namespace Common
Public Class PAB06Data

    ' 左側
    ' {科目コード}@Str
    Private _kmkCdLeft As String

    ' {科目名}@Str
    Private _kmkMeiLeft As String

    ' {金額}@Str
    Private _kgkLeft As String

    Private _rowTagLeft As Integer

    ' 右側
    ' {科目コード}@Str
    Private _kmkCdRight As String

    ' {科目名}@Str
    Private _kmkMeiRight As String

    ' {金額}@Str
    Private _kgkRight As String

    Private _rowTagRight As Integer

    Public Property KmkCdLeft() As String
        Get
            Return _kmkCdLeft
        End Get
        Set(ByVal value As String)
            _kmkCdLeft = value
        End Set
    End Property

    Public Property KmkMeiLeft() As String
        Get
            Return _kmkMeiLeft
        End Get
        Set(ByVal value As String)
            _kmkMeiLeft = value
        End Set
    End Property

    Public Property KgkLeft() As String
        Get
            Return _kgkLeft
        End Get
        Set(ByVal value As String)
            _kgkLeft = value
        End Set
    End Property

    ''' <summary>
    ''' The left and right tags are separate, so one row can point at two different table rows; both
    ''' start at 0.
    ''' </summary>
    Public Property RowTagLeft() As Integer
        Get
            Return _rowTagLeft
        End Get
        Set(ByVal value As Integer)
            _rowTagLeft = value
        End Set
    End Property

    Public Property KmkCdRight() As String
        Get
            Return _kmkCdRight
        End Get
        Set(ByVal value As String)
            _kmkCdRight = value
        End Set
    End Property

    Public Property KmkMeiRight() As String
        Get
            Return _kmkMeiRight
        End Get
        Set(ByVal value As String)
            _kmkMeiRight = value
        End Set
    End Property

    ''' <summary>
    ''' Amounts are text, so an empty side reads as Nothing, not zero.
    ''' </summary>
    Public Property KgkRight() As String
        Get
            Return _kgkRight
        End Get
        Set(ByVal value As String)
            _kgkRight = value
        End Set
    End Property


    Public Property RowTagRight() As Integer
        Get
            Return _rowTagRight
        End Get
        Set(ByVal value As Integer)
            _rowTagRight = value
        End Set
    End Property

End Class
End Namespace
