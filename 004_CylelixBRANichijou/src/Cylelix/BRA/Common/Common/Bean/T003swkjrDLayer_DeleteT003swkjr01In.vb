Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T003swkjrDLayer.DeleteT003swkjr01 の入力
    ''' </summary>
    Public Class T003swkjrDLayer_DeleteT003swkjr01In

        ''' <summary>
        ''' Two String codes supplied together to the delete; each is Nothing until assigned.
        ''' </summary>
        Public Property Krkt_kmk_cd As String
        Public Property Kskt_kmk_cd As String

    End Class

End Namespace
