Imports System.Runtime.CompilerServices

Namespace Global.Cylelix.BRA.Common.Player
    ''' <summary>
    ''' コンボボックスの項目（値と表示名）
    ''' </summary>
    ''' <typeparam name="T">値の型</typeparam>
    ''' <remarks>表示名は ToString で返す。引数なしで作った項目は空項目。</remarks>
    Public Class DisplayItem(Of T)

#Region "メンバー変数"
        Private ReadOnly _value As T
        Private ReadOnly _display As Func(Of T, String)
        Private ReadOnly _isEmpty As Boolean
        ''' <summary>
        ''' Shared per closed generic type, so each T gets its own Empty instance; IsEmpty compares
        ''' through Equals, so any item made with the parameterless constructor counts as empty, not
        ''' just this instance.
        ''' </summary>
        Private Shared ReadOnly _empty As New DisplayItem(Of T)()
#End Region

#Region "コンストラクタ"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="value">値</param>
        ''' <param name="display">値から表示名を作る関数</param>
        Public Sub New(value As T, display As Func(Of T, String))
            _value = value
            _display = display
            ' _isEmpty is what separates a real item whose value is Nothing from an empty item.
            ' New(Nothing, f) is not empty, and ToString still calls f.
            _isEmpty = False
        End Sub

        ''' <summary>
        ''' 空項目のコンストラクタ
        ''' </summary>
        Public Sub New()
            _value = Nothing
            _display = Nothing
            ' _display stays Nothing here, but ToString returns before reading it because _isEmpty
            ' is checked first.
            _isEmpty = True
        End Sub
#End Region

#Region "プロパティ"
        ''' <summary>
        ''' 値
        ''' </summary>
        Public ReadOnly Property Value As T
            Get
                Return _value
            End Get
        End Property

        ''' <summary>
        ''' 値（Value と同じ）
        ''' </summary>
        Public ReadOnly Property Domain As T
            Get
                Return _value
            End Get
        End Property

        ''' <summary>
        ''' 空項目
        ''' </summary>
        Public Shared ReadOnly Property Empty As DisplayItem(Of T)
            Get
                Return _empty
            End Get
        End Property
#End Region

#Region "メソッド"
        ''' <summary>
        ''' 表示名
        ''' </summary>
        Public Overrides Function ToString() As String
            ' The checks run in order: an empty item gives "", then an item without a display
            ' function falls back to the value's own ToString (Nothing gives ""), and only then is
            ' the display function called.
            If _isEmpty Then
                Return String.Empty
            End If
            If _display Is Nothing Then
                Return If(_value Is Nothing, String.Empty, _value.ToString())
            End If
            Return _display(_value)
        End Function

        ''' <summary>
        ''' 空項目どうし、または値が等しい項目どうしを等しいとする
        ''' </summary>
        Public Overrides Function Equals(obj As Object) As Boolean
            Dim other As DisplayItem(Of T) = TryCast(obj, DisplayItem(Of T))
            If other Is Nothing Then
                Return False
            End If
            ' If either side is empty, the items are equal only when both are. So an empty item
            ' never equals New(Nothing, f), even though Object.Equals(Nothing, Nothing) would be
            ' True.
            If _isEmpty OrElse other._isEmpty Then
                Return _isEmpty AndAlso other._isEmpty
            End If
            ' Only the values are compared, not the display functions. Two items with equal values
            ' but different display text are therefore equal, for example when a combo box cell
            ' matches its Value.
            Return Object.Equals(_value, other._value)
        End Function

        Public Overrides Function GetHashCode() As Integer
            ' Kept consistent with Equals: empty items and items with a Nothing value both hash to
            ' 0, and items with equal values hash alike.
            If _isEmpty OrElse _value Is Nothing Then
                Return 0
            End If
            Return _value.GetHashCode()
        End Function
#End Region
    End Class

    ''' <summary>
    ''' DisplayItem の拡張メソッド
    ''' </summary>
    Public Module DisplayItemExtensions
        ''' <summary>
        ''' 項目が Nothing または空項目かどうか（TryCast の結果にそのまま呼べる）
        ''' </summary>
        <Extension()>
        Public Function IsEmpty(Of T)(item As DisplayItem(Of T)) As Boolean
            ' Nothing, or any item built with the parameterless constructor, gives True. A real
            ' item holding a Nothing value gives False.
            Return item Is Nothing OrElse item.Equals(DisplayItem(Of T).Empty)
        End Function
    End Module
End Namespace
