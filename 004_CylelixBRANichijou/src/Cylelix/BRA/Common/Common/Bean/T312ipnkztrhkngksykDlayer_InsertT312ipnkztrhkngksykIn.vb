Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T312ipnkztrhkngksykDlayer.InsertT312ipnkztrhkngksyk の入力
    ''' </summary>
    Public Class T312ipnkztrhkngksykDlayer_InsertT312ipnkztrhkngksykIn

        ''' <summary>
        ''' Carries the single T312_ipnkztrhkngksyk row to insert; the property is Nothing until the
        ''' caller assigns it.
        ''' </summary>
        Public Property T312_ipnkztrhkngksyk As T312_ipnkztrhkngksyk

    End Class

End Namespace
