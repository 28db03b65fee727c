Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T000khnjhDLayer.SelectT000khnjh01List の出力
    ''' </summary>
    Public Class T000khnjhDLayer_SelectT000khnjh01ListOut

        ''' <summary>
        ''' Rows returned by SelectT000khnjh01List. The property is Nothing until the data layer
        ''' assigns a list.
        ''' </summary>
        Public Property T000_khnjhlist As List(Of T000_khnjh)

    End Class

End Namespace
