Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T309ipndatacheckDlayer.SelectT309ipndatacheck01List の出力
    ''' </summary>
    Public Class T309ipndatacheckDlayer_SelectT309ipndatacheck01ListOut

        ''' <summary>
        ''' Returned T309_ipndatacheck rows. The List stays Nothing until assigned, so check it
        ''' before a For Each.
        ''' </summary>
        Public Property T309_ipndatachecklist As List(Of T309_ipndatacheck)

    End Class

End Namespace
