Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T022etaxbasicinfoDLayer.InsertT022etaxbasicinfo の入力
    ''' </summary>
    Public Class T022etaxbasicinfoDLayer_InsertT022etaxbasicinfoIn

        ''' <summary>
        ''' Wraps a single T022_etax_basic_info value, which is the only data this insert input
        ''' carries.
        ''' </summary>
        Public Property T022_etax_basic_info As T022_etax_basic_info

    End Class

End Namespace
