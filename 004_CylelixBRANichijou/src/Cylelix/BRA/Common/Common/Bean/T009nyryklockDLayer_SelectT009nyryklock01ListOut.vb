Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T009nyryklockDLayer.SelectT009nyryklock01List の出力
    ''' </summary>
    Public Class T009nyryklockDLayer_SelectT009nyryklock01ListOut

        ''' <summary>
        ''' Holds the T009_nyryklock rows from the 01 select. The List is Nothing until assigned, so
        ''' guard it.
        ''' </summary>
        Public Property T009_nyryklocklist As List(Of T009_nyryklock)

    End Class

End Namespace
