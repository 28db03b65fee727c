Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T207snkknrDlayer.UpdateT207snkknr の入力
    ''' </summary>
    Public Class T207snkknrDlayer_UpdateT207snkknrIn

        ''' <summary>
        ''' Wraps a single T207_snkknr value, which is the only data this update input carries.
        ''' </summary>
        Public Property T207_snkknr As T207_snkknr

    End Class

End Namespace
