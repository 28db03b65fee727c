' Represents one tax-category code: a byte whose value rounded down to a multiple of ten is its
' rate base and whose last decimal digit is its category. Shared helpers derive the rate base, the
' category and whether a code or label is a reduced rate. The constructor uses them once to fix
' the rate, category, name, displayed digit and hash, and nothing changes afterwards. Equality
' goes by the code number alone. The filtering collection compares the shared start dates by Year
' to decide what a fiscal year allows.
Namespace Common
Public Class ZeikubunCode

    Private Shared ReadOnly _startDateOf税率8pc As Date
    Private Shared ReadOnly _startDateOf税率軽減8pc As Date
    Private Shared ReadOnly _startDateOf税率10pc As Date
    Private Shared ReadOnly _startDateOf課税6 As Date

    Public Shared ReadOnly Property StartDateOf税率8pc As Date
        Get
            Return _startDateOf税率8pc
        End Get
    End Property

    Public Shared ReadOnly Property StartDateOf税率軽減8pc As Date
        Get
            Return _startDateOf税率軽減8pc
        End Get
    End Property

    Public Shared ReadOnly Property StartDateOf税率10pc As Date
        Get
            Return _startDateOf税率10pc
        End Get
    End Property

    Public Shared ReadOnly Property StartDateOf課税6 As Date
        Get
            Return _startDateOf課税6
        End Get
    End Property

    ''' <summary>
    ''' True only for 181 through 187; Nothing and every other value give False.
    ''' </summary>
    Public Shared Function Check軽減(idNumber As Byte?) As Boolean
        Dim flg As Boolean = False
        If Not idNumber.HasValue Then
            Return flg
        End If

        If (idNumber = 181 OrElse
            idNumber = 182 OrElse
            idNumber = 183 OrElse
            idNumber = 184 OrElse
            idNumber = 185 OrElse
            idNumber = 186 OrElse
            idNumber = 187) Then
            flg = True
            Return flg
        End If

        Return flg
    End Function

    ''' <summary>
    ''' True when "軽" appears anywhere in the text. Among names built by the constructor, only the
    ''' reduced-rate prefixes "軽減" and "混軽" contain it, so passing a Name reports a reduced-rate
    ''' code.
    ''' </summary>
    Public Shared Function Check軽減(str As String) As Boolean
        Dim flg As Boolean = False
        If str Is Nothing Then
            Return flg
        End If
        If str.IndexOf("軽") < 0 Then
            Return flg
        Else
            flg = True
        End If

        Return flg
    End Function

    ''' <summary>
    ''' The byte is cast without checking that the enum defines it; an unusable value surfaces as
    ''' ArgumentException from the constructor.
    ''' </summary>
    Public Shared Function Create(idNumber As Byte?) As ZeikubunCode
        If Not idNumber.HasValue Then
            Return Nothing
        End If

        Return New ZeikubunCode(CType(idNumber.Value, ZeikubunIDNumber))
    End Function

    Public Shared Function GetCategory(codeNumberRaw As Byte?) As ZeikubunCategory?
        If Not codeNumberRaw.HasValue Then
            Return Nothing
        End If
        Return GetCategory(codeNumberRaw.Value)
    End Function

    ''' <summary>
    ''' For 183, Get税率 yields 180 and the lower part 3 maps to 課税3, while 187 maps to 混合. A lower
    ''' part of 0, 8 or 9 throws. So does a non-rate code other than 非課税 or 税外等.
    ''' </summary>
    Public Shared Function GetCategory(codeNumber As Byte) As ZeikubunCategory

        Dim 税率 = Get税率(codeNumber)

        If 税率 = ZeikubunIDBaseNumber.課税以外 Then
            Select Case codeNumber
                Case ZeikubunIDNumber.非課税
                    Return ZeikubunCategory.非課税
                Case ZeikubunIDNumber.税外等
                    Return ZeikubunCategory.税外等
                Case Else
                    Throw New System.ArgumentException()
            End Select
        End If

        ' This equals codeNumber Mod 10, since Get税率 removed exactly that amount.
        Dim codeNumberLowerPart As Integer = codeNumber - CByte(税率)
        Select Case codeNumberLowerPart
            Case 1
                Return ZeikubunCategory.課税1
            Case 2
                Return ZeikubunCategory.課税2
            Case 3
                Return ZeikubunCategory.課税3
            Case 4
                Return ZeikubunCategory.課税4
            Case 5
                Return ZeikubunCategory.課税5
            Case 6
                Return ZeikubunCategory.課税6
            Case 7
                Return ZeikubunCategory.混合
        End Select

        Throw New System.ArgumentException()

    End Function

    ''' <summary>
    ''' Rounds down to a multiple of ten, e.g. 183 − 3 = 180; the cast is not checked against the
    ''' enum.
    ''' </summary>
    Public Shared Function Get税率(codeNumberRaw As Byte) As ZeikubunIDBaseNumber

        Dim RetByte As Byte

        Dim codeNumber As Byte = codeNumberRaw
        RetByte = CByte(codeNumber - (codeNumber Mod 10))
        Return CType(RetByte, ZeikubunIDBaseNumber)
    End Function

    Public Shared Function Get税率(codeNumberRaw As Byte?) As ZeikubunIDBaseNumber?
        If Not codeNumberRaw.HasValue Then
            Return Nothing
        End If
        Return Get税率(codeNumberRaw.Value)
    End Function

    ''' <summary>
    ''' The rate and category are derived first because the name and displayed number are built from
    ''' them. A reduced-rate code may only have a taxable or mixed category, and any rate outside
    ''' the five listed throws ArgumentException.
    ''' </summary>
    Public Sub New(ByRef idNumber As ZeikubunIDNumber)
        _idNumber = idNumber
        _税率 = Get税率(CByte(idNumber))

        Dim name税率str As String
        Select Case 税率
            Case ZeikubunIDBaseNumber.税率5pc
                name税率str = "5%"
            Case ZeikubunIDBaseNumber.税率8pc
                name税率str = "8%"
            Case ZeikubunIDBaseNumber.税率10pc
                name税率str = "10%"
            Case ZeikubunIDBaseNumber.税率軽減8pc
                name税率str = "8%"
            Case ZeikubunIDBaseNumber.課税以外
                name税率str = String.Empty
            Case Else
                Throw New System.ArgumentException()
        End Select

        _category = GetCategory(CByte(idNumber))
        Dim categoryStr As String
        ' Reduced 8% shares the "8%" suffix with standard 8%, so only the prefix tells them apart:
        ' 183 becomes "軽減8%" and 187 "混軽8%".
        If 税率 = ZeikubunIDBaseNumber.税率軽減8pc Then
            Select Case _category
                Case ZeikubunCategory.課税1, ZeikubunCategory.課税2, ZeikubunCategory.課税3, ZeikubunCategory.課税4,
                     ZeikubunCategory.課税5, ZeikubunCategory.課税6
                    categoryStr = "軽減"
                Case ZeikubunCategory.混合
                    categoryStr = "混軽"
                Case Else
                    Throw New System.ArgumentException()
            End Select
        Else
            Select Case _category
                Case ZeikubunCategory.課税1, ZeikubunCategory.課税2, ZeikubunCategory.課税3, ZeikubunCategory.課税4,
                     ZeikubunCategory.課税5, ZeikubunCategory.課税6
                    categoryStr = "課税"
                Case ZeikubunCategory.混合
                    categoryStr = "混合"
                Case ZeikubunCategory.税外等
                    categoryStr = "税外等"
                Case ZeikubunCategory.非課税
                    categoryStr = "非課税"
                Case Else
                    Throw New System.ArgumentException()
            End Select
        End If
        ' For 非課税 and 税外等 the rate text is empty, so the name is the category word alone.
        _name = categoryStr & name税率str

        Select Case _category
            Case ZeikubunCategory.課税1, ZeikubunCategory.課税2, ZeikubunCategory.課税3, ZeikubunCategory.課税4,
                     ZeikubunCategory.課税5, ZeikubunCategory.課税6, ZeikubunCategory.混合, ZeikubunCategory.税外等
                ' The last decimal digit is displayed, e.g. 183 shows "3", while 非課税 always shows
                ' "0".
                _displayedNumber = CStr(CByte(idNumber) Mod 10)
            Case ZeikubunCategory.非課税
                _displayedNumber = "0"
            Case Else
                Throw New System.ArgumentException()
        End Select

        ' Computed once here; the code number never changes afterwards, so the cached value stays
        ' valid.
        _HashCode = Tuple.Create(Of System.Type, ZeikubunIDNumber)(Me.GetType(), idNumber).GetHashCode
    End Sub


    Private _HashCode As Integer
    Private ReadOnly _displayedNumber As String

    Public ReadOnly Property DisplayedNumber As String
        Get
            Return _displayedNumber
        End Get
    End Property

    Private ReadOnly _idNumber As ZeikubunIDNumber

    Public ReadOnly Property IDNumber As ZeikubunIDNumber
        Get
            Return _idNumber
        End Get
    End Property

    Private ReadOnly _name As String
    Public ReadOnly Property Name As String
        Get
            Return _name
        End Get
    End Property

    ''' <summary>
    ''' Example: code 183 gives "3：軽減8%", joined with a full-width colon.
    ''' </summary>
    Public ReadOnly Property DisplayFullName As String
        Get
            Return DisplayedNumber & "：" & Name
        End Get
    End Property

    Private ReadOnly _category As ZeikubunCategory
    Public ReadOnly Property Category As ZeikubunCategory
        Get
            Return _category
        End Get
    End Property
    Private ReadOnly _税率 As ZeikubunIDBaseNumber
    Public ReadOnly Property 税率 As ZeikubunIDBaseNumber
        Get
            Return _税率
        End Get
    End Property

    Public Overrides Function GetHashCode() As Integer
        Return _HashCode
    End Function

    ''' <summary>
    ''' Instances with the same IDNumber are equal whatever their other fields; Nothing or a
    ''' non-ZeikubunCode argument gives False.
    ''' </summary>
    Public Overrides Function Equals(obj As Object) As Boolean

        Dim casted = TryCast(obj, ZeikubunCode)
        If casted Is Nothing Then
            Return False
        End If

        Return casted.IDNumber = Me.IDNumber

    End Function

End Class
End Namespace
