Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T002knjkmkDLayer.InsertT002knjkmk の入力
    ''' </summary>
    Public Class T002knjkmkDLayer_InsertT002knjkmkIn

        ''' <summary>
        ''' Sole input of InsertT002knjkmk. As an auto-property it stays Nothing until the caller
        ''' assigns a record.
        ''' </summary>
        Public Property T002_knjkmk As T002_knjkmk

    End Class

End Namespace
