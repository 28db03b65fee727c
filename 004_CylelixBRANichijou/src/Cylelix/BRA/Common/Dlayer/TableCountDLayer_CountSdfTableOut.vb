Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' TableCountDLayer.CountSdfTable の出力
    ''' </summary>
    Public Class TableCountDLayer_CountSdfTableOut

        ''' <summary>
        ''' Set from the COUNT query; a Nothing result is stored as 0.
        ''' </summary>
        Public Property TableCnt As Integer

    End Class

End Namespace
