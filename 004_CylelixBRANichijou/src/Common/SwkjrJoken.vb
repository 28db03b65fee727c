Imports Cylelix.BRA.Common.Common

Namespace Common
''' <summary>
''' 仕訳事例の重複チェック条件（仕訳帳入力の事例設定）。
''' 画面の1行の貸借の科目・補助科目・税区分・摘要と一致する事例を選ぶ述語を持つ。
''' </summary>
Public Class SwkjrJoken

    ''' <summary>借方科目コード</summary>
    Public Property KrktKmkCd As String
    ''' <summary>借方補助科目コード</summary>
    Public Property KrktHjKmkCd As String
    ''' <summary>借方税区分（空欄は Nothing）</summary>
    Public Property KrktZeiKbn As ZeikubunCode
    ''' <summary>貸方科目コード</summary>
    Public Property KsktKmkCd As String
    ''' <summary>貸方補助科目コード</summary>
    Public Property KsktHjKmkCd As String
    ''' <summary>貸方税区分（空欄は Nothing）</summary>
    Public Property KsktZeiKbn As ZeikubunCode
    ''' <summary>摘要</summary>
    Public Property TkyMei As String

    ''' <summary>借方科目・貸方科目が一致</summary>
    Public Function selectMatchKey(ByVal s As T003_swkjr) As Boolean
        ' Only the record side is trimmed, so the condition codes must arrive already trimmed; VB
        ' string equality treats Nothing as an empty string, so a Nothing record code matches a
        ' Nothing or empty condition code.
        Return Trim(s.Krkt_kmk_cd) = KrktKmkCd AndAlso Trim(s.Kskt_kmk_cd) = KsktKmkCd
    End Function

    ''' <summary>借方税区分が一致</summary>
    Public Function select課税区分1st(ByVal s As T003_swkjr) As Boolean
        ' A record whose debit tax category has no value never matches, whatever the condition
        ' holds; when it has a value, KrktZeiKbn must be set, because its コード is read without a
        ' Nothing check.
        Return s.Krkt_z_kbn.HasValue AndAlso s.Krkt_z_kbn.Value = KrktZeiKbn.コード
    End Function

    ''' <summary>貸方税区分が一致</summary>
    Public Function select課税区分2nd(ByVal s As T003_swkjr) As Boolean
        ' Same rule for the credit side: no value means no match, and KsktZeiKbn must be set when
        ' the record has one.
        Return s.Kskt_z_kbn.HasValue AndAlso s.Kskt_z_kbn.Value = KsktZeiKbn.コード
    End Function

    ''' <summary>借方補助科目が一致</summary>
    Public Function selectMatchKey_1st_借方補助あり(ByVal s As T003_swkjr) As Boolean
        ' Example: a record value " 001 " trims to "001" and matches a condition of "001", but not
        ' one of " 001".
        Return Trim(s.Krkt_hj_kmk_cd) = KrktHjKmkCd
    End Function

    ''' <summary>貸方補助科目が一致</summary>
    Public Function selectMatchKey_2nd_貸方補助あり(ByVal s As T003_swkjr) As Boolean
        Return Trim(s.Kskt_hj_kmk_cd) = KsktHjKmkCd
    End Function

    ''' <summary>摘要が一致</summary>
    Public Function select金額摘要あり(ByVal s As T003_swkjr) As Boolean
        ' The description is compared whole after trimming the record side; a partial match does
        ' not count.
        Return Trim(s.Tky_mei) = TkyMei
    End Function

End Class
End Namespace
