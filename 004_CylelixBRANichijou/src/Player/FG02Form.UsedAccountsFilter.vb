Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
Partial Class FG02Form

    ''' <summary>
    ''' 「取引のある科目のみ表示」チェックの切替：チェック時は仕訳（または開始残高）のある科目・補助科目と
    ''' その科目区分だけを一覧に表示する
    ''' </summary>
    Private Sub ChckFirt_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' Without the account table loaded there is nothing to filter, so the handler returns
            ' and leaves the list as it is.
            If _knjKmkTbl Is Nothing Then
                Exit Sub
            End If
            ' When the box is cleared, the full account table is shown again. _rowCount is
            ' refreshed after every reload so it always matches the grid's row count.
            If Not ChckFirt.Checked Then
                SearchTblKmkList(_knjKmkTbl)
                _rowCount = TblKmkList.Rows.Count
                Exit Sub
            End If

            ' Journal entries are taken from the session when present. Otherwise they are read for
            ' the period between _khnjhList's start and end dates.
            Dim swkList As List(Of T001_swk) = CType(BRASession.GetAttribute("NCJ.IF_SwkTbl"), List(Of T001_swk))
            If swkList Is Nothing Then
                swkList = New NichijouCommonFLayer().SearchSwkList(_khnjhList.Kaikkknstr_date.Value, _khnjhList.Kaikkknend_date.Value, "FG02")
            End If

            Dim used As New List(Of T002_knjkmk)
            For Each k As T002_knjkmk In _knjKmkTbl
                ' Rows whose Kmk_sub_cd is three spaces are category rows. They are skipped here
                ' and added back after the loop only when one of their accounts is kept.
                If String.Equals(k.Kmk_sub_cd, "   ") Then
                    Continue For
                End If
                Dim kmkCd As String = k.Kmk_cd
                Dim hjKmkCd As String = k.Hj_kmk_cd.Trim
                ' A Hj_kmk_cd of three spaces marks the account row itself. That row sums entries
                ' under any sub-account, while a sub-account row sums only entries whose trimmed
                ' sub-account code matches. The sums go into the form's fields, so after the loop
                ' they hold the last row's values.
                Dim isAll As Boolean = String.Equals(k.Hj_kmk_cd, "   ")
                '科目行は補助科目を問わず、補助科目行はその補助科目の借方・貸方の金額
                _krktMoney = swkList.Where(Function(s) s.Krkt_kmk_cd = kmkCd AndAlso (isAll OrElse Trim(s.Krkt_hj_kmk_cd) = hjKmkCd)).Sum(Function(s) s.Krkt_kmk_kngk.GetValueOrDefault)
                _ksktMoney = swkList.Where(Function(s) s.Kskt_kmk_cd = kmkCd AndAlso (isAll OrElse Trim(s.Kskt_hj_kmk_cd) = hjKmkCd)).Sum(Function(s) s.Kskt_kmk_kngk.GetValueOrDefault)
                ' Each side and each opening balance is tested on its own. For example, debit 5000
                ' with credit 5000 still keeps the row, and so does no entries with an opening
                ' balance of 300.
                If _krktMoney <> 0 OrElse _ksktMoney <> 0 OrElse
                    k.Krkt_kaiszndk_kngk.GetValueOrDefault <> 0 OrElse k.Kskt_kaiszndk_kngk.GetValueOrDefault <> 0 Then
                    used.Add(k)
                End If
            Next
            '残った科目の科目区分行を加える
            Dim kmkMains As List(Of String) = used.Select(Function(k) k.Kmk_main_cd).Distinct.ToList
            ' Filtering _knjKmkTbl itself, rather than appending category rows to the list, keeps
            ' every row in the table's original order.
            Dim filtered As List(Of T002_knjkmk) = _knjKmkTbl.Where(
                Function(k) used.Contains(k) OrElse (String.Equals(k.Kmk_sub_cd, "   ") AndAlso kmkMains.Contains(k.Kmk_main_cd))).ToList

            SearchTblKmkList(filtered)
            _rowCount = TblKmkList.Rows.Count

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

End Class
End Namespace
