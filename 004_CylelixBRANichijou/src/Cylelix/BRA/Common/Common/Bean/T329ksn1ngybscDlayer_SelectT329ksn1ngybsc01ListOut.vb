Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T329ksn1ngybscDlayer.SelectT329ksn1ngybsc01List の出力
    ''' </summary>
    Public Class T329ksn1ngybscDlayer_SelectT329ksn1ngybsc01ListOut

        ''' <summary>
        ''' Holds the T329_ksn1ngy_bsc rows returned by the select; the List is Nothing until
        ''' assigned, so readers check it first.
        ''' </summary>
        Public Property T329_ksn1ngybsclist As List(Of T329_ksn1ngy_bsc)

    End Class

End Namespace
