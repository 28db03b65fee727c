Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T500idxDLayer.DeleteT500idx の入力
    ''' </summary>
    Public Class T500idxDLayer_DeleteT500idxIn

        ''' <summary>
        ''' Trkm_mei and File_mei together match the two key columns of T500_idx, so both are needed
        ''' to name one row.
        ''' </summary>
        Public Property Trkm_mei As String
        Public Property File_mei As String

    End Class

End Namespace
