Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T003swkjrDLayer.DeleteT003swkjr03 の入力
    ''' </summary>
    Public Class T003swkjrDLayer_DeleteT003swkjr03In

        ''' <summary>
        ''' A Byte, so only 0 to 255 fit; when unset, it reads 0.
        ''' </summary>
        Public Property Swk_kbn As Byte

    End Class

End Namespace
