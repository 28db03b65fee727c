Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T311ipnjytgkiDlayer.SelectT311ipnjytgki02List の出力
    ''' </summary>
    Public Class T311ipnjytgkiDlayer_SelectT311ipnjytgki02ListOut

        ''' <summary>
        ''' Holds the T311_ipnjytgki rows returned by the select; the List is Nothing until the
        ''' layer assigns it, so readers check before iterating.
        ''' </summary>
        Public Property T311_ipnjytgkilist As List(Of T311_ipnjytgki)

    End Class

End Namespace
