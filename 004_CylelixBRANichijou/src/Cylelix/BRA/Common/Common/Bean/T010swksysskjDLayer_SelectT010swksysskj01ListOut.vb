Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T010swksysskjDLayer.SelectT010swksysskj01List の出力
    ''' </summary>
    Public Class T010swksysskjDLayer_SelectT010swksysskj01ListOut

        ''' <summary>
        ''' Returned T010_swksysskj rows. The List stays Nothing until assigned, so check it before
        ''' iterating over it.
        ''' </summary>
        Public Property T010_swksysskjlist As List(Of T010_swksysskj)

    End Class

End Namespace
