' Holds one row of an account balance comparison as strings: account code and name, balance and
' percentage for the H年 and 全年 columns, change amount and percentage, plus further values and a
' title. Every property only stores and returns its field. No percentage or change is worked out
' from the balances here, so callers compute and format them before assigning.
Namespace Common
Public Class PAB08Data

    ' {科目名}@Str
    Private _kmkMei As String

    ' {H年残高金額}@Str
    Private _hnnnZndkKngk As String

    ' {H年％}@Str
    Private _hnnnPs As String

    ' {全年残高}@Str
    Private _znnnZndk As String

    ' {全年％}@Str
    Private _znnnPs As String

    ' {増減額}@Str
    Private _skottsZndk As String

    ' {増減％}@Str
    Private _skottsPs As String

    ''' <summary>
    ''' _skotts, _znnn and _hnnn are held apart from the amount and percentage fields with similar
    ''' names; setting one does not update the other.
    ''' </summary>
    Private _skotts As String

    Private _znnn As String

    Private _hnnn As String

    ''' <summary>
    ''' The flag is a string, so callers compare text rather than a Boolean, and an unset flag reads
    ''' as Nothing.
    ''' </summary>
    Private _hjokmFlg As String

    ' {科目コード}@Str
    Private _kmkCd As String

    Private _kaisZndk As String

    Private _title As String

    Private _kjnn As String


    Public Property KmkMei() As String
        Get
            Return _kmkMei
        End Get
        Set(ByVal value As String)
            _kmkMei = value
        End Set
    End Property

    ''' <summary>
    ''' Setting a balance does not refresh HnnnPs, ZnnnPs or the change values; each must be
    ''' assigned on its own.
    ''' </summary>
    Public Property HnnnZndkKngk() As String
        Get
            Return _hnnnZndkKngk
        End Get
        Set(ByVal value As String)
            _hnnnZndkKngk = value
        End Set
    End Property

    Public Property HnnnPs() As String
        Get
            Return _hnnnPs
        End Get
        Set(ByVal value As String)
            _hnnnPs = value
        End Set
    End Property

    Public Property ZnnnZndk() As String
        Get
            Return _znnnZndk
        End Get
        Set(ByVal value As String)
            _znnnZndk = value
        End Set
    End Property

    Public Property ZnnnPs() As String
        Get
            Return _znnnPs
        End Get
        Set(ByVal value As String)
            _znnnPs = value
        End Set
    End Property

    Public Property SkottsZndk() As String
        Get
            Return _skottsZndk
        End Get
        Set(ByVal value As String)
            _skottsZndk = value
        End Set
    End Property

    Public Property SkottsPs() As String
        Get
            Return _skottsPs
        End Get
        Set(ByVal value As String)
            _skottsPs = value
        End Set
    End Property

    Public Property Skotts() As String
        Get
            Return _skotts
        End Get
        Set(ByVal value As String)
            _skotts = value
        End Set
    End Property

    Public Property Znnn() As String
        Get
            Return _znnn
        End Get
        Set(ByVal value As String)
            _znnn = value
        End Set
    End Property

    Public Property Hnnn() As String
        Get
            Return _hnnn
        End Get
        Set(ByVal value As String)
            _hnnn = value
        End Set
    End Property

    Public Property HjokmFlg() As String
        Get
            Return _hjokmFlg
        End Get
        Set(ByVal value As String)
            _hjokmFlg = value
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

    ''' <summary>
    ''' KaisZndk, Title and Kjnn start as Nothing until assigned, like every other field here.
    ''' </summary>
    Public Property KaisZndk() As String
        Get
            Return _kaisZndk
        End Get
        Set(ByVal value As String)
            _kaisZndk = value
        End Set
    End Property

    Public Property Title() As String
        Get
            Return _title
        End Get
        Set(ByVal value As String)
            _title = value
        End Set
    End Property


    Public Property Kjnn() As String
        Get
            Return _kjnn
        End Get
        Set(ByVal value As String)
            _kjnn = value
        End Set
    End Property

End Class
End Namespace
