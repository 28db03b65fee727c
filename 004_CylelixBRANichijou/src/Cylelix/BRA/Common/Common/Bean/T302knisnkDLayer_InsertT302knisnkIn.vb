Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T302knisnkDLayer.InsertT302knisnk の入力
    ''' </summary>
    Public Class T302knisnkDLayer_InsertT302knisnkIn

        ''' <summary>
        ''' Carries a single T302_knisnk value, which is the whole input passed to the insert.
        ''' </summary>
        Public Property T302_knisnk As T302_knisnk

    End Class

End Namespace
