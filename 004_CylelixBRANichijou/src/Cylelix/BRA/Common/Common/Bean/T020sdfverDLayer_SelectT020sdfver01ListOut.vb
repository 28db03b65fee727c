Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T020sdfverDLayer.SelectT020sdfver01List の出力
    ''' </summary>
    Public Class T020sdfverDLayer_SelectT020sdfver01ListOut

        ''' <summary>
        ''' Selected T020_sdfver rows. The List is Nothing until assigned, so guard it before
        ''' iterating.
        ''' </summary>
        Public Property T020_sdfverlist As List(Of T020_sdfver)

    End Class

End Namespace
