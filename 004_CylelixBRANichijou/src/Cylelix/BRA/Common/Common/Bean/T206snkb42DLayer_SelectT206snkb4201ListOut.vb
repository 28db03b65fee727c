Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T206snkb42DLayer.SelectT206snkb4201List の出力
    ''' </summary>
    Public Class T206snkb42DLayer_SelectT206snkb4201ListOut

        ''' <summary>
        ''' Returned T206_snkb42 rows. The List is Nothing until assigned, so guard it before
        ''' reading Count or looping.
        ''' </summary>
        Public Property T206_snkb42list As List(Of T206_snkb42)

    End Class

End Namespace
