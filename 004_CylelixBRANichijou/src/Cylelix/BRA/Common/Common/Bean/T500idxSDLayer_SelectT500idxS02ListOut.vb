Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T500idxSDLayer.SelectT500idxS02List の出力
    ''' </summary>
    Public Class T500idxSDLayer_SelectT500idxS02ListOut

        ''' <summary>
        ''' Holds the T500_idx rows returned by the SD-layer select; the List is Nothing until
        ''' assigned.
        ''' </summary>
        Public Property T500_idxlist As List(Of T500_idx)

    End Class

End Namespace
