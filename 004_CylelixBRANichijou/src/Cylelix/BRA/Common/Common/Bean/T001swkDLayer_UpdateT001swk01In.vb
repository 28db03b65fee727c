Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T001swkDLayer.UpdateT001swk01 の入力
    ''' </summary>
    Public Class T001swkDLayer_UpdateT001swk01In

        ''' <summary>
        ''' Both values are non-nullable Integers, so any value left unset reaches the update as 0.
        ''' </summary>
        Public Property Krkt_z_kbn As Integer
        Public Property Kaik_nend As Integer

    End Class

End Namespace
