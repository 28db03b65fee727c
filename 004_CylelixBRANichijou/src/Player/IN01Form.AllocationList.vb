Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player
Partial Public Class IN01Form

#Region "画面項目初期化"
    ''' <summary>
    ''' 画面ロード時の処理
    ''' </summary>
    Private Sub IN01Form_Load(ByVal sender As Object, ByVal e As EventArgs)
        ' The method name is captured once so that the start, error and end log entries all carry
        ' the same name.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)

            ' The header record comes from the session and must already be set, because every
            ' later step reads its flags and period dates.
            _khnjhTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            Dim commonFLayer As New NichijouCommonFLayer
            ' The account list is filtered by four header flags, and it is stored back under
            ' NCJ.IF_KnjkmkTbl, the same key IN02Form_Load reads, so the journal selection screen
            ' works from the same list.
            _knjkmkTbl = commonFLayer.SearchKnjkmkList(_khnjhTbl.Gysh_kbn, _khnjhTbl.Fdsnchntikng_flg, _khnjhTbl.Nogykng_flg, _khnjhTbl.Szgenkaksn_flg, "IN01")
            BRASession.SetAttribute("NCJ.IF_KnjkmkTbl", _knjkmkTbl)

            '按分方法（1:パーセント、2:分数）
            _cdTbl = New List(Of T006_cd)
            ' The order matters: index 0 is the percentage entry and index 1 is the fraction
            ' entry, and InitForm and SetKngk pick them by index.
            _cdTbl.Add(New T006_cd With {.In_cd = CStr(NCJConst.NCJ_ANBN_KBN_1), .Out_cd = NCJConst.NCJ_PERCENT})
            _cdTbl.Add(New T006_cd With {.In_cd = CStr(NCJConst.NCJ_ANBN_KBN_2), .Out_cd = NCJConst.NCJ_ANBN_KBN_BNSHU})

            ' InitForm runs last because it depends on _khnjhTbl, _knjkmkTbl and _cdTbl being set.
            InitForm()
        Catch ex As BRASystemException
            ' A BRASystemException goes straight to the handler, while any other exception is
            ' first logged with ZZM499E.
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 家事按分の一覧を表示する（登録後・仕訳作成後の再表示にも使う）
    ''' </summary>
    Private Sub InitForm()
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)
            ' This flag stays set while the grid is filled by code, and the Finally block clears
            ' it even when filling fails.
            _isLoad = True

            '按分設定と期間の仕訳
            _kjbnTbl = New IN01FLayer().SearchKjAnbnList().OrderBy(Function(k) k.Kjanbknr_no).ToList()
            ' Journals are taken from Kaiszndksete_date to Kaikkknend_date, so both dates must
            ' have values or .Value throws.
            _swkTbl = New NichijouCommonFLayer().SearchSwkList(_khnjhTbl.Kaiszndksete_date.Value, _khnjhTbl.Kaikkknend_date.Value, "IN01")
            _knjkmkMstList = InitKamokuCdCmb()

            TblKjAnbnHrList.Rows.Clear()
            ' One grid row is created per stored setting, so row i always matches _kjbnTbl(i).
            TblKjAnbnHrList.RowCount = _kjbnTbl.Count
            _reportData = New List(Of LAB08Data)
            For i As Integer = 0 To _kjbnTbl.Count - 1
                Dim kjbn As T008_kjbn = _kjbnTbl(i)
                Dim row As Row = TblKjAnbnHrList.Rows(i)
                ' Each row is prepared by CreateNewRow before values are written, just like the
                ' blank input row added later.
                CreateNewRow(row)
                Dim kmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(kjbn.Kmk_cd))
                Dim hjKmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(kjbn.Hj_kmk_cd))
                row.Cells("LbcNo").Value = i + 1
                row.Cells("CmcKmkCd").Value = kmkCd
                row.Cells("TbcHjKmkCd").Value = hjKmkCd
                ' The sub-account cell is editable only if some account entry has this code and a
                ' non-blank sub-account code. For example, an account whose entries all have blank
                ' sub codes gets a read-only cell.
                row.Cells("TbcHjKmkCd").ReadOnly = Not _knjkmkTbl.Exists(Function(k) k.Kmk_cd = kmkCd AndAlso NXStringUtil.Trim(ConverNullToEmpty(k.Hj_kmk_cd)) <> "")
                ' Passing "" selects the entry whose trimmed sub-account code is blank, which is
                ' the account's own name.
                row.Cells("LbcKmkMei").Value = GetKmkMei(kmkCd, "")
                row.Cells("LbcHjKmkMei").Value = If(hjKmkCd = "", "", GetKmkMei(kmkCd, hjKmkCd))
                ' Only the inputs of the chosen method are shown. Percentage shows the rate cell
                ' and the % label, while any other Anbn_kbn is treated as a fraction and shows the
                ' numerator, the denominator and the separator.
                If kjbn.Anbn_kbn = NCJConst.NCJ_ANBN_KBN_1 Then
                    row.Cells("CmcAbHh").Value = _cdTbl(0).Out_cd
                    row.Cells("TbcKjbnPsSu").Value = CStr(kjbn.Kjbn_ps_su)
                    row.Cells("TbcKjbnPsSu").Visible = True
                    row.Cells("LbcPs").Visible = True
                Else
                    row.Cells("CmcAbHh").Value = _cdTbl(1).Out_cd
                    row.Cells("TbcKjbnBsSu").Value = CStr(kjbn.Kjbn_bs__su)
                    row.Cells("TbcKjbnBbSu").Value = CStr(kjbn.Kjbn_bb_su)
                    row.Cells("TbcKjbnBsSu").Visible = True
                    row.Cells("TbcKjbnBbSu").Visible = True
                    row.Cells("LbcSep").Visible = True
                End If
                ' SetKngk reads back the cells just filled, so it must run after the method and
                ' rate cells are set.
                SetKngk(row)
                ' The Tag keeps the stored setting record for the row.
                row.Tag = kjbn

                '帳票データ
                Dim data As New LAB08Data
                ' The report rows copy the displayed text after SetKngk, so the printed amounts
                ' match the screen.
                data.KjanbknrNo = CStr(i + 1)
                data.KmkCd = kmkCd
                data.HjKmkCd = hjKmkCd
                data.KmkMei = CStr(row.Cells("LbcKmkMei").Value)
                data.HjoKmkMei = CStr(row.Cells("LbcHjKmkMei").Value)
                data.AnbnKbn = CStr(row.Cells("CmcAbHh").Value)
                ' For example, a 30 percent rate gives "30" followed by NCJ_PERCENT, and a
                ' fraction of 1 over 3 gives "1/3".
                data.KjbnPsSu = If(kjbn.Anbn_kbn = NCJConst.NCJ_ANBN_KBN_1, CStr(kjbn.Kjbn_ps_su) & NCJConst.NCJ_PERCENT, kjbn.Kjbn_bs__su & "/" & kjbn.Kjbn_bb_su)
                data.Kngk = CStr(row.Cells("LbcKngk").Value)
                data.KjFrkEgk = CStr(row.Cells("LbcKjFkGk").Value)
                data.JgyuFrkEgk = CStr(row.Cells("LbcJgFkGk").Value)
                _reportData.Add(data)
            Next

            '新規入力行
            If _kjbnTbl.Count < NCJConst.NCJ_MAX_KJBN_COUNT Then
                TblKjAnbnHrList.RowCount = _kjbnTbl.Count + 1
                Dim newRow As Row = TblKjAnbnHrList.Rows(_kjbnTbl.Count)
                CreateNewRow(newRow)
                newRow.Cells("LbcNo").Value = _kjbnTbl.Count + 1
            End If

            ' After every reload, F7 and Enter are disabled and the update and paste flags are
            ' cleared.
            BtnF1.Enabled = True
            BtnF7.Enabled = False
            BtnF10.Enabled = True
            BtnEnter.Enabled = False
            BtnEsc.Enabled = True
            _isKousin = False
            _canPaste = False

            ' The remembered row is clamped because a reload can leave fewer rows. For example,
            ' _selectRowNo 5 with 4 rows becomes 3.
            If _selectRowNo >= TblKjAnbnHrList.RowCount Then
                _selectRowNo = TblKjAnbnHrList.RowCount - 1
            End If
            TblKjAnbnHrList.CurrentCellPosition = New CellPosition(_selectRowNo, "CmcKmkCd")
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
        Catch ex As Exception
            ' The exception is rethrown so the caller's handler reports it.
            Throw
        Finally
            _isLoad = False
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region "金額計算"
    ''' <summary>
    ''' 行の科目の期間金額と、按分による家事振替額・事業分を表示する
    ''' </summary>
    ''' <param name="row">行</param>
    Private Sub SetKngk(ByVal row As Row)
        ' A temporary setting is built from the edited cell values, so amounts reflect unsaved
        ' input.
        Dim kjbn As New T008_kjbn
        kjbn.Kmk_cd = NXStringUtil.Trim(ConverNullToEmpty(row.Cells("CmcKmkCd").EditedFormattedValue))
        Dim hjKmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(row.Cells("TbcHjKmkCd").EditedFormattedValue))
        ' A blank sub-account is stored as three spaces, the form these screens use for "no
        ' sub-account".
        kjbn.Hj_kmk_cd = If(hjKmkCd = "", "   ", hjKmkCd)
        If ConverNullToEmpty(row.Cells("CmcAbHh").EditedFormattedValue) = _cdTbl(0).Out_cd Then
            kjbn.Anbn_kbn = NCJConst.NCJ_ANBN_KBN_1
            Dim ps As Decimal
            ' A rate that cannot be parsed leaves Kjbn_ps_su at its default.
            If Decimal.TryParse(ConverNullToEmpty(row.Cells("TbcKjbnPsSu").EditedFormattedValue), ps) Then kjbn.Kjbn_ps_su = ps
        Else
            kjbn.Anbn_kbn = NCJConst.NCJ_ANBN_KBN_2
            Dim bs, bb As Integer
            If Integer.TryParse(ConverNullToEmpty(row.Cells("TbcKjbnBsSu").EditedFormattedValue), bs) Then kjbn.Kjbn_bs__su = bs
            If Integer.TryParse(ConverNullToEmpty(row.Cells("TbcKjbnBbSu").EditedFormattedValue), bb) Then kjbn.Kjbn_bb_su = bb
            ' A denominator that is empty, invalid or zero returns early, so the amount cells keep
            ' their previous values.
            If bb = 0 Then
                Return
            End If
        End If

        ' The calculation layer receives the same header, account and journal data that IN02Form
        ' uses.
        Dim in02FLayer As New IN02FLayer(_khnjhTbl, _knjkmkTbl, _swkTbl)
        Dim kngk As Decimal = 0
        Dim kjFkGk As Decimal = 0
        ' Each pair from GetKngk adds its amount to the total, and its household transfer is
        ' computed separately and then added.
        For Each kn In in02FLayer.GetKngk(kjbn)
            kngk += kn.Item2
            kjFkGk += in02FLayer.CalcKajiFurikaeGaku(kn.Item2, kjbn)
        Next
        row.Cells("LbcKngk").Value = FormatKngk(kngk)
        row.Cells("LbcKjFkGk").Value = FormatKngk(kjFkGk)
        ' The business share is the remainder. For example, a total of 10,000 with a household
        ' transfer of 3,000 gives 7,000.
        row.Cells("LbcJgFkGk").Value = FormatKngk(kngk - kjFkGk)
    End Sub

    ''' <summary>
    ''' 科目名（補助科目コード指定時は補助科目名）を取得する
    ''' </summary>
    Private Function GetKmkMei(kmkCd As String, hjKmkCd As String) As String
        ' Only the entry's sub code is trimmed and null-mapped, so "" matches entries whose sub
        ' code is null or all spaces. The account code is compared exactly.
        Dim found As T002_knjkmk = _knjkmkTbl.FirstOrDefault(Function(k) k.Kmk_cd = kmkCd AndAlso NXStringUtil.Trim(ConverNullToEmpty(k.Hj_kmk_cd)) = hjKmkCd)
        Return If(found Is Nothing, "", found.Kmk_mei)
    End Function

    ''' <summary>
    ''' 金額を表示用に編集する
    ''' </summary>
    Private Function FormatKngk(kngk As Decimal) As String
        Return NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kngk)
    End Function
#End Region

End Class
End Namespace
