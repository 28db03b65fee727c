Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T114gnkssnDlayer.SelectT114gnkssn03List の出力
    ''' </summary>
    Public Class T114gnkssnDlayer_SelectT114gnkssn03ListOut

        ''' <summary>
        ''' Holds the T114_gnkssn rows from the 03 select. The List is Nothing until assigned, so
        ''' check it before iterating.
        ''' </summary>
        Public Property T114_gnkssnlist As List(Of T114_gnkssn)

    End Class

End Namespace
