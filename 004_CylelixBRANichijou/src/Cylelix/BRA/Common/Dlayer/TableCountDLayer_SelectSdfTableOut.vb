Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' TableCountDLayer.SelectSdfTable の出力
    ''' </summary>
    Public Class TableCountDLayer_SelectSdfTableOut

        ''' <summary>
        ''' Holds at most one element, built by SelectSdfTable; empty means the table was not found.
        ''' </summary>
        Public Property TableCountDLayerList As List(Of TableCountDLayer_st)

    End Class

End Namespace
