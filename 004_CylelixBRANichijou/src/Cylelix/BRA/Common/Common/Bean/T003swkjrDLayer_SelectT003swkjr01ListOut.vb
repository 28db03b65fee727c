Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T003swkjrDLayer.SelectT003swkjr01List の出力
    ''' </summary>
    Public Class T003swkjrDLayer_SelectT003swkjr01ListOut

        ''' <summary>
        ''' Returned T003_swkjr rows. The List stays Nothing until assigned, so guard it before
        ''' looping over it.
        ''' </summary>
        Public Property T003_swkjrlist As List(Of T003_swkjr)

    End Class

End Namespace
