Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T004tkyjrDLayer.SelectT004tkyjr01List の出力
    ''' </summary>
    Public Class T004tkyjrDLayer_SelectT004tkyjr01ListOut

        ''' <summary>
        ''' Selected T004_tkyjr rows. The List is Nothing until assigned, so guard it before a For
        ''' Each.
        ''' </summary>
        Public Property T004_tkyjrlist As List(Of T004_tkyjr)

    End Class

End Namespace
