Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T004tkyjrDLayer.InsertT004tkyjr の入力
    ''' </summary>
    Public Class T004tkyjrDLayer_InsertT004tkyjrIn

        ''' <summary>
        ''' Carries a single T004_tkyjr value as the whole input to the insert.
        ''' </summary>
        Public Property T004_tkyjr As T004_tkyjr

    End Class

End Namespace
