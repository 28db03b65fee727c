Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T300ipnkniknrDLayer.SelectT300ipnkniknr の出力
    ''' </summary>
    Public Class T300ipnkniknrDLayer_SelectT300ipnkniknrOut

        ''' <summary>
        ''' Holds one T300_ipnkniknr value rather than the list that the 01 select returns.
        ''' </summary>
        Public Property T300_ipnkniknr As T300_ipnkniknr

    End Class

End Namespace
