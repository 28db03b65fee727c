Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T115gnkknrDLayer.SelectT115gnkknr01List の出力
    ''' </summary>
    Public Class T115gnkknrDLayer_SelectT115gnkknr01ListOut

        ''' <summary>
        ''' Returned T115_gnkknr rows. The List stays Nothing until assigned, so test it before use.
        ''' </summary>
        Public Property T115_gnkknrlist As List(Of T115_gnkknr)

    End Class

End Namespace
