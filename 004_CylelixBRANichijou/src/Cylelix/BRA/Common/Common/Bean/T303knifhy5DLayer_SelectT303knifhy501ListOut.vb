Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T303knifhy5DLayer.SelectT303knifhy501List の出力
    ''' </summary>
    Public Class T303knifhy5DLayer_SelectT303knifhy501ListOut

        ''' <summary>
        ''' T303_knifhy5 rows from the 01 select. The List stays Nothing until assigned, so check it
        ''' first.
        ''' </summary>
        Public Property T303_knifhy5list As List(Of T303_knifhy5)

    End Class

End Namespace
