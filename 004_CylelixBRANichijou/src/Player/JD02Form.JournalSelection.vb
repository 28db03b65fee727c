Imports System.Reflection
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
    Partial Public Class JD02Form

        ''' <summary>１伝票（複合仕訳）の行数</summary>
        Private Const DENPYO_ROW_COUNT As Integer = 14

        ''' <summary>
        ''' 減価償却仕訳を一覧に表示する
        ''' </summary>
        ''' <param name="swkData">仕訳（14行ごとに１伝票。伝票の先頭行に借方金額の合計がある）</param>
        ''' <remarks>伝票ごとに番号（No）を振り、行の Tag に仕訳を持たせる。</remarks>
        Private Sub EditLocalTbl(ByVal swkData As List(Of JD02ToBA01SwkData))
            ' Rows are written from _currentRowInt onward and _swkNo carries on from its previous
            ' value, because neither is reset here; the grid must already hold at least
            ' _currentRowInt plus swkData.Count rows.
            Dim METHOD_NAME As String = MethodBase.GetCurrentMethod.Name
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")
                For i As Integer = 0 To swkData.Count - 1
                    Dim swk As JD02ToBA01SwkData = swkData(i)
                    ' Every fourteenth entry (index 0, 14, 28, …) opens a new voucher. With 20
                    ' entries, indexes 0–13 get No 1 and indexes 14–19 get No 2.
                    If i Mod DENPYO_ROW_COUNT = 0 Then
                        _swkNo += 1
                        ' The flag index is 1 when more than one entry remains from this position,
                        ' and 0 otherwise. With 15 entries, i = 14 leaves 15 − 14 = 1 entry, so
                        ' the index is 0. With 20 entries, i = 14 leaves 6, so the index is 1. The
                        ' value is reused for every row of the voucher.
                        _fukugoDisplayIndex = If(swkData.Count - i > 1, 1, 0)
                    End If
                    swk.No = _swkNo

                    Dim row As Row = TblJD02SwkList.Rows(_currentRowInt)
                    ' The entry object rides on the row so that BtnEnter_Click can collect it back
                    ' from the selected rows.
                    row.Tag = swk
                    row.Cells("LbcNo").Value = CStr(_swkNo)
                    ' The debit cells are written only when a debit amount exists; on other rows
                    ' they are not touched here, so whatever the row already held stays.
                    If swk.Krkt_kmk_kngk.HasValue Then
                        row.Cells("LbcKrktKmkCd").Value = swk.Krkt_kmk_cd
                        ' The three-space sub-account code makes GetKmkMei look up the parent
                        ' account row itself.
                        row.Cells("LbcKrktKmkMei").Value = GetKmkMei(swk.Krkt_kmk_cd, "   ")
                        row.Cells("LbcKrktHjKmkCd").Value = NXStringUtil.Trim(swk.Krkt_hj_kmk_cd)
                        row.Cells("LbcKrktHjKmkMei").Value = GetHjKmkMei(swk.Krkt_kmk_cd, swk.Krkt_hj_kmk_cd)
                        row.Cells("LbcKrktMoney").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", swk.Krkt_kmk_kngk.Value)
                    End If
                    row.Cells("LbcTkyMei").Value = swk.Tky_mei
                    row.Cells("LbcKsktKmkCd").Value = swk.Kskt_kmk_cd
                    row.Cells("LbcKsktKmkMei").Value = GetKmkMei(swk.Kskt_kmk_cd, "   ")
                    row.Cells("LbcKsktHjKmkCd").Value = NXStringUtil.Trim(swk.Kskt_hj_kmk_cd)
                    row.Cells("LbcKsktHjKmkMei").Value = GetHjKmkMei(swk.Kskt_kmk_cd, swk.Kskt_hj_kmk_cd)
                    row.Cells("LbcKsktMoney").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", CDec(swk.Kskt_kmk_kngk))
                    '単一仕訳・複合仕訳（コード区分 005）
                    row.Cells("LbcFkgKbn").Value = _fkgKbnCdTbl(_fukugoDisplayIndex).Out_cd
                    _currentRowInt += 1
                Next
            Catch ex As Exception
                ' The exception goes on to the caller unchanged; the Finally block still writes
                ' the end log.
                Throw
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' 科目名（補助科目コード "   " は勘定科目そのもの）
        ''' </summary>
        Private Function GetKmkMei(ByVal kmkCd As String, ByVal hjKmkCd As String) As String
            ' An empty account code or a missing sub-account code gives an empty name without
            ' searching.
            If String.IsNullOrEmpty(kmkCd) OrElse hjKmkCd Is Nothing Then
                Return ""
            End If
            ' Both codes must match exactly, padding included, so a parent account is found only
            ' with the three-space code. The first match wins, and no match gives an empty name.
            Dim kmk As T002_knjkmk = _knjkmkTbl.FirstOrDefault(Function(k) k.Kmk_cd = kmkCd AndAlso k.Hj_kmk_cd = hjKmkCd)
            Return If(kmk Is Nothing, "", kmk.Kmk_mei)
        End Function

        ''' <summary>
        ''' 補助科目名（補助科目なしは空文字）
        ''' </summary>
        Private Function GetHjKmkMei(ByVal kmkCd As String, ByVal hjKmkCd As String) As String
            ' A sub-account code that is blank after trimming has no name. Otherwise the untrimmed
            ' code goes to the lookup and must match the stored padding.
            If "".Equals(NXStringUtil.Trim(hjKmkCd)) Then
                Return ""
            End If
            Return GetKmkMei(kmkCd, hjKmkCd)
        End Function

        ''' <summary>
        ''' 確定ボタン押下処理（選んだ仕訳を振替伝票入力に渡して閉じる）
        ''' </summary>
        Private Sub BtnEnter_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles BtnEnter.Click
            Dim METHOD_NAME As String = MethodBase.GetCurrentMethod.Name
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")
                ' Commits any cell still in edit mode before the rows are read.
                TblJD02SwkList.EndEdit()
                Dim selectedList As New List(Of JD02ToBA01SwkData)
                ' The tags of the selected rows are gathered in grid order, one entry per selected
                ' row.
                For i As Integer = 0 To TblJD02SwkList.RowCount - 1
                    If TblJD02SwkList.Rows(i).Selected Then
                        selectedList.Add(DirectCast(TblJD02SwkList.Rows(i).Tag, JD02ToBA01SwkData))
                    End If
                Next
                ' When nothing is selected, the form stays open and no session attribute is set.
                If selectedList.Count = 0 Then
                    Return
                End If
                ' The chosen entries and the button flag are handed over through session
                ' attributes, and they are set before Close.
                BRASession.SetAttribute("NCJ.IF_JD02ToBA01SwkList", selectedList)
                BRASession.SetAttribute("NCJ.IF_BA01ButtonKbnFlag", "確定")
                Me.Close()
            Catch ex As Exception
                ' Errors are logged and passed to the common handler; the form is not closed.
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try
        End Sub

    End Class
End Namespace
