' Holder that carries one T000_khnjh record and three lists, with no logic of its own. None of the
' lists is created here, so each property stays Nothing until a caller assigns it, and callers
' must check before iterating. knjkmktbl and kmkkbncodelist share the element type T002_knjkmk but
' are separate lists.
Imports Cylelix.BRA.Common.Common

Namespace Common
''' <summary>検索関係課目リストを保持</summary>
Public Class SearchKnjkmkList

    Private _khnjhtbl As T000_khnjh
    Private _knjkmktbl As List(Of T002_knjkmk)
    Private _swktbl As List(Of T001_swk)
    Private _kmkkbncodelist As List(Of T002_knjkmk)

    Public Property khnjhtbl() As T000_khnjh
        Get
            Return _khnjhtbl
        End Get
        Set(ByVal value As T000_khnjh)
            _khnjhtbl = value
        End Set
    End Property

    Public Property knjkmktbl() As List(Of T002_knjkmk)
        Get
            Return _knjkmktbl
        End Get
        Set(ByVal value As List(Of T002_knjkmk))
            _knjkmktbl = value
        End Set
    End Property

    Public Property swktbl() As List(Of T001_swk)
        Get
            Return _swktbl
        End Get
        Set(ByVal value As List(Of T001_swk))
            _swktbl = value
        End Set
    End Property

    Public Property kmkkbncodelist() As List(Of T002_knjkmk)
        Get
            Return _kmkkbncodelist
        End Get
        Set(ByVal value As List(Of T002_knjkmk))
            _kmkkbncodelist = value
        End Set
    End Property

End Class
End Namespace
