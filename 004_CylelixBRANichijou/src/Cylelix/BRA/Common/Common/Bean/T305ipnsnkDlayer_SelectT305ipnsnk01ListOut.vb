Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T305ipnsnkDlayer.SelectT305ipnsnk01List の出力
    ''' </summary>
    Public Class T305ipnsnkDlayer_SelectT305ipnsnk01ListOut

        ''' <summary>
        ''' Returned T305_ipnsnk rows. The List is Nothing until assigned, so guard it before
        ''' iterating.
        ''' </summary>
        Public Property T305_ipnsnklist As List(Of T305_ipnsnk)

    End Class

End Namespace
