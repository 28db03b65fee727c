Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player

Namespace Common
''' <summary>
''' Holds search conditions as plain values. Nothing here validates them or checks that a Start
''' value comes before its End value.
''' </summary>
Public Class FB01List

    ''' <summary>
    ''' Left as Nothing until its setter runs, like every String field here, so a getter called
    ''' first returns Nothing rather than an empty string. A VB comparison with "" treats the two
    ''' alike, but calling a String method on the result would throw.
    ''' </summary>
    Private _DnpyNoStart As String

    ''' <summary>
    ''' Paired with DnpyNoStart as the upper bound of a range, and either side can be set without
    ''' the other.
    ''' </summary>
    Private _DnpyNoEnd As String

    ''' <summary>
    ''' Year, month and day are separate strings, so an impossible date such as month "2" with day
    ''' "31" can be stored.
    ''' </summary>
    Private _KkStartYear As String

    Private _KkStartMonth As String

    Private _KkStartDay As String

    ''' <summary>
    ''' The end date uses the same three-part form as the start date. Any check that the end follows
    ''' the start must first build both dates from their parts.
    ''' </summary>
    Private _KkEndYear As String

    Private _KkEndMonth As String

    Private _KkEndDay As String

    Private _KsSwkSelect As String

    Private _KjKmkCodeStart As String

    ''' <summary>
    ''' The name is stored next to the code but separately. Setting KjKmkCodeStart does not change
    ''' it, so the two can disagree if a caller updates only one.
    ''' </summary>
    Private _KjKmkNameStart As String

    Private _KjKmkHjCodeStart As String

    ''' <summary>
    ''' Like the code and name above, this pair is kept in two separate fields with nothing linking
    ''' them.
    ''' </summary>
    Private _KjKmkHjNameStart As String

    Private _KjKmkCodeEnd As String

    ''' <summary>
    ''' The end side mirrors the start side with its own four fields, and no property copies values
    ''' from one side to the other.
    ''' </summary>
    Private _KjKmkNameEnd As String

    Private _KjKmkHjCodeEnd As String

    Private _KjKmkHjNameEnd As String

    Private _KjKmkFskKbn As String

    ''' <summary>
    ''' Amounts are kept as text. No numeric parsing happens here, so empty or non-numeric input
    ''' passes through unchanged.
    ''' </summary>
    Private _KngkStart As String

    ''' <summary>
    ''' As with KngkStart, a caller that needs a number must parse this text itself and decide what
    ''' an empty value means.
    ''' </summary>
    Private _KngkEnd As String

    ''' <summary>
    ''' The empty item (no tax category chosen) until assigned.
    ''' </summary>
    Private _SyhziKbnStart As DisplayItem(Of ZeikubunCode) = DisplayItem(Of ZeikubunCode).Empty

    ''' <summary>
    ''' Starts as DisplayItem(Of ZeikubunCode).Empty, like SyhziKbnStart, so a new object has both
    ''' ends set to the empty item.
    ''' </summary>
    Private _SyhziKbnEnd As DisplayItem(Of ZeikubunCode) = DisplayItem(Of ZeikubunCode).Empty

    ''' <summary>
    ''' ReadOnly and created with the object, so the collection is never Nothing and cannot be
    ''' replaced. Callers change its contents in place.
    ''' </summary>
    Private ReadOnly _target消費税区分Collection As New List(Of DisplayItem(Of ZeikubunCode))

    Private _SohiKbnFsk As String

    ''' <summary>
    ''' Boolean flags start as False. TkyoSelectAll and TkyoSelectElse are independent, so both can
    ''' be True at once.
    ''' </summary>
    Private _TkyoSelectAll As Boolean

    Private _TkyoSelectElse As Boolean

    ''' <summary>
    ''' Holds text separately from the two Boolean flags above. Nothing here clears it when
    ''' TkyoSelectAll is set, so it keeps whatever was last assigned.
    ''' </summary>
    Private _TkyoSelect As String

    Private _TkyoSelectJken As String

    ''' <summary>
    ''' False on a new object until a caller sets it.
    ''' </summary>
    Private _KhkuSelect As Boolean

    Public Property DnpyNoStart() As String
        Get
            Return Me._DnpyNoStart
        End Get
        Set(ByVal value As String)
            ' Stores the value exactly as given, with no trimming, so leading or trailing spaces
            ' reach whatever later reads it.
            Me._DnpyNoStart = value
        End Set
    End Property
    Public Property DnpyNoEnd() As String
        Get
            Return Me._DnpyNoEnd
        End Get
        Set(ByVal value As String)
            Me._DnpyNoEnd = value
        End Set
    End Property
    Public Property KkStartYear() As String
        Get
            Return Me._KkStartYear
        End Get
        Set(ByVal value As String)
            Me._KkStartYear = value
        End Set
    End Property
    Public Property KkStartMonth() As String
        Get
            Return Me._KkStartMonth
        End Get
        Set(ByVal value As String)
            Me._KkStartMonth = value
        End Set
    End Property
    Public Property KkStartDay() As String
        Get
            Return Me._KkStartDay
        End Get
        Set(ByVal value As String)
            Me._KkStartDay = value
        End Set
    End Property
    Public Property KkEndYear() As String
        Get
            Return Me._KkEndYear
        End Get
        Set(ByVal value As String)
            Me._KkEndYear = value
        End Set
    End Property
    Public Property KkEndMonth() As String
        Get
            Return Me._KkEndMonth
        End Get
        Set(ByVal value As String)
            Me._KkEndMonth = value
        End Set
    End Property
    Public Property KkEndDay() As String
        Get
            Return Me._KkEndDay
        End Get
        Set(ByVal value As String)
            Me._KkEndDay = value
        End Set
    End Property
    Public Property KsSwkSelect() As String
        Get
            Return Me._KsSwkSelect
        End Get
        Set(ByVal value As String)
            Me._KsSwkSelect = value
        End Set
    End Property
    Public Property KjKmkCodeStart() As String
        Get
            Return Me._KjKmkCodeStart
        End Get
        Set(ByVal value As String)
            ' Only the code changes here, and KjKmkNameStart keeps its old value until it is set
            ' as well.
            Me._KjKmkCodeStart = value
        End Set
    End Property
    Public Property KjKmkNameStart() As String
        Get
            Return Me._KjKmkNameStart
        End Get
        Set(ByVal value As String)
            Me._KjKmkNameStart = value
        End Set
    End Property
    Public Property KjKmkHjCodeStart() As String
        Get
            Return Me._KjKmkHjCodeStart
        End Get
        Set(ByVal value As String)
            Me._KjKmkHjCodeStart = value
        End Set
    End Property
    Public Property KjKmkHjNameStart() As String
        Get
            Return Me._KjKmkHjNameStart
        End Get
        Set(ByVal value As String)
            Me._KjKmkHjNameStart = value
        End Set
    End Property
    Public Property KjKmkCodeEnd() As String
        Get
            Return Me._KjKmkCodeEnd
        End Get
        Set(ByVal value As String)
            Me._KjKmkCodeEnd = value
        End Set
    End Property
    Public Property KjKmkNameEnd() As String
        Get
            Return Me._KjKmkNameEnd
        End Get
        Set(ByVal value As String)
            Me._KjKmkNameEnd = value
        End Set
    End Property
    Public Property KjKmkHjCodeEnd() As String
        Get
            Return Me._KjKmkHjCodeEnd
        End Get
        Set(ByVal value As String)
            Me._KjKmkHjCodeEnd = value
        End Set
    End Property
    Public Property KjKmkHjNameEnd() As String
        Get
            Return Me._KjKmkHjNameEnd
        End Get
        Set(ByVal value As String)
            Me._KjKmkHjNameEnd = value
        End Set
    End Property
    Public Property KjKmkFskKbn() As String
        Get
            Return Me._KjKmkFskKbn
        End Get
        Set(ByVal value As String)
            Me._KjKmkFskKbn = value
        End Set
    End Property
    Public Property KngkStart() As String
        Get
            Return Me._KngkStart
        End Get
        Set(ByVal value As String)
            ' Stored as given, so a value such as "1,000" keeps its comma and is not turned into a
            ' number.
            Me._KngkStart = value
        End Set
    End Property
    Public Property KngkEnd() As String
        Get
            Return Me._KngkEnd
        End Get
        Set(ByVal value As String)
            Me._KngkEnd = value
        End Set
    End Property

    ''' <summary>
    ''' 消費税区分(開始)
    ''' </summary>
    Public Property SyhziKbnStart() As DisplayItem(Of ZeikubunCode)
        Get
            Return Me._SyhziKbnStart
        End Get
        Set(ByVal value As DisplayItem(Of ZeikubunCode))
            ' The new item replaces the stored one with no comparison to SyhziKbnEnd, so the start
            ' and end can be set in either order.
            Me._SyhziKbnStart = value
        End Set
    End Property
    ''' <summary>
    ''' 消費税区分(終了)
    ''' </summary>
    Public Property SyhziKbnEnd() As DisplayItem(Of ZeikubunCode)
        Get
            Return Me._SyhziKbnEnd
        End Get
        Set(ByVal value As DisplayItem(Of ZeikubunCode))
            ' Replacing the end item does not touch Target消費税区分Collection. The list and the
            ' Start/End pair are kept apart, so a caller that uses both must fill each one.
            Me._SyhziKbnEnd = value
        End Set
    End Property

    ''' <summary>
    ''' 消費税区分DISPLAY
    ''' </summary>
    ''' <returns></returns>
    Public ReadOnly Property Target消費税区分Collection() As List(Of DisplayItem(Of ZeikubunCode))
        Get
            ' Returns the internal list itself, so items a caller adds or removes change this
            ' object.
            Return Me._target消費税区分Collection
        End Get
    End Property


    ''' <summary>
    ''' Getter&Setter
    ''' 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SohiKbnFsk() As String
        Get
            Return Me._SohiKbnFsk
        End Get
        Set(ByVal value As String)
            Me._SohiKbnFsk = value
        End Set
    End Property
    Public Property TkyoSelectAll() As Boolean
        Get
            Return Me._TkyoSelectAll
        End Get
        Set(ByVal value As Boolean)
            ' Setting this flag leaves TkyoSelectElse and TkyoSelect unchanged, because the class
            ' applies no rule between them.
            Me._TkyoSelectAll = value
        End Set
    End Property
    Public Property TkyoSelectElse() As Boolean
        Get
            Return Me._TkyoSelectElse
        End Get
        Set(ByVal value As Boolean)
            Me._TkyoSelectElse = value
        End Set
    End Property
    Public Property TkyoSelect() As String
        Get
            Return Me._TkyoSelect
        End Get
        Set(ByVal value As String)
            ' The text is kept as given, and it is stored whether or not either flag is True.
            Me._TkyoSelect = value
        End Set
    End Property
    Public Property TkyoSelectJken() As String
        Get
            Return Me._TkyoSelectJken
        End Get
        Set(ByVal value As String)
            ' Stored separately from TkyoSelect, so one can be set while the other is still
            ' Nothing.
            Me._TkyoSelectJken = value
        End Set
    End Property
    Public Property KhkuSelect() As Boolean
        Get
            Return Me._KhkuSelect
        End Get
        Set(ByVal value As Boolean)
            ' Independent of the TkyoSelect flags, so setting it has no effect on them.
            Me._KhkuSelect = value
        End Set
    End Property
End Class
End Namespace
