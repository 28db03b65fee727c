Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T006cdDLayer.SelectT006cdList の出力
    ''' </summary>
    Public Class T006cdDLayer_SelectT006cdListOut

        ''' <summary>
        ''' Holds the T006_cd rows. It is Nothing until a list is assigned, so check it first.
        ''' </summary>
        Public Property T006_cdlist As List(Of T006_cd)

    End Class

End Namespace
