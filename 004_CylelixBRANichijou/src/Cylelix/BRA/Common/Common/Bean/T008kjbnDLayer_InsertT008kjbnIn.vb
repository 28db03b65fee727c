Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T008kjbnDLayer.InsertT008kjbn の入力
    ''' </summary>
    Public Class T008kjbnDLayer_InsertT008kjbnIn

        ''' <summary>
        ''' Carries a single T008_kjbn value, which is the whole input of the insert.
        ''' </summary>
        Public Property T008_kjbn As T008_kjbn

    End Class

End Namespace
