Imports System.Text.RegularExpressions
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
Partial Public Class BB01Form
    Inherits BRABusinessBaseForm

#Region "明細一覧表示"
    ''' <summary>
    ''' 仕訳データを明細一覧に表示する
    ''' </summary>
    ''' <param name="khnjhTbl">基本情報</param>
    ''' <param name="swkList">表示する仕訳（表示順に並んだもの）</param>
    ''' <param name="knjkmkList">勘定科目リスト</param>
    Private Sub UpdateTblSwkList(ByVal khnjhTbl As T000_khnjh, ByVal swkList As List(Of T001_swk), ByVal knjkmkList As List(Of T002_knjkmk))
        ' Rows come from the data source, one per element of swkList in the given order. Each
        ' row's cells are then filled from its T001_swk, and the row keeps that record in its Tag,
        ' where CellUpdateDenpyoNo later reads it back.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim commonPLayer As New NichijouCommonPLayer
            '勘定科目コードコンボ用のデータソース作成（コンボの並びと同じ順）
            _knjkmkMstList = commonPLayer.InitKamokuCdCmb()
            Dim zeiKbnDisplayItemList As List(Of DisplayItem(Of ZeikubunCode)) = commonPLayer.Create税区分ComboBoxListWithBlank(_available税区分CodeCollection)
            '複合仕訳の表示名
            Dim fukugoMei As String = (From t In _fukugoCdList Where t.in_cd.Trim = "2" Select t.out_cd).FirstOrDefault

            '1仕訳1行（行の表示データは伝票№を持つ）
            Dim layoutList As List(Of SwkLayoutRowData) = swkList.Select(Function(s) New SwkLayoutRowData).ToList()
            ' Old rows are cleared before rebinding, so after the DataSource assignment
            ' TblSwkList.Rows(i) lines up with swkList(i) for every index the loop uses.
            TblSwkList.Rows.Clear()
            TblSwkList.DataSource = layoutList
            For rowIndex As Integer = 0 To swkList.Count - 1
                Dim swk As T001_swk = swkList(rowIndex)
                Dim row As Row = TblSwkList.Rows(rowIndex)
                ' The tag carries the source record plus change flags; the row starts out
                ' unchanged and not empty.
                row.Tag = New MultiRowTagInfoSwk With {.Swk = swk, .IsChanged = False, .IsRowNothing = False}

                '伝票日付
                row.Cells("TbcDenpdateYear").Value = swk.Denp_date.Year.ToString.Substring(2, 2)
                row.Cells("TbcDenpdateMonth").Value = swk.Denp_date.Month
                row.Cells("TbcDenpdateDay").Value = swk.Denp_date.Day

                ' Every row gets its own copy of the account and tax category items, in the same
                ' order as _knjkmkMstList and zeiKbnDisplayItemList, so the index-based selections
                ' below refer to the same entries on each row.
                For Each kamoku As KnjkmkMst In _knjkmkMstList
                    row.ComboBoxCell("CmcKrktKmkCd").Items.Add(kamoku.DisplayMember)
                    row.ComboBoxCell("CmcKsktKmkCd").Items.Add(kamoku.DisplayMember)
                Next
                For Each zeiKbnDisplayItem As DisplayItem(Of ZeikubunCode) In zeiKbnDisplayItemList
                    row.ComboBoxCell("CmcKrktZeiKbn").Items.Add(zeiKbnDisplayItem)
                    row.ComboBoxCell("CmcKsktZeiKbn").Items.Add(zeiKbnDisplayItem)
                Next

                '借方・貸方の科目、補助科目、税区分、金額
                SetKmkCells(row, knjkmkList, "Krkt", swk.Krkt_kmk_cd, swk.Krkt_hj_kmk_cd, swk.Krkt_z_kbn, swk.Krkt_kmk_kngk)
                ' The account cells must be filled before SetKrktZeiKbn and SetKsktZeiKbn, because
                ' PresetZeiKbn reads the account and sub-account codes back from these cells.
                SetKmkCells(row, knjkmkList, "Kskt", swk.Kskt_kmk_cd, swk.Kskt_hj_kmk_cd, swk.Kskt_z_kbn, swk.Kskt_kmk_kngk)
                ' This runs after SetKmkCells has selected the stored tax category. When _isLoad
                ' is set, that selection is kept and only the cell's read-only state is decided
                ' here.
                SetKrktZeiKbn(rowIndex)
                SetKsktZeiKbn(rowIndex)

                '摘要
                row.Cells("TbcTkyMei").Value = ConverNullToEmpty(swk.Tky_mei)

                '同じ伝票に２行以上あれば複合仕訳
                Dim dnpyMainNo As Integer = swk.Dnpy_main_no
                ' Every row sharing a voucher main number gets the compound label. For example, if
                ' two rows both have Dnpy_main_no 15, both show fukugoMei, and a row with 16 alone
                ' shows blank. fukugoMei can be Nothing when no _fukugoCdList entry has in_cd "2".
                If swkList.Where(Function(s) s.Dnpy_main_no = dnpyMainNo).Count > 1 Then
                    row.Cells("LbcFkgKbn").Value = fukugoMei
                Else
                    row.Cells("LbcFkgKbn").Value = ""
                End If

                '伝票№（決算整理・軽減税率の印付き）
                CellUpdateDenpyoNo(rowIndex, swk.Dnpy_main_no)
                ' The marked voucher number, such as "*軽12", is copied into the bound row data so
                ' it matches the cell.
                layoutList(rowIndex).DenpNo = ConverNullToEmpty(row.Cells("TbcDenpNo").Value)
            Next

            '新規登録は表示した仕訳の次の行から
            _torokukaishiGyo = TblSwkList.RowCount

        Catch
            ' Rethrown unchanged so the caller's handler deals with it; only the end log is added
            ' here.
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 一方（借方 "Krkt" / 貸方 "Kskt"）の科目・補助科目・税区分・金額のセルを設定する
    ''' </summary>
    Private Sub SetKmkCells(ByVal row As Row, ByVal knjkmkList As List(Of T002_knjkmk), ByVal side As String,
                            ByVal kmkCd As String, ByVal hjKmkCd As String, ByVal zeiKbn As Byte?, ByVal kngk As Decimal?)
        ' The main-account record is the one whose sub-account code is three spaces. Its name and
        ' Hj_kmk_umu_kbn are used below.
        Dim kmk As T002_knjkmk = knjkmkList.FirstOrDefault(Function(k) k.Kmk_cd = kmkCd AndAlso k.Hj_kmk_cd = "   ")
        Dim hjKmk As T002_knjkmk = Nothing
        ' A sub-account name is looked up only when a non-blank sub-account code is given;
        ' otherwise the name stays blank.
        If Not "".Equals(NXStringUtil.Trim(ConverNullToEmpty(hjKmkCd))) Then
            hjKmk = knjkmkList.FirstOrDefault(Function(k) k.Kmk_cd = kmkCd AndAlso k.Hj_kmk_cd = hjKmkCd)
        End If

        row.Cells("Cmc" & side & "KmkCd").Value = ConverNullToEmpty(kmkCd)
        row.Cells("Lbc" & side & "KmkMei").Value = If(kmk Is Nothing, "", kmk.Kmk_mei)
        row.Cells("Tbc" & side & "HjKmkCd").Value = NXStringUtil.Trim(ConverNullToEmpty(hjKmkCd))
        row.Cells("Lbc" & side & "HjKmkMei").Value = If(hjKmk Is Nothing, "", hjKmk.Kmk_mei)
        ' The sub-account code can be typed only when the account exists and its Hj_kmk_umu_kbn is
        ' 1. An unknown account locks the field.
        row.Cells("Tbc" & side & "HjKmkCd").ReadOnly = kmk Is Nothing OrElse kmk.Hj_kmk_umu_kbn <> 1

        If zeiKbn.HasValue Then
            ' Picks the non-blank item whose IDNumber equals the stored category. The blank item
            ' is skipped so that a stored value cannot match it.
            row.ComboBoxCell("Cmc" & side & "ZeiKbn").SelectComboItem(Of DisplayItem(Of ZeikubunCode))(
                Function(item) Not item.IsEmpty AndAlso CByte(item.Value.IDNumber) = zeiKbn.Value)
        Else
            ' With no stored category, index 0 is chosen. This is the leading blank item added by
            ' Create税区分ComboBoxListWithBlank.
            row.ComboBoxCell("Cmc" & side & "ZeiKbn").SelectComboItem(0)
        End If

        If kngk.HasValue Then
            ' The amount is formatted with NXNumberFormat; a missing amount leaves the cell empty
            ' rather than showing zero.
            row.Cells("Tbc" & side & "Money").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kngk.Value)
        Else
            row.Cells("Tbc" & side & "Money").Value = ""
        End If
    End Sub

    ''' <summary>
    ''' 仕訳検索後の仕訳データを読み直し、BRASessionに格納する
    ''' </summary>
    Private Sub GetSbrkmzmSwk()
        ' Reloads the displayed journal entries into _swkList, which CellUpdateDenpyoNo uses to
        ' judge markers across a whole voucher. Errors are logged and handled here instead of
        ' being rethrown.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' The reload happens only when an edit-origin flag is in the session; otherwise
            ' _swkList and the session are left as they are.
            If BRASession.GetAttribute("NCJ.IF_SwkHenshumotoFlg") IsNot Nothing Then
                Dim selFb01List As FB01List = CType(BRASession.GetAttribute("NCJ.IF_FB01List"), FB01List)

                Dim swkFLayer As New FB01FLayer
                '表示中の期間（検索条件の期間）で検索し直す
                Me._swkList = swkFLayer.SearchAllSwkDateList(selFb01List, _stkkFrom, _stkkTo, Me._khnjhTbl)

                ' Stores the refreshed list back in the session so the same list is available
                ' after a reload.
                BRASession.SetAttribute("NCJ.IF_SbrkmzmSwkTbl", Me._swkList)
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region "税区分"
    ''' <summary>
    ''' 借方税区分セルの初期設定（科目の税区分、入力可否）
    ''' </summary>
    Private Sub SetKrktZeiKbn(ByVal rowIndex As Integer)
        ' Passes the debit-side cell names. Apart from the cell names, it behaves the same as
        ' SetKsktZeiKbn.
        PresetZeiKbn(rowIndex, "CmcKrktKmkCd", "TbcKrktHjKmkCd", "CmcKrktZeiKbn")
    End Sub

    ''' <summary>
    ''' 貸方税区分セルの初期設定（科目の税区分、入力可否）
    ''' </summary>
    Private Sub SetKsktZeiKbn(ByVal rowIndex As Integer)
        PresetZeiKbn(rowIndex, "CmcKsktKmkCd", "TbcKsktHjKmkCd", "CmcKsktZeiKbn")
    End Sub

    ''' <summary>
    ''' 伝票日付で選ぶ消費税の設定と科目マスタから、税区分セルの選択と入力可否を決める
    ''' </summary>
    Private Sub PresetZeiKbn(ByVal rowIndex As Integer, ByVal kmkCellName As String, ByVal hjKmkCellName As String, ByVal zeiKbnCellName As String)
        ' Also called per row during listing. It reads the account code, sub-account code and date
        ' back from the row's cells rather than from the record, so it reflects values the user
        ' has edited.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim row As Row = TblSwkList.Rows(rowIndex)
            Dim kmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(row.Cells(kmkCellName).Value))
            ' A blank or non-numeric account code leaves the tax category cell untouched.
            If Not IsNumeric(kmkCd) Then
                Exit Sub
            End If
            Dim hjKmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(row.Cells(hjKmkCellName).Value))

            Dim knjkmk As T002_knjkmk
            ' With a numeric sub-account code, the exact account/sub-account pair is required.
            ' Otherwise the first record with that account code is used.
            If IsNumeric(hjKmkCd) Then
                knjkmk = _knjkmkList.FirstOrDefault(Function(k) k.Kmk_cd = kmkCd AndAlso k.Hj_kmk_cd = hjKmkCd)
            Else
                knjkmk = _knjkmkList.FirstOrDefault(Function(k) k.Kmk_cd = kmkCd)
            End If
            ' An account code not found in _knjkmkList leaves the cell's selection and read-only
            ' state unchanged.
            If knjkmk Is Nothing Then
                Exit Sub
            End If

            '伝票日付が期首繰越終了日以前なら当年度、後なら次年度の設定
            Dim yy As String = NXStringUtil.Trim(ConverNullToEmpty(row.Cells("TbcDenpdateYear").EditedFormattedValue))
            Dim mm As String = NXStringUtil.Trim(ConverNullToEmpty(row.Cells("TbcDenpdateMonth").EditedFormattedValue))
            Dim dd As String = NXStringUtil.Trim(ConverNullToEmpty(row.Cells("TbcDenpdateDay").EditedFormattedValue))
            Dim zeiFlg As Boolean = CBool(_khnjhTbl.Tndshhiz_flg)
            Dim zeiKbn As Integer = _khnjhTbl.Tndshhiz_kbn
            If DateTimeUtils.CheckDateExist(yy, mm, dd) AndAlso DateTime.Parse(yy & "/" & mm & "/" & dd) > _khnjhTbl.Kaikkknend_date Then
                zeiFlg = CBool(_khnjhTbl.Jndshhiz_flg)
                zeiKbn = _khnjhTbl.Jndshhiz_kbn
            End If

            Dim cell As ComboBoxCell = row.ComboBoxCell(zeiKbnCellName)
            ' The cell becomes editable only when the flag is on and the setting is 1, or the
            ' setting is 2 and the account's Knikz_flg is set. In every other case it is reset to
            ' blank and locked.
            If zeiFlg AndAlso (zeiKbn = 1 OrElse (zeiKbn = 2 AndAlso knjkmk.Knikz_flg = True)) Then
                ' 科目の税区分を選択（読込み中は保存された税区分を残す）
                If Not _isLoad AndAlso knjkmk.Shhz_kbn.HasValue Then
                    cell.SelectComboItem(Of DisplayItem(Of ZeikubunCode))(
                        Function(item) Not item.IsEmpty AndAlso CByte(item.Value.IDNumber) = knjkmk.Shhz_kbn.Value)
                End If
                cell.ReadOnly = False
            Else
                If Not _isLoad Then
                    ' Index 0 is the blank item; during load the stored value is kept even though
                    ' the cell is locked.
                    cell.SelectComboItem(0)
                End If
                cell.ReadOnly = True
            End If
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 勘定科目の存在チェック
    ''' </summary>
    ''' <param name="kmkCd">科目コード</param>
    ''' <param name="hjkmkCd">補助科目コード</param>
    ''' <param name="errStr">エラー項目名</param>
    ''' <param name="denpNo">伝票№（メッセージ用）</param>
    ''' <returns>存在する場合True</returns>
    Private Function isRealKmk(ByVal kmkCd As String, ByVal hjkmkCd As String, ByVal errStr As String, ByVal denpNo As String) As Boolean
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim kmkList As List(Of T002_knjkmk)
            ' An empty sub-account code matches any record of the account. A non-empty one must
            ' match exactly, so a code with padding does not match a trimmed one.
            If "".Equals(hjkmkCd) Then
                kmkList = _knjkmkList.Where(Function(k) k.Kmk_cd = kmkCd).ToList()
            Else
                kmkList = _knjkmkList.Where(Function(k) k.Kmk_cd = kmkCd AndAlso k.Hj_kmk_cd = hjkmkCd).ToList()
            End If

            If kmkList.Count = 0 Then
                ' The error message names the field and voucher number. The caller only gets False
                ' and does not need to show its own message.
                BRAMsgBox.Show(Me, "AZM029E", New String() {errStr, denpNo})
                Return False
            End If
            Return True
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function
#End Region

#Region "事例の重複チェック（画面側の条件：空欄の項目）"
    ''' <summary>
    ''' Predicate over T003_swkjr records: True when the debit tax category is unset. The functions
    ''' below likewise return True when the named field is blank.
    ''' </summary>
    Private Function select_1st_Nothen(ByVal s As T003_swkjr) As Boolean
        Return Not s.Krkt_z_kbn.HasValue
    End Function

    Private Function select_2nd_Nothen(ByVal s As T003_swkjr) As Boolean
        Return Not s.Kskt_z_kbn.HasValue
    End Function

    Private Function selectMatchKey_1st_借方補助なし(ByVal s As T003_swkjr) As Boolean
        ' Null, empty and all-space codes are all treated as blank.
        Return "".Equals(NXStringUtil.Trim(ConverNullToEmpty(s.Krkt_hj_kmk_cd)))
    End Function

    Private Function selectMatchKey_2nd_貸方補助なし(ByVal s As T003_swkjr) As Boolean
        Return "".Equals(NXStringUtil.Trim(ConverNullToEmpty(s.Kskt_hj_kmk_cd)))
    End Function

    Private Function select金額摘要なし(ByVal s As T003_swkjr) As Boolean
        Return "".Equals(NXStringUtil.Trim(ConverNullToEmpty(s.Tky_mei)))
    End Function
#End Region

#Region "伝票№"
    Private Sub CellUpdateDenpyoNo()
        ' Refreshes the current row's voucher number, keeping the number already shown in the
        ' cell.
        CellUpdateDenpyoNo(TblSwkList.CurrentRow.Index, Nothing)
    End Sub

    ''' <summary>
    ''' 1行の伝票№セルを作り直す。no があればその番号、なければセルの番号のまま、
    ''' 決算整理仕訳は「*」、軽減税率の税区分がある伝票は「軽」を前に付ける
    ''' </summary>
    Private Sub CellUpdateDenpyoNo(ByVal rowIndex As Integer, ByVal no As Nullable(Of Integer))
        Dim row As Row = TblSwkList.Rows(rowIndex)
        ' Passes the tax category display text of both combo cells; an empty cell becomes an empty
        ' string.
        CellUpdateDenpyoNo(rowIndex, no, String.Format("{0}", row.Cells("CmcKrktZeiKbn").Value), String.Format("{0}", row.Cells("CmcKsktZeiKbn").Value))
    End Sub

    ''' <summary>
    ''' 税区分（借方・貸方の表示名）を指定して伝票№セルを作り直す
    ''' </summary>
    Private Sub CellUpdateDenpyoNo(ByVal rowIndex As Integer, ByVal no As Nullable(Of Integer), ByVal krktZeiKbn As String, ByVal ksktZeiKbn As String)
        Dim cmnLogic As New NichijouCommonFLayer
        Dim row As Row = TblSwkList.Rows(rowIndex)
        Dim swkRow As T001_swk = CType(row.Tag, MultiRowTagInfoSwk).Swk

        Dim cplNo As String
        If no.HasValue Then
            cplNo = no.ToString
        Else
            ' Without a new number, the markers are stripped from the current text to recover the
            ' bare number. For example, "*軽12" becomes "12", so repeated refreshes do not stack
            ' markers.
            cplNo = Regex.Replace(ConverNullToEmpty(row.Cells("TbcDenpNo").Value), "[*|軽]", "")
        End If

        Dim isKessan As String = ""
        ' A record whose Fti_jh_kbn is 3 or 4 gets the "*" prefix.
        If swkRow.Fti_jh_kbn = 3 OrElse swkRow.Fti_jh_kbn = 4 Then
            isKessan = "*"
        End If

        Dim cplJihankeigen As String = ""
        Dim cplList As List(Of T001_swk) = Nothing
        ' A main number of 0, or no loaded list, skips the whole-voucher check.
        If _swkList IsNot Nothing AndAlso swkRow.Dnpy_main_no <> 0 Then
            cplList = (From s As T001_swk In _swkList Where s.Dnpy_main_no = swkRow.Dnpy_main_no AndAlso s.Kaik_nend = swkRow.Kaik_nend).ToList
        End If
        ' Only when the voucher is not in _swkList are the tax categories passed in used. This
        ' covers new or unnumbered rows, judged by what is on screen.
        If cplList Is Nothing OrElse cplList.Count = 0 Then
            ' 画面の税区分で判定する
            If cmnLogic.CheckUsedShohizei(_khnjhTbl, swkRow) Then
                If ZeikubunCode.Check軽減(krktZeiKbn) OrElse ZeikubunCode.Check軽減(ksktZeiKbn) Then
                    cplJihankeigen = "軽"
                End If
            End If
        Else
            ' Otherwise the stored tax categories of every record in the same voucher and
            ' Kaik_nend decide the marker, and the passed screen values are not consulted. A
            ' single reduced-rate record marks the whole voucher.
            For Each swk As T001_swk In cplList
                If cmnLogic.CheckUsedShohizei(_khnjhTbl, swk) AndAlso
                    (ZeikubunCode.Check軽減(swk.Krkt_z_kbn) OrElse ZeikubunCode.Check軽減(swk.Kskt_z_kbn)) Then
                    cplJihankeigen = "軽"
                    Exit For
                End If
            Next
        End If

        ' The "*" marker comes before "軽", which comes before the number; for example, a closing
        ' entry with a reduced-rate line in voucher 12 shows "*軽12".
        row.Cells("TbcDenpNo").Value = String.Concat(isKessan, cplJihankeigen, cplNo)
    End Sub
