Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T006cdDLayer.SelectT006cdList の入力
    ''' </summary>
    Public Class T006cdDLayer_SelectT006cdListIn

        ''' <summary>
        ''' A String that stays Nothing, not empty, when the caller leaves it unset.
        ''' </summary>
        Public Property Code_kbn As String

    End Class

End Namespace
