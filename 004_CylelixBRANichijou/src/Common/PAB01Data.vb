' Holds one row of a slip listing as strings: date parts, slip number, account and sub-account
' codes and names, description, debit and credit amounts with their sub-account names, and
' balance. Integer tags tie the object to a table row. Every property simply stores and returns
' its field, with no parsing, trimming or null check. Nothing, blanks and formatted text therefore
' pass through as given, and callers must convert amounts before arithmetic.
Namespace Common
Public Class PAB01Data
    ' {年度} -@Str - セミコロン（半角）
    Private _denpYear As String = Nothing
    ' {月度} -@Str - セミコロン（半角）
    Private _denpMonth As String = Nothing
    ' {日付} -@Str - セミコロン（半角）
    Private _denpDay As String = Nothing
    ' {伝票番号} -@Str
    Private _dnpyuNo As String = Nothing
    ' {科目コード} -@Str - セミコロン（半角）
    Private _knjouKmkCd As String = Nothing
    ' {科目補助コード} -@Str - セミコロン（半角）
    Private _knjouKmkHjoCd As String = Nothing
    ' {科目名}@Str - セミコロン（半角）
    Private _knjouKmkMi As String = Nothing
    '{科目補助科目名}@Str -(※科目が補助科目を持っている可能性があり、合計は入る余地がない為、補助も変更させる)
    Private _knjouHjoKmkMi As String = Nothing
    '{相手残}@Str - イメージ通り改行する
    Private _aitZikbn As String = Nothing
    '{摘要}@Str - (改行操作で自動改行する)
    Private _tkyuJoub As String = Nothing
    '{摘要区分}@Str
    Private _tkyuKb As String = Nothing
    '{借方金額}@Str
    Private _krktKngk As String = Nothing
    '{借方移動現金_補助科目}@Str - セミコロン（半角）
    Private _krktZikbnMi As String = Nothing
    '{貸方金額}@Str
    Private _ksktKngk As String = Nothing
    '{貸方移動現金_補助科目}@Str - セミコロン（半角）
    Private _ksktZikbnMi As String = Nothing
    '{残高}@Str - イメージ通り表示する
    Private _sshkZndk As String = Nothing
    '表データの行TAG
    Private _rowTag As Integer = 0
    ''' <summary>
    ''' _lastLowTag has no initializer, so like _rowTag it starts at 0; nothing here links the two
    ''' values, and callers set each on its own.
    ''' </summary>
    Private _lastLowTag As Integer
    ''' <summary>
    ''' Starts as Nothing, so readers of Keigen should allow for an unset value.
    ''' </summary>
    Private _keigen As String

    Public Property LastLowTag() As Integer
        Get
            Return _lastLowTag
        End Get
        Set(ByVal value As Integer)
            _lastLowTag = value
        End Set
    End Property

    ''' <summary>
    ''' The date is split into three string parts that are not checked against each other, so a day
    ''' outside the month is stored as is.
    ''' </summary>
    Public Property DenpYear() As String
        Get
            Return _denpYear
        End Get
        Set(ByVal value As String)
            _denpYear = value
        End Set
    End Property

    Public Property DenpMonth() As String
        Get
            Return _denpMonth
        End Get
        Set(ByVal value As String)
            _denpMonth = value
        End Set
    End Property

    Public Property DenpDay() As String
        Get
            Return _denpDay
        End Get
        Set(ByVal value As String)
            _denpDay = value
        End Set
    End Property

    ''' <summary>
    ''' DnpyuNo is stored per row only; rows that share a slip number are not grouped or checked by
    ''' this class.
    ''' </summary>
    Public Property DnpyuNo() As String
        Get
            Return _dnpyuNo
        End Get
        Set(ByVal value As String)
            _dnpyuNo = value
        End Set
    End Property

    Public Property KnjouKmkCd() As String
        Get
            Return _knjouKmkCd
        End Get
        Set(ByVal value As String)
            _knjouKmkCd = value
        End Set
    End Property

    Public Property KnjouKmkHjoCd() As String
        Get
            Return _knjouKmkHjoCd
        End Get
        Set(ByVal value As String)
            _knjouKmkHjoCd = value
        End Set
    End Property

    Public Property KnjouKmkMi() As String
        Get
            Return _knjouKmkMi
        End Get
        Set(ByVal value As String)
            _knjouKmkMi = value
        End Set
    End Property

    Public Property KnjouHjoKmkMi() As String
        Get
            Return _knjouHjoKmkMi
        End Get
        Set(ByVal value As String)
            _knjouHjoKmkMi = value
        End Set
    End Property

    Public Property AitZikbn() As String
        Get
            Return _aitZikbn
        End Get
        Set(ByVal value As String)
            _aitZikbn = value
        End Set
    End Property

    ''' <summary>
    ''' Holds a name alongside the AitZikbn value; setting one does not change the other.
    ''' </summary>
    Private _AitZikbnMei As String

    Public Property AitZikbnMei() As String
        Get
            Return _AitZikbnMei
        End Get
        Set(ByVal value As String)
            _AitZikbnMei = value
        End Set
    End Property

    Public Property TkyuJoub() As String
        Get
            Return _tkyuJoub
        End Get
        Set(ByVal value As String)
            _tkyuJoub = value
        End Set
    End Property

    Public Property TkyuKb() As String
        Get
            Return _tkyuKb
        End Get
        Set(ByVal value As String)
            _tkyuKb = value
        End Set
    End Property

    ''' <summary>
    ''' Debit and credit amounts are kept as text, so an unset amount reads as Nothing rather than
    ''' zero.
    ''' </summary>
    Public Property KrktKngk() As String
        Get
            Return _krktKngk
        End Get
        Set(ByVal value As String)
            _krktKngk = value
        End Set
    End Property

    Public Property KrktZikbnMi() As String
        Get
            Return _krktZikbnMi
        End Get
        Set(ByVal value As String)
            _krktZikbnMi = value
        End Set
    End Property

    Public Property KsktKngk() As String
        Get
            Return _ksktKngk
        End Get
        Set(ByVal value As String)
            _ksktKngk = value
        End Set
    End Property

    Public Property KsktZikbnMi() As String
        Get
            Return _ksktZikbnMi
        End Get
        Set(ByVal value As String)
            _ksktZikbnMi = value
        End Set
    End Property

    ''' <summary>
    ''' The balance is stored as given and is not derived from KrktKngk or KsktKngk here.
    ''' </summary>
    Public Property SshkZndk() As String
        Get
            Return _sshkZndk
        End Get
        Set(ByVal value As String)
            _sshkZndk = value
        End Set
    End Property

    ''' <summary>
    ''' A new instance reports 0 until a tag is assigned, so 0 alone cannot tell an assigned tag
    ''' from an unset one.
    ''' </summary>
    Public Property RowTag() As Integer
        Get
            Return _rowTag
        End Get
        Set(ByVal value As Integer)
            _rowTag = value
        End Set
    End Property

    Public Property Keigen() As String
        Get
            Return _keigen
        End Get
        Set(ByVal value As String)
            _keigen = value
        End Set
    End Property

End Class
End Namespace
