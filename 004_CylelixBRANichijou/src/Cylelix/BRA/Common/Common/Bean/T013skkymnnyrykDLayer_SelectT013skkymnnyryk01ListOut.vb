Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T013skkymnnyrykDLayer.SelectT013skkymnnyryk01List の出力
    ''' </summary>
    Public Class T013skkymnnyrykDLayer_SelectT013skkymnnyryk01ListOut

        ''' <summary>
        ''' Holds the T013_skkymnnyryk rows. The List is Nothing until assigned, so test it before
        ''' looping.
        ''' </summary>
        Public Property T013_skkymnnyryklist As List(Of T013_skkymnnyryk)

    End Class

End Namespace
