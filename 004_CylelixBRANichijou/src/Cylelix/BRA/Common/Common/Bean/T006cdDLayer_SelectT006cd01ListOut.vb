Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T006cdDLayer.SelectT006cd01List の出力
    ''' </summary>
    Public Class T006cdDLayer_SelectT006cd01ListOut

        ''' <summary>
        ''' T006_cd rows from the 01 select. The List stays Nothing until assigned, so guard it.
        ''' </summary>
        Public Property T006_cdlist As List(Of T006_cd)

    End Class

End Namespace
