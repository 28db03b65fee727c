Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T010swksysskjDLayer.InsertT010swksysskj の入力
    ''' </summary>
    Public Class T010swksysskjDLayer_InsertT010swksysskjIn

        ''' <summary>
        ''' Carries one T010_swksysskj value, which is the entire input handed to the insert.
        ''' </summary>
        Public Property T010_swksysskj As T010_swksysskj

    End Class

End Namespace
