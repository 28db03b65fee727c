Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T207snkknrDlayer.SelectT207snkknr の出力
    ''' </summary>
    Public Class T207snkknrDlayer_SelectT207snkknrOut

        ''' <summary>
        ''' Holds one T207_snkknr value rather than a list, unlike the 01 list select.
        ''' </summary>
        Public Property T207_snkknr As T207_snkknr

    End Class

End Namespace
