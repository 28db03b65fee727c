Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T001swkDLayer.InsertT001swk の入力
    ''' </summary>
    Public Class T001swkDLayer_InsertT001swkIn

        ''' <summary>
        ''' Sole input of InsertT001swk. As an auto-property it is Nothing until the caller assigns
        ''' a record.
        ''' </summary>
        Public Property T001_swk As T001_swk

    End Class

End Namespace
