Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
Partial Public Class IL01Form

#Region "イベント"
    ''' <summary>
    ''' 画面ロード時の処理（保存後の再表示にも使う）
    ''' </summary>
    Private Sub IL01Form_Load(ByVal sender As Object, ByVal e As EventArgs)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            _isLoad = True

            ' CType of a missing session value gives Nothing, so the account search on the next
            ' lines throws, and the Catch block reports it.
            _khnJhTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            Dim commonFLayer As New NichijouCommonFLayer
            _knjkmkTbl = commonFLayer.SearchKnjkmkList(_khnJhTbl.Gysh_kbn, _khnJhTbl.Fdsnchntikng_flg, _khnJhTbl.Nogykng_flg, _khnJhTbl.Szgenkaksn_flg, "IL01")
            ' The fetched account list goes back into the session under its own key, next to the
            ' header record read above.
            BRASession.SetAttribute("NCJ.IF_KnjkmkTbl", _knjkmkTbl)
            Dim commonPLayer As New NichijouCommonPLayer
            _knjkmkMstList = commonPLayer.InitKamokuCdCmb()

            '摘要辞書の取得（科目がこのデータにない摘要は表示せず、登録時に残す）
            Dim allList As List(Of T004_tkyjr) = New IL01FLayer().SelectIL01FormData().OrderBy(Function(t) t.Knr_no).ToList()
            ' An entry is hidden when either side names an account missing from _knjkmkTbl, for
            ' example a debit code "100" that is not in the list. These entries stay out of the
            ' grid but are kept for saving.
            _hiddenTkyjrList = allList.Where(Function(t) Not KmkExists(t.Krkt_kmk_cd) OrElse Not KmkExists(t.Kskt_kmk_cd)).ToList()
            _tkyjrList = allList.Except(_hiddenTkyjrList).ToList()

            ' The handler is detached so that filling cells below does not count as user edits.
            RemoveHandler TblTkyJryList.CellValueChanged, AddressOf TkyjrList_CellValueChanged
            TblTkyJryList.Rows.Clear()
            TblTkyJryList.RowCount = _tkyjrList.Count
            For rowIndex As Integer = 0 To _tkyjrList.Count - 1
                Dim tkyjr As T004_tkyjr = _tkyjrList(rowIndex)
                Dim row As GrapeCity.Win.MultiRow.Row = TblTkyJryList.Rows(rowIndex)
                For Each mst As KnjkmkMst In _knjkmkMstList
                    ' Items are added in _knjkmkMstList order on every row, so a combo item's
                    ' index matches its master entry.
                    CType(row.Cells("CmcKrktKmkCd"), GrapeCity.Win.MultiRow.ComboBoxCell).Items.Add(mst.DisplayMember)
                    CType(row.Cells("CmcKsktKmkCd"), GrapeCity.Win.MultiRow.ComboBoxCell).Items.Add(mst.DisplayMember)
                Next
                ' The row number shown is 1-based: index 0 shows 1.
                row.Cells("LbcNo").Value = rowIndex + 1
                row.Cells("TbcTkyMei").Value = ConverNullToEmpty(tkyjr.Tky_mei)
                SetKmk(row, "Krkt", tkyjr.Krkt_kmk_cd, tkyjr.Krkt_hj_kmk_cd)
                SetKmk(row, "Kskt", tkyjr.Kskt_kmk_cd, tkyjr.Kskt_hj_kmk_cd)

                ' The tag records the loaded entry and marks it as an existing, unchanged row.
                Dim tag As New MultiRowTagInfoTkyjr
                tag.Tkyjr = tkyjr
                tag.IsChanged = False
                tag.IsNewLine = False
                row.Tag = tag
            Next

            '新規入力行
            If _tkyjrList.Count < 999 Then
                ' A blank input row is added only below 999 displayed entries; hidden entries do
                ' not count toward this limit.
                TblTkyJryList.RowCount = _tkyjrList.Count + 1
                Dim newRow As GrapeCity.Win.MultiRow.Row = TblTkyJryList.Rows(_tkyjrList.Count)
                newRow.Cells("LbcNo").Value = _tkyjrList.Count + 1
                AddNewLine(newRow)
            End If

            commonPLayer.SetMutiRowFont(TblTkyJryList)

            BtnF1.Enabled = True
            BtnF2.Enabled = True
            BtnF7.Enabled = False
            BtnF10.Enabled = True
            ' Enter stays disabled until an edit sets the change flags again.
            BtnEnter.Enabled = False
            BtnEsc.Enabled = True
            _kousinFlg = False
            _hasError = False
            _canPaste = False
            _isKsonRowDeleted = False

            ' _selectRowNo is kept across reloads, so it is clamped when a save leaves fewer rows.
            ' RowCount is at least 1 here, because an empty list still gets the input row.
            If _selectRowNo >= TblTkyJryList.RowCount Then
                _selectRowNo = TblTkyJryList.RowCount - 1
            End If
            TblTkyJryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(_selectRowNo, "TbcTkyMei")
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' _isLoad stays True for the whole load, including a failed one, and is cleared only
            ' here.
            _isLoad = False
            RemoveHandler TblTkyJryList.CellValueChanged, AddressOf TkyjrList_CellValueChanged
            AddHandler TblTkyJryList.CellValueChanged, AddressOf TkyjrList_CellValueChanged
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub
#End Region

#Region "メソッド"
    ''' <summary>
    ''' 科目コードが空か、このデータの科目にあるかを返す
    ''' </summary>
    Private Function KmkExists(kmkCd As String) As Boolean
        Dim cd As String = ConverNullToEmpty(kmkCd).Trim
        ' A blank code counts as present, so an entry with an empty side stays visible.
        Return cd = "" OrElse _knjkmkTbl.Exists(Function(k) k.Kmk_cd = cd)
    End Function

    ''' <summary>
    ''' 行に科目・補助科目を表示する
    ''' </summary>
    ''' <param name="row">行</param>
    ''' <param name="side">Krkt（借方）/ Kskt（貸方）</param>
    Private Sub SetKmk(row As GrapeCity.Win.MultiRow.Row, side As String, kmkCd As String, hjKmkCd As String)
        Dim cd As String = ConverNullToEmpty(kmkCd).Trim
        Dim hj As String = ConverNullToEmpty(hjKmkCd).Trim
        row.Cells("Cmc" & side & "KmkCd").Value = cd
        row.Cells("Tbc" & side & "HjKmkCd").Value = hj
        ' The account name comes from the entry with the same code and a blank sub-account code.
        Dim kmk As T002_knjkmk = _knjkmkTbl.FirstOrDefault(Function(k) k.Kmk_cd = cd AndAlso ConverNullToEmpty(k.Hj_kmk_cd).Trim = "")
        row.Cells("Lbc" & side & "KmkMei").Value = If(kmk Is Nothing, "", kmk.Kmk_mei)
        Dim hjKmk As T002_knjkmk = If(hj = "", Nothing, _knjkmkTbl.FirstOrDefault(Function(k) k.Kmk_cd = cd AndAlso ConverNullToEmpty(k.Hj_kmk_cd).Trim = hj))
        row.Cells("Lbc" & side & "HjKmkMei").Value = If(hjKmk Is Nothing, "", hjKmk.Kmk_mei)
        '補助科目のある科目だけ補助科目コードを入力できる
        row.Cells("Tbc" & side & "HjKmkCd").ReadOnly = Not _knjkmkTbl.Exists(Function(k) k.Kmk_cd = cd AndAlso ConverNullToEmpty(k.Hj_kmk_cd).Trim <> "")
    End Sub
#End Region

End Class
End Namespace
