' Candidate entry for account subject input: display text, subject and auxiliary subject names and
' codes, romaji and kana keywords, and the T002_knjkmk row it came from. All members are plain
' stored values with no checks.
Imports Cylelix.BRA.Common.Common
Namespace Common
''' <summary>
''' 勘定科目候補用クラス
''' </summary>
Public Class KnjkmkMst

#Region " メンバー "

    ''' <summary>
    ''' Stored apart from the name and code fields and never built from them here, so whoever sets
    ''' those fields has to set this one too.
    ''' </summary>
    Private _displayMember As String

    Private _kjkmkMei As String

    Private _kjkmkCd As String

    Private _hjkmkMei As String

    Private _hjkmkCd As String

    ''' <summary>
    ''' The romaji and kana keywords are kept as given; nothing in this class converts one into the
    ''' other.
    ''' </summary>
    Private _kwdRomanMei As String

    Private _kwdKanaMei As String

    Private _knjTbl As T002_knjkmk

#End Region

#Region " プロパティ "

    Public Property DisplayMember() As String
        Get
            Return _displayMember
        End Get
        Set(ByVal value As String)
            _displayMember = value
        End Set
    End Property

    Public Property KjkmkMei() As String
        Get
            Return _kjkmkMei
        End Get
        Set(ByVal value As String)
            _kjkmkMei = value
        End Set
    End Property

    Public Property KjkmkCd() As String
        Get
            Return _kjkmkCd
        End Get
        Set(ByVal value As String)
            _kjkmkCd = value
        End Set
    End Property

    Public Property HjkmkMei() As String
        Get
            Return _hjkmkMei
        End Get
        Set(ByVal value As String)
            _hjkmkMei = value
        End Set
    End Property

    Public Property HjkmkCd() As String
        Get
            Return _hjkmkCd
        End Get
        Set(ByVal value As String)
            _hjkmkCd = value
        End Set
    End Property

    Public Property KwdRomanMei() As String
        Get
            Return _kwdRomanMei
        End Get
        Set(ByVal value As String)
            _kwdRomanMei = value
        End Set
    End Property

    Public Property KwdKanaMei() As String
        Get
            Return _kwdKanaMei
        End Get
        Set(ByVal value As String)
            _kwdKanaMei = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the source row as set. The property name starts in lower case, unlike the others.
    ''' </summary>
    Public Property knjTbl() As T002_knjkmk
        Get
            Return _knjTbl
        End Get
        Set(ByVal value As T002_knjkmk)
            _knjTbl = value
        End Set
    End Property

#End Region

End Class
End Namespace
