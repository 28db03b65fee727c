Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T005mnnyrykDLayer.SelectT005mnnyryk01List の出力
    ''' </summary>
    Public Class T005mnnyrykDLayer_SelectT005mnnyryk01ListOut

        ''' <summary>
        ''' Returned T005_mnnyryk rows. The List is Nothing until assigned, so check it before
        ''' iterating or reading Count.
        ''' </summary>
        Public Property T005_mnnyryklist As List(Of T005_mnnyryk)

    End Class

End Namespace
