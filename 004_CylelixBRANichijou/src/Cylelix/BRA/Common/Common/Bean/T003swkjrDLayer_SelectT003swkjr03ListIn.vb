Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T003swkjrDLayer.SelectT003swkjr03List の入力
    ''' </summary>
    Public Class T003swkjrDLayer_SelectT003swkjr03ListIn

        ''' <summary>
        ''' The same two Byte fields as the 02 input; each holds 0 to 255 and defaults to 0.
        ''' </summary>
        Public Property Fkg_kbn As Byte
        Public Property Swk_kbn As Byte

    End Class

End Namespace
