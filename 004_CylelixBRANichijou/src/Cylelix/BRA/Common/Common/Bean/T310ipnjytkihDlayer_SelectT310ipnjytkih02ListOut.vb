Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T310ipnjytkihDlayer.SelectT310ipnjytkih02List の出力
    ''' </summary>
    Public Class T310ipnjytkihDlayer_SelectT310ipnjytkih02ListOut

        ''' <summary>
        ''' Selected T310_ipnjytkih rows from the 02 select. The List is Nothing until assigned, so
        ''' guard it before looping.
        ''' </summary>
        Public Property T310_ipnjytkihlist As List(Of T310_ipnjytkih)

    End Class

End Namespace
