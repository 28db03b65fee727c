Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T325ksn1ipnbscDlayer.SelectT325ksn1ipnbsc01List の出力
    ''' </summary>
    Public Class T325ksn1ipnbscDlayer_SelectT325ksn1ipnbsc01ListOut

        ''' <summary>
        ''' Holds the T325_ksn1ipn_bsc rows returned by the select; the List is Nothing until
        ''' assigned, so callers check before iterating.
        ''' </summary>
        Public Property T325_ksn1ipnbsclist As List(Of T325_ksn1ipn_bsc)

    End Class

End Namespace
