Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T020sdfverDLayer.InsertT020sdfver の入力
    ''' </summary>
    Public Class T020sdfverDLayer_InsertT020sdfverIn

        ''' <summary>
        ''' Carries one T020_sdfver value, which is the whole input passed to the insert.
        ''' </summary>
        Public Property T020_sdfver As T020_sdfver

    End Class

End Namespace
