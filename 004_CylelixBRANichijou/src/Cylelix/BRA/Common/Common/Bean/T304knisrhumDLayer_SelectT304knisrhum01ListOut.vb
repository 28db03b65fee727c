Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T304knisrhumDLayer.SelectT304knisrhum01List の出力
    ''' </summary>
    Public Class T304knisrhumDLayer_SelectT304knisrhum01ListOut

        ''' <summary>
        ''' Holds the T304_knisrhum rows. The List is Nothing until assigned, so test it before a
        ''' For Each.
        ''' </summary>
        Public Property T304_knisrhumlist As List(Of T304_knisrhum)

    End Class

End Namespace
