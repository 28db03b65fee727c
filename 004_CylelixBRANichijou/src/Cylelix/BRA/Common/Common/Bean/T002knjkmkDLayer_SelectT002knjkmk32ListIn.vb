Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T002knjkmkDLayer.SelectT002knjkmk32List の入力
    ''' </summary>
    Public Class T002knjkmkDLayer_SelectT002knjkmk32ListIn

        ''' <summary>
        ''' A value-type flag, so an unassigned instance passes False rather than Nothing to the
        ''' select.
        ''' </summary>
        Public Property Szgenkaksn_flg As Boolean

    End Class

End Namespace
