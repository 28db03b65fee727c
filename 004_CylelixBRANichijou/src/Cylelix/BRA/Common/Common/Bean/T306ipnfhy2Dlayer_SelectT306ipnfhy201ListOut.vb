Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T306ipnfhy2Dlayer.SelectT306ipnfhy201List の出力
    ''' </summary>
    Public Class T306ipnfhy2Dlayer_SelectT306ipnfhy201ListOut

        ''' <summary>
        ''' Selected T306_ipnfhy2 rows. The List stays Nothing until assigned, so check it before
        ''' looping.
        ''' </summary>
        Public Property T306_ipnfhy2list As List(Of T306_ipnfhy2)

    End Class

End Namespace
