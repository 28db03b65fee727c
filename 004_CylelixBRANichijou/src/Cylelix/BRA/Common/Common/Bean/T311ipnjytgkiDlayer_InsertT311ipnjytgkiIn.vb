Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T311ipnjytgkiDlayer.InsertT311ipnjytgki の入力
    ''' </summary>
    Public Class T311ipnjytgkiDlayer_InsertT311ipnjytgkiIn

        ''' <summary>
        ''' Carries the single T311_ipnjytgki row to insert; it stays Nothing until the caller
        ''' assigns it.
        ''' </summary>
        Public Property T311_ipnjytgki As T311_ipnjytgki

    End Class

End Namespace
