Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T000khnjhDLayer.UpdateT000khnjh の入力
    ''' </summary>
    Public Class T000khnjhDLayer_UpdateT000khnjhIn

        ''' <summary>
        ''' Sole input of UpdateT000khnjh. As an auto-property it is Nothing until the caller
        ''' assigns a record.
        ''' </summary>
        Public Property T000_khnjh As T000_khnjh

    End Class

End Namespace
