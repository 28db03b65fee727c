Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T201snkb2DLayer.SelectT201snkb201List の出力
    ''' </summary>
    Public Class T201snkb2DLayer_SelectT201snkb201ListOut

        ''' <summary>
        ''' T201_snkb2 rows from the 01 select. The List is Nothing until assigned, so check it
        ''' before looping.
        ''' </summary>
        Public Property T201_snkb2list As List(Of T201_snkb2)

    End Class

End Namespace
