Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T008kjbnDLayer.DeleteT008kjbn01 の入力
    ''' </summary>
    Public Class T008kjbnDLayer_DeleteT008kjbn01In

        ''' <summary>
        ''' The single String code given to the delete; it is Nothing when left unset.
        ''' </summary>
        Public Property Kmk_cd As String

    End Class

End Namespace
