' Loads the templates through IK01FLayer, keeps only those of one transaction type chosen from the
' screen and the _khnjhTbl settings, sorts them, and fills TblSwkjrList with one row per template
' plus a blank input row. Each row carries its template in a MultiRowTagInfoSwkjr tag, a display
' number that counts distinct Swkjr_no values, tax and account combo items, and names looked up in
' _knjkmkTbl. The CellValueChanged handler is detached while rows are written and reattached in
' Finally, and _isLoad stays True over the same span. Afterwards the row selection, function-key
' states and the BRASession entries for _knjkmkTbl and screen DPI are set.
Imports GrapeCity.Win.MultiRow
Imports MultiRow = GrapeCity.Win.MultiRow
Imports Cylelix.DN.BRPlayer.BaseForm
Imports Cylelix.DN.BRCommon.Common
Imports Cylelix.DN.BRCommon.Util
Imports Cylelix.DN.BRPlayer

Imports Cylelix.BRA.Nichijou.Common

Imports Cylelix.BRA.Nichijou.Common.BRASession
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Common.Player

Imports Cylelix.BRA.Common.Common

Namespace Player
Partial Public Class IK01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm


#Region "内部処理関数定義"

#End Region

#Region "画面単位の内部処理"

    ''' <summary>
    ''' 科目状況表の初期化処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateTblSwkjrList()

        ' Holds the template that opened the current group of Fkg_kbn = 2 rows; a row with a
        ' different Swkjr_no replaces it and advances the tax-code index ritukou. It starts as an
        ' empty record and is replaced on the first such row.
        Dim SameNoSwkjr As New T003_swkjr
        ' Transaction type (1 to 4) that a template's Trhkbr_kbn must equal to be shown.
        Dim trSwkKbn As Integer
        Dim _currentSwkjr As T003_swkjr

        ' メソッド名取得
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            ' 共通クラス
            Dim _commonClass As New NichijouCommonPLayer

            ' Stays True while the grid is rebuilt and is set back to False only after rows,
            ' selection and buttons are done.
            _isLoad = True

            Dim Flayer As IK01FLayer = New IK01FLayer()

            ' 科目状況表の初期化処理
            _swkjrList = Flayer.SelectSwkjrList

            '日常入力の場合は日常仕訳に固定
            If (Me.CmbTrhkbr.Text.Equals("日常")) Then
                ' The tests run in order, so the combo text "日常" wins over the other settings;
                ' otherwise Gysh_kbn = 9 gives 3, then Nogykng_flg gives 4, and anything else
                ' gives 2. _printSearchSwkKbn always gets the same value as trSwkKbn.
                trSwkKbn = 1
                _printSearchSwkKbn = 1
            ElseIf _khnjhTbl.Gysh_kbn = 9 Then
                trSwkKbn = 3
                _printSearchSwkKbn = 3
            ElseIf _khnjhTbl.Nogykng_flg = True Then
                trSwkKbn = 4
                _printSearchSwkKbn = 4
            Else
                trSwkKbn = 2
                _printSearchSwkKbn = 2
            End If
            ' Only templates of the chosen transaction type are kept.
            _showSwkjrList = (From showSwkjr In _swkjrList
            Where _
                   (showSwkjr.Trhkbr_kbn = trSwkKbn)
            Select showSwkjr).ToList

            ' 画面右の輪 code一覧取得
            Dim _IdxList = (From showSwkjr In _showSwkjrList Select showSwkjr.Swkjr_no Order By Swkjr_no).Distinct.ToList

            'ロード時に連番不備だったデータを収集して一覧上で隠す
            Dim _IdxListAdjusted As New List(Of Integer)
            'ここから値が不定のレコードだったら収集
            For i = 0 To _showSwkjrList.Count - 1
                Dim wwSwkjr As T003_swkjr = _showSwkjrList(i)

                'この仕訳がどの会計項目を持っているか、取ってくる
                Dim rv233 = (From knjkmk In _showSwkjrList _
                                   Where _
                                       (knjkmk.Trhkbr_kbn = wwSwkjr.Trhkbr_kbn) _
                                       Select knjkmk).ToList

                ' A template is hidden if the shown templates have no entries at all for its transaction
                ' type, or none for its own Swkjr_no.
                If rv233.Count = 0 Then
                    _IdxListAdjusted.Add(wwSwkjr.Swkjr_no)
                    '当データは隠されるので今は気にしない
                Else
                    '対象データの連番を収集する
                    rv233 = (From knjkmk In _showSwkjrList _
                                       Where _
                                           (knjkmk.Trhkbr_kbn = wwSwkjr.Trhkbr_kbn) AndAlso _
                                           (knjkmk.Swkjr_no = wwSwkjr.Swkjr_no) _
                                           Select knjkmk).ToList

                    If rv233.Count = 0 Then
                        _IdxListAdjusted.Add(wwSwkjr.Swkjr_no)
                        '当データは隠されるので今は気にしない
                    End If

                End If
            Next

            'ロード時不備であるデータを隠す
            Me._hiddenSwkjrList = New List(Of T003_swkjr)
            ' A Join against a distinct list keeps each matching template once, in _showSwkjrList
            ' order.
            Me._hiddenSwkjrList = (From sws In _showSwkjrList _
                   Join _idxListAdjustedItem In _IdxListAdjusted.Distinct() _
                                                  On sws.Swkjr_no Equals _idxListAdjustedItem _
                   Select sws).ToList()

            '非表示とする連番を一覧から外す
            _IdxList = _IdxList.Except(_IdxListAdjusted).ToList

            '表示対象の連番に該当する科目状況のみ残す
            _showSwkjrList = (From sws In _showSwkjrList Join _idxListItem In _IdxList _
                                 On sws.Swkjr_no Equals _idxListItem _
                                Select sws).ToList()

            'グリッドに追加する科目状況リストの生成ができた。。

            If _khnjhTbl.Nyrkkhswkjrhj_kbn = 2 Then
                ' With Nyrkkhswkjrhj_kbn = 2 rows go by Gyo_hj_kmk_cd descending, then by the two
                ' hj codes ascending; otherwise by Swkjr_no, then Swkjr_edino. The row numbering
                ' and tax-code cycling below compare each row only with the row before it, so this
                ' order decides how rows are grouped.
                _showSwkjrList = _showSwkjrList.OrderByDescending(Function(p) p.Gyo_hj_kmk_cd) _
                                                .ThenBy(Function(p1) p1.Krkt_hj_kmk_cd) _
                                                .ThenBy(Function(p2) p2.Kskt_hj_kmk_cd) _
                                                .Select(Function(d) d).ToList
            Else
                _showSwkjrList = _showSwkjrList.OrderBy(Function(p) p.Swkjr_no) _
                                            .ThenBy(Function(p2) p2.Swkjr_edino) _
                                            .Select(Function(d) d).ToList
            End If

            ' Clearing first drops rows, cells and tags left from an earlier call; the row count
            ' then equals the template count, and the blank input row is appended after the loop.
            TblSwkjrList.Rows.Clear()

            TblSwkjrList.RowCount = _showSwkjrList.Count


            '処理基準;
            '一番目の消費税区分を処理基準とする
            Dim ritukou As Integer = 0

            ' Codes of class d_cd_kbnシステム制御1 ordered by Out_cd; Fkg_kbn = 2 rows take their
            ' LbcFkgKbn value from this list in turn, indexed by ritukou.
            Dim zeikbnList As List(Of T006_cd) = _t006CodeRecordList.Where( _
                                                    Function(p) p.Cd_kbn = d_cd_kbnシステム制御1).OrderBy(Function(p1) p1.Out_cd).Select(Function(p2) p2).ToList

            Dim flg As Boolean = True
            Dim No As Integer = 1

            ' Puts _knjkmkTbl into the session under "NCJ.IF_KnjkmkTbl".
            BRASession.SetAttribute("NCJ.IF_KnjkmkTbl", Me._knjkmkTbl)

            '科目ComoBoxに設定する科目情報を取得
            ' 会計モード毎に貸方／借方両方の科目リストを作成し各判定結果に応じて入力規制を行っている
            Me._knjkmkMstList = _commonClass.InitKamokuCdCmb()

            ' Detached so the many cell assignments below don't run TblSwkjrList_CellValueChanged;
            ' Finally reattaches it.
            RemoveHandler TblSwkjrList.CellValueChanged, AddressOf TblSwkjrList_CellValueChanged
            For j As Integer = 0 To TblSwkjrList.RowCount - 1 Step 1

                Dim row As MultiRow.Row = TblSwkjrList.Rows(j)
                ' Row j and _showSwkjrList(j) line up because RowCount was set to the list's
                ' count.
                _currentSwkjr = Me._showSwkjrList(j)

                Dim tagInfo As New MultiRowTagInfoSwkjr
                tagInfo.Swkjr = _currentSwkjr
                row.Tag = tagInfo

                ' Only the first row of each run of equal Swkjr_no shows a number; e.g. Swkjr_no
                ' 5, 5, 8 gives 1, "", 2.
                If j = 0 Then
                    row.Cells("LbcNo").Value = No
                Else
                    If _currentSwkjr.Swkjr_no.Equals(_showSwkjrList(j - 1).Swkjr_no) Then
                        row.Cells("LbcNo").Value = ""
                    Else
                        No += 1
                        row.Cells("LbcNo").Value = No
                    End If
                End If

                ' Each new Swkjr_no among Fkg_kbn = 2 rows moves to the next code and wraps to the
                ' first. E.g. with codes A, B and Swkjr_no 3, 3, 4, 6: the first row sets
                ' SameNoSwkjr (flg still True) and gets A, the second matches and keeps A, 4 gives
                ' index 1 (B), and 6 gives index 2 = count, wrapped to 0 (A). Rows of other
                ' Fkg_kbn show "" and leave the index unchanged.
                If _currentSwkjr.Fkg_kbn = 2 Then
                    If (ritukou = 0) Then
                        '科目状況表を取得する
                        If (flg = True) Then
                            SameNoSwkjr = CType(TblSwkjrList.Rows(j).Tag, MultiRowTagInfoSwkjr).Swkjr
                        End If

                    End If
                    If _currentSwkjr.Swkjr_no.Equals(SameNoSwkjr.Swkjr_no) = False Then
                        SameNoSwkjr = CType(TblSwkjrList.Rows(j).Tag, MultiRowTagInfoSwkjr).Swkjr
                        ritukou = ritukou + 1
                        ' Wrap back to the first code once the index reaches the number of codes.
                        If ritukou = zeikbnList.Count Then
                            ritukou = 0
                        End If
                    End If
                    row.Cells("LbcFkgKbn").Value = zeikbnList(ritukou).Out_cd

                    flg = False
                Else
                    row.Cells("LbcFkgKbn").Value = ""
                End If

                row.Cells("TbcKwdMei").Value = Me.ConverNullToEmpty(_currentSwkjr.Kwd_mei)
                ' Both tax combos of every row get the same item list, built from
                ' _available税区分CodeCollection.
                Dim zeikubunDisplayList = _commonClass.Create税区分ComboBoxListWithBlank(Me._available税区分CodeCollection)
                For Each zeikubunDisplay In zeikubunDisplayList
                    row.ComboBoxCell("CmcKrktZKbn").Items.Add(zeikubunDisplay)
                    row.ComboBoxCell("CmcKsktZKbn").Items.Add(zeikubunDisplay)
                Next
                Dim wknikkeiKnjkmk = New List(Of T002_knjkmk)

                ' A code counts as unset only when it is Nothing or exactly three spaces. With
                ' both codes set the match needs both; with only Kmk_cd set it uses Kmk_cd alone;
                ' if Kmk_cd is unset the list stays empty.
                If Not _currentSwkjr.Krkt_kmk_cd Is Nothing AndAlso Not _currentSwkjr.Krkt_kmk_cd.Equals("   ") _
                    AndAlso Not _currentSwkjr.Krkt_hj_kmk_cd Is Nothing AndAlso Not _currentSwkjr.Krkt_hj_kmk_cd.Equals("   ") Then
                    wknikkeiKnjkmk = (From wwKnjkmk In _knjkmkTbl _
                               Where _
                                   (wwKnjkmk.Kmk_cd = _currentSwkjr.Krkt_kmk_cd) AndAlso _
                                   (wwKnjkmk.Hj_kmk_cd = _currentSwkjr.Krkt_hj_kmk_cd) _
                                   Select wwKnjkmk).ToList
                ElseIf Not _currentSwkjr.Krkt_kmk_cd Is Nothing AndAlso Not _currentSwkjr.Krkt_kmk_cd.Equals("   ") Then
                    If _currentSwkjr.Krkt_hj_kmk_cd Is Nothing OrElse _currentSwkjr.Krkt_hj_kmk_cd.Equals("   ") Then
                        wknikkeiKnjkmk = (From wwKnjkmk In _knjkmkTbl _
                            Where _
                                (wwKnjkmk.Kmk_cd = _currentSwkjr.Krkt_kmk_cd) _
                                Select wwKnjkmk).ToList

                    End If

                End If
                ' The tax category stays selectable only when Tndshhiz_flg is on, an account
                ' matched, and either Tndshhiz_kbn = 1 or Tndshhiz_kbn = 2 with the first match's
                ' Knikz_flg set. Every other case adds an Empty item, selects index 0 and locks
                ' the cell.
                If _khnjhTbl.Tndshhiz_flg = True _
                   AndAlso wknikkeiKnjkmk.Count > 0 Then
                    '+++++++++++++++++++++++++++++
                    ' 取引工程入力指示が１（付与）かつ、会計項目の科目状況データ有りの場合は強制付与
                    '+++++++++++++++++++++++++++++
                    If _khnjhTbl.Tndshhiz_kbn = 1 _
                        OrElse (_khnjhTbl.Tndshhiz_kbn = 2 _
                        AndAlso wknikkeiKnjkmk(0).Knikz_flg = True) Then
                        ' Index 0 is selected first, then the item of the template's own tax
                        ' category.
                        row.ComboBoxCell("CmcKrktZKbn").SelectComboItem(0)
                        ' The Empty item has no Domain, so ?. yields Nothing and it never equals
                        ' Krkt_z_kbn; if no item matches, index 0 stays the selection made just
                        ' above.
                        row.ComboBoxCell("CmcKrktZKbn").SelectComboItem(Function(x As DisplayItem(Of ZeikubunCode)) x.Domain?.IDNumber = _currentSwkjr.Krkt_z_kbn)
                    Else
                        ' The Empty item is appended after the items already added, then index 0
                        ' is selected and the cell is made read-only.
                        row.ComboBoxCell("CmcKrktZKbn").Items.Add(DisplayItem(Of ZeikubunCode).Empty)
                        row.ComboBoxCell("CmcKrktZKbn").SelectComboItem(0)
                        row.Cells("CmcKrktZKbn").ReadOnly = True
                    End If
                Else
                    row.ComboBoxCell("CmcKrktZKbn").Items.Add(DisplayItem(Of ZeikubunCode).Empty)
                    row.ComboBoxCell("CmcKrktZKbn").SelectComboItem(0)
                    row.Cells("CmcKrktZKbn").ReadOnly = True
                End If

                ' Reset so the Kskt lookup never reuses the Krkt side's match.
                wknikkeiKnjkmk = New List(Of T002_knjkmk)

                If Not _currentSwkjr.Kskt_kmk_cd Is Nothing AndAlso Not _currentSwkjr.Kskt_kmk_cd.Equals("   ") _
                    AndAlso Not _currentSwkjr.Kskt_hj_kmk_cd Is Nothing AndAlso Not _currentSwkjr.Kskt_hj_kmk_cd.Equals("   ") Then
                    wknikkeiKnjkmk = (From wwKnjkmk In _knjkmkTbl _
                               Where _
                                   (wwKnjkmk.Kmk_cd = _currentSwkjr.Kskt_kmk_cd) AndAlso _
                                   (wwKnjkmk.Hj_kmk_cd = _currentSwkjr.Kskt_hj_kmk_cd) _
                                   Select wwKnjkmk).ToList
                ElseIf Not _currentSwkjr.Kskt_kmk_cd Is Nothing AndAlso Not _currentSwkjr.Kskt_kmk_cd.Equals("   ") Then
                    If _currentSwkjr.Kskt_hj_kmk_cd Is Nothing OrElse _currentSwkjr.Kskt_hj_kmk_cd.Equals("   ") Then
                        wknikkeiKnjkmk = (From wwKnjkmk In _knjkmkTbl _
                            Where _
                                (wwKnjkmk.Kmk_cd = _currentSwkjr.Kskt_kmk_cd) _
                                Select wwKnjkmk).ToList
                    End If

                End If

                ' Same rule as the Krkt side, applied to the Kskt codes and the CmcKsktZKbn cell.
                If _khnjhTbl.Tndshhiz_flg = True _
                   AndAlso wknikkeiKnjkmk.Count > 0 Then

                    '+++++++++++++++++++++++++++++
                    ' 取引工程入力指示が１（付与）かつ、会計項目の科目状況データ有りの場合は強制付与
                    '+++++++++++++++++++++++++++++
                    If _khnjhTbl.Tndshhiz_kbn = 1 _
                        OrElse (_khnjhTbl.Tndshhiz_kbn = 2 _
                        AndAlso wknikkeiKnjkmk(0).Knikz_flg = True) Then
                        row.ComboBoxCell("CmcKsktZKbn").SelectComboItem(0)
                        row.ComboBoxCell("CmcKsktZKbn").SelectComboItem(Function(x As DisplayItem(Of ZeikubunCode)) x.Domain?.IDNumber = _currentSwkjr.Kskt_z_kbn)
                    Else
                        row.ComboBoxCell("CmcKsktZKbn").Items.Add(DisplayItem(Of ZeikubunCode).Empty)
                        row.ComboBoxCell("CmcKsktZKbn").SelectComboItem(0)
                        row.Cells("CmcKsktZKbn").ReadOnly = True
                    End If
                Else
                    row.ComboBoxCell("CmcKsktZKbn").Items.Add(DisplayItem(Of ZeikubunCode).Empty)
                    row.ComboBoxCell("CmcKsktZKbn").SelectComboItem(0)
                    row.Cells("CmcKsktZKbn").ReadOnly = True
                End If
                Dim kkbnMst As KnjkmkMst
                ' Both account combos list every entry of _knjkmkMstList by its DisplayMember, in
                ' list order.
                For index As Integer = 0 To _knjkmkMstList.Count - 1 Step 1

                    kkbnMst = _knjkmkMstList(index)

                    CType(row.Cells("CmcKrktKmkCd"), ComboBoxCell).Items.Add(kkbnMst.DisplayMember)
                    CType(row.Cells("CmcKsktKmkCd"), ComboBoxCell).Items.Add(kkbnMst.DisplayMember)
                Next

                '科目コード
                CType(row.Cells("CmcKrktKmkCd"), ComboBoxCell).Value = Me.ConverNullToEmpty(_currentSwkjr.Krkt_kmk_cd)
                ' The code is written as the cell value; null becomes an empty value through
                ' ConverNullToEmpty.
                CType(row.Cells("CmcKsktKmkCd"), ComboBoxCell).Value = Me.ConverNullToEmpty(_currentSwkjr.Kskt_kmk_cd)

                'エラーの回避

                If Not String.IsNullOrWhiteSpace(_currentSwkjr.Krkt_kmk_cd) Then
                    ' Several entries can share Kmk_cd, so the name of the one with the lowest
                    ' Hj_kmk_cd is shown. A blank code leaves the label unset.
                    Dim arr() As String = (From x In _knjkmkTbl _
                                           Where _
                                               (x.Kmk_cd = _currentSwkjr.Krkt_kmk_cd) _
                                               Order By x.Hj_kmk_cd Ascending _
                                                Select x.Kmk_mei).ToArray

                    If (arr.Length <> 0) Then
                        row.Cells("LbcKrktKmkMei").Value = arr(0)
                    Else
                        row.Cells("LbcKrktKmkMei").Value = ""
                    End If
                End If

                ' Same name lookup for the Kskt code.
                If Not String.IsNullOrWhiteSpace(_currentSwkjr.Kskt_kmk_cd) Then

                    Dim arr() As String = (From x In _knjkmkTbl _
                                    Where _
                                        (x.Kmk_cd = _currentSwkjr.Kskt_kmk_cd) _
                                        Order By x.Hj_kmk_cd Ascending _
                                         Select x.Kmk_mei).ToArray

                    If (arr.Length <> 0) Then
                        row.Cells("LbcKsktKmkMei").Value = arr(0)
                    Else
                        row.Cells("LbcKsktKmkMei").Value = ""
                    End If
                End If

                row.Cells("TbcKrktHjKmkCd").Value = Me.ConverNullToEmpty(_currentSwkjr.Krkt_hj_kmk_cd)
                row.Cells("TbcKsktHjKmkCd").Value = Me.ConverNullToEmpty(_currentSwkjr.Kskt_hj_kmk_cd)

                ' Here only Nothing or an empty value counts as no hj code, so three spaces take
                ' the other branch and leave the cell editable.
                If _currentSwkjr.Krkt_hj_kmk_cd Is Nothing OrElse "".Equals(Me.ConverNullToEmpty(_currentSwkjr.Krkt_hj_kmk_cd)) Then
                    row.Cells("LbcKrktHjKmkMei").Value = ""
                    row.Cells("TbcKrktHjKmkCd").ReadOnly = True
                Else
                    ' Only entries whose Hj_kmk_umu_kbn is not 0 supply a name; with none the
                    ' label is "".
                    Dim sKrKTHjKmkMeiArraies() As String = (From x In Me._knjkmkTbl Where (x.Kmk_cd = _currentSwkjr.Krkt_kmk_cd) AndAlso (x.Hj_kmk_cd = _currentSwkjr.Krkt_hj_kmk_cd) AndAlso Not x.Hj_kmk_umu_kbn = 0 Select x.Hj_kmk_mei).ToArray
                    If sKrKTHjKmkMeiArraies.Length <> 0 Then
                        row.Cells("LbcKrktHjKmkMei").Value = sKrKTHjKmkMeiArraies(0)
                    Else
                        row.Cells("LbcKrktHjKmkMei").Value = ""
                    End If
                    row.Cells("TbcKrktHjKmkCd").ReadOnly = False
                End If

                If _currentSwkjr.Kskt_hj_kmk_cd Is Nothing OrElse "".Equals(Me.ConverNullToEmpty(_currentSwkjr.Kskt_hj_kmk_cd)) Then
                    row.Cells("LbcKsktHjKmkMei").Value = ""
                    row.Cells("TbcKsktHjKmkCd").ReadOnly = True
                Else
                    Dim sKsKTHjKmkMeiArraies() As String = (From x In Me._knjkmkTbl Where (x.Kmk_cd = _currentSwkjr.Kskt_kmk_cd) AndAlso (x.Hj_kmk_cd = _currentSwkjr.Kskt_hj_kmk_cd) AndAlso Not x.Hj_kmk_umu_kbn = 0 Select x.Hj_kmk_mei).ToArray
                    If sKsKTHjKmkMeiArraies.Length <> 0 Then
                        row.Cells("LbcKsktHjKmkMei").Value = sKsKTHjKmkMeiArraies(0)
                    Else
                        row.Cells("LbcKsktHjKmkMei").Value = ""
                    End If
                    row.Cells("TbcKsktHjKmkCd").ReadOnly = False
                End If

                row.Cells("TbcTkyMei").Value = Me.ConverNullToEmpty(_currentSwkjr.Tky_mei)

                ' A new tag replaces the one set at the top of the loop, so IsChanged and
                ' IsNewLine both start False for every loaded row.
                row.Tag = New MultiRowTagInfoSwkjr
                CType(row.Tag, MultiRowTagInfoSwkjr).Swkjr = _currentSwkjr
                '行の変更フラグを、明示的に falseにする
                CType(row.Tag, MultiRowTagInfoSwkjr).IsChanged = False
                CType(row.Tag, MultiRowTagInfoSwkjr).IsNewLine = False

                '科目コードの会計項目が「補助科目有」なら、補助科目コードは入力可
                Dim dsHjkmkumu As List(Of T002_knjkmk)
                ' Runs after the read-only settings above, so an account whose first entry has
                ' Hj_kmk_umu_kbn = 1 reopens the hj code cell even when the template has no hj
                ' code.
                dsHjkmkumu = _knjkmkTbl.Where(Function(x) x.Kmk_cd = _currentSwkjr.Krkt_kmk_cd).ToList
                If Not dsHjkmkumu Is Nothing AndAlso dsHjkmkumu.Count > 0 Then
                    If dsHjkmkumu(0).Hj_kmk_umu_kbn = 1 Then
                        row.Cells("TbcKrktHjKmkCd").ReadOnly = False
                    End If
                End If

                dsHjkmkumu = _knjkmkTbl.Where(Function(x) x.Kmk_cd = _currentSwkjr.Kskt_kmk_cd).ToList
                If Not dsHjkmkumu Is Nothing AndAlso dsHjkmkumu.Count > 0 Then
                    If dsHjkmkumu(0).Hj_kmk_umu_kbn = 1 Then
                        row.Cells("TbcKsktHjKmkCd").ReadOnly = False
                    End If
                End If

            Next

            ' The blank input row is added only while there are fewer than 999 templates; at 999
            ' or more the grid holds templates only.
            If _showSwkjrList.Count < 999 Then
                TblSwkjrList.RowCount = _showSwkjrList.Count + 1
                Dim row As MultiRow.Row = TblSwkjrList.Rows(_showSwkjrList.Count)

                If _showSwkjrList.Count < 1 Then
                    row.Cells("LbcNo").Value = 1
                Else
                    Dim day As Integer = 0
                    ' Scans up from the last row for the last non-empty LbcNo; e.g. numbers 1, "",
                    ' 2 give the new row 3. The new row's own cell is still Nothing and is
                    ' skipped.
                    For iii = TblSwkjrList.RowCount - 1 To 0 Step -1
                        If TblSwkjrList.Rows(iii).Cells("LbcNo").Value IsNot Nothing Then
                            If Not String.IsNullOrEmpty(TblSwkjrList.Rows(iii).Cells("LbcNo").Value.ToString()) Then
                                day = CType(TblSwkjrList.Rows(iii).Cells("LbcNo").Value, Integer)
                                Exit For
                            End If
                        End If
                    Next
                    row.Cells("LbcNo").Value = day + 1
                End If
                ' AddNewLine prepares the appended row for input.
                AddNewLine(row)

            End If

            ' On return from BA01, the row is looked up by the first selected template's Swkjr_no.
            ' Each data row's tag holds its template, whose Swkjr_no is compared.
            If _snimtoGamenId = "BA01" AndAlso Not _selectedSwkjrList Is Nothing AndAlso _selectedSwkjrList.Count > 0 Then

                Dim wwwSwkjrNo As Integer = _selectedSwkjrList(0).Swkjr_no

                ' Count - 2 leaves out the last row. Rows before the match are deselected, and the
                ' scan stops at the first row whose tag template has that Swkjr_no.
                For i As Integer = 0 To TblSwkjrList.Rows.Count - 2 Step 1

                    If TypeOf TblSwkjrList.Rows(i).Tag Is MultiRowTagInfoSwkjr AndAlso Not CType(TblSwkjrList.Rows(i).Tag, MultiRowTagInfoSwkjr).Swkjr Is Nothing AndAlso CType(TblSwkjrList.Rows(i).Tag, MultiRowTagInfoSwkjr).Swkjr.Swkjr_no = wwwSwkjrNo Then
                        TblSwkjrList.Rows(i).Selected = True
                        Exit For
                    Else
                        TblSwkjrList.Rows(i).Selected = False
                    End If

                Next

                ' If no row matched, the first row is selected instead.
                If (TblSwkjrList.SelectedRows.Count < 1) Then
                    TblSwkjrList.Rows(0).Selected = True
                End If

            Else
                TblSwkjrList.Rows(0).Selected = True

                If TblSwkjrList.RowCount >= 2 Then
                    ' When the first row shows a tax code, the second row is selected as well.
                    If TblSwkjrList.Rows(0).Cells("LbcFkgKbn").Value.Equals("") Then
                    Else
                        TblSwkjrList.Rows(1).Selected = True
                    End If
                End If
            End If

            ' After loading, F1, F2, F10 and Esc are usable while F7, F9 and Enter stay off until
            ' later actions change them.
            Me.BtnF1.Enabled = True
            Me.BtnF2.Enabled = True
            Me.BtnF7.Enabled = False
            Me.BtnF9.Enabled = False
            Me.BtnF10.Enabled = True
            Me.BtnEnter.Enabled = False
            Me.BtnEsc.Enabled = True
            _kousinFlg = False


            _isKsonRowDeleted = False

            ' フォーカスを「訂正・追加」一覧にセット
            Me.TblSwkjrList.Focus()
            '各行の値を表示する
            If TblSwkjrList.RowCount > 0 Then
                ' The current cell is moved to column LbcNo of row _selectRowNo.
                TblSwkjrList.CurrentCellPosition = New CellPosition(Me._selectRowNo, "LbcNo")
                '削除ボタンの処理
                If TblSwkjrList.SelectedRows(0).Tag Is Nothing Then
                    Me.BtnF12.Enabled = True
                ElseIf CType((TblSwkjrList.SelectedRows(0).Tag), MultiRowTagInfoSwkjr).IsNewLine Then
                    Me.BtnF12.Enabled = True
                Else
                    Me.BtnF12.Enabled = False
                End If

            End If

            _isLoad = False

            ' The form's horizontal DPI goes into the session under "NCJ.IF_DPI"; Using disposes
            ' the Graphics.
            Using g As System.Drawing.Graphics = Me.CreateGraphics
                BRASession.SetAttribute("NCJ.IF_DPI", g.DpiX)
            End Using
            'フォント設定
            _commonClass.SetMutiRowFont(Me.TblSwkjrList)

        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
            ' Removing before adding keeps exactly one subscription, whether or not the removal at
            ' the start of the loop was reached before an exception.
            RemoveHandler TblSwkjrList.CellValueChanged, AddressOf TblSwkjrList_CellValueChanged
            AddHandler TblSwkjrList.CellValueChanged, AddressOf TblSwkjrList_CellValueChanged

        End Try

    End Sub

#End Region

End Class
End Namespace
