Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T200snkb1DLayer.InsertT200snkb1 の入力
    ''' </summary>
    Public Class T200snkb1DLayer_InsertT200snkb1In

        ''' <summary>
        ''' Carries one T200_snkb1 value, which is the entire input of the insert.
        ''' </summary>
        Public Property T200_snkb1 As T200_snkb1

    End Class

End Namespace
