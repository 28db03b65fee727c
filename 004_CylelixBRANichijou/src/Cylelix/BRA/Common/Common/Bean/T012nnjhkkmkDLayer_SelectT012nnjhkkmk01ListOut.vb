Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T012nnjhkkmkDLayer.SelectT012nnjhkkmk01List の出力
    ''' </summary>
    Public Class T012nnjhkkmkDLayer_SelectT012nnjhkkmk01ListOut

        ''' <summary>
        ''' T012_nnjhkkmk rows from the 01 select. The List is Nothing until assigned, so guard it
        ''' before use.
        ''' </summary>
        Public Property T012_nnjhkkmklist As List(Of T012_nnjhkkmk)

    End Class

End Namespace
