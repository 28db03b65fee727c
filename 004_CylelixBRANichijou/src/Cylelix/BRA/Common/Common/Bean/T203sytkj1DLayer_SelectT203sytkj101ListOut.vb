Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T203sytkj1DLayer.SelectT203sytkj101List の出力
    ''' </summary>
    Public Class T203sytkj1DLayer_SelectT203sytkj101ListOut

        ''' <summary>
        ''' Holds the T203_sytkj1 rows. The List stays Nothing until assigned, so test it before a
        ''' For Each.
        ''' </summary>
        Public Property T203_sytkj1list As List(Of T203_sytkj1)

    End Class

End Namespace
