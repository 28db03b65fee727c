' Holds the day's account subject data: several lists of T002_knjkmk rows plus one T000_khnjh
' object, each exposed through a plain property. Nothing is created or copied here. Every property
' starts as Nothing and returns the same instance it was given, so a list is shared by whoever
' sets or reads it.
Imports Cylelix.BRA.Common.Common
Namespace Common
''' <summary>
''' 当日の科目情報リスト
''' </summary>
''' <remarks></remarks>
Public Class KmkjhList

    ''' <summary>科目テーブル, ListContents</summary>
    Private _knjkmkTbl As List(Of T002_knjkmk)

    ''' <summary>
    ''' Main subject table. The other lists hold the same T002_knjkmk type, and nothing here checks
    ''' that their items also appear in this one.
    ''' </summary>
    Public Property KnjkmkTbl() As List(Of T002_knjkmk)
        Get
            Return Me._knjkmkTbl
        End Get
        Set(ByVal value As List(Of T002_knjkmk))
            Me._knjkmkTbl = value
        End Set
    End Property

    Private _skjfkKmkCdList As List(Of T002_knjkmk)

    Public Property SkjfkKmkCdList() As List(Of T002_knjkmk)
        Get
            Return _skjfkKmkCdList
        End Get
        Set(ByVal value As List(Of T002_knjkmk))
            _skjfkKmkCdList = value
        End Set
    End Property

    Private _hisuKmkCdList As List(Of T002_knjkmk)

    Public Property HisuKmkCdList() As List(Of T002_knjkmk)
        Get
            Return _hisuKmkCdList
        End Get
        Set(ByVal value As List(Of T002_knjkmk))
            _hisuKmkCdList = value
        End Set
    End Property

    ''' <summary>
    ''' Despite the name, it is Nothing until set, like the others, and not an empty list.
    ''' </summary>
    Private _emptyKnjkmkCdList As List(Of T002_knjkmk)

    Public Property EmptyKnjkmkCdList() As List(Of T002_knjkmk)
        Get
            Return _emptyKnjkmkCdList
        End Get
        Set(ByVal value As List(Of T002_knjkmk))
            _emptyKnjkmkCdList = value
        End Set
    End Property

    Private _kmkMainCdList As List(Of T002_knjkmk)

    Public Property KmkMainCdList() As List(Of T002_knjkmk)
        Get
            Return _kmkMainCdList
        End Get
        Set(ByVal value As List(Of T002_knjkmk))
            _kmkMainCdList = value
        End Set
    End Property

    Private _kmkSubCdList As List(Of T002_knjkmk)

    Public Property KmkSubCdList() As List(Of T002_knjkmk)
        Get
            Return _kmkSubCdList
        End Get
        Set(ByVal value As List(Of T002_knjkmk))
            _kmkSubCdList = value
        End Set
    End Property

    ''' <summary>補助科目テーブル, ListContents</summary>
    Private _hjKnjkmkTbl As List(Of T002_knjkmk)

    ''' <summary>
    ''' Auxiliary subject rows use the same T002_knjkmk type as the main table.
    ''' </summary>
    Public Property HjKnjkmkTbl() As List(Of T002_knjkmk)
        Get
            Return Me._hjKnjkmkTbl
        End Get
        Set(ByVal value As List(Of T002_knjkmk))
            Me._hjKnjkmkTbl = value
        End Set
    End Property

    ''' <summary>勘定科目補助テーブル</summary>
    Private _khnjhTbl As T000_khnjh

    ''' <summary>
    ''' A single object, unlike the list properties.
    ''' </summary>
    Public Property KhnjhTbl() As T000_khnjh
        Get
            Return Me._khnjhTbl
        End Get
        Set(ByVal value As T000_khnjh)
            Me._khnjhTbl = value
        End Set
    End Property

End Class

End Namespace
