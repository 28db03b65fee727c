Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T304knisrhumDLayer.InsertT304knisrhum の入力
    ''' </summary>
    Public Class T304knisrhumDLayer_InsertT304knisrhumIn

        ''' <summary>
        ''' Wraps one T304_knisrhum value, which is the entire input of the insert.
        ''' </summary>
        Public Property T304_knisrhum As T304_knisrhum

    End Class

End Namespace
