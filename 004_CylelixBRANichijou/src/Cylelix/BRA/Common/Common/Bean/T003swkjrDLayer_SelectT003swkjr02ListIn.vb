Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T003swkjrDLayer.SelectT003swkjr02List の入力
    ''' </summary>
    Public Class T003swkjrDLayer_SelectT003swkjr02ListIn

        ''' <summary>
        ''' Both are Bytes, limited to 0 through 255, and each reads 0 when left unset.
        ''' </summary>
        Public Property Fkg_kbn As Byte
        Public Property Swk_kbn As Byte

    End Class

End Namespace
