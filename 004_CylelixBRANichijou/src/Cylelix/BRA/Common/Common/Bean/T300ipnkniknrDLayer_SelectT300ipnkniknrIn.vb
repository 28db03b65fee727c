Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T300ipnkniknrDLayer.SelectT300ipnkniknr の入力
    ''' </summary>
    Public Class T300ipnkniknrDLayer_SelectT300ipnkniknrIn

        ''' <summary>
        ''' Kaik_nen_date is an Integer that reads 0 when unset, while Jgynusi_mei stays Nothing.
        ''' </summary>
        Public Property Kaik_nen_date As Integer
        Public Property Jgynusi_mei As String

    End Class

End Namespace
