Imports Cylelix.BRA.Common.Common

Namespace Common
''' <summary>
''' FG02MultiRowのTagクラス
''' </summary>
''' <remarks></remarks>
''' <history>
''' </history>
Public Class FG02MultiRowTagInfo

    ''' <summary>
    ''' Values meant for the two icon state properties. The setters accept any Integer, and a new
    ''' object starts at 0, which equals ROOT_ICON_STATE_NOTHING.
    ''' </summary>
    Public Const ROOT_ICON_STATE_NOTHING As Integer = 0
    Public Const ROOT_ICON_STATE_PLUS As Integer = 1
    Public Const ROOT_ICON_STATE_MINUS As Integer = 2

    ''' <summary>
    ''' 現在の親科目
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private _currentKmk As T002_knjkmk

    ''' <summary>
    ''' 科目区分行の詳細展開済みかどうか
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private _kmkKbnRootIconState As Integer

    ''' <summary>
    ''' 科目行の詳細展開済みかどうか
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private _kmkRootIconState As Integer

    ''' <summary>
    ''' 現在の親科目を取得・設定
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Public Property CurrentKmk() As T002_knjkmk
        Get
            ' Nothing until set.
            Return _currentKmk
        End Get
        Set(ByVal value As T002_knjkmk)
            _currentKmk = value
        End Set
    End Property

    ''' <summary>
    ''' 科目区分行の詳細展開済みかどうかを取得・設定
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Public Property KmkKbnRootIconState() As Integer
        Get
            Return _kmkKbnRootIconState
        End Get
        Set(ByVal value As Integer)
            ' KmkKbnRootIconState and KmkRootIconState are independent; setting one leaves the
            ' other unchanged.
            _kmkKbnRootIconState = value
        End Set
    End Property

    ''' <summary>
    ''' 科目行の詳細展開済みかどうかを取得・設定
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Public Property KmkRootIconState() As Integer
        Get
            Return _kmkRootIconState
        End Get
        Set(ByVal value As Integer)
            _kmkRootIconState = value
        End Set
    End Property

End Class
End Namespace
