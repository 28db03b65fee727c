Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T005mnnyrykDLayer.InsertT005mnnyryk の入力
    ''' </summary>
    Public Class T005mnnyrykDLayer_InsertT005mnnyrykIn

        ''' <summary>
        ''' Holds one T005_mnnyryk value, which is the entire input the insert receives.
        ''' </summary>
        Public Property T005_mnnyryk As T005_mnnyryk

    End Class

End Namespace
