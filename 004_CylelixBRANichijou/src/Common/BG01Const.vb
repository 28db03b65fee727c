' Holds the cell names of the BG01 grid as string constants, plus the key string "BG01". Unlike
' BB01, the account and sub-account cells have one name each, but both money names, TbcKrktMoney
' and TbcKsktMoney, are kept.
Option Explicit On

Namespace Common
    ''' <summary>
    ''' BG01のコンストクラス
    ''' </summary>
    Public NotInheritable Class BG01Const

        ''' <summary>伝票日付_年</summary>
        Public Const BG01_TBC_DENPDATE_YEAR As String = "TbcDenpdateYear"

        ''' <summary>伝票日付_月</summary>
        Public Const BG01_TBC_DENPDATE_MONTH As String = "TbcDenpdateMonth"

        ''' <summary>伝票日付_日</summary>
        Public Const BG01_TBC_DENPDAT_EDAY As String = "TbcDenpdateDay"

        ''' <summary>金額</summary>
        Public Const BG01_TBC_KRKT_MONEY As String = "TbcKrktMoney"

        ''' <summary>科目コード</summary>
        Public Const BG01_CMC_KMK_CD As String = "CmcKmkCd"

        ''' <summary>補助科目コード</summary>
        Public Const BG01_TBC_HJ_KMKCD As String = "TbcHjKmkCd"

        ''' <summary>摘要名称</summary>
        Public Const BG01_TBC_TKY_MEI As String = "TbcTkyMei"

        ''' <summary>金額</summary>
        Public Const BG01_TBC_KSKT_MONEY As String = "TbcKsktMoney"

        ''' <summary>
        ''' Unlike the other members, this value is not a cell name; it equals the class prefix.
        ''' </summary>
        Public Const BG01_KEY As String = "BG01"

        ''' <summary>
        ''' The empty private constructor and NotInheritable leave the class as a holder of shared
        ''' constants only.
        ''' </summary>
        Private Sub New()
        End Sub
    End Class
End Namespace
