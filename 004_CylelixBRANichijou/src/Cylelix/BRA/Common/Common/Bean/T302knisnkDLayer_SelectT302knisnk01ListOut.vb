Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T302knisnkDLayer.SelectT302knisnk01List の出力
    ''' </summary>
    Public Class T302knisnkDLayer_SelectT302knisnk01ListOut

        ''' <summary>
        ''' Selected T302_knisnk rows. The List is Nothing until assigned, so guard it before
        ''' looping.
        ''' </summary>
        Public Property T302_knisnklist As List(Of T302_knisnk)

    End Class

End Namespace
