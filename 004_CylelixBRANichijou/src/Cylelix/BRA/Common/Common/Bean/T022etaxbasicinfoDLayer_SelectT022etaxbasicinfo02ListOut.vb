Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T022etaxbasicinfoDLayer.SelectT022etaxbasicinfo02List の出力
    ''' </summary>
    Public Class T022etaxbasicinfoDLayer_SelectT022etaxbasicinfo02ListOut

        ''' <summary>
        ''' Despite the singular name, this holds a List(Of T022_etax_basic_info). It is Nothing
        ''' until assigned, so check it before looping.
        ''' </summary>
        Public Property T022_etax_basic_info As List(Of T022_etax_basic_info)

    End Class

End Namespace
