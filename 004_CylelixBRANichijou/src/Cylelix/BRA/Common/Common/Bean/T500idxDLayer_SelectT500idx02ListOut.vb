Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T500idxDLayer.SelectT500idx02List の出力
    ''' </summary>
    Public Class T500idxDLayer_SelectT500idx02ListOut

        ''' <summary>
        ''' Holds the T500_idx rows returned by the select; the List is Nothing until the layer
        ''' assigns one.
        ''' </summary>
        Public Property T500_idxlist As List(Of T500_idx)

    End Class

End Namespace
