Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T500idxDLayer.UpdateT500idx の入力
    ''' </summary>
    Public Class T500idxDLayer_UpdateT500idxIn

        ''' <summary>
        ''' Carries the T500_idx row whose values are to be written; its Trkm_mei and File_mei pick
        ''' the row.
        ''' </summary>
        Public Property T500_idx As T500_idx

    End Class

End Namespace
