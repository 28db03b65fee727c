Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.BRKSCommon.Common

Namespace Global.Cylelix.BRA.BRKSCommon.Flayer

    ''' <summary>
    ''' 減価償却資産一覧（PJA01）印刷のＦレイヤー
    ''' </summary>
    Public NotInheritable Class PJA01PrintFLayer

        ''' <summary>並び順のセッションキー（0：登録順、1：取得年月順、2：科目順）</summary>
        Public Const KSC_IF_LIST_SORT_IDX As String = "KSC.IF_LIST_SORT_IDX"

        ''' <summary>
        ''' Only shared members; no instances.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' 印刷する減価償却資産を開いているデータファイルから取得する
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="printKbn">印刷区分（業種分類：1 一般、2 不動産、3 農業）</param>
        ''' <param name="reserved">予備（呼出し元は常に 0）</param>
        ''' <returns>印刷区分の資産（決算共通セッションの並び順）</returns>
        Public Shared Function GetT114Data(gamenId As String, printKbn As Integer, reserved As Integer) As List(Of T114_gnkssn)
            Dim dlayer As New T114gnkssnDlayer(gamenId, Nothing)
            ' Keeps only assets whose industry code equals printKbn; a code with no assets yields
            ' an empty list.
            Dim assets As IEnumerable(Of T114_gnkssn) =
                dlayer.SelectT114gnkssn01List().T114_gnkssnlist.Where(Function(t) t.Gysh_bnr_cd = printKbn)
            ' CStr of a missing key gives an empty string, so an unset sort index falls to
            ' registration order.
            Select Case CStr(BRASession.GetAttribute(KSC_IF_LIST_SORT_IDX))
                Case "1"
                    ' A missing year or month sorts as 0, ahead of dated assets; the registration
                    ' number breaks ties.
                    assets = assets.OrderBy(Function(t) t.Ssn_shtk_yy.GetValueOrDefault()) _
                        .ThenBy(Function(t) t.Ssn_shtk_mm.GetValueOrDefault()).ThenBy(Function(t) t.Trk_no)
                Case "2"
                    ' Ordinal comparison orders codes by character value, independent of culture
                    ' settings.
                    assets = assets.OrderBy(Function(t) t.Kmk_cd, StringComparer.Ordinal) _
                        .ThenBy(Function(t) t.Hj_kmk_cd, StringComparer.Ordinal).ThenBy(Function(t) t.Trk_no)
                Case Else
                    assets = assets.OrderBy(Function(t) t.Trk_no)
            End Select
            ' The query runs here, and the caller receives a new list it may change.
            Return assets.ToList()
        End Function
    End Class
End Namespace
