' Holds one row of a month-by-month account table, all as strings: twelve month amounts, four
' quarter amounts, three B/S amounts, debit and credit subtotals, a foreign-currency amount and
' the account name. Alongside these sit an integer row tag, display kind and start month, and
' string fields for B/S display. Properties only store and return their fields. Copy gives a
' separate instance with the same values, so a row can be duplicated and then edited without
' touching its source.
Namespace Common
Public Class PAB03Data

    ' {1月}@Str
    Private _month1 As String

    ' {2月}@Str
    Private _month2 As String

    ' {3月}@Str
    Private _month3 As String

    ' {4月}@Str
    Private _month4 As String

    ' {5月}@Str
    Private _month5 As String

    ' {6月}@Str
    Private _month6 As String

    ' {7月}@Str
    Private _month7 As String

    ' {8月}@Str
    Private _month8 As String

    ' {9月}@Str
    Private _month9 As String

    ' {10月}@Str
    Private _month10 As String

    ' {11月}@Str
    Private _month11 As String

    ' {12月}@Str
    Private _month12 As String

    ' {Q1}@Str
    Private _season1 As String

    ' {Q2}@Str
    Private _season2 As String

    ' {Q3}@Str
    Private _season3 As String

    ' {Q4}@Str
    Private _season4 As String

    ' {B/S額1}@Str
    Private _rkGk1 As String

    ' {B/S額2}@Str
    Private _rkGk2 As String

    ' {B/S額3}@Str
    Private _rkGk3 As String

    ' {借方小計}@Long
    Private _krktKssr As String

    ' {貸方小計}@Long
    Private _ksktKssr As String

    ' {外貨金額}@Long
    Private _ksGk As String

    ' {科目名}@Str
    Private _kmkMei As String

    ' 表データの行TAG
    Private _rowTag As Integer


    Private _displayKbn As Integer

    Private _startMonth As Integer

    Private _kaiszndk As String

    '2014/01/23 B/S表示用に追加開始
    Private _tabKbn As String
    Private _kmkMainCd As String
    Private _kmkCd As String
    '2014/01/23 B/S表示用に追加終了

    Public Property Month1() As String
        Get
            ' Each month has its own named property and there is no indexer, so code that walks
            ' the months must choose the property by name; the twelve values are not checked
            ' against each other.
            Return _month1
        End Get
        Set(ByVal value As String)
            _month1 = value
        End Set
    End Property

    Public Property Month2() As String
        Get
            Return _month2
        End Get
        Set(ByVal value As String)
            _month2 = value
        End Set
    End Property

    Public Property Month3() As String
        Get
            Return _month3
        End Get
        Set(ByVal value As String)
            _month3 = value
        End Set
    End Property

    Public Property Month4() As String
        Get
            Return _month4
        End Get
        Set(ByVal value As String)
            _month4 = value
        End Set
    End Property

    Public Property Month5() As String
        Get
            Return _month5
        End Get
        Set(ByVal value As String)
            _month5 = value
        End Set
    End Property

    Public Property Month6() As String
        Get
            Return _month6
        End Get
        Set(ByVal value As String)
            _month6 = value
        End Set
    End Property

    Public Property Month7() As String
        Get
            Return _month7
        End Get
        Set(ByVal value As String)
            _month7 = value
        End Set
    End Property

    Public Property Month8() As String
        Get
            Return _month8
        End Get
        Set(ByVal value As String)
            _month8 = value
        End Set
    End Property

    Public Property Month9() As String
        Get
            Return _month9
        End Get
        Set(ByVal value As String)
            _month9 = value
        End Set
    End Property

    Public Property Month10() As String
        Get
            Return _month10
        End Get
        Set(ByVal value As String)
            _month10 = value
        End Set
    End Property

    Public Property Month11() As String
        Get
            Return _month11
        End Get
        Set(ByVal value As String)
            _month11 = value
        End Set
    End Property

    Public Property Month12() As String
        Get
            Return _month12
        End Get
        Set(ByVal value As String)
            _month12 = value
        End Set
    End Property

    ''' <summary>
    ''' The quarter values are stored independently and are not summed from the month values here.
    ''' </summary>
    Public Property Season1() As String
        Get
            Return _season1
        End Get
        Set(ByVal value As String)
            _season1 = value
        End Set
    End Property

    Public Property Season2() As String
        Get
            Return _season2
        End Get
        Set(ByVal value As String)
            _season2 = value
        End Set
    End Property

    Public Property Season3() As String
        Get
            Return _season3
        End Get
        Set(ByVal value As String)
            _season3 = value
        End Set
    End Property

    Public Property Season4() As String
        Get
            Return _season4
        End Get
        Set(ByVal value As String)
            _season4 = value
        End Set
    End Property

    ''' <summary>
    ''' The three B/S amounts are likewise plain stored text with no link to the month or quarter
    ''' values.
    ''' </summary>
    Public Property RkGk1() As String
        Get
            Return _rkGk1
        End Get
        Set(ByVal value As String)
            _rkGk1 = value
        End Set
    End Property

    Public Property RkGk2() As String
        Get
            Return _rkGk2
        End Get
        Set(ByVal value As String)
            _rkGk2 = value
        End Set
    End Property

    Public Property RkGk3() As String
        Get
            Return _rkGk3
        End Get
        Set(ByVal value As String)
            _rkGk3 = value
        End Set
    End Property

    ''' <summary>
    ''' Subtotals are held as strings although the field comments name a Long; unset values read as
    ''' Nothing, not zero.
    ''' </summary>
    Public Property KrktKssr() As String
        Get
            Return _krktKssr
        End Get
        Set(ByVal value As String)
            _krktKssr = value
        End Set
    End Property

    Public Property KsktKssr() As String
        Get
            Return _ksktKssr
        End Get
        Set(ByVal value As String)
            _ksktKssr = value
        End Set
    End Property

    ''' <summary>
    ''' Held apart from the month and subtotal values; nothing here converts or totals it.
    ''' </summary>
    Public Property KsGk() As String
        Get
            Return _ksGk
        End Get
        Set(ByVal value As String)
            _ksGk = value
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

    ''' <summary>
    ''' Starts at 0. Copy carries it over, so a copied row keeps its source's tag until a new one is
    ''' assigned.
    ''' </summary>
    Public Property RowTag() As Integer
        Get
            Return _rowTag
        End Get
        Set(ByVal value As Integer)
            _rowTag = value
        End Set
    End Property

    ''' <summary>
    ''' DisplayKbn and StartMonth default to 0 until assigned. StartMonth has no range check, and
    ''' the month properties keep their names whatever it holds.
    ''' </summary>
    Public Property DisplayKbn() As Integer
        Get
            Return _displayKbn
        End Get
        Set(ByVal value As Integer)
            _displayKbn = value
        End Set
    End Property

    Public Property StartMonth() As Integer
        Get
            Return _startMonth
        End Get
        Set(ByVal value As Integer)
            _startMonth = value
        End Set
    End Property

    ''' <summary>
    ''' Kaiszndk is a string like the amounts and starts as Nothing.
    ''' </summary>
    Public Property Kaiszndk() As String
        Get
            Return _kaiszndk
        End Get
        Set(ByVal value As String)
            _kaiszndk = value
        End Set
    End Property

    '2014/01/23 B/S表示用に追加開始
    Public Property TabKbn() As String
        Get
            ' TabKbn, KmkMainCd and KmkCd start as Nothing like the other strings; KmkCd and
            ' KmkMainCd are separate values, and neither is filled from the other.
            Return _tabKbn
        End Get
        Set(ByVal value As String)
            _tabKbn = value
        End Set
    End Property
    Public Property KmkMainCd() As String
        Get
            Return _kmkMainCd
        End Get
        Set(ByVal value As String)
            _kmkMainCd = value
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
    '2014/01/23 B/S表示用に追加終了

    Public Function Copy() As PAB03Data
        ' MemberwiseClone copies every field, and all of them are String or Integer. Strings
        ' cannot be changed in place, so assigning a property declared here on the copy never
        ' affects the original. The cast always succeeds because the clone has the runtime type of
        ' Me.
        Return CType(Me.MemberwiseClone(), PAB03Data)
    End Function

End Class
End Namespace
