Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T200snkb1DLayer.SelectT200snkb101List の出力
    ''' </summary>
    Public Class T200snkb1DLayer_SelectT200snkb101ListOut

        ''' <summary>
        ''' Selected T200_snkb1 rows. The List is Nothing until assigned, so guard it before
        ''' iterating.
        ''' </summary>
        Public Property T200_snkb1list As List(Of T200_snkb1)

    End Class

End Namespace
