' Carries the search conditions and settings for one screen as a data contract. These are a fiscal
' year, a business owner name, ranges for member number, last-update date and organization code, a
' search-condition value, a load flag, an import path and a nullable display option. Each public
' property reads and writes one private field. Serialization works on the fields, not on the
' properties.
Imports System.Runtime.Serialization

Namespace Common
''' <summary>
''' Implementing IExtensibleDataObject lets DataContractSerializer keep members it does not
''' recognize in ExtensionData. Data written with extra members therefore survives a read and
''' rewrite through this class.
''' </summary>
<DataContract()> Public Class EC01List
    Implements IExtensibleDataObject

    ''' <summary>
    ''' 会計年
    ''' </summary>
    ''' <remarks></remarks>
    <DataMember(Name:="会計年")> Private _kaikeiNen As String

    ''' <summary>
    ''' 事業主名
    ''' </summary>
    ''' <remarks></remarks>
    <DataMember(Name:="事業主名")> Private _jgynusiMei As String

    ''' <summary>
    ''' 会員番号(開始)
    ''' </summary>
    ''' <remarks></remarks>
    <DataMember(Name:="会員番号From")> Private _kainNoStart As String

    ''' <summary>
    ''' 会員番号(終了)
    ''' </summary>
    ''' <remarks></remarks>
    <DataMember(Name:="会員番号To")> Private _kainNoEnd As String

    ''' <summary>
    ''' 最終更新日(開始)
    ''' </summary>
    ''' <remarks></remarks>
    <DataMember(Name:="最終更新日From")> Private _sishKsnStartYMD As String

    ''' <summary>
    ''' 最終更新日(終了)
    ''' </summary>
    ''' <remarks></remarks>
    <DataMember(Name:="最終更新日To")> Private _sishKsnEndYMD As String

    ''' <summary>
    ''' 組織コード(開始)
    ''' </summary>
    ''' <remarks></remarks>
    <DataMember(Name:="組織コードFrom")> Private _sskCdStart As String

    ''' <summary>
    ''' 組織コード(終了)
    ''' </summary>
    ''' <remarks></remarks>
    <DataMember(Name:="組織コードTo")> Private _sskCdEnd As String

    ''' <summary>
    ''' 検索条件指定
    ''' </summary>
    ''' <remarks></remarks>
    <DataMember(Name:="検索条件指定")> Private _kensakuJyoken As String

    ''' <summary>
    ''' 画面初期フラグ
    ''' </summary>
    ''' <remarks></remarks>
    <DataMember(Name:="画面初期フラグ")> Private _formLoadFlag As Boolean

    ''' <summary>
    ''' 取り込み先パス
    ''' </summary>
    ''' <remarks></remarks>
    <DataMember(Name:="取り込み先パス")> Private _trkmiMei As String

    ''' <summary>
    ''' 利用できる会計年のみ表示するかどうか
    ''' </summary>
    ''' <remarks></remarks>
    <DataMember(Name:="BRAで利用できる会計年のみ表示する")> Private _taishoKaikNenOnly As Nullable(Of Boolean)

    ''' <summary>
    ''' The serializer fills this with unrecognized members on read and writes them back on the next
    ''' write; no other member of this class uses it.
    ''' </summary>
    Private _extensionData As ExtensionDataObject

    Public Property ExtensionData As ExtensionDataObject Implements IExtensibleDataObject.ExtensionData
        Get
            Return Me._extensionData
        End Get
        Set(value As ExtensionDataObject)
            Me._extensionData = value
        End Set
    End Property

    ''' <summary>
    ''' The DataMember Name values, not the field or property names, are the names in serialized
    ''' data. Renaming a field or property such as KaikNen is harmless, but changing a Name stops
    ''' data written earlier from being read into that field.
    ''' </summary>
    Public Property KaikNen As String
        Get
            Return Me._kaikeiNen
        End Get
        Set(value As String)
            Me._kaikeiNen = value
        End Set
    End Property

    Public Property JgynusiMei As String
        Get
            Return Me._jgynusiMei
        End Get
        Set(value As String)
            Me._jgynusiMei = value
        End Set
    End Property

    Public Property KainNoStart As String
        Get
            Return Me._kainNoStart
        End Get
        Set(value As String)
            Me._kainNoStart = value
        End Set
    End Property

    Public Property KainNoEnd As String
        Get
            Return Me._kainNoEnd
        End Get
        Set(value As String)
            Me._kainNoEnd = value
        End Set
    End Property
    ''' <summary>
    ''' Dates are held as strings, so the class does no date validation or ordering; a start later
    ''' than the end is stored as given.
    ''' </summary>
    Public Property SishKsnStartYMD As String
        Get
            Return Me._sishKsnStartYMD
        End Get
        Set(value As String)
            Me._sishKsnStartYMD = value
        End Set
    End Property
    Public Property SishKsnEndYMD As String
        Get
            Return Me._sishKsnEndYMD
        End Get
        Set(value As String)
            Me._sishKsnEndYMD = value
        End Set
    End Property

    Public Property SskCdStart As String
        Get
            Return Me._sskCdStart
        End Get
        Set(value As String)
            Me._sskCdStart = value
        End Set
    End Property
    Public Property SskCdEnd As String
        Get
            Return Me._sskCdEnd
        End Get
        Set(value As String)
            Me._sskCdEnd = value
        End Set
    End Property

    Public Property KensakuJyoken As String
        Get
            Return Me._kensakuJyoken
        End Get
        Set(value As String)
            Me._kensakuJyoken = value
        End Set
    End Property

    ''' <summary>
    ''' FormLoadFlag is a plain Boolean, so a value absent from serialized data reads as False.
    ''' </summary>
    Public Property FormLoadFlag As Boolean
        Get
            Return Me._formLoadFlag
        End Get
        Set(value As Boolean)
            Me._formLoadFlag = value
        End Set
    End Property

    ''' <summary>
    ''' TrkmMei is backed by _trkmiMei, which is serialized under the name 取り込み先パス.
    ''' </summary>
    Public Property TrkmMei() As String
        Get
            Return Me._trkmiMei
        End Get
        Set(value As String)
            Me._trkmiMei = value
        End Set
    End Property

    ''' <summary>
    ''' The Nullable type means a value missing from serialized data stays Nothing, which is
    ''' distinct from an explicit False. Callers must handle HasValue being False.
    ''' </summary>
    Public Property TaishoKaikNenOnly As Nullable(Of Boolean)
        Get
            Return Me._taishoKaikNenOnly
        End Get
        Set(value As Nullable(Of Boolean))
            Me._taishoKaikNenOnly = value
        End Set
    End Property

End Class
End Namespace
