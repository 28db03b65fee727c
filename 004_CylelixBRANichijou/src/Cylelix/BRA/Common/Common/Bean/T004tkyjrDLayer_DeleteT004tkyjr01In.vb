Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T004tkyjrDLayer.DeleteT004tkyjr01 の入力
    ''' </summary>
    Public Class T004tkyjrDLayer_DeleteT004tkyjr01In

        ''' <summary>
        ''' Two String codes passed together to the delete; either is Nothing when left unset.
        ''' </summary>
        Public Property Krkt_kmk_cd As String
        Public Property Kskt_kmk_cd As String

    End Class

End Namespace
