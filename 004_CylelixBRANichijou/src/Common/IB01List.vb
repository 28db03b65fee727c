' Holds one set of screen input and search values as a serializable data contract. Each private
' field carries a DataMember attribute, so the serializer reads and writes the fields directly,
' and the public properties are plain pass-through accessors with no checks or defaults. Values
' round-trip under the Japanese member names. The ExtensionData slot keeps any members this class
' doesn't know, so data written by a wider contract survives a read and re-write. Nullable fields
' let an unset value stay Nothing instead of a default such as 0 or False.
Namespace Common

    ''' <summary>
    ''' With no Name or Namespace given, the contract name comes from the class name and its CLR
    ''' namespace, so renaming or moving the class changes which serialized data it matches. Members
    ''' have no Order, so DataContractSerializer writes them sorted by their Name strings, not in
    ''' declaration order. Renaming a field is harmless, but changing a Name string breaks
    ''' compatibility with data already stored or sent.
    ''' </summary>
    <System.Runtime.Serialization.DataContract()>
    Public Class IB01List
        Implements System.Runtime.Serialization.IExtensibleDataObject
        '共同軸へ以降時にBRALISTへ異動
        ''' <summary>事業主指定ラジオ</summary>
        <System.Runtime.Serialization.DataMember(Name:="事業主指定ラジオ")>
        Private _siteRadio As Byte?
        ''' <summary>事業主指定キーコンボ</summary>
        <System.Runtime.Serialization.DataMember(Name:="事業主指定キーコンボ")>
        Private _siteCombo As String
        ''' <summary>事業主指定値</summary>
        <System.Runtime.Serialization.DataMember(Name:="事業主指定値")>
        Private _siteValue As String
        ''' <summary>会計年</summary>
        <System.Runtime.Serialization.DataMember(Name:="会計年")>
        Private _kaikYear As Integer?
        ''' <summary>業種コンボ</summary>
        <System.Runtime.Serialization.DataMember(Name:="業種コンボ")>
        Private _gysh As Byte?
        ''' <summary>兼業コンボ</summary>
        <System.Runtime.Serialization.DataMember(Name:="兼業コンボ")>
        Private _kgy As String
        ''' <summary>事業主名</summary>
        <System.Runtime.Serialization.DataMember(Name:="事業主名")>
        Private _jgynusiMei As String
        ''' <summary>会員番号From</summary>
        <System.Runtime.Serialization.DataMember(Name:="会員番号From")>
        Private _kainNoFrom As String
        ''' <summary>会員番号To</summary>
        <System.Runtime.Serialization.DataMember(Name:="会員番号To")>
        Private _kainNoTo As String
        ''' <summary>最終更新日From</summary>
        <System.Runtime.Serialization.DataMember(Name:="最終更新日From")>
        Private _sishksnDateFrom As Date?
        ''' <summary>最終更新日To</summary>
        <System.Runtime.Serialization.DataMember(Name:="最終更新日To")>
        Private _sishksnDateTo As Date?
        ''' <summary>最終伝票番号From</summary>
        <System.Runtime.Serialization.DataMember(Name:="最終伝票番号From")>
        Private _sishdnpyNoFrom As Integer?
        ''' <summary>最終伝票番号To</summary>
        <System.Runtime.Serialization.DataMember(Name:="最終伝票番号To")>
        Private _sishdnpyNoTo As Integer?
        ''' <summary>記帳データ</summary>
        <System.Runtime.Serialization.DataMember(Name:="記帳データ")>
        Private _kchuData As String
        ''' <summary>組織コードFrom</summary>
        <System.Runtime.Serialization.DataMember(Name:="組織コードFrom")>
        Private _sskCdFrom As String
        ''' <summary>組織コードTo</summary>
        <System.Runtime.Serialization.DataMember(Name:="組織コードTo")>
        Private _sskCdTo As String
        ''' <summary>検索条件指定</summary>
        <System.Runtime.Serialization.DataMember(Name:="検索条件指定")>
        Private _keyWord As String
        ''' <summary>ファイル名</summary>
        <System.Runtime.Serialization.DataMember(Name:="ファイル名")>
        Private _fileNm As String
        ''' <summary>相対パス</summary>
        <System.Runtime.Serialization.DataMember(Name:="相対パス")>
        Private _relativePath As String
        ''' <summary>備考</summary>
        <System.Runtime.Serialization.DataMember(Name:="備考")>
        Private _bkMei As String
        ''' <summary>クリックボタンフラグ</summary>
        <System.Runtime.Serialization.DataMember(Name:="クリックボタンフラグ")>
        Private _clickBtnFlg As Boolean
        ''' <summary>印刷対象用業種分類_一般</summary>
        <System.Runtime.Serialization.DataMember(Name:="印刷対象用業種分類_一般")>
        Private _printTargetPublic As String
        ''' <summary>印刷対象用業種分類_不動産</summary>
        <System.Runtime.Serialization.DataMember(Name:="印刷対象用業種分類_不動産")>
        Private _printTargetRealEstate As String
        ''' <summary>印刷対象用業種分類_農業</summary>
        <System.Runtime.Serialization.DataMember(Name:="印刷対象用業種分類_農業")>
        Private _printTargetAgriculture As String
        ''' <summary>BRAで利用できる会計年のみ表示する</summary>
        <System.Runtime.Serialization.DataMember(Name:="BRAで利用できる会計年のみ表示する")>
        Private _taishoKaikNenOnly As Boolean?

        ''' <summary>
        ''' This field is not a DataMember itself; the serializer fills it through the interface
        ''' with members from incoming data that match no field here.
        ''' </summary>
        Private _extensionData As System.Runtime.Serialization.ExtensionDataObject

        ''' <summary>
        ''' This property is part of IExtensibleDataObject. The serializer sets it on read and
        ''' writes its contents back on write, so setting it to Nothing drops whatever unknown
        ''' members it held.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return _extensionData
            End Get
            Set(ByVal value As System.Runtime.Serialization.ExtensionDataObject)
                _extensionData = value
            End Set
        End Property

        ''' <summary>事業主指定ラジオ</summary>
        Property SiteRadio() As Byte?
            Get
                ' Stored as Byte? so that no selection stays distinct from 0; the setter accepts
                ' any Byte or Nothing without range checks.
                Return _siteRadio
            End Get
            Set(ByVal value As Byte?)
                _siteRadio = value
            End Set
        End Property
        ''' <summary>事業主指定キーコンボ</summary>
        Property SiteCombo() As String
            Get
                Return _siteCombo
            End Get
            Set(ByVal value As String)
                _siteCombo = value
            End Set
        End Property
        ''' <summary>事業主指定値</summary>
        Property SiteValue() As String
            Get
                Return _siteValue
            End Get
            Set(ByVal value As String)
                _siteValue = value
            End Set
        End Property
        ''' <summary>会計年</summary>
        Property KaikYear() As Integer?
            Get
                ' Kept as Integer?, so Nothing stays distinct from a year value; no range is
                ' enforced, and 0 or a negative number is stored as given.
                Return _kaikYear
            End Get
            Set(ByVal value As Integer?)
                _kaikYear = value
            End Set
        End Property
        ''' <summary>業種コンボ</summary>
        Property Gysh() As Byte?
            Get
                ' Follows the same nullable Byte pattern as SiteRadio, so Nothing is kept apart
                ' from 0.
                Return _gysh
            End Get
            Set(ByVal value As Byte?)
                _gysh = value
            End Set
        End Property
        ''' <summary>兼業コンボ</summary>
        Property Kgy() As String
            Get
                Return _kgy
            End Get
            Set(ByVal value As String)
                _kgy = value
            End Set
        End Property
        ''' <summary>事業主名</summary>
        Property JgynusiMei() As String
            Get
                Return _jgynusiMei
            End Get
            Set(ByVal value As String)
                _jgynusiMei = value
            End Set
        End Property
        ''' <summary>会員番号From</summary>
        Property KainNoFrom() As String
            Get
                ' Held as text, so a value such as 0012 keeps its leading zeros. The setter does
                ' not compare it with KainNoTo, so From may be set greater than To, and any
                ' ordering rule is left to the code that uses the pair.
                Return _kainNoFrom
            End Get
            Set(ByVal value As String)
                _kainNoFrom = value
            End Set
        End Property
        ''' <summary>会員番号To</summary>
        Property KainNoTo() As String
            Get
                Return _kainNoTo
            End Get
            Set(ByVal value As String)
                _kainNoTo = value
            End Set
        End Property
        ''' <summary>最終更新日From</summary>
        Property SishksnDateFrom() As Date?
            Get
                ' Date? lets either end of the pair be left open as Nothing. A Date also carries a
                ' time part, which is stored exactly as assigned.
                Return _sishksnDateFrom
            End Get
            Set(ByVal value As Date?)
                _sishksnDateFrom = value
            End Set
        End Property
        ''' <summary>最終更新日To</summary>
        Property SishksnDateTo() As Date?
            Get
                Return _sishksnDateTo
            End Get
            Set(ByVal value As Date?)
                _sishksnDateTo = value
            End Set
        End Property
        ''' <summary>最終伝票番号From</summary>
        Property SishdnpyNoFrom() As Integer?
            Get
                ' Each side of this Integer? pair with SishdnpyNoTo may be Nothing on its own, and
                ' no From/To comparison happens here.
                Return _sishdnpyNoFrom
            End Get
            Set(ByVal value As Integer?)
                _sishdnpyNoFrom = value
            End Set
        End Property
        ''' <summary>最終伝票番号To</summary>
        Property SishdnpyNoTo() As Integer?
            Get
                Return _sishdnpyNoTo
            End Get
            Set(ByVal value As Integer?)
                _sishdnpyNoTo = value
            End Set
        End Property
        ''' <summary>記帳データ</summary>
        Property KchuData() As String
            Get
                Return _kchuData
            End Get
            Set(ByVal value As String)
                _kchuData = value
            End Set
        End Property
        ''' <summary>組織コードFrom</summary>
        Property SskCdFrom() As String
            Get
                ' Text pair with SskCdTo, stored as given with no trimming or ordering check.
                Return _sskCdFrom
            End Get
            Set(ByVal value As String)
                _sskCdFrom = value
            End Set
        End Property
        ''' <summary>組織コードTo</summary>
        Property SskCdTo() As String
            Get
                Return _sskCdTo
            End Get
            Set(ByVal value As String)
                _sskCdTo = value
            End Set
        End Property
        ''' <summary>検索条件指定</summary>
        Property KeyWord() As String
            Get
                Return _keyWord
            End Get
            Set(ByVal value As String)
                _keyWord = value
            End Set
        End Property
        ''' <summary>ファイル名</summary>
        Property FileNm() As String
            Get
                ' Stored as given; nothing in this class joins it with RelativePath or checks
                ' either value.
                Return _fileNm
            End Get
            Set(ByVal value As String)
                _fileNm = value
            End Set
        End Property
        ''' <summary>相対パス</summary>
        Property RelativePath() As String
            Get
                Return _relativePath
            End Get
            Set(ByVal value As String)
                _relativePath = value
            End Set
        End Property
        ''' <summary>備考</summary>
        Property BkMei() As String
            Get
                Return _bkMei
            End Get
            Set(ByVal value As String)
                _bkMei = value
            End Set
        End Property
        ''' <summary>クリックボタンフラグ</summary>
        Property ClickBtnFlg() As Boolean
            Get
                ' Unlike most fields, this is a plain Boolean. A new instance, or data that lacks
                ' this member, therefore reads False rather than Nothing.
                Return _clickBtnFlg
            End Get
            Set(ByVal value As Boolean)
                _clickBtnFlg = value
            End Set
        End Property
        ''' <summary>印刷対象用業種分類_一般</summary>
        Property PrintTargetPublic() As String
            Get
                ' PrintTargetPublic, PrintTargetRealEstate and PrintTargetAgriculture are
                ' independent strings; setting one leaves the other two unchanged.
                Return _printTargetPublic
            End Get
            Set(ByVal value As String)
                _printTargetPublic = value
            End Set
        End Property

        ''' <summary>印刷対象用業種分類_不動産</summary>
        Property PrintTargetRealEstate() As String
            Get
                Return _printTargetRealEstate
            End Get
            Set(ByVal value As String)
                _printTargetRealEstate = value
            End Set
        End Property

        ''' <summary>印刷対象用業種分類_農業</summary>
        Property PrintTargetAgriculture() As String
            Get
                Return _printTargetAgriculture
            End Get
            Set(ByVal value As String)
                _printTargetAgriculture = value
            End Set
        End Property

        ''' <summary>BRAで利用できる会計年のみ表示する</summary>
        Property TaishoKaikNenOnly() As Boolean?
            Get
                ' Three-state: True, False, or Nothing when never set or absent from the data. In
                ' VB, an If test on this value treats Nothing as False.
                Return _taishoKaikNenOnly
            End Get
            Set(ByVal value As Boolean?)
                _taishoKaikNenOnly = value
            End Set
        End Property
    End Class

End Namespace
