Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T005mnnyrykDLayer.DeleteT005mnnyryk01 の入力
    ''' </summary>
    Public Class T005mnnyrykDLayer_DeleteT005mnnyryk01In

        ''' <summary>
        ''' Two String codes given together for the delete; each stays Nothing until the caller sets
        ''' it.
        ''' </summary>
        Public Property Krkt_kmk_cd As String
        Public Property Kskt_kmk_cd As String

    End Class

End Namespace
