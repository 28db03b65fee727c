Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T000khnjhDLayer.InsertT000khnjh の入力
    ''' </summary>
    Public Class T000khnjhDLayer_InsertT000khnjhIn

        ''' <summary>
        ''' Sole input of InsertT000khnjh. As an auto-property it is Nothing until the caller
        ''' assigns a record.
        ''' </summary>
        Public Property T000_khnjh As T000_khnjh

    End Class

End Namespace
