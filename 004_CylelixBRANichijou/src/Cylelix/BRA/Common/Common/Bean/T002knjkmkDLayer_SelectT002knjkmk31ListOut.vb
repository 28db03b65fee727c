Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T002knjkmkDLayer.SelectT002knjkmk31List の出力
    ''' </summary>
    Public Class T002knjkmkDLayer_SelectT002knjkmk31ListOut

        ''' <summary>
        ''' The List(Of T002_knjkmk) is Nothing until set, so callers should guard before reading
        ''' Count or looping.
        ''' </summary>
        Public Property T002_knjkmklist As List(Of T002_knjkmk)

    End Class

End Namespace
