Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T100asnkstDLayer.SelectT100asnkst01List の出力
    ''' </summary>
    Public Class T100asnkstDLayer_SelectT100asnkst01ListOut

        ''' <summary>
        ''' T100_asnkst rows from the 01 select. The List is Nothing until assigned, so guard it
        ''' before iterating.
        ''' </summary>
        Public Property T100_asnkstlist As List(Of T100_asnkst)

    End Class

End Namespace
