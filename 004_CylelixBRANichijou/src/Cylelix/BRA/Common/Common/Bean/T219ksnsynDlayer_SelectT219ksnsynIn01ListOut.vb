Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T219ksnsynDlayer.SelectT219ksnsynIn01List の出力
    ''' </summary>
    Public Class T219ksnsynDlayer_SelectT219ksnsynIn01ListOut

        ''' <summary>
        ''' Typed List(Of T219_ksn_syn). It is Nothing until a list is assigned, so guard it before
        ''' use.
        ''' </summary>
        Public Property T219_ksnsynlist As List(Of T219_ksn_syn)

    End Class

End Namespace
