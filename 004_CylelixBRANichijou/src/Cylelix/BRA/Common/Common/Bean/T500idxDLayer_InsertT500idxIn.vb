Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T500idxDLayer.InsertT500idx の入力
    ''' </summary>
    Public Class T500idxDLayer_InsertT500idxIn

        ''' <summary>
        ''' Carries the T500_idx row to insert; both key members, Trkm_mei and File_mei, must be set
        ''' on it.
        ''' </summary>
        Public Property T500_idx As T500_idx

    End Class

End Namespace
