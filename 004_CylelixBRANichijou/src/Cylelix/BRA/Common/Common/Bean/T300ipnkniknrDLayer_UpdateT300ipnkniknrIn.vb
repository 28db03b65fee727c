Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T300ipnkniknrDLayer.UpdateT300ipnkniknr の入力
    ''' </summary>
    Public Class T300ipnkniknrDLayer_UpdateT300ipnkniknrIn

        ''' <summary>
        ''' Wraps a single T300_ipnkniknr value, which is the whole input of the update.
        ''' </summary>
        Public Property T300_ipnkniknr As T300_ipnkniknr

    End Class

End Namespace