#End Region

#Region "イベント"
    ''' <summary>
    ''' 明細のコンボボックスで項目を選んだとき
    ''' </summary>
    Private Sub comboBoxEditingControl_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Registered to the combo editing control; it does nothing unless a combo is actually
            ' being edited and has a selection.
            Dim comboEditingControl As ComboBoxEditingControl = TryCast(getCurrentMultiRow().EditingControl, ComboBoxEditingControl)
            If comboEditingControl Is Nothing OrElse TblSwkList.CurrentCell Is Nothing OrElse comboEditingControl.SelectedItem Is Nothing Then
                Exit Sub
            End If
            If "CmcKrktKmkCd".Equals(TblSwkList.CurrentCell.Name) OrElse "CmcKsktKmkCd".Equals(TblSwkList.CurrentCell.Name) Then
                ' マウスで選んだ科目をセルに入れる
                _comboMouseSelected = True
                TblSwkList.CurrentCell.Value = comboEditingControl.SelectedItem.ToString
            ElseIf "CmcKrktZeiKbn".Equals(TblSwkList.CurrentCell.Name) OrElse "CmcKsktZeiKbn".Equals(TblSwkList.CurrentCell.Name) Then
                '選んだ税区分と相手側のセルの税区分で判定する
                Dim rowIndex As Integer = TblSwkList.CurrentRow.Index
                ' The cell's Value is not yet committed while the combo is open, so the new
                ' selection is passed in directly and the other side's value is read from its
                ' cell.
                Dim selected As String = comboEditingControl.SelectedItem.ToString
                If "CmcKrktZeiKbn".Equals(TblSwkList.CurrentCell.Name) Then
                    CellUpdateDenpyoNo(rowIndex, Nothing, selected, String.Format("{0}", TblSwkList.Rows(rowIndex).Cells("CmcKsktZeiKbn").Value))
                Else
                    CellUpdateDenpyoNo(rowIndex, Nothing, String.Format("{0}", TblSwkList.Rows(rowIndex).Cells("CmcKrktZeiKbn").Value), selected)
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Only writes start and end log entries.
    ''' </summary>
    Private Sub TblSwkList_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles TblSwkList.Scroll
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
        _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' いずれのクリックでも行編集ポップアップを隠す。右クリックはカレントセルを移し、その他は編集を始める
    ''' </summary>
    Private Sub TblSwkList_CellMouseDown(ByVal sender As Object, ByVal e As CellMouseEventArgs) Handles TblSwkList.CellMouseDown
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Any click hides the row-edit popup and clears its RenzokuHaritukeKbn flag before
            ' focus moves.
            RowEdit.Visible = False
            RowEdit.RenzokuHaritukeKbn = False

            TblSwkList.Focus()
            If e.Button = MouseButtons.Right Then
                ' Right-clicks move the current cell only for selectable row sections. A click on
                ' the row header moves to cell index 1 instead of the header itself.
                If e.Scope = CellScope.Row AndAlso TblSwkList.Rows(e.SectionIndex).Selectable Then
                    If TblSwkList.Template.Row.Cells(e.CellIndex).GetType() = GetType(RowHeaderCell) Then
                        TblSwkList.CurrentCellPosition = New CellPosition(e.Scope, e.RowIndex, 1)
                    Else
                        TblSwkList.CurrentCellPosition = New CellPosition(e.Scope, e.RowIndex, e.CellIndex)
                    End If
                End If
            Else
                ' Any other button starts editing the clicked cell at once.
                TblSwkList.BeginEdit(True)
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TblSwkList_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TblSwkList.GotFocus
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
        TblSwkList.BeginEdit(True)
        ' The context menu is rebuilt on each focus from RowEdit's current option and enabled
        ' lists.
        ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, RowEdit.RowEditOptionsList, RowEdit.RowEditEnabledList, False)
        _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
    End Sub

    Private Sub BB01Form_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Resize can fire before the list control exists, so it exits early.
            If TblSwkList Is Nothing Then
                Exit Sub
            End If
            BRACommonPlayer.ResizeMultiRow(TblSwkList)
            '選択されていたセル位置にスクロール
            If TblSwkList.SelectedCells.Count > 0 Then
                ' After relayout, the first selected cell is scrolled back into view and editing
                ' resumes there.
                TblSwkList.FirstDisplayedCellPosition = New CellPosition(TblSwkList.SelectedCells(0).RowIndex, TblSwkList.SelectedCells(0).CellIndex)
                TblSwkList.BeginEdit(True)
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' F3 最新表示：期間・検索条件を初期に戻して読み直す
    ''' </summary>
    Private Sub BB01Form_ClickBtnF3(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ClickBtnF3
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            TblSwkList.Focus()
            ' The remembered voucher and error flag are reset before the change check, so
            ' _hasError below reflects only this check.
            _preSelectDenpNo = ""
            _hasError = False

            '変更確認
            HenkoKakunin()
            ' Cancelling the change check leaves the screen as it is and clears the flag for the
            ' next action.
            If _hasCanceled Then
                _hasCanceled = False
                Return
            End If
            If _hasError Then
                Return
            End If

            ' The period is reset to the one in _khnjhTbl from Kaiszndksete_date to
            ' Kaikkknend_date, and the edit-origin and search results are dropped. BB01Form_Load
            ' reads these session values, so they must be set before it runs.
            BRASession.SetAttribute("NCJ.IF_SetKknStrDate", DateTime.Parse(_khnjhTbl.Kaiszndksete_date.ToString()))
            BRASession.SetAttribute("NCJ.IF_SetKknEndDate", DateTime.Parse(_khnjhTbl.Kaikkknend_date.ToString()))
            BRASession.RemoveAttribute("NCJ.IF_SwkHenshumotoFlg")
            BRASession.RemoveAttribute("NCJ.IF_SbrkmzmSwkTbl")
            BRASession.RemoveAttribute("NCJ.IF_SelKsnSriswk")
            BRASession.SetAttribute("NCJ.IF_ShokiHyoji", False)
            ' The current mode and display order selections are kept across the reload.
            BRASession.SetAttribute("NCJ.IF_GamenHyojiMode", CmbModeHenshu.SelectedIndex)
            BRASession.SetAttribute("NCJ.IF_GamenHyojiJun", CmbHyojiJun.SelectedIndex)

            BB01Form_Load(Nothing, Nothing)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub CmbModeHenshu_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles CmbModeHenshu.DropDownClosed
        ' 変更は SelectionChangeCommitted で行うため、閉じたときは記憶した選択に戻す
        Me.CmbModeHenshu.SelectedIndex = _Pre_CmbModeHenshu_Value
    End Sub

    Private Sub CmbHyojiJun_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles CmbHyojiJun.DropDownClosed
        Me.CmbHyojiJun.SelectedIndex = _Pre_CmbHyojiJun_Value
    End Sub

    ''' <summary>
    ''' 税率ボタン：消費税率設定（AA04）を開き、保存されたら税区分を作り直して読み直す
    ''' </summary>
    Private Sub BtnZeikuritsu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnZeikuritsu.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' If the user declines saving pending changes, the screen is reloaded before the
            ' dialog opens.
            If HenkoKakunin() = DialogResult.No Then
                BB01Form_Load(Nothing, Nothing)
            End If
            If _hasCanceled Then
                _hasCanceled = False
                TblSwkList.BeginEdit(False)
                Exit Sub
            End If
            If _hasError Then
                _hasError = False
                Exit Sub
            End If

            ' A new tax category collection is built only when AA04Form closes with a save. The
            ' reload then fills the combos from that new collection.
            Using frm As New AA04Form()
                frm.ShowDialog()
                If frm.SaveClosed Then
                    Dim cmnLogic As New NichijouCommonFLayer
                    _available税区分CodeCollection = New SortedZeikubunCodeCollection(cmnLogic.GetKhnjh(Nothing), cmnLogic.GetT014税区分制御List())
                    BB01Form_Load(Nothing, Nothing)
                End If
            End Using
            TblSwkList.BeginEdit(False)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 新規入力行の借方・貸方合計が一致しないときは赤で示す
    ''' </summary>
    Private Sub TxtKngk_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtKrktKngk.TextChanged, TxtKsktKngk.TextChanged
        ' The texts are compared as they are, not as numbers. Whenever they differ, both boxes
        ' turn red together.
        Dim color As Color = If(TxtKrktKngk.Text = TxtKsktKngk.Text, SystemColors.WindowText, System.Drawing.Color.Red)
        TxtKrktKngk.ForeColor = color
        TxtKsktKngk.ForeColor = color
    End Sub
#End Region

End Class
End Namespace
