Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T003swkjrDLayer.SelectT003swkjr06List の入力
    ''' </summary>
    Public Class T003swkjrDLayer_SelectT003swkjr06ListIn

        ''' <summary>
        ''' Both are Integers that read 0 when unset. Swk_kbn here is an Integer, not the Byte used
        ''' elsewhere.
        ''' </summary>
        Public Property Swkjr_no As Integer
        Public Property Swk_kbn As Integer

    End Class

End Namespace
