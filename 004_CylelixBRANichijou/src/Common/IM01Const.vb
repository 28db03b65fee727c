' Groups cell-name strings and the IM01 key as constants in a class that cannot be instantiated.
' IM01_CMC_KRKT_KMK_CD and IM01_CMC_KSKT_KMK_CD hold the same values as IK01Const's matching
' constants.
Imports Cylelix.BRA.Common.Common
Imports Hitachi.Cocktail.NXpand
Imports GrapeCity.Win.MultiRow

Namespace Common
    Public NotInheritable Class IM01Const
        ''CMC振込先分類名項目
        Public Const IM01_CMC_TRHK_BR_MEI As String = "CmcTrhkBrMei"
        Public Const IM01_CMC_TRHK_NY_MEI As String = "CmcTrhkNyMei"
        Public Const IM01_CMC_TRHK_DTL_MEI As String = "CmcTrhkDtlMei"
        ''CMC科目分類項目
        Public Const IM01_CMC_KRKT_KMK_CD As String = "CmcKrktKmkCd"
        Public Const IM01_CMC_KSKT_KMK_CD As String = "CmcKsktKmkCd"

        Public Const IM01_KEY As String = "IM01"
        Private Sub New()
            ' コンストラクタでインスタンスの生成を禁止するため
        End Sub
    End Class

End Namespace
