Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T207snkknrDlayer.SelectT207snkknr の入力
    ''' </summary>
    Public Class T207snkknrDlayer_SelectT207snkknrIn

        ''' <summary>
        ''' The Integer reads 0 and the String stays Nothing when either is left unset.
        ''' </summary>
        Public Property Kaik_nend As Integer
        Public Property Jgynusi_mei As String

    End Class

End Namespace
