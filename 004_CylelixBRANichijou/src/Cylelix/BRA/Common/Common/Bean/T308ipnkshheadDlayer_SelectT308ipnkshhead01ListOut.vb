Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T308ipnkshheadDlayer.SelectT308ipnkshhead01List の出力
    ''' </summary>
    Public Class T308ipnkshheadDlayer_SelectT308ipnkshhead01ListOut

        ''' <summary>
        ''' Holds the T308_ipnkshhead rows. The List is Nothing until assigned, so test it before
        ''' iterating.
        ''' </summary>
        Public Property T308_ipnkshheadlist As List(Of T308_ipnkshhead)

    End Class

End Namespace
