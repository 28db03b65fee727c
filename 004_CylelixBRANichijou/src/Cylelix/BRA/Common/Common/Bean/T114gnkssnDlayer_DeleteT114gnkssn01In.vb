Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T114gnkssnDlayer.DeleteT114gnkssn01 の入力
    ''' </summary>
    Public Class T114gnkssnDlayer_DeleteT114gnkssn01In

        ''' <summary>
        ''' An Integer passed to the delete; it reads 0 when the caller never assigns it.
        ''' </summary>
        Public Property trk_no As Integer

    End Class

End Namespace
