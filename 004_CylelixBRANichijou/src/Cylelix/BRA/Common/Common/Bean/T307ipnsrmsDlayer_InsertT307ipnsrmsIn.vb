Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T307ipnsrmsDlayer.InsertT307ipnsrms の入力
    ''' </summary>
    Public Class T307ipnsrmsDlayer_InsertT307ipnsrmsIn

        ''' <summary>
        ''' Wraps one T307_ipnsrms value, which is the only data the insert input carries.
        ''' </summary>
        Public Property T307_ipnsrms As T307_ipnsrms

    End Class

End Namespace
