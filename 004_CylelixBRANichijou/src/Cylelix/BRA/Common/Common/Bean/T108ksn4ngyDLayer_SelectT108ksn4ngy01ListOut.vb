Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T108ksn4ngyDLayer.SelectT108ksn4ngy01List の出力
    ''' </summary>
    Public Class T108ksn4ngyDLayer_SelectT108ksn4ngy01ListOut

        ''' <summary>
        ''' Returned T108_ksn4ngy rows. The List is Nothing until assigned, so test it before a For
        ''' Each.
        ''' </summary>
        Public Property T108_ksn4ngylist As List(Of T108_ksn4ngy)

    End Class

End Namespace
