Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Namespace Player
Partial Public Class BA01Form
    Inherits BRABaseForm

#Region "定数・変数定義"
#End Region

#Region "ポップアップ画面戻り後処理"
    ''' <summary>
    ''' 「仕訳格付一覧画面」「仕訳格付一覧（預金変動）画面」共通エラーチェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>No.171</remarks>
    Private Function CheckOnBtnJireiSetteiClick() As Boolean
        ' rowNo is the one-based row number used to match template lines by Seq. The loop sets it
        ' to i + 1, so screen row 0 matches template lines with Seq 1.
        Dim rowNo As Integer
        Dim kariKmkCd As String
        Dim kashiKmkCd As String
        Dim kariHjoKmkCd As String
        Dim kashiHjoKmkCd As String
        Dim tekiyo As String
        Dim swkjrNo As Integer
        ' _class supplies CheckOnHKCd, which is called for each non-empty account code on every
        ' row, always before isRealKmk checks the same code.
        Dim _class As New NichijouCommonPLayer()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' 処理行稼働の変数に行番号をセットする
            GetLastInputRow()

            ' (a)最終行にデータがない場合
            If (_isSingle = False AndAlso _lastInputRow < 1) Then
                ' GetLastInputRow has just set _lastInputRow. Outside single-line mode, a value
                ' below 1 means fewer than two rows are filled, so the check stops here with focus
                ' on the first row's debit account.
                BRAMsgBox.Show(Me, "BAM003E")
                TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(0, "CmcKarikataCode")
                TblFrkeDnpyNyryList.BeginEdit(False)
                Return False
            End If

            ' 全科目集計のリストを再取得する
            Dim allSummary = CType(BRASession.GetAttribute("NCJ.NCJ_IF_SwkjrTbl"), List(Of T003_swkjr))
            ' listSwkjr gathers, across all displayed rows, the template lines whose Seq, codes,
            ' description and tax categories all match the row. The duplicate scan after the loop
            ' reads only this list.
            Dim listSwkjr = New List(Of T003_swkjr)

            ' The loop covers rows 0 through _lastInputRow inclusive, so _lastInputRow + 1 rows
            ' are checked. The first failing check returns False and leaves the cursor on the
            ' offending cell.
            For i = 0 To _lastInputRow
                Dim kariZei As DisplayItem(Of ZeikubunCode)
                Dim kashiZei As DisplayItem(Of ZeikubunCode)
                rowNo = i + 1
                ' Codes are read from EditedFormattedValue and trimmed. A value still being typed
                ' is therefore included, and a blank cell becomes an empty string, which the
                ' emptiness tests below rely on.
                kariKmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(i).Cells("CmcKarikataCode").EditedFormattedValue))
                kashiKmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(i).Cells("CmcKashikataCode").EditedFormattedValue))
                kariHjoKmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(i).Cells("TbcKarikatahojokamokuCode").EditedFormattedValue))
                kashiHjoKmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(i).Cells("TbcKashikatahojokamokuCode").EditedFormattedValue))
                ' The first row needs both a debit and a credit account. Later rows need at least
                ' one of the two.
                If i = 0 Then
                    ' On the first row the debit code is tested before the credit code, so when
                    ' both are empty focus lands on the debit cell.
                    If "".Equals(kariKmkCd) Then
                        BRAMsgBox.Show(Me, "AZM007E")
                        TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(i, "CmcKarikataCode")
                        TblFrkeDnpyNyryList.BeginEdit(False)
                        Return False
                    ElseIf "".Equals(kashiKmkCd) Then
                        BRAMsgBox.Show(Me, "AZM007E")
                        TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(i, "CmcKashikataCode")
                        TblFrkeDnpyNyryList.BeginEdit(False)
                        Return False
                    End If
                ElseIf ("".Equals(kariKmkCd) AndAlso "".Equals(kashiKmkCd)) Then
                    ' 貸借とも科目コードが指定無し場合
                    BRAMsgBox.Show(Me, "AZM007E")
                    ' For later rows, a failure here needs both codes empty. A row with only one
                    ' side filled goes on to the code checks for that side alone.
                    TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(i, "CmcKarikataCode")
                    TblFrkeDnpyNyryList.BeginEdit(False)
                    Return False
                End If
                ' The sub-account check runs before the account check. If both fail, focus goes to
                ' the sub-account cell.
                If Not "".Equals(kariKmkCd) Then
                    '借方科目の入力チェックを行う
                    If Not _class.CheckOnHKCd(Me, kariKmkCd, kariHjoKmkCd, "借方補助科目コード", CStr(i + 1)) Then
                        ' A False result from CheckOnHKCd moves focus to the debit sub-account
                        ' cell. The row number is passed to it as text, while isRealKmk below
                        ' receives it as an Integer.
                        TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(i, "TbcKarikatahojokamokuCode")
                        TblFrkeDnpyNyryList.BeginEdit(False)
                        Return False
                    End If
                    If Not isRealKmk(kariKmkCd, kariHjoKmkCd, "借方科目コード", i + 1) Then
                        TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(i, "CmcKarikataCode")
                        TblFrkeDnpyNyryList.BeginEdit(False)
                        Return False
                    End If
                End If
                ' The credit checks run only after both debit checks have passed, so when both
                ' sides are wrong the debit cell receives focus.
                If Not "".Equals(kashiKmkCd) Then
                    '貸方科目の入力チェックを行う
                    If Not _class.CheckOnHKCd(Me, kashiKmkCd, kashiHjoKmkCd, "貸方補助科目コード", CStr(i + 1)) Then
                        TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(i, "TbcKashikatahojokamokuCode")
                        TblFrkeDnpyNyryList.BeginEdit(False)
                        Return False
                    End If
                    If Not isRealKmk(kashiKmkCd, kashiHjoKmkCd, "貸方科目コード", i + 1) Then
                        TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(i, "CmcKashikataCode")
                        TblFrkeDnpyNyryList.BeginEdit(False)
                        Return False
                    End If
                End If
                ' The trimmed screen description is compared with the template's Tekiyo as stored.
                ' Template sub-account codes are passed through Trim before comparison, while
                ' template account codes are compared unchanged.
                tekiyo = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(i).Cells("TbcTekiyo").EditedFormattedValue))
                ' 仕訳ワークへの追加対象データを抽出
                ' 条件：仕訳ワーク取得したデータの（借方勘定科目コード、借方補助科目コード、借方税区分、貸方勘定科目コード、貸方補助科目コード、貸方税区分）と
                ' 表示中の行の（借方勘定科目コード、借方補助科目コード、借方税区分、貸方勘定科目コード、貸方補助科目コード、貸方税区分）が一致する
                Dim listTarget As List(Of T003_swkjr) = allSummary.Where(Function(w) w.Seq = rowNo AndAlso
                                                                             w.Karikata_kmk_cd = kariKmkCd AndAlso
                                                                             Trim(w.Karikata_hjo_kmk_cd) = kariHjoKmkCd AndAlso
                                                                             w.Kashikata_kmk_cd = kashiKmkCd AndAlso
                                                                             Trim(w.Kashikata_hjo_kmk_cd) = kashiHjoKmkCd AndAlso
                                                                             w.Tekiyo = tekiyo).ToList()
                Dim listTargetWork As List(Of T003_swkjr)
                ' The tax category comes from the cell's committed Value, cast to DisplayItem(Of
                ' ZeikubunCode), not from its edited text. The debit and credit tax filters each
                ' narrow listTarget further.
                kariZei = TryCast(TblFrkeDnpyNyryList.Rows(i).Cells("CmcKarikatazeikubun").Value, DisplayItem(Of ZeikubunCode))
                ' An empty tax category on screen matches only template lines whose tax category
                ' is Nothing, not lines with any value.
                If Not kariZei.IsEmpty() Then
                    ' For example, if the debit tax cell holds a value, only template lines with
                    ' the same Karikata_zei_kbn remain. After the credit filter, the survivors
                    ' match the row on every compared field.
                    listTargetWork = listTarget.Where(Function(w) w.Karikata_zei_kbn = kariZei.Value).ToList()
                    listTarget = listTargetWork
                Else
                    listTargetWork = listTarget.Where(Function(w) w.Karikata_zei_kbn Is Nothing).ToList()
                    listTarget = listTargetWork
                End If
                kashiZei = TryCast(TblFrkeDnpyNyryList.Rows(i).Cells("CmcKashikatazeikubun").Value, DisplayItem(Of ZeikubunCode))
                If Not kashiZei.IsEmpty() Then
                    listTargetWork = listTarget.Where(Function(w) w.Kashikata_zei_kbn = kashiZei.Value).ToList()
                    listTarget = listTargetWork
                Else
                    listTargetWork = listTarget.Where(Function(w) w.Kashikata_zei_kbn Is Nothing).ToList()
                    listTarget = listTargetWork
                End If
                ' Each row matches only template lines whose Seq equals its own rowNo, so a given
                ' Seq value contributes matches to at most one row.
                If listTarget.Count > 0 Then
                    For j = 0 To listTarget.Count - 1
                        listSwkjr.Add(listTarget(j))
                    Next
                End If
            Next
            If listSwkjr.Count > 0 Then
                ' Sorting by template number and then Seq keeps each template's matches together.
                ' The lineno counter below relies on this and restarts at 1 whenever Swkjr_no
                ' changes.
                listSwkjr = listSwkjr.OrderBy(Function(x) x.Swkjr_no) _
                    .ThenBy(Function(x) x.Seq).ToList()
            End If
            ' keyNo starts at 0, so a first element whose Swkjr_no is not 0 opens a new group with
            ' lineno 1.
            Dim keyNo As Integer = 0
            Dim lineMax As Integer = 0
            Dim lineno As Integer = 1
            For i = 0 To listSwkjr.Count - 1
                ' Because the list is sorted, a change of Swkjr_no marks the start of the next
                ' template's group, and lineno restarts at 1.
                If keyNo <> listSwkjr(i).Swkjr_no Then
                    keyNo = listSwkjr(i).Swkjr_no
                    lineno = 1
                Else
                    lineno += 1
                End If

                ' lineno counts the matched lines of one template. When it reaches _lastInputRow +
                ' 1, every displayed row has matched a line of that template. With three rows
                ' entered (_lastInputRow = 2), a template whose Seq 1, 2 and 3 all matched reaches
                ' lineno 3 here.
                If lineno = _lastInputRow + 1 Then
                    '-- 日次情報の仕訳最終集計を取得する
                    swkjrNo = listSwkjr(i).Swkjr_no
                    ' lineMax is taken from the full template list, not from the matched lines, so
                    ' it also counts Seq values that no screen row matched. The query is never
                    ' empty, because swkjrNo came from an element of allSummary.
                    lineMax = (From times In allSummary
                               Where times.Swkjr_no = swkjrNo
                               Select times.Seq).Max()
                    ' A template is reported as a duplicate only when it has exactly as many lines
                    ' as the screen. In the example above, a template that also has a Seq 4 line
                    ' gives lineMax 4 and passes.
                    If lineMax = _lastInputRow + 1 Then
                        ' The warning is raised for the first such template found. Later templates
                        ' are not examined once this returns.
                        BRAMsgBox.Show(Me, "AZM008W")
                        TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(0, "CmcKarikataCode")
                        TblFrkeDnpyNyryList.BeginEdit(False)
                        Return False
                    End If
                End If
            Next

            ' True means every row passed the code checks and no template has exactly the lines
            ' shown on screen.
            Return True
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function
    ''' <summary>
    ''' 事例参照時のエラーチェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>No.171</remarks>
    Private Function CheckOnBtnJireiSanshouClick() As Boolean
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim _flayer As New NichijouCommonFLayer()
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            Dim cntSeq As Integer
            ' Single-line entry looks up templates with count 1, otherwise with count 2. Together
            ' with processingDiv this selects which BA01 templates are fetched.
            If _isSingle Then
                cntSeq = 1
            Else
                cntSeq = 2
            End If
            Dim tblSwkjrList As List(Of T003_swkjr)
            Dim processingDiv As Integer
            ' _isClosing chooses between normal processing, which is division 1, and the divisions
            ' derived from the _khnjh record.
            If _isClosing = False Then ' 通常処理からの呼び出し
                processingDiv = 1
            Else
                ' Gysh_kbn 9 is tested before Nogykng_flg, so a record with both gets processing
                ' division 3, not 4.
                If _khnjh.Gysh_kbn = 9 Then
                    processingDiv = 3
                ElseIf _khnjh.Nogykng_flg = True Then
                    processingDiv = 4
                Else
                    processingDiv = 2
                End If
            End If
            ' The screen key "BA01" is fixed here. Only the number of returned templates is used.
            tblSwkjrList = _flayer.GetSwkjrByKbn("BA01", cntSeq, processingDiv)
            ' With no template for this screen and division there is nothing to refer to, so the
            ' reference is refused and focus goes to the first row.
            If tblSwkjrList.Count = 0 Then
                BRAMsgBox.Show(Me, "AZM009E")
                TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(0, "CmcKarikataCode")
                TblFrkeDnpyNyryList.BeginEdit(False)
                Return False
            Else
                ' True once at least one template exists. The fetched list itself is not kept by
                ' this method.
                Return True
            End If
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function

    ''' <summary>
    ''' 摘要設定時のエラーチェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>No.171</remarks>
    Private Function CheckOnBtnTekiyouSetteiClick(ByVal rowIndex As Integer) As Boolean
        Dim kariKmkCd As String
        Dim kariHjoKmkCd As String
        Dim tekiyo As String
        Dim kashiKmkCd As String
        Dim kashiHjoKmkCd As String

        ' _processInfo supplies the same CheckOnHKCd used by CheckOnBtnJireiSetteiClick, so both
        ' buttons validate account codes in the same order.
        Dim _processInfo As New NichijouCommonPLayer()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            Dim _flayer As New NichijouCommonFLayer()
            ' Description templates are fetched on every call with the key "BB01", rather than
            ' read from the session.
            Dim allCandidateList As List(Of T004_tkyjr) = _flayer.GetTkyjr("BB01")

            ' データの設定（画面値）
            kariKmkCd = ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKarikataCode").EditedFormattedValue)
            ' Unlike CheckOnBtnJireiSetteiClick, these values are not trimmed. A code with
            ' surrounding spaces is compared as typed, both against the empty string and in the
            ' template filters below.
            kariHjoKmkCd = ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKarikatahojokamokuCode").EditedFormattedValue)
            tekiyo = ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcTekiyo").EditedFormattedValue)
            kashiKmkCd = ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKashikataCode").EditedFormattedValue)
            kashiHjoKmkCd = ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKashikatahojokamokuCode").EditedFormattedValue)
            ' An empty debit code skips its checks. A row with both codes empty reaches the
            ' template search with only the description as a condition.
            If Not "".Equals(kariKmkCd) Then
                '借方科目の入力チェックを行う
                If Not _processInfo.CheckOnHKCd(Me, kariKmkCd, kariHjoKmkCd, "借方補助科目コード", CStr(rowIndex + 1)) Then
                    ' The row number passed is rowIndex + 1, keeping the one-based numbering used
                    ' by the other check.
                    TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(rowIndex, "TbcKarikatahojokamokuCode")
                    TblFrkeDnpyNyryList.BeginEdit(False)
                    Return False
                End If
                If Not isRealKmk(kariKmkCd, kariHjoKmkCd, "借方科目コード", rowIndex + 1) Then
                    TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(rowIndex, "CmcKarikataCode")
                    TblFrkeDnpyNyryList.BeginEdit(False)
                    Return False
                End If
            End If
            If Not "".Equals(kashiKmkCd) Then
                '貸方科目の入力チェックを行う
                If Not _processInfo.CheckOnHKCd(Me, kashiKmkCd, kashiHjoKmkCd, "貸方補助科目コード", CStr(rowIndex + 1)) Then
                    TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(rowIndex, "TbcKashikatahojokamokuCode")
                    TblFrkeDnpyNyryList.BeginEdit(False)
                    Return False
                End If
                If Not isRealKmk(kashiKmkCd, kashiHjoKmkCd, "貸方科目コード", rowIndex + 1) Then
                    TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(rowIndex, "CmcKashikataCode")
                    TblFrkeDnpyNyryList.BeginEdit(False)
                    Return False
                End If
            End If

            ' 同じ内容の摘要事例を抽出
            Dim listTarget As List(Of T004_tkyjr) = allCandidateList.Where(Function(w) w.Tekiyo = tekiyo).ToList()
            Dim listTargetWork As List(Of T004_tkyjr)
            ' Each non-empty screen value narrows the list; an empty value adds no condition, so
            ' blank fields act as wildcards. For example, description "X" with debit "111" and
            ' everything else blank matches any template with that description and debit code,
            ' whatever its credit codes.
            If Not "".Equals(kariKmkCd) Then
                listTargetWork = listTarget.Where(Function(w) w.Karikata_kmk_cd = kariKmkCd).ToList()
                listTarget = listTargetWork
            End If
            If Not "".Equals(kariHjoKmkCd) Then
                listTargetWork = listTarget.Where(Function(w) w.Karikata_hjo_kmk_cd = kariHjoKmkCd).ToList()
                listTarget = listTargetWork
            End If
            If Not "".Equals(kashiKmkCd) Then
                listTargetWork = listTarget.Where(Function(w) w.Kashikata_kmk_cd = kashiKmkCd).ToList()
                listTarget = listTargetWork
            End If
            If Not "".Equals(kashiHjoKmkCd) Then
                listTargetWork = listTarget.Where(Function(w) w.Kashikata_hjo_kmk_cd = kashiHjoKmkCd).ToList()
                listTarget = listTargetWork
            End If
            ' Any template left after filtering means this combination already exists. The user is
            ' warned and focus returns to the debit account of the same row.
            If listTarget.Count > 0 Then
                BRAMsgBox.Show(Me, "AZM014W")
                TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(rowIndex, "CmcKarikataCode")
                TblFrkeDnpyNyryList.BeginEdit(False)
                Return False
            End If
            ' True means the codes passed both checks and no template shares the description
            ' together with every filled code.
            Return True
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function

    ''' <summary>
    ''' 減価償却時のエラーチェック
    ''' </summary>
    ''' <returns></returns>
    Public Function CheckOnBtnGenkaShokyakuClick() As Boolean
        Dim gnkssnList As List(Of T114_gnkssn)
        Dim khnjh As T000_khnjh
        Dim knjkmkList As List(Of T002_knjkmk)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim _flayer As New NichijouCommonFLayer()
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' The account table from the session is narrowed to rows with code 710 whose
            ' Hj_kmk_umu_kbn equals 1. Any such row blocks the posting below.
            knjkmkList = CType(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))
            ' The depreciation list and the T000_khnjh record are both read from the session as
            ' they stand; nothing is fetched again here.
            gnkssnList = CType(BRASession.GetAttribute("NCJ.IF_GnkssnTbl"), List(Of T114_gnkssn))
            khnjh = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            knjkmkList = (From kmk In knjkmkList
                          Where kmk.Kmk_cd = "710" AndAlso kmk.Hj_kmk_umu_kbn = 1
                          Select kmk).ToList()
            ' jd02FLayer is only created when the depreciation list has entries.
            Dim jd02FLayer As JD02FLayer
            If knjkmkList.Count > 0 Then
                ' If account code 710 keeps sub-accounts, the depreciation entries (debit 710
                ' without a sub-account) cannot be registered, so the posting is blocked.
                BRAMsgBox.Show(Me, "BAM012E", "710")
                Return False
            End If
            ' The method returns False with BAM010E in two cases: the list is empty from the
            ' start, or no entry survives both filters.
            If gnkssnList.Count > 0 Then
                ' Entries without an account code are dropped before selectGnkssnBykngAndGysh, so
                ' they never count toward the check.
                gnkssnList = (From gnk In gnkssnList
                              Where Not String.IsNullOrEmpty(gnk.Kmk_cd)
                              Select gnk).ToList()
                jd02FLayer = New JD02FLayer()
                ' The remaining entries are filtered against the session's T000_khnjh record. If
                ' none are left, there is nothing to post.
                gnkssnList = jd02FLayer.selectGnkssnBykngAndGysh(gnkssnList, khnjh)
                ' For example, with three entries, one lacking Kmk_cd and two rejected by
                ' selectGnkssnBykngAndGysh, none remain and BAM010E is shown.
                If gnkssnList.Count < 1 Then
                    BRAMsgBox.Show(Me, "BAM010E")
                    Return False
                End If
            ElseIf gnkssnList.Count = 0 Then
                BRAMsgBox.Show(Me, "BAM010E")
                Return False
            End If
            ' Reached only when no 710 row keeps sub-accounts and at least one depreciation entry
            ' survived the filters.
            Return True
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function
#End Region

End Class
End Namespace
