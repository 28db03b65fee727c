Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T112ksn4fdsnDLayer.SelectT112ksn4fdsn01List の出力
    ''' </summary>
    Public Class T112ksn4fdsnDLayer_SelectT112ksn4fdsn01ListOut

        ''' <summary>
        ''' Selected T112_ksn4fdsn rows. The List is Nothing until assigned, so guard it before
        ''' reading it.
        ''' </summary>
        Public Property T112_ksn4fdsnlist As List(Of T112_ksn4fdsn)

    End Class

End Namespace
