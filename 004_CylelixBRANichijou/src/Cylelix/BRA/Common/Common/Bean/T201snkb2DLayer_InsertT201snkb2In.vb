Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T201snkb2DLayer.InsertT201snkb2 の入力
    ''' </summary>
    Public Class T201snkb2DLayer_InsertT201snkb2In

        ''' <summary>
        ''' Carries one T201_snkb2 value, which is the entire input of the insert.
        ''' </summary>
        Public Property T201_snkb2 As T201_snkb2

    End Class

End Namespace
