Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common
Imports GrapeCity.Win.MultiRow
Namespace Player
Partial Class DD01Form

#Region "一覧表示"

    ''' <summary>
    ''' システム設定仕訳一覧を表示する
    ''' </summary>
    ''' <remarks>
    ''' _swkSysSkjList の1件を1行に、同じ順で表示する（印刷は行と一覧を同じ添字で読む）。
    ''' 同じ伝票に仕訳が2件以上ある伝票は複合区分に「複合」を出す。
    ''' </remarks>
    Private Sub UpdateTblSwkSysSkjList()
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

            '表示期間
            If _selectDateStart = Date.MinValue Then
                _selectDateStart = _khnjhTbl.Kaikkknstr_date.Value
                _selectDateEnd = _khnjhTbl.Kaikkknend_date.Value
            End If
            TxtHyjKk.Text = _selectDateStart.ToString(DATE_FORMAT) & " ～ " & _selectDateEnd.ToString(DATE_FORMAT)

            TblSwkSysSkjList.Rows.Clear()
            ' The row count matches the list, so row i always shows _swkSysSkjList(i).
            TblSwkSysSkjList.RowCount = _swkSysSkjList.Count
            For index As Integer = 0 To _swkSysSkjList.Count - 1
                Dim swk As T010_swksysskj = _swkSysSkjList(index)
                Dim dnpyMainNo As Integer = swk.Dnpy_main_no
                With TblSwkSysSkjList.Rows(index).Cells
                    .Item("LbcDenpDate").Value = swk.Denp_date.ToString("yyyy/MM/dd")
                    .Item("LbcSysSkjDate").Value = swk.Sysskj_date.ToString("yyyy/MM/dd")
                    ' Sysskj_kbn 0 shows a modification with its count, for example "修正2回". Any
                    ' other value shows deletion.
                    If swk.Sysskj_kbn = 0 Then
                        .Item("LbcStatus").Value = "修正" & CStr(swk.Shse_cnt) & "回"
                    Else
                        .Item("LbcStatus").Value = "削除"
                    End If
                    .Item("LbcDenpNo").Value = swk.Dnpy_main_no
                    ' A missing amount leaves the cell empty. Otherwise digits are grouped, for
                    ' example 1234567 becomes "1,234,567".
                    .Item("LbcKrktMoney").Value = If(swk.Krkt_kmk_kngk.HasValue, swk.Krkt_kmk_kngk.Value.ToString("#,##0"), "")
                    .Item("LbcKkrktZKbn").Value = ZeiKbnName(swk.Krkt_z_kbn)
                    .Item("LbcKrktKmkCd").Value = swk.Krkt_kmk_cd
                    .Item("LbcKrktKmkMei").Value = swk.Krkt_kmk_mei
                    .Item("LbcKrktHjKmkCd").Value = swk.Krkt_hj_kmk_cd
                    .Item("LbcKrktHjKmkMei").Value = swk.Krkt_hj_kmk_mei
                    .Item("LbcSummary").Value = swk.Tky_mei
                    .Item("LbcKsktKmkCd").Value = swk.Kskt_kmk_cd
                    .Item("LbcKsktKmkMei").Value = swk.Kskt_kmk_mei
                    .Item("LbcKsktHjKmkCd").Value = swk.Kskt_hj_kmk_cd
                    .Item("LbcKsktHjKmkMei").Value = swk.Kskt_hj_kmk_mei
                    .Item("LbcKsktMoney").Value = If(swk.Kskt_kmk_kngk.HasValue, swk.Kskt_kmk_kngk.Value.ToString("#,##0"), "")
                    .Item("LbcKsktZKbn").Value = ZeiKbnName(swk.Kskt_z_kbn)
                    ' Entries with the same slip number and the same Sysskj_date are counted over
                    ' the whole list, and the row itself is included. So one other matching entry
                    ' is enough to mark both rows "複合", while a match on a different system date
                    ' is not.
                    If _swkSysSkjList.Where(Function(s) s.Dnpy_main_no = dnpyMainNo AndAlso s.Sysskj_date = swk.Sysskj_date).Count > 1 Then
                        .Item("LbcFkgKbn").Value = "複合"
                    Else
                        .Item("LbcFkgKbn").Value = ""
                    End If
                End With
            Next

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 税区分の表示名（未設定は空）
    ''' </summary>
    Private Shared Function ZeiKbnName(ByVal zKbn As Byte?) As String
        ' When Create returns Nothing, the cell is left empty.
        Dim code As ZeikubunCode = ZeikubunCode.Create(zKbn)
        If code Is Nothing Then
            Return ""
        End If
        Return code.Name
    End Function

#End Region

End Class
End Namespace
