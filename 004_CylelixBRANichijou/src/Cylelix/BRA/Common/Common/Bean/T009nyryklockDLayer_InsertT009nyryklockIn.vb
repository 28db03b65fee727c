Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T009nyryklockDLayer.InsertT009nyryklock の入力
    ''' </summary>
    Public Class T009nyryklockDLayer_InsertT009nyryklockIn

        ''' <summary>
        ''' Wraps a single T009_nyryklock value, which is the whole input the insert receives.
        ''' </summary>
        Public Property T009_nyryklock As T009_nyryklock

    End Class

End Namespace
