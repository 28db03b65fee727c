' Recomputes Cflg on each T114 row that is not 定額法 from its flagged T115 detail rows, inside a
' session given three lookup tables.
Option Strict Off

Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.BRKSCommon
Imports Cylelix.BRA.BRKSCommon.Flayer
Imports GrapeCity.Win.MultiRow

Namespace Flayer
Partial Public Class ConvSdfMainF

    ''' <summary>「減価償却資産」変換処理 "１：均等額償却　２：残存簿価定率法"</summary>
    Private Sub FixT114減価償却資産Of均等償却(ByVal dataContext As BRADataContext, ByVal gamenID As String)

        Dim acsSession As New KessanCommonFLayer
        ' The session gets the single T000 row (SingleOrDefault throws if there are several), plus
        ' the T006 and T116 lists, and then runs the lambda.
        acsSession.UsingBRKSSession(
            New List(Of KeyValuePair(Of String, Object)) From _
            {
                New KeyValuePair(Of String, Object)("KSC.IF_KhnjhTbl", dataContext.T000_khnjh.SingleOrDefault) _
               , New KeyValuePair(Of String, Object)("KSC.IF_CDTBL", dataContext.T006_cd.ToList) _
                , New KeyValuePair(Of String, Object)("NSC.IF_GNKSRTKNR", dataContext.T116_gnksrtknr.ToList)
            }, _
            Sub()

                Dim detail減価償却資産 As List(Of T115_gnkskjsn)

                For Each Mult In From t In dataContext.T114_gnkskanj Where t.KSKNSHor_IDX01 <> [Enum].StructKani.定額法

                    ' Details are T115 rows with KSKNSHsns_umu = 1 and the same K2_dispnbr; a row
                    ' with none keeps its Cflg.
                    detail減価償却資産 = dataContext.T115_gnkskjsn.Where(Function(s) s.KSKNSHsns_umu = 1 AndAlso s.K2_dispnbr = Mult.K2_dispnbr).ToList
                        If detail減価償却資産.Count <= 0 Then
                            Continue For
                        End If

                    ' Counts details whose Ksc_value is not the empty string.
                    Dim finish = From t1 In detail減価償却資産 Where t1.Ksc_value <> ""

                    ' Case 2 is tested first, so it wins even when there are two details. With 3
                    ' details and 1 filled: Cflg 2 becomes 4, Cflg 3 stays, and any other value
                    ' becomes 1.
                    Select Case Mult.Cflg
                        Case 2
                            Mult.Cflg = finish.Count + detail減価償却資産.Count
                        Case detail減価償却資産.Count
                             Continue For
                        Case Else
                            Mult.Cflg = finish.Count
                    End Select
                Next
            End Sub)

    End Sub

End Class
End Namespace
