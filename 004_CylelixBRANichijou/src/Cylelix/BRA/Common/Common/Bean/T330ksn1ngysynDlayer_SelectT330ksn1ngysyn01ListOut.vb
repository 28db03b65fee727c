Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T330ksn1ngysynDlayer.SelectT330ksn1ngysyn01List の出力
    ''' </summary>
    Public Class T330ksn1ngysynDlayer_SelectT330ksn1ngysyn01ListOut

        ''' <summary>
        ''' Holds the T330_ksn1ngy_syn rows returned by the select; the List is Nothing until
        ''' assigned, so readers check it first.
        ''' </summary>
        Public Property T330_ksn1ngysynlist As List(Of T330_ksn1ngy_syn)

    End Class

End Namespace
