Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T221snkkrksDLayer.SelectT221snkkrks01List の出力
    ''' </summary>
    Public Class T221snkkrksDLayer_SelectT221snkkrks01ListOut

        ''' <summary>
        ''' T221_snk_krks rows from the 01 select. The List is Nothing until assigned, so check it
        ''' before looping.
        ''' </summary>
        Public Property T221snkkrkslist As List(Of T221_snk_krks)

    End Class

End Namespace
