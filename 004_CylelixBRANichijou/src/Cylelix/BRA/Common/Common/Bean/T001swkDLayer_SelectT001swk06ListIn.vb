Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T001swkDLayer.SelectT001swk06List の入力
    ''' </summary>
    Public Class T001swkDLayer_SelectT001swk06ListIn

        ''' <summary>
        ''' Nullable and may carry no value, whereas Dnpy_main_no defaults to 0 when unset.
        ''' </summary>
        Public Property Kaik_nend As Integer?
        Public Property Dnpy_main_no As Integer

    End Class

End Namespace
