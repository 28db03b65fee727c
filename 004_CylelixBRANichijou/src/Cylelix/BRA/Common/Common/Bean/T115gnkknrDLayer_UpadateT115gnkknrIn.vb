Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T115gnkknrDLayer.UpadateT115gnkknr の入力
    ''' </summary>
    Public Class T115gnkknrDLayer_UpadateT115gnkknrIn

        ''' <summary>
        ''' Wraps a single T115_gnkknr value, which is the whole input of the update.
        ''' </summary>
        Public Property T115_gnkknr As T115_gnkknr

    End Class

End Namespace
