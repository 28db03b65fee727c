Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T328ksn1fdsnsynDlayer.SelectT328ksn1fdsnsyn01List の出力
    ''' </summary>
    Public Class T328ksn1fdsnsynDlayer_SelectT328ksn1fdsnsyn01ListOut

        ''' <summary>
        ''' Holds the T328_ksn1fdsn_syn rows returned by the select; the List is Nothing until
        ''' assigned, so readers check it first.
        ''' </summary>
        Public Property T328_ksn1fdsnsynlist As List(Of T328_ksn1fdsn_syn)

    End Class

End Namespace
