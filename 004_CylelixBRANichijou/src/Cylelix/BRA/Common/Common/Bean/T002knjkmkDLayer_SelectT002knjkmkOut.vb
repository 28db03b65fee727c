Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T002knjkmkDLayer.SelectT002knjkmk の出力
    ''' </summary>
    Public Class T002knjkmkDLayer_SelectT002knjkmkOut

        ''' <summary>
        ''' Holds one T002_knjkmk value, not a list as the numbered list selects return.
        ''' </summary>
        Public Property T002_knjkmk As T002_knjkmk

    End Class

End Namespace
