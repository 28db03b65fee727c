Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T003swkjrDLayer.InsertT003swkjr の入力
    ''' </summary>
    Public Class T003swkjrDLayer_InsertT003swkjrIn

        ''' <summary>
        ''' Carries a single T003_swkjr value, which is the whole input of the insert.
        ''' </summary>
        Public Property T003_swkjr As T003_swkjr

    End Class

End Namespace
