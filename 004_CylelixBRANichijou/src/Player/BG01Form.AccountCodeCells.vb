' Keeps a MultiRow ledger grid's account-code cells and the cells that depend on them consistent
' as the user edits. The account-code handler resolves the entry from the combo list or by
' matching typed text against _knjkmkList. It then fills the name cells and decides whether the
' correction-code cell may be edited. After that it calls PresetZKbn to set the tax category,
' renumbers slips and moves focus forward. The correction-code handler checks the code against the
' row's account code, and both handlers share _needClear, which is set True on entry and cleared
' only when a three-character code is accepted.
Imports System.Linq
Imports System.Text
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util
Imports System.Text.RegularExpressions
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
''' <summary>
''' BG01Form 
''' </summary>
''' <remarks></remarks>
Partial Public Class BG01Form
    Inherits BRABusinessBaseForm

    ''' <summary>
    ''' 訂正科目コードのセル内容検証中処理
    ''' </summary>
    ''' <param name="rowIndex">行インデックス</param>
    ''' <remarks></remarks>
    Private Sub TbcHjkmkCd_CellEditedFormattedValueChanged(rowIndex As Integer)
        ' The reflected method name tags the start and end log lines, and the Finally block writes
        ' the end line even when an exception is rethrown.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' 前回適用の削除
            _needClear = True

            ' 科目コードを取得
            Dim kmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(rowIndex).Cells("CmcKmkCd").EditedFormattedValue))

            ' 科目コードが3桁以外の場合
            If kmkCd.Length <> 3 Then
                ' The account code must be exactly three characters; for an empty or partial code
                ' such as "12", the correction code and its name are blanked. EndEdit commits the
                ' pending edit before Value is written, and BeginEdit(False) reopens editing
                ' afterwards.
                TblSkjmtList.EndEdit()
                TblSkjmtList.Rows(rowIndex).Cells("TbcHjKmkCd").Value = ""
                TblSkjmtList.Rows(rowIndex).Cells("LbcHjKmkMei").Value = ""
                TblSkjmtList.BeginEdit(False)

                Return
            End If

            ' 訂正科目コードを取得
            Dim maeHjkmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(rowIndex).Cells("TbcHjKmkCd").EditedFormattedValue))

            ' 科目コードに合致する場合(訂正科目コードが無しの時)訂正科目設定
            ' 科目コードに合致する場合(訂正科目コードがあり科目コードが村内共通(1桁目が'0'以外)の時)訂正科目設定
            Dim hitKmkLst As List(Of T002_knjkmk)
            ' 前回適用モードの場合
            Dim befKmkLst As List(Of T002_knjkmk)

            ' Both lists look up the account code from CmcKmkCd and, once three characters are
            ' typed, the correction code as well.
            ' befKmkLst is a subset of hitKmkLst, so the empty check below holds exactly when
            ' hitKmkLst is empty, and hitKmkLst(0) is then present.
            hitKmkLst = (From x In _knjkmkList
                         Where x.Kmk_cd.Equals(kmkCd) _
                         And (maeHjkmkCd.Length <> 3 OrElse maeHjkmkCd.Equals(x.Hj_kmk_cd))).ToList

            ' 訂正科目コードがある時
            befKmkLst = (From x In _knjkmkList
                         Where kmkCd.Equals(x.Kmk_cd) _
                         And (maeHjkmkCd.Length <> 3 OrElse maeHjkmkCd.Equals(x.Hj_kmk_cd)) _
                         And x.Kmk_cd.Substring(0, 1) <> "0").ToList

            ' 訂正科目コードに合致するものがない場合
            If hitKmkLst.Count = 0 AndAlso befKmkLst.Count = 0 Then
                ' No entry in _knjkmkList pairs this account code with the typed three-character
                ' correction code. If the correction code is shorter, no entry has this account
                ' code at all. Either way both correction cells are blanked.
                TblSkjmtList.EndEdit()
                TblSkjmtList.Rows(rowIndex).Cells("TbcHjKmkCd").Value = ""
                TblSkjmtList.Rows(rowIndex).Cells("LbcHjKmkMei").Value = ""
                TblSkjmtList.BeginEdit(False)

                Return
            ElseIf maeHjkmkCd.Length = 3 Then
                ' A complete correction code that matched is written back trimmed. For account
                ' "101" and correction "205", hitKmkLst holds the entries with Kmk_cd "101" and
                ' Hj_kmk_cd "205", and the first one supplies the name. Setting _needClear to
                ' False records that the code was accepted.
                TblSkjmtList.EndEdit()

                TblSkjmtList.Rows(rowIndex).Cells("TbcHjKmkCd").Value = maeHjkmkCd
                ' The name shown comes from the correction code's entry, and the typed correction
                ' code is kept as entered.
                TblSkjmtList.Rows(rowIndex).Cells("LbcHjKmkMei").Value = hitKmkLst(0).Kmk_mei
                _needClear = False
                TblSkjmtList.BeginEdit(False)
            ElseIf _needClear Then
                ' The correction code is still incomplete but the account code has entries, so the
                ' typed text is left in place and only the stale name is blanked.
                TblSkjmtList.Rows(rowIndex).Cells("LbcHjKmkMei").Value = ""
                TblSkjmtList.BeginEdit(False)
            Else
                TblSkjmtList.BeginEdit(False)
            End If
        Catch
            ' The exception is rethrown unchanged; the Try block exists so the Finally logging
            ' runs.
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 科目コードのセル内容検証中処理
    ''' </summary>
    ''' <param name="rowIndex">行インデックス</param>
    ''' <remarks></remarks>
    Private Sub CmcKmkCd_CellEditedFormattedValueChanged(rowIndex As Integer)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim kmkCnb As ComboBoxCell
        Dim selectedIndex As Integer = -1
        Dim nichiji As Date = Nothing
        ' nichijiRegex matches text whose first character is in the half-width katakana range
        ' U+FF61–U+FF9F. kanaNumRegex matches text made only of ASCII letters and digits.
        Dim nichijiRegex As New Regex("^[\uFF61-\uFF9F].*")
        Dim kanaNumRegex As New Regex("^[A-Za-z0-9]+$") ' 半角英数字のみか

        Dim keyWordKmkDialogForm As New KeyWordKmkDialogForm()
        Dim maeKmkCd As String
        Dim hjKmkCd As String
        Dim knjkmk As KnjkmkMst
        Dim befKmkLst As List(Of T002_knjkmk)

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' 科目コードを取得
            ' 前回適用の削除
            _needClear = True

            ' The edited text is read before it is committed, so it reflects what the user typed
            ' or picked in the combo.
            maeKmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(rowIndex).Cells("CmcKmkCd").EditedFormattedValue))

            ' 内部コード項目は選択不可
            TblSkjmtList.Rows(rowIndex).Cells("TbcHjKmkCd").ReadOnly = True

            ' 画面表示時初期化されない件を対応
            If _isLoad = False Then
                ' Unless the form is loading, the tax category is reset to the first item and
                ' locked. PresetZKbn may later select a specific item and unlock it.
                TblSkjmtList.Rows(rowIndex).ComboBoxCell("CmcZeiKbn").SelectComboItem(0)
            End If
            TblSkjmtList.Rows(rowIndex).Cells("CmcZeiKbn").ReadOnly = True

            ' AndAlso binds tighter than OrElse, so this returns for text starting with half-width
            ' katakana, or for letters-and-digits text that is not numeric. "abc" returns here,
            ' while "101" goes on to the lookup.
            If nichijiRegex.IsMatch(maeKmkCd) OrElse kanaNumRegex.IsMatch(maeKmkCd) AndAlso Not IsNumeric(maeKmkCd) Then

                BeginInvoke(
                    Sub()
                    End Sub)
                Return
            End If

            ' 科目コード
            kmkCnb = TryCast(TblSkjmtList.Rows(rowIndex).Cells("CmcKmkCd"), ComboBoxCell)

            ' 入力値にスペース
            If "".Equals(maeKmkCd) Then
                selectedIndex = -1
            Else
                ' Empty input is forced to -1 rather than searched for. A found position is used
                ' directly as an index into _knjkmkMstList, so that list must be in the same order
                ' as the combo items.
                selectedIndex = kmkCnb.Items.IndexOf(kmkCnb.EditedFormattedValue)
            End If

            If selectedIndex <> -1 Then
                '9501_家計簿入力_[科目コード設定]_修正

                knjkmk = _knjkmkMstList(selectedIndex)

                ' A combo selection fills the account code, its name, the correction code and the
                ' correction name from the master record in one step.
                TblSkjmtList.Rows(rowIndex).Cells("CmcKmkCd").Value = knjkmk.KjkmkCd

                TblSkjmtList.Rows(rowIndex).Cells("LbcKmkMei").Value = knjkmk.KjkmkMei
                TblSkjmtList.Rows(rowIndex).Cells("TbcHjKmkCd").Value = knjkmk.HjkmkCd
                TblSkjmtList.Rows(rowIndex).Cells("LbcHjKmkMei").Value = knjkmk.HjkmkMei
            Else
                ' 科目コードに合致する場合
                ' 入力値が3桁で有効なコードの場合
                befKmkLst = (From x In _knjkmkList
                             Where x.Kmk_cd.Equals(maeKmkCd)).ToList

                ' 科目コードに合致するものがない場合
                If befKmkLst.Count = 0 Then
                    ' Typed text that matches no Kmk_cd clears all four code and name cells and
                    ' resets the tax category. The method then returns before the tax preset,
                    ' renumbering and focus move.
                    TblSkjmtList.EndEdit()
                    TblSkjmtList.Rows(rowIndex).Cells("CmcKmkCd").Value = ""
                    TblSkjmtList.Rows(rowIndex).Cells("LbcKmkMei").Value = ""
                    TblSkjmtList.Rows(rowIndex).Cells("TbcHjKmkCd").Value = ""
                    TblSkjmtList.Rows(rowIndex).Cells("LbcHjKmkMei").Value = ""
                    TblSkjmtList.Rows(rowIndex).ComboBoxCell("CmcZeiKbn").SelectComboItem(0)
                    TblSkjmtList.BeginEdit(False)

                    Return
                ElseIf maeKmkCd.Length = 3 Then
                    ' A three-character code that exists is kept as typed and named from its first
                    ' entry. The correction cells are decided by the steps that follow.
                    TblSkjmtList.EndEdit()
                    TblSkjmtList.Rows(rowIndex).Cells("CmcKmkCd").Value = maeKmkCd
                    TblSkjmtList.Rows(rowIndex).Cells("LbcKmkMei").Value = befKmkLst(0).Kmk_mei
                    _needClear = False
                Else
                    ' The text matched an entry but is not three characters long. With _needClear
                    ' still True from entry, the dependent cells are cleared and the method
                    ' returns.
                    If _needClear Then
                        ' クリアする場合
                        TblSkjmtList.Rows(rowIndex).Cells("LbcKmkMei").Value = ""
                        TblSkjmtList.Rows(rowIndex).Cells("TbcHjKmkCd").Value = ""
                        TblSkjmtList.Rows(rowIndex).Cells("LbcHjKmkMei").Value = ""
                        TblSkjmtList.Rows(rowIndex).ComboBoxCell("CmcZeiKbn").SelectComboItem(0)
                        TblSkjmtList.BeginEdit(False)

                        Return
                    Else
                        TblSkjmtList.BeginEdit(False)
                    End If
                End If
            End If

            ' セル内容検証した再取得
            maeKmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(rowIndex).Cells("CmcKmkCd").Value))
            ' Both the selection path and the typed path end here, so the committed Value is read
            ' back and looked up again.
            If "".Equals(maeKmkCd) = False Then
                Dim kmkCdLst As List(Of T002_knjkmk) = (From x In _knjkmkList
                                                        Where x.Kmk_cd.Equals(maeKmkCd)).ToList

                ' 訂正項目使用区分が1の場合
                If kmkCdLst(0).Hj_kmk_umu_kbn = 1 Then
                    TblSkjmtList.Rows(rowIndex).Cells("TbcHjKmkCd").ReadOnly = False
                    If Not TblSkjmtList.CurrentCell Is Nothing Then
                        If TblSkjmtList.CurrentCell.Name = "TbcHjKmkCd" Then
                            TblSkjmtList.BeginEdit(False)
                        End If
                    End If

                Else
                    TblSkjmtList.Rows(rowIndex).Cells("TbcHjKmkCd").Value = ""
                    TblSkjmtList.Rows(rowIndex).Cells("LbcHjKmkMei").Value = ""
                End If
                ' The tax combo is reset to its first item before PresetZKbn, so a category
                ' without a preset value starts from that item.
                TblSkjmtList.Rows(rowIndex).ComboBoxCell("CmcZeiKbn").SelectComboItem(0)

                ' 訂正科目コードを取得
                hjKmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(rowIndex).Cells("TbcHjKmkCd").Value))

                ' 数値項目か
                If IsNumeric(hjKmkCd) Then
                    ' When the correction cell holds a numeric code, the tax preset uses the entry
                    ' whose Kmk_cd equals that code instead of the account code. An empty
                    ' correction cell is not numeric, so the account code's entry is kept.
                    kmkCdLst = (From x In _knjkmkList
                                Where x.Kmk_cd.Equals(hjKmkCd)).ToList
                End If

                ' 税区分の初期設定
                PresetZKbn(kmkCdLst(0), rowIndex, "CmcZeiKbn")
            End If

            ' 内訳項目内容の再計算
            CellUpdateDenpyoNo()

            '入力モードを変更して処理終了
            Dim gcmrNext As New BG01CustomNext(System.Windows.Forms.Keys.Enter)

            '科目項目が3桁であり、科目コードに合致しない場合
            '科目コンボボックスが未選択状態で、前回適用文字列確定した
            If maeKmkCd.Length = 3 AndAlso selectedIndex = -1 Then
                ' A three-character code typed rather than chosen from the combo moves focus to
                ' the next cell as the Enter key would, then starts editing there.
                TblSkjmtList.BeginEdit(False)

                gcmrNext.Execute(TblSkjmtList)
                TblSkjmtList.BeginEdit(False)
            ElseIf selectedIndex <> -1 Then
                ' After a combo selection, focus advances only while a combo editing control is
                ' active and its drop-down is closed. An open list leaves the user still choosing.
                If Me.getCurrentMultiRow().EditingControl IsNot Nothing Then
                    Dim combo As ComboBoxEditingControl = TryCast(Me.getCurrentMultiRow().EditingControl, ComboBoxEditingControl)
                    If combo Is Nothing Then
                        Return
                    End If

                    If maeKmkCd.Length = 3 OrElse "".Equals(maeKmkCd) Then
                        If combo.DroppedDown = False Then
                            gcmrNext.Execute(TblSkjmtList)
                            TblSkjmtList.BeginEdit(False)
                        End If
                    End If
                End If
            End If
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 税区分の初期設定を行う
    ''' </summary>
    ''' <param name="knjkmk">家計簿項目DTO</param>
    ''' <param name="rowIndex">行インデックス</param>
    ''' <param name="setKbnName">税区分セル名</param>
    ''' <remarks></remarks>
    Private Sub PresetZKbn(knjkmk As T002_knjkmk, rowIndex As Integer, setKbnName As String)
        '課税対象フラグを取得する
        Dim shhzTaishoFlg As Boolean

        '収支推移表示区分を取得する
        Dim shsSuiteiHyoujiKbn As Integer


        Dim denpyouDate As DateTime = Nothing

        Dim denpdateaMonthStr As String
        Dim denpyouYearStr As String
        Dim denpyouDayStr As String

        '伝票日付年を取得する
        denpyouYearStr = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(rowIndex).Cells("TbcDenpdateYear").EditedFormattedValue))

        '伝票日付月を取得する
        denpdateaMonthStr = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(rowIndex).Cells("TbcDenpdateMonth").EditedFormattedValue))

        '伝票日付日を取得する
        denpyouDayStr = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(rowIndex).Cells("TbcDenpdateDay").EditedFormattedValue))

        '有効な伝票日付入力がない場合
        If Not DateTimeUtils.CheckDateExist(denpyouYearStr, denpdateaMonthStr, denpyouDayStr) Then
            '家計簿テーブルに設定されている新規税計算システム利用有無フラグを設定する
            shhzTaishoFlg = CBool(_khnjhTbl.Tndshhiz_flg)

            '家計簿テーブルに設定されている新規税計算システム利用有無区分を設定する
            shsSuiteiHyoujiKbn = _khnjhTbl.Tndshhiz_kbn

        Else
            ' The date string is built only after CheckDateExist accepted the three cells. Rows
            ' dated on or before Kaikkknend_date use the Tnd flag and category. Later rows, or any
            ' row when no cutoff is set, use the Jnd pair, and rows without a valid date also use
            ' the Tnd pair.
            Dim denpyouDateSb As New StringBuilder()
            denpyouDateSb.Append(denpyouYearStr)
            denpyouDateSb.Append("/")
            denpyouDateSb.Append(denpdateaMonthStr)
            denpyouDateSb.Append("/")
            denpyouDateSb.Append(denpyouDayStr)
            denpyouDate = DateTime.Parse(denpyouDateSb.ToString())

            '開始繰越年月日以前の場合
            If _khnjhTbl.Kaikkknend_date IsNot Nothing AndAlso _
                denpyouDate <= _khnjhTbl.Kaikkknend_date Then

                '家計簿テーブルに設定されている新規税計算システム利用有無フラグを設定する
                shhzTaishoFlg = CBool(_khnjhTbl.Tndshhiz_flg)

                '家計簿テーブルに設定されている新規税計算システム利用有無区分を設定する
                shsSuiteiHyoujiKbn = _khnjhTbl.Tndshhiz_kbn
            Else
                '家計簿テーブルに設定されている新規税計算システム利用有無フラグを設定する
                shhzTaishoFlg = CBool(_khnjhTbl.Jndshhiz_flg)

                '家計簿テーブルに設定されている新規税計算システム利用有無区分を設定する
                shsSuiteiHyoujiKbn = _khnjhTbl.Jndshhiz_kbn
            End If
        End If

        '表示アイテムを取得する
        Dim zeiDispItem As DisplayItem(Of ZeikubunCode) = _
            TryCast(TblSkjmtList.Rows(rowIndex).Cells(setKbnName).Value, DisplayItem(Of ZeikubunCode))
        '新税額計算部品利用有りの場合
        '新税額計算部品利用区分が対象の場合
        If shhzTaishoFlg = True _
            AndAlso shsSuiteiHyoujiKbn = 1 Then
            '初期項目の場合
            If knjkmk.Shhz_kbn Is Nothing Then

                ' Flag on with category 1 always leaves the tax cell editable. An entry with no
                ' Shhz_kbn keeps the item already shown, while otherwise the item whose ItemValue
                ' equals Shhz_kbn is selected unless the form is loading.
                TblSkjmtList.Rows(rowIndex).Cells(setKbnName).ReadOnly = False
            Else
                '画面表示時初期化されない件を対応
                If _isLoad = False Then
                    ' 科目の税区分を選択
                    TblSkjmtList.Rows(rowIndex).ComboBoxCell(setKbnName).SelectComboItem(Of DisplayItem(Of ZeikubunCode))( _
                        Function(x As DisplayItem(Of ZeikubunCode)) x.ItemValue = knjkmk.Shhz_kbn)
                End If
                TblSkjmtList.Rows(rowIndex).Cells(setKbnName).ReadOnly = False
            End If

            ' 抜粋区分が共通対象の場合
        ElseIf shhzTaishoFlg = True _
            AndAlso shsSuiteiHyoujiKbn = 2 Then

            ' 抜粋区分が可の場合
            If knjkmk.Knikz_flg = True Then
                ' Flag on with category 2 allows editing only for entries whose Knikz_flg is True,
                ' and preselects their Shhz_kbn. Other entries get the first item and a locked
                ' cell.
                TblSkjmtList.Rows(rowIndex).Cells(setKbnName).ReadOnly = False
                '画面表示時初期化されない件を対応
                If _isLoad = False Then
                    ' 科目の税区分を選択
                    TblSkjmtList.Rows(rowIndex).ComboBoxCell(setKbnName).SelectComboItem(Of DisplayItem(Of ZeikubunCode))( _
                        Function(x As DisplayItem(Of ZeikubunCode)) x.ItemValue = knjkmk.Shhz_kbn)
                End If
            Else
                '画面表示時初期化されない件を対応
                If _isLoad = False Then
                    ' 税区分に初期値"0"を設定
                    TblSkjmtList.Rows(rowIndex).ComboBoxCell(setKbnName).SelectComboItem(0)
                End If
                TblSkjmtList.Rows(rowIndex).Cells(setKbnName).ReadOnly = True
            End If
        Else
            '画面表示時初期化されない件を対応
            If _isLoad = False Then
                ' 税区分に初期値"0"を設定
                TblSkjmtList.Rows(rowIndex).ComboBoxCell(setKbnName).SelectComboItem(0)
            End If
            ' Any other combination, such as the flag off or a category other than 1 or 2, forces
            ' the first item and locks the cell.
            TblSkjmtList.Rows(rowIndex).Cells(setKbnName).ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' 伝票番号の再計算を行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ResetDnpyNo()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim denpyouDateStr As String
        Dim denpyouDate As Date

        Dim kaisiSiban As Integer = 0
        Dim kaisiSibanJnd As Integer = 0

        Dim denpdateaMonthStr As String
        Dim denpyouYearStr As String
        Dim denpyouDateSb As StringBuilder

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            '開始伝票日付は毎行再取得する
            kaisiSiban = CInt(_khnjhTbl.Dnpysiban_no)
            ' Two running counters are seeded from _khnjhTbl: one numbers rows dated on or before
            ' the cutoff, the other numbers later rows.
            kaisiSibanJnd = CInt(_khnjhTbl.Dnpysiban_jnd_no)


            ' Only rows from _torokukaishiGyo onward are renumbered. For example, with seeds 10
            ' and 50 and rows dated before, after, before the cutoff, the rows receive 10, 50 and
            ' 11.
            For index = _torokukaishiGyo To TblSkjmtList.RowCount - 1

                '伝票日付年を取得する
                denpyouYearStr = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(index).Cells("TbcDenpdateYear").EditedFormattedValue))

                '伝票日付月を取得する

                denpdateaMonthStr = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(index).Cells("TbcDenpdateMonth").EditedFormattedValue))

                ' The row's day is used; a row without a valid date is compared as the 1st of its
                ' month.
                denpyouDateStr = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(index).Cells("TbcDenpdateDay").EditedFormattedValue))
                If Not DateTimeUtils.CheckDateExist(denpyouYearStr, denpdateaMonthStr, denpyouDateStr) Then
                    denpyouDateStr = "01"
                End If

                '年入力がなければ
                If String.Empty.Equals(denpyouYearStr) Then
                    ' A row with no year or no month gets no number and does not advance either
                    ' counter.
                    Continue For
                    '月入力がなければ
                ElseIf String.Empty.Equals(denpdateaMonthStr) Then
                    Continue For
                Else
                    denpyouDateSb = New StringBuilder()
                    denpyouDateSb.Append(denpyouYearStr)
                    denpyouDateSb.Append("/")
                    denpyouDateSb.Append(denpdateaMonthStr)
                    denpyouDateSb.Append("/")
                    denpyouDateSb.Append(denpyouDateStr)

                    ' The date is parsed from the year, month and day text, with the day already
                    ' replaced by "01" when the full date was invalid.
                    denpyouDate = DateTime.Parse(denpyouDateSb.ToString())

                    '開始繰越年月日以前の場合
                    '伝票番号を取得する
                    If _khnjhTbl.Kaikkknend_date IsNot Nothing AndAlso denpyouDate <= _khnjhTbl.Kaikkknend_date Then

                        '伝票番号を設定する
                        CellUpdateDenpyoNo(index, kaisiSiban)

                        ' Each counter is incremented only after its value is assigned, so numbers
                        ' within each group run consecutively in row order.
                        kaisiSiban = kaisiSiban + 1
                    Else
                        '伝票番号を設定する
                        CellUpdateDenpyoNo(index, kaisiSibanJnd)

                        kaisiSibanJnd = kaisiSibanJnd + 1
                    End If
                End If
            Next

        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

End Class
End Namespace
