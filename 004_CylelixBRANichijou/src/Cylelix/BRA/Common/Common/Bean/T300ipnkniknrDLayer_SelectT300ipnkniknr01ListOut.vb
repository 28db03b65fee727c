Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T300ipnkniknrDLayer.SelectT300ipnkniknr01List の出力
    ''' </summary>
    Public Class T300ipnkniknrDLayer_SelectT300ipnkniknr01ListOut

        ''' <summary>
        ''' Holds the T300_ipnkniknr rows from the 01 select. The List stays Nothing until assigned,
        ''' so guard it.
        ''' </summary>
        Public Property T300_ipnkniknrlist As List(Of T300_ipnkniknr)

    End Class

End Namespace
