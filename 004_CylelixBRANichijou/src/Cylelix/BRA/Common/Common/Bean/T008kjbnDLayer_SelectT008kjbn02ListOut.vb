Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T008kjbnDLayer.SelectT008kjbn02List の出力
    ''' </summary>
    Public Class T008kjbnDLayer_SelectT008kjbn02ListOut

        ''' <summary>
        ''' Selected T008_kjbn rows. The List is Nothing until assigned, so test it before looping
        ''' over it.
        ''' </summary>
        Public Property T008_kjbnlist As List(Of T008_kjbn)

    End Class

End Namespace
