' Builds an ordered list of tax-category codes and filters it by tax rate and category. A shared
' master list holds the codes of four rates, lower digits 1 to 7 each, followed by the non-taxable
' and outside-tax codes. Each public constructor copies the matching entries from that list,
' keeping its order, and records the accepted rates and categories in two sets that Contains税率 and
' ContainsCategory answer from. One constructor takes rates and categories directly; the other
' derives them from the fiscal year and the rates enabled in control records.
Imports System.Collections

Namespace Common
Public Class SortedZeikubunCodeCollection

    Implements IEnumerable(Of ZeikubunCode)

    ''' <summary>
    ''' Built once on first use of the class; its order (10%, reduced 8%, 8%, 5%, then the two
    ''' non-rate codes) is the order every filtered collection keeps, because Init walks it front to
    ''' back.
    ''' </summary>
    Private Shared _allElementsCollection As SortedZeikubunCodeCollection = CreateSortedAllElements()
    Public Shared ReadOnly Property AllElementsCollection As SortedZeikubunCodeCollection
        Get
            Return _allElementsCollection
        End Get
    End Property


    ''' <summary>
    ''' Produces 30 codes, 4 rates times 7 lower digits plus 2, through the private constructor, so
    ''' no filter applies.
    ''' </summary>
    Private Shared Function CreateSortedAllElements() As SortedZeikubunCodeCollection

        Dim 税率CollectionThisYear As IEnumerable(Of ZeikubunIDBaseNumber) =
            New ZeikubunIDBaseNumber() {
                ZeikubunIDBaseNumber.税率10pc,
                ZeikubunIDBaseNumber.税率軽減8pc,
                ZeikubunIDBaseNumber.税率8pc, ZeikubunIDBaseNumber.税率5pc
                }

        Dim result As New SortedZeikubunCodeCollection()

        For Each current税率 In 税率CollectionThisYear
            ' ZeikubunCode.GetCategory reads lower digits 1 to 6 as 課税1 to 課税6 and 7 as 混合; a rate
            ' whose base byte is 180 yields codes 181 to 187.
            For codeNumberLowerPart As Byte = 1 To 7
                Dim currentCodeNumberByte As Byte =
                    CByte((CByte(current税率) + codeNumberLowerPart))
                result.InnerCollection.Add(ZeikubunCode.Create(currentCodeNumberByte))
            Next
        Next

        ' Appended last, so non-rate codes follow all rate codes in every enumeration.
        With result.InnerCollection
            .Add(New ZeikubunCode(ZeikubunIDNumber.非課税))
            .Add(New ZeikubunCode(ZeikubunIDNumber.税外等))
        End With

        Return result
    End Function

    Private Sub New()
    End Sub

    Private ReadOnly _innerCollection As New List(Of ZeikubunCode)

    Private ReadOnly _税率Set As New HashSet(Of ZeikubunIDBaseNumber)

    Private ReadOnly _categorySet As New HashSet(Of ZeikubunCategory)

    ''' <summary>
    ''' 課税以外 is always returned, so codes without a rate can pass the rate filter. 5% is offered up
    ''' to and including the 8% start year even when not selected, and later only when selected. 8%,
    ''' 10% and reduced 8% each need both a year at or after their start year and a user selection.
    ''' Example: with a year one after the 8% start and only 8% selected, the result is 課税以外 and 8%.
    ''' </summary>
    Private Shared Function GetAvailable税率(arg会計年 As Integer,
                                              userSelected税率Set As ISet(Of ZeikubunIDBaseNumber)) _
                                                    As IEnumerable(Of ZeikubunIDBaseNumber)
        '
        ' 使用可能な税率を抽出して返します。
        '
        ' 大原則：
        ' 税率5%の場合: 前期以前 or 当期
        ' 税率8%の場合: 前期以前 or 当期
        ' 税率10%の場合: 当期
        ' 税率軽減8%の場合: 当期
        '

        Dim availableTaxRates As New List(Of ZeikubunIDBaseNumber) From {ZeikubunIDBaseNumber.課税以外}

        If arg会計年 <= ZeikubunCode.StartDateOf税率8pc.Year OrElse
            userSelected税率Set.Contains(ZeikubunIDBaseNumber.税率5pc) Then

            availableTaxRates.Add(ZeikubunIDBaseNumber.税率5pc)
        End If

        If arg会計年 >= ZeikubunCode.StartDateOf税率8pc.Year AndAlso
            userSelected税率Set.Contains(ZeikubunIDBaseNumber.税率8pc) Then

            availableTaxRates.Add(ZeikubunIDBaseNumber.税率8pc)
        End If

        If arg会計年 >= ZeikubunCode.StartDateOf税率10pc.Year AndAlso
            userSelected税率Set.Contains(ZeikubunIDBaseNumber.税率10pc) Then

            availableTaxRates.Add(ZeikubunIDBaseNumber.税率10pc)
        End If

        If arg会計年 >= ZeikubunCode.StartDateOf税率軽減8pc.Year AndAlso
            userSelected税率Set.Contains(ZeikubunIDBaseNumber.税率軽減8pc) Then

            availableTaxRates.Add(ZeikubunIDBaseNumber.税率軽減8pc)
        End If

        Return availableTaxRates

    End Function

    Private Shared Function GetAvailableCategories(arg会計年 As Integer) _
                                                    As IEnumerable(Of ZeikubunCategory)
        ' The Where below is deferred, so the 課税6 filter reruns each time Init enumerates the
        ' result.
        Dim availableCategories As IEnumerable(Of ZeikubunCategory) = DirectCast([Enum].GetValues(GetType(ZeikubunCategory)), ZeikubunCategory())

        If arg会計年 < ZeikubunCode.StartDateOf課税6.Year Then
            availableCategories = availableCategories.Where(Function(item) item <> ZeikubunCategory.課税6)
        End If

        Return availableCategories

    End Function

    ''' <summary>
    ''' A code is kept only when both its rate and its category appear in the given lists. Kept
    ''' codes are the same instances as in the shared list. The rate and category sets receive every
    ''' given value, even one that matched no code.
    ''' </summary>
    Private Shared Sub Init(ByVal meObj As SortedZeikubunCodeCollection,
                            available税率 As IEnumerable(Of ZeikubunIDBaseNumber),
                            availableCategories As IEnumerable(Of ZeikubunCategory))

        For Each currentCode In AllElementsCollection
            If available税率.Any(Function(larg税率) larg税率 = currentCode.税率) AndAlso
                availableCategories.Any(Function(largCategory) largCategory = currentCode.Category) Then

                meObj.InnerCollection.Add(currentCode)
            End If
        Next

        For Each current税率 In available税率
            meObj._税率Set.Add(current税率)
        Next

        For Each currentCategory In availableCategories
            meObj._categorySet.Add(currentCategory)
        Next

    End Sub

    Public Sub New(
        available税率 As IEnumerable(Of ZeikubunIDBaseNumber),
        availableCategories As IEnumerable(Of ZeikubunCategory))
        Me.New()

        Init(Me, available税率, availableCategories)

    End Sub

    Public Sub New(t000基本情報 As Cylelix.BRA.Common.Common.T000_khnjh,
        t014税区分制御Ite As IEnumerable(Of Cylelix.BRA.Common.Common.T014_zeikubun_seigyo))
        Me.New()
        Dim userSelected税率List = New HashSet(Of ZeikubunIDBaseNumber)()
        ' Only rows whose Tekiyo_umu is set and True count; a Nothing flag means not selected, and
        ' duplicate rows collapse in the set.
        Dim userSelected税率 As IEnumerable(Of Byte) =
                       (From control In t014税区分制御Ite
                         Where control.Tekiyo_umu.HasValue AndAlso
                               control.Tekiyo_umu.Value
                       Select control.Zeiritsu_kubun)

        For Each zeiritsuKubun In userSelected税率
            ' Zeiritsu_kubun 5, 8 and 10 map to the matching rates and 18 to reduced 8%; any other
            ' value aborts construction with ArgumentException.
            Select Case zeiritsuKubun
                Case 5
                    userSelected税率List.Add(ZeikubunIDBaseNumber.税率5pc)
                Case 8
                    userSelected税率List.Add(ZeikubunIDBaseNumber.税率8pc)
                Case 10
                    userSelected税率List.Add(ZeikubunIDBaseNumber.税率10pc)
                Case 18
                    userSelected税率List.Add(ZeikubunIDBaseNumber.税率軽減8pc)
                Case Else
                    Throw New ArgumentException()
            End Select
        Next

        ' Kaik_nend must hold a value; this year drives both the rate and the category filters.
        Dim y As Integer = t000基本情報.Kaik_nend.Value
        Dim available税率 As IEnumerable(Of ZeikubunIDBaseNumber) = GetAvailable税率(y, userSelected税率List)
        Dim availableCategories As IEnumerable(Of ZeikubunCategory) = GetAvailableCategories(y)
        Init(Me, available税率, availableCategories)

    End Sub

    Public Function Contains税率(arg税率 As ZeikubunIDBaseNumber) As Boolean
        Return Me._税率Set.Contains(arg税率)
    End Function

    Public ReadOnly Property 税率Collection As IEnumerable(Of ZeikubunIDBaseNumber)
        Get
            Return _税率Set
        End Get
    End Property

    Public Function ContainsCategory(category As ZeikubunCategory) As Boolean
        Return Me._categorySet.Contains(category)
    End Function

    Public ReadOnly Property CategoryCollection As IEnumerable(Of ZeikubunCategory)
        Get
            Return Me._categorySet
        End Get
    End Property

    ''' <summary>
    ''' Exposes the backing list to this class and subclasses; outside code can only enumerate it.
    ''' </summary>
    Protected ReadOnly Property InnerCollection As List(Of ZeikubunCode)
        Get
            Return Me._innerCollection
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator(Of ZeikubunCode) Implements IEnumerable(Of ZeikubunCode).GetEnumerator
        Return InnerCollection.GetEnumerator()
    End Function

    ''' <summary>
    ''' Both enumerators walk the same list; the non-generic IEnumerable implementation delegates
    ''' here.
    ''' </summary>
    Public Function GetEnumeratorNonGeneric() As IEnumerator
        Return InnerCollection.GetEnumerator()
    End Function

    Private Function IEnumerable_GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Me.GetEnumeratorNonGeneric()
    End Function

End Class
End Namespace
