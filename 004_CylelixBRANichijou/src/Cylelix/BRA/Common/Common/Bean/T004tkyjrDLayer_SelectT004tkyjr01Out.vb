Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T004tkyjrDLayer.SelectT004tkyjr01 の出力
    ''' </summary>
    Public Class T004tkyjrDLayer_SelectT004tkyjr01Out

        ''' <summary>
        ''' A single Integer result rather than a list; it reads 0 until a value is assigned.
        ''' </summary>
        Public Property Max_knr_no As Integer

    End Class

End Namespace
