Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T002knjkmkDLayer.UpdateT002knjkmk01 の入力
    ''' </summary>
    Public Class T002knjkmkDLayer_UpdateT002knjkmk01In

        ''' <summary>
        ''' Two separate String codes travel together into the update, and either stays Nothing when
        ''' unset.
        ''' </summary>
        Public Property Kmk_main_cd1 As String
        Public Property Kmk_main_cd2 As String

    End Class

End Namespace
