Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T307ipnsrmsDlayer.SelectT307ipnsrms01List の出力
    ''' </summary>
    Public Class T307ipnsrmsDlayer_SelectT307ipnsrms01ListOut

        ''' <summary>
        ''' T307_ipnsrms rows from the 01 select. The List is Nothing until assigned, so guard it
        ''' before use.
        ''' </summary>
        Public Property T307_ipnsrmslist As List(Of T307_ipnsrms)

    End Class

End Namespace
