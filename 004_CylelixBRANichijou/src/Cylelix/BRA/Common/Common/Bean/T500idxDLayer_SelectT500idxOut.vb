Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T500idxDLayer.SelectT500idx の出力
    ''' </summary>
    Public Class T500idxDLayer_SelectT500idxOut

        ''' <summary>
        ''' Holds the one T500_idx row returned by the select, identified by its Trkm_mei and
        ''' File_mei key pair.
        ''' </summary>
        Public Property T500_idx As T500_idx

    End Class

End Namespace
