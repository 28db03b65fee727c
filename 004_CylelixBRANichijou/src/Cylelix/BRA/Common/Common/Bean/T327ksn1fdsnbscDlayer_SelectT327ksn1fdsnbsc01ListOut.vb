Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T327ksn1fdsnbscDlayer.SelectT327ksn1fdsnbsc01List の出力
    ''' </summary>
    Public Class T327ksn1fdsnbscDlayer_SelectT327ksn1fdsnbsc01ListOut

        ''' <summary>
        ''' Holds the T327_ksn1fdsn_bsc rows returned by the select; the List is Nothing until
        ''' assigned, so readers check it first.
        ''' </summary>
        Public Property T327_ksn1fdsnbsclist As List(Of T327_ksn1fdsn_bsc)

    End Class

End Namespace
