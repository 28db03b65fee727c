Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T207snkknrDLayer.SelectT207snkknr01List の出力
    ''' </summary>
    Public Class T207snkknrDLayer_SelectT207snkknr01ListOut

        ''' <summary>
        ''' Selected T207_snkknr rows. The List is Nothing until assigned, so check it before
        ''' iterating.
        ''' </summary>
        Public Property T207_snkknrlist As List(Of T207_snkknr)

    End Class

End Namespace
