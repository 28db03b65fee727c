Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T500idxSDLayer.SelectT500idx の入力
    ''' </summary>
    Public Class T500idxSDLayer_SelectT500idxIn

        ''' <summary>
        ''' Key pair for the SD-layer select, declared File_mei first; assign the members by name,
        ''' not by position.
        ''' </summary>
        Public Property File_mei As String
        Public Property Trkm_mei As String

    End Class

End Namespace
