' Holds the cell names of the BB01 journal-entry grid as string constants, plus the key string
' "BB01". The values match the literal cell names that BB01CustomNext looks up on the current row,
' such as "TbcDenpdateYear" and "CmcKsktKmkCd". Debit cells carry "Krkt" and credit cells "Kskt"
' in both the constant names and their values.
Option Explicit On

Namespace Common
    ''' <summary>
    ''' BB01のコンストクラス
    ''' </summary>
    Public NotInheritable Class BB01Const

        ''' <summary>伝票日付_年</summary>
        Public Const BB01_TBC_DENPDATE_YEAR As String = "TbcDenpdateYear"

        ''' <summary>伝票日付_月</summary>
        Public Const BB01_TBC_DENPDATE_MONTH As String = "TbcDenpdateMonth"

        ''' <summary>伝票日付_日</summary>
        Public Const BB01_TBC_DENPDAT_EDAY As String = "TbcDenpdateDay"

        ''' <summary>借方_金額</summary>
        Public Const BB01_TBC_KRKT_MONEY As String = "TbcKrktMoney"

        ''' <summary>借方_科目コード</summary>
        Public Const BB01_CMC_KRKT_KMK_CD As String = "CmcKrktKmkCd"

        ''' <summary>借方_補助科目コード</summary>
        Public Const BB01_TBC_KRKT_HJ_KMKCD As String = "TbcKrktHjKmkCd"

        ''' <summary>摘要名称</summary>
        Public Const BB01_TBC_TKY_MEI As String = "TbcTkyMei"

        ''' <summary>貸方_科目コード</summary>
        Public Const BB01_CMC_KSKT_KMK_CD As String = "CmcKsktKmkCd"

        ''' <summary>貸方_補助科目コード</summary>
        Public Const BB01_TBC_KSKT_HJ_KMKCD As String = "TbcKsktHjKmkCd"

        ''' <summary>貸方_金額</summary>
        Public Const BB01_TBC_KSKT_MONEY As String = "TbcKsktMoney"

        ''' <summary>
        ''' Unlike the other members, this value is not a cell name; it equals the class prefix.
        ''' </summary>
        Public Const BB01_KEY As String = "BB01"

        ''' <summary>
        ''' The private, empty constructor stops anyone creating an instance. Together with
        ''' NotInheritable, it leaves the class as a plain holder of shared constants.
        ''' </summary>
        Private Sub New()
        End Sub
    End Class
End Namespace
