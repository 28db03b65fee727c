Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T305ipnsnkDlayer.InsertT305ipnsnk の入力
    ''' </summary>
    Public Class T305ipnsnkDlayer_InsertT305ipnsnkIn

        ''' <summary>
        ''' Carries a single T305_ipnsnk value, which is the whole input of the insert.
        ''' </summary>
        Public Property T305_ipnsnk As T305_ipnsnk

    End Class

End Namespace
