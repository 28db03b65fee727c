' Plain data holder for one row made of date parts, a slip number, account and sub-account codes
' and names, descriptions, debit and credit amounts with their categories, and three string flags.
' Each of the 21 properties reads and writes its own backing field directly, with no validation,
' conversion or cross-field checks. Every field starts as Nothing, so consumers must treat unset
' values as Nothing rather than as empty strings or zero.
Namespace Common
''' <summary>証憑データを格納するクラス</summary>  
Public Class SkjmtData
    ''' <summary>
    ''' Year, month and day are separate strings, not a date value, so nothing here checks that they
    ''' form a real date.
    ''' </summary>
    Private _year As String = Nothing
    Private _month As String = Nothing
    Private _day As String = Nothing
    Private _ksn As String = Nothing
    Private _dnpyNo As String = Nothing
    Private _kmkCode As String = Nothing
    Private _hojoKmkCode As String = Nothing
    Private _kmkName As String = Nothing
    Private _hojoKmkName As String = Nothing
    ''' <summary>
    ''' Nothing marks the category as unset, which is distinct from 0; any value from 0 to 255 is
    ''' accepted.
    ''' </summary>
    Private _zKbn As Nullable(Of Byte) = Nothing
    Private _tky As String = Nothing
    Private _tkyKbu As String = Nothing
    ''' <summary>
    ''' Amounts are held as strings, so formatting, blanks and non-numeric text pass through
    ''' unchanged, and any arithmetic needs a parse by the consumer.
    ''' </summary>
    Private _krktKngk As String = Nothing
    Private _krktZKbn As Nullable(Of Byte) = Nothing
    Private _ksktKngk As String = Nothing
    Private _ksktZKbn As Nullable(Of Byte) = Nothing
    Private _sshkzndk As String = Nothing
    Private _fkg As String = Nothing

    ''' <summary>
    ''' These three flags are strings kept apart from the Nullable(Of Byte) fields ZKbn, KrktZKbn
    ''' and KsktZKbn they are named after; nothing in the class keeps a flag and its field in step.
    ''' </summary>
    Private _zKbnKsFlg As String = Nothing
    Private _krktZKbnKsFlg As String = Nothing
    Private _ksktZKbnKsFlg As String = Nothing


    '年
    Public Property Year() As String
        Get
            Return _year
        End Get
        Set(ByVal value As String)
            _year = value
        End Set
    End Property

    '月
    Public Property Month() As String
        Get
            Return _month
        End Get
        Set(ByVal value As String)
            _month = value
        End Set
    End Property

    '日
    Public Property Day() As String
        Get
            Return _day
        End Get
        Set(ByVal value As String)
            _day = value
        End Set
    End Property

    '件
    Public Property Ksn() As String
        Get
            Return _ksn
        End Get
        Set(ByVal value As String)
            _ksn = value
        End Set
    End Property

    '伝票番号
    Public Property DnpyNo() As String
        Get
            Return _dnpyNo
        End Get
        Set(ByVal value As String)
            _dnpyNo = value
        End Set
    End Property

    '科目コード
    Public Property KmkCode() As String
        Get
            Return _kmkCode
        End Get
        Set(ByVal value As String)
            _kmkCode = value
        End Set
    End Property

    '補助科目コード
    Public Property HojoKmkCode() As String
        Get
            Return _hojoKmkCode
        End Get
        Set(ByVal value As String)
            _hojoKmkCode = value
        End Set
    End Property

    '科目名称
    Public Property KmkName() As String
        Get
            Return _kmkName
        End Get
        Set(ByVal value As String)
            _kmkName = value
        End Set
    End Property

    '補助科目名称
    Public Property HojoKmkName() As String
        Get
            Return _hojoKmkName
        End Get
        Set(ByVal value As String)
            _hojoKmkName = value
        End Set
    End Property

    '財源
    Public Property ZKbn() As Nullable(Of Byte)
        Get
            ' Returns Nothing when unset; reading Value on that result throws
            ' InvalidOperationException, so check HasValue first.
            Return _zKbn
        End Get
        Set(ByVal value As Nullable(Of Byte))
            _zKbn = value
        End Set
    End Property

    '摘要
    Public Property Tky() As String
        Get
            Return _tky
        End Get
        Set(ByVal value As String)
            _tky = value
        End Set
    End Property

    '摘要部
    Public Property TkyKbu() As String
        Get
            Return _tkyKbu
        End Get
        Set(ByVal value As String)
            _tkyKbu = value
        End Set
    End Property

    '借方金額
    Public Property KrktKngk() As String
        Get
            Return _krktKngk
        End Get
        Set(ByVal value As String)
            _krktKngk = value
        End Set
    End Property

    '借方財源区分
    Public Property KrktZKbn() As Nullable(Of Byte)
        Get
            ' The debit and credit sides each carry their own category, independent of ZKbn; none
            ' is derived from another here.
            Return _krktZKbn
        End Get
        Set(ByVal value As Nullable(Of Byte))
            _krktZKbn = value
        End Set
    End Property

    '貸方金額
    Public Property KsktKngk() As String
        Get
            Return _ksktKngk
        End Get
        Set(ByVal value As String)
            _ksktKngk = value
        End Set
    End Property

    '貸方財源区分
    Public Property KsktZKbn() As Nullable(Of Byte)
        Get
            Return _ksktZKbn
        End Get
        Set(ByVal value As Nullable(Of Byte))
            _ksktZKbn = value
        End Set
    End Property

    '選択枝番摘要
    Public Property Sshkzndk() As String
        Get
            Return _sshkzndk
        End Get
        Set(ByVal value As String)
            _sshkzndk = value
        End Set
    End Property

    '付加項目
    Public Property Fkg() As String
        Get
            Return _fkg
        End Get
        Set(ByVal value As String)
            _fkg = value
        End Set
    End Property

    'ＫＳ用財源区分フラグ
    Public Property ZKbnKsFlg() As String
        Get
            Return _zKbnKsFlg
        End Get
        Set(ByVal value As String)
            _zKbnKsFlg = value
        End Set
    End Property

    'ＫＳ用借方財源区分フラグ
    Public Property KrktZKbnKsFlg() As String
        Get
            Return _krktZKbnKsFlg
        End Get
        Set(ByVal value As String)
            _krktZKbnKsFlg = value
        End Set
    End Property

    'ＫＳ用貸方財源区分フラグ
    Public Property KsktZKbnKsFlg() As String
        Get
            Return _ksktZKbnKsFlg
        End Get
        Set(ByVal value As String)
            _ksktZKbnKsFlg = value
        End Set
    End Property

End Class
End Namespace
