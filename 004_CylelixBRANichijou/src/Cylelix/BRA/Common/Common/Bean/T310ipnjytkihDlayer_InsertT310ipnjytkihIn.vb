Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T310ipnjytkihDlayer.InsertT310ipnjytkih の入力
    ''' </summary>
    Public Class T310ipnjytkihDlayer_InsertT310ipnjytkihIn

        ''' <summary>
        ''' Carries a single T310_ipnjytkih value, which is the entire input handed to the insert.
        ''' </summary>
        Public Property T310_ipnjytkih As T310_ipnjytkih

    End Class

End Namespace
