Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T001swkDLayer.DeleteT001swk の入力
    ''' </summary>
    Public Class T001swkDLayer_DeleteT001swkIn

        ''' <summary>
        ''' Nullable, so it can be left without a value, unlike the two numbers below, which default
        ''' to 0.
        ''' </summary>
        Public Property KAIK_NEND As Integer?
        Public Property DNPY_MAIN_NO As Integer
        Public Property DNPY_SUB_NO As Integer

    End Class

End Namespace
