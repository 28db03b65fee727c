Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T001swkDLayer.SelectT001swk04List の出力
    ''' </summary>
    Public Class T001swkDLayer_SelectT001swk04ListOut

        ''' <summary>
        ''' Rows returned by SelectT001swk04List. The property is Nothing until a list is assigned.
        ''' </summary>
        Public Property T001_swklist As List(Of T001_swk)

    End Class

End Namespace
