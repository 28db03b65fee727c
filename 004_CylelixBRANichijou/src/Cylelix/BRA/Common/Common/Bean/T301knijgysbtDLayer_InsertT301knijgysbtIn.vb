Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T301knijgysbtDLayer.InsertT301knijgysbt の入力
    ''' </summary>
    Public Class T301knijgysbtDLayer_InsertT301knijgysbtIn

        ''' <summary>
        ''' Wraps a single T301_knijgysbt value, which is the only data the insert input carries.
        ''' </summary>
        Public Property T301_knijgysbt As T301_knijgysbt

    End Class

End Namespace
