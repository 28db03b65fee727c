Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T301knijgysbtDLayer.SelectT301knijgysbt01List の出力
    ''' </summary>
    Public Class T301knijgysbtDLayer_SelectT301knijgysbt01ListOut

        ''' <summary>
        ''' Returned T301_knijgysbt rows. The List is Nothing until assigned, so test it before
        ''' iterating over it.
        ''' </summary>
        Public Property T301_knijgysbtlist As List(Of T301_knijgysbt)

    End Class

End Namespace
