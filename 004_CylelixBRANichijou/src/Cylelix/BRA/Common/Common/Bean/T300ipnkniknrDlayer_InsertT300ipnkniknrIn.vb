Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T300ipnkniknrDlayer.InsertT300ipnkniknr の入力
    ''' </summary>
    Public Class T300ipnkniknrDlayer_InsertT300ipnkniknrIn

        ''' <summary>
        ''' Carries one T300_ipnkniknr value, which is the entire input handed to the insert.
        ''' </summary>
        Public Property T300_ipnkniknr As T300_ipnkniknr

    End Class

End Namespace
