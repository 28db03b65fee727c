Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T001swkDLayer.SelectT001swk01List の入力
    ''' </summary>
    Public Class T001swkDLayer_SelectT001swk01ListIn

        ''' <summary>
        ''' Date is a value type, so an unset bound holds Date.MinValue rather than Nothing.
        ''' </summary>
        Public Property Denp_date1 As Date
        Public Property Denp_date2 As Date

    End Class

End Namespace
