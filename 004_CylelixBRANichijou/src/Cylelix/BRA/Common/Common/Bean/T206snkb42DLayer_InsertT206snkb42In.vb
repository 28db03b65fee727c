Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T206snkb42DLayer.InsertT206snkb42 の入力
    ''' </summary>
    Public Class T206snkb42DLayer_InsertT206snkb42In

        ''' <summary>
        ''' Wraps a single T206_snkb42 value, which is the only data the insert input carries.
        ''' </summary>
        Public Property T206_snkb42 As T206_snkb42

    End Class

End Namespace
