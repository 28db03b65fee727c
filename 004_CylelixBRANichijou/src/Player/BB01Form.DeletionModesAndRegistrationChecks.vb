' Turns the selected journal rows into delete requests, reloads the grid when the edit-mode or
' display-order combo changes, and validates changed rows before registration or correction. For
' deletion, each selected row of TblSwkList becomes a T001_swk whose fiscal year is chosen from
' the period in _khnjhTbl, and the whole list goes to NichijouCommonFLayer.DeleteSwk in one call.
' The mode handler shares the flags _selectionChangeCommitted, _hasCanceled, _hasError and
' _gamenLoad with HenkoKakunin and BB01Form_Load, and the Leave handlers replay it when the index
' differs from the stored previous value. The two check functions only examine rows whose tag
' reports IsChanged, and they return False at the first failing check.
Imports Hitachi.Cocktail.NXpand.Util
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Attr
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Common.Flayer
Imports System.Reflection

Namespace Player

    ''' <summary>
    ''' 仕訳入力
    ''' </summary>
    Partial Public Class BB01Form
        Inherits BRABusinessBaseForm


#Region "削除"
        ''' <summary>
        ''' 登録処理（削除モード）
        ''' </summary>
        Private Sub TorokuSakujoSakujoMode()
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            Dim tmpTblDataNowDate As DateTime = New DateTime
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' Records are only collected inside the loop and deleted after it, so if any
                ' selected row throws (for example, a date that cannot be parsed), nothing is
                ' deleted.
                Dim updTargetSwkList As New List(Of T001_swk)
                For rowIndex As Integer = 0 To TblSwkList.SelectedRows.Count - 1
                    Dim updTargetSwk As New T001_swk

                    ' The date is rebuilt from the displayed year, month and day text, e.g.
                    ' "2024", "4", "1" becomes "2024/4/1". DateTime.Parse then reads it with the
                    ' current culture and throws if a part is empty.
                    Dim denpDateYear As String = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows(rowIndex).Cells("TbcDenpdateYear").EditedFormattedValue))
                    Dim denpDateMonth As String = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows(rowIndex).Cells("TbcDenpdateMonth").EditedFormattedValue))
                    Dim denpDateDay As String = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows(rowIndex).Cells("TbcDenpdateDay").EditedFormattedValue))
                    Dim denpDateSb As New Text.StringBuilder
                    denpDateSb.Append(denpDateYear)
                    denpDateSb.Append("/")
                    denpDateSb.Append(denpDateMonth)
                    denpDateSb.Append("/")
                    denpDateSb.Append(denpDateDay)
                    tmpTblDataNowDate = DateTime.Parse(denpDateSb.ToString)

                    ' The period test is inclusive at both ends. Any date outside it, whether
                    ' before the start or after the end, is assigned Kaik_nend + 1.
                    If _khnjhTbl.Kaikkknstr_date <= tmpTblDataNowDate AndAlso tmpTblDataNowDate <= _khnjhTbl.Kaikkknend_date Then
                        updTargetSwk.Kaik_nend = _khnjhTbl.Kaik_nend
                    Else
                        updTargetSwk.Kaik_nend = _khnjhTbl.Kaik_nend + 1
                    End If

                    ' The main voucher number comes from the displayed cell text via
                    ' SakujoHosiKeigen. The sub number, transfer class and correction count come
                    ' from the original record in the row's Tag, which must be a
                    ' MultiRowTagInfoSwk or DirectCast throws.
                    updTargetSwk.Dnpy_main_no = SakujoHosiKeigen(CType(TblSwkList.SelectedRows(rowIndex).Cells("TbcDenpNo").EditedFormattedValue, String))
                    updTargetSwk.Dnpy_sub_no = DirectCast(TblSwkList.SelectedRows(rowIndex).Tag, MultiRowTagInfoSwk).Swk.Dnpy_sub_no

                    updTargetSwk.Denp_date = tmpTblDataNowDate
                    updTargetSwk.Krkt_kmk_cd = ConverNullToEmpty(TblSwkList.SelectedRows(rowIndex).Cells("CmcKrktKmkCd").EditedFormattedValue)
                    updTargetSwk.Krkt_hj_kmk_cd = ConverNullToEmpty(TblSwkList.SelectedRows(rowIndex).Cells("TbcKrktHjKmkCd").Value)
                    ' Thousands separators are stripped before assignment, so "12,000" becomes
                    ' "12000", and an empty cell gives 0.
                    If Not ConverNullToEmpty(TblSwkList.SelectedRows(rowIndex).Cells("TbcKrktMoney").Value).Equals("") Then
                        updTargetSwk.Krkt_kmk_kngk = ConverNullToEmpty(TblSwkList.SelectedRows(rowIndex).Cells("TbcKrktMoney").Value).Replace(",", "")
                    Else
                        updTargetSwk.Krkt_kmk_kngk = 0
                    End If
                    updTargetSwk.Kskt_kmk_cd = ConverNullToEmpty(TblSwkList.SelectedRows(rowIndex).Cells("CmcKsktKmkCd").EditedFormattedValue)
                    updTargetSwk.Kskt_hj_kmk_cd = ConverNullToEmpty(TblSwkList.SelectedRows(rowIndex).Cells("TbcKsktHjKmkCd").Value)
                    If Not ConverNullToEmpty(TblSwkList.SelectedRows(rowIndex).Cells("TbcKsktMoney").Value).Equals("") Then
                        updTargetSwk.Kskt_kmk_kngk = ConverNullToEmpty(TblSwkList.SelectedRows(rowIndex).Cells("TbcKsktMoney").Value).Replace(",", "")
                    Else
                        updTargetSwk.Kskt_kmk_kngk = 0
                    End If
                    updTargetSwk.Tky_mei = ConverNullToEmpty(TblSwkList.SelectedRows(rowIndex).Cells("TbcTkyMei").Value)
                    updTargetSwk.Fti_jh_kbn = CType(DirectCast(TblSwkList.SelectedRows(rowIndex).Tag, MultiRowTagInfoSwk).Swk.Fti_jh_kbn, Byte)
                    ' A tax category is only set when the combo item is not empty; otherwise the
                    ' new T001_swk keeps its default value for that field.
                    Dim krktZeikbn = TryCast(TblSwkList.SelectedRows(rowIndex).Cells("CmcKrktZeiKbn").Value, DisplayItem(Of ZeikubunCode))
                    If Not krktZeikbn.IsEmpty() Then
                        updTargetSwk.Krkt_z_kbn = CByte(krktZeikbn.Value.IDNumber)
                    End If
                    Dim ksktZeikbn = TryCast(TblSwkList.SelectedRows(rowIndex).Cells("CmcKsktZeiKbn").Value, DisplayItem(Of ZeikubunCode))
                    If Not ksktZeikbn.IsEmpty() Then
                        updTargetSwk.Kskt_z_kbn = CByte(ksktZeikbn.Value.IDNumber)
                    End If
                    updTargetSwk.Shse_cnt = DirectCast(TblSwkList.SelectedRows(rowIndex).Tag, MultiRowTagInfoSwk).Swk.Shse_cnt

                    updTargetSwkList.Add(updTargetSwk)
                Next

                ' _knjkmkList is passed together with the records to the delete call.
                Dim nichijouFacade As NichijouCommonFLayer = New NichijouCommonFLayer()
                nichijouFacade.DeleteSwk(updTargetSwkList, _knjkmkList)

            Catch ex As Exception
                ' The exception is rethrown so the caller handles it; the Finally block still
                ' writes the end log.
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub
#End Region

        '2019/09/04 タスク【第１回不具合】No.194 ADD Start
        Private Sub CmbModeHenshu_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles CmbModeHenshu.SelectionChangeCommitted

            Dim methodName As String = MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' This value is recorded before any early exit so that the Finally block can
                ' compare it with _gmhjMode.
                _Pre_CmbModeHenshu_Value = CmbModeHenshu.SelectedIndex
                _hasError = False
                _gamenLoad = False


                ' Re-entrancy guard. The flag is set to True just before the form is reloaded, so
                ' any commit raised during the reload returns here. This handler clears the flag
                ' only on its cancel and error paths.
                If _selectionChangeCommitted Then
                    Exit Sub
                End If

                ' 入力中チェック
                HenkoKakunin()

                ' HenkoKakunin is called just above, and its outcome is read from _hasCanceled and
                ' _hasError. On cancel, the combo goes back to _preModeHenshu and the grid is left
                ' as it is.
                If _hasCanceled Then
                    _hasCanceled = False
                    _selectionChangeCommitted = False
                    ' キャンセルされた場合、直前の選択に戻す
                    CmbModeHenshu.SelectedIndex = _preModeHenshu
                    Exit Sub
                End If

                ' On error, _gamenLoad is set back to True and the mode change is abandoned
                ' without reloading.
                If _hasError Then
                    _gamenLoad = True
                    _selectionChangeCommitted = False
                    Exit Sub
                End If

                ''2019/09/04 タスク【第１回不具合】No.270 ADD Start
                If CmbModeHenshu.SelectedIndex = 1 Then
                    ' Index 1 maps to mode 1 and index 2 to mode 2. Any other index, including 0
                    ' or -1, maps to mode 0.
                    _gmhjMode = 1
                ElseIf CmbModeHenshu.SelectedIndex = 2 Then
                    _gmhjMode = 2
                Else
                    _gmhjMode = 0
                End If
                ''2019/09/04 タスク【第１回不具合】No.270 ADD End

                BRASession.SetAttribute("NCJ.IF_ShokiHyoji", False)
                ' These session attributes are written before BB01Form_Load is called at the end
                ' of this handler.
                BRASession.SetAttribute("NCJ.IF_GamenHyojiMode", CmbModeHenshu.SelectedIndex)

                ''2019/09/04 タスク【第１回不具合】No.262 ADD Start
                BRASession.SetAttribute("NCJ.IF_GamenHyojiJun", CmbHyojiJun.SelectedIndex)
                ''2019/09/04 タスク【第１回不具合】No.262 ADD End

                If TblSwkList.SelectedRows.Count > 0 Then
                    '前回の編集モード＝新規 かつ 選択データ＝登録開始行以降の場合
                    If _preModeHenshu = 0 AndAlso TblSwkList.SelectedRows(0).Index >= _torokukaishiGyo Then
                        ' If the previous mode was 0 and the selected row is at or after
                        ' _torokukaishiGyo, no voucher number is remembered. Otherwise the
                        ' displayed number of the first selected row is kept.
                        _preSelectDenpNo = ""
                    Else
                        _preSelectDenpNo = CType(TblSwkList.SelectedRows(0).Cells("TbcDenpNo").EditedFormattedValue, String)
                    End If
                End If

                ' The flag is raised before the grid is rebuilt, so events fired by the reload
                ' cannot re-enter this handler.
                _selectionChangeCommitted = True

                'データをクリア
                TmpTblSwkList = New TmpTblSwkList
                ' The order matters: a fresh template object is created, the rows are cleared,
                ' then the template is assigned, the grid is resized, and the whole load routine
                ' is re-run with Nothing arguments.
                TblSwkList.Rows.Clear()

                'レイアウトを変更
                TblSwkList.Template = TmpTblSwkList
                BRACommonPlayer.ResizeMultiRow(TblSwkList)
                BB01Form_Load(Nothing, Nothing)

            Catch ex As Exception
                ' Errors are logged and shown through the exception handler instead of being
                ' rethrown, because this is a UI event.
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                ' This check realigns the combo with _gmhjMode. For example, if the handler is
                ' entered with index -1, the mode becomes 0 and the combo is set to 0. If it is
                ' entered with index 2 and exits early while _gmhjMode still holds 0, the combo is
                ' reset to 0.
                If _Pre_CmbModeHenshu_Value <> _gmhjMode Then
                    _Pre_CmbModeHenshu_Value = _gmhjMode
                    CmbModeHenshu.SelectedIndex = _gmhjMode
                End If
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub
        '2019/09/04 タスク【第１回不具合】No.194 ADD End

        Private Sub CmbModeHenshu_Leave(sender As System.Object, e As System.EventArgs) Handles CmbModeHenshu.Leave
            Dim methodName As String = MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' A change that reached the combo without a committed selection is handled when
                ' focus leaves. The commit handler is replayed with Nothing arguments. This
                ' handler does not update _preModeHenshu itself.
                If _preModeHenshu <> CmbModeHenshu.SelectedIndex Then
                    CmbModeHenshu_SelectionChangeCommitted(Nothing, Nothing)
                End If

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub


        Private Sub CmbHyojiJun_Leave(sender As System.Object, e As System.EventArgs) Handles CmbHyojiJun.Leave
            Dim methodName As String = MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' The order-change handler is replayed, and then _preHyojiJun is updated so that a
                ' second Leave with the same index does nothing.
                If _preHyojiJun <> CmbHyojiJun.SelectedIndex Then
                    CmbHyojiJun_SelectionChangeCommitted(Nothing, Nothing)
                    _preHyojiJun = CmbHyojiJun.SelectedIndex
                End If

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub


        ''' <summary>
        ''' 登録・削除・修正ボタンでの必須入力チェック
        ''' </summary>
        ''' <param name="startNum">対象行Index</param>
        ''' <param name="endNum">対象行Index</param>
        Private Function CheckOnBtnTorokuSakujoShusei(ByVal startNum As Integer, ByVal endNum As Integer) As Boolean
            ' Rows from startNum to endNum are checked inclusive, so the indexes must exist in
            ' TblSwkList. If startNum is greater than endNum, the loop does not run and the
            ' function returns True.
            Dim methodName As String = MethodBase.GetCurrentMethod().Name

            ' 伝票日付（画面）
            Dim dataDate As DateTime = New DateTime

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                'チェック対象行Index
                For rowIndex As Integer = startNum To endNum
                    Dim row As Row = TblSwkList.Rows(rowIndex)

                    'MULTiROW.TAG設定
                    Dim tagInfo As MultiRowTagInfoSwk
                    ' The Tag must be a MultiRowTagInfoSwk. Only rows flagged IsChanged are
                    ' checked, and all other rows pass.
                    tagInfo = DirectCast(row.Tag, MultiRowTagInfoSwk)

                    ' 更新の場合
                    If tagInfo.IsChanged Then

                        Dim swk As T001_swk = tagInfo.Swk

                        ' 修正回数上限
                        Dim msgCdZenkuTanIrr As Integer = 9
                        ' With 9 or more corrections (e.g. Shse_cnt = 9), the warning AZM024W is
                        ' shown, the date cell is focused and the row's IsChanged flag is cleared.
                        ' The function does not return here, so the date checks below still run
                        ' for that row.
                        If swk.Shse_cnt >= msgCdZenkuTanIrr Then
                            BRAMsgBox.Show(Me, "AZM024W", New String() {ConverNullToEmpty(swk.Dnpy_main_no)})
                            TblSwkList.CurrentCellPosition = New CellPosition(rowIndex, "TbcDenpdateYear")
                            TblSwkList.BeginEdit(False)
                            DirectCast(row.Tag, MultiRowTagInfoSwk).IsChanged = False
                        End If

                        '伝票日付（年,月,日）取得
                        Dim sb As New System.Text.StringBuilder
                        ' The year is taken from EditedFormattedValue, while the month and day are
                        ' taken from Value.
                        sb.Append(NXStringUtil.Trim(ConverNullToEmpty(row.Cells("TbcDenpdateYear").EditedFormattedValue)))
                        sb.Append("/")
                        sb.Append(NXStringUtil.Trim(ConverNullToEmpty(row.Cells("TbcDenpdateMonth").Value)))
                        sb.Append("/")
                        sb.Append(NXStringUtil.Trim(ConverNullToEmpty(row.Cells("TbcDenpdateDay").Value)))
                        dataDate = DateTime.Parse(sb.ToString)
                        '伝票番号(画面)
                        Dim denpNo As String = NXStringUtil.Trim(ConverNullToEmpty(row.Cells("TbcDenpNo").EditedFormattedValue))

                        Dim commonPLayer As New NichijouCommonPLayer

                        ' 開始日（MIN）より小さい場合
                        If dataDate < _khnjhTbl.Kaiszndksete_date OrElse
                            dataDate > commonPLayer.add3Month(_khnjhTbl.Kaikkknend_date) Then
                            BRAMsgBox.Show(Me, "AZM028E", New String() {denpNo})
                            TblSwkList.CurrentCellPosition = New CellPosition(rowIndex, "TbcDenpdateYear")
                            TblSwkList.BeginEdit(False)
                            Return False
                        End If

                        ' 会計期間の終了日をまたいで伝票日付を変更した場合
                        If (swk.Denp_date <= _khnjhTbl.Kaikkknend_date AndAlso dataDate > _khnjhTbl.Kaikkknend_date) OrElse
                            (swk.Denp_date > _khnjhTbl.Kaikkknend_date AndAlso dataDate <= _khnjhTbl.Kaikkknend_date) Then
                            BRAMsgBox.Show(Me, "AZM055E", New String() {denpNo})
                            TblSwkList.CurrentCellPosition = New CellPosition(rowIndex, "TbcDenpdateYear")
                            TblSwkList.BeginEdit(False)
                            Return False
                        End If


                    End If
                Next
                ' True is reached only when every changed row in the range passes all checks.
                Return True

            Catch ex As Exception
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Function

        ''' <summary>
        ''' 登録・削除・修正ボタンでの必須入力チェック
        ''' </summary>
        ''' <param name="startNum">対象行Index</param>
        ''' <param name="endNum">対象行Index</param>
        Private Function CheckOnBtnTorokuSakujoToroku(ByVal startNum As Integer, ByVal endNum As Integer) As Boolean
            Dim methodName As String = MethodBase.GetCurrentMethod().Name

            ' 伝票日付（画面）
            Dim dataDate As DateTime = New DateTime

            Dim denpDate3 As DateTime = New DateTime

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                Dim commonPLayer As New NichijouCommonPLayer
                ' The input limit is computed once before the loop, since it depends only on the
                ' period end.
                denpDate3 = commonPLayer.add3Month(_khnjhTbl.Kaikkknend_date)

                'チェック対象行Index
                For rowIndex As Integer = startNum To endNum
                    Dim row As Row = TblSwkList.Rows(rowIndex)

                    'MULTiROW.TAG設定
                    Dim tagInfo As MultiRowTagInfoSwk
                    tagInfo = DirectCast(row.Tag, MultiRowTagInfoSwk)

                    ' 更新の場合
                    If tagInfo.IsChanged Then

                        ' 伝票日付（年,月,日）取得
                        Dim sb As New System.Text.StringBuilder
                        sb.Append(NXStringUtil.Trim(ConverNullToEmpty(row.Cells("TbcDenpdateYear").EditedFormattedValue)))
                        sb.Append("/")
                        sb.Append(NXStringUtil.Trim(ConverNullToEmpty(row.Cells("TbcDenpdateMonth").Value)))
                        sb.Append("/")
                        sb.Append(NXStringUtil.Trim(ConverNullToEmpty(row.Cells("TbcDenpdateDay").Value)))
                        dataDate = DateTime.Parse(sb.ToString)

                        ' 伝票番号(画面)
                        Dim denpNo As String = NXStringUtil.Trim(ConverNullToEmpty(row.Cells("TbcDenpNo").EditedFormattedValue))

                        ' 開始日（MIN）より小さい場合
                        If dataDate < _khnjhTbl.Kaiszndksete_date OrElse dataDate > denpDate3 Then
                            BRAMsgBox.Show(Me, "AZM028E", New String() {denpNo})
                            TblSwkList.CurrentCellPosition = New CellPosition(rowIndex, "TbcDenpdateYear")
                            TblSwkList.BeginEdit(False)
                            Return False
                        End If

                        '伝票日付が会計期間内で、伝票採番番号が上限を超える場合
                        If (dataDate >= _khnjhTbl.Kaiszndksete_date.Value AndAlso dataDate <= _khnjhTbl.Kaikkknend_date.Value) AndAlso
                            _khnjhTbl.Dnpysiban_no > NCJConst.NCJ_MAX_SWK_COUNT Then
                            BRAMsgBox.Show(Me, "AZM027E", New String() {ConverNullToEmpty(NCJConst.NCJ_MAX_SWK_COUNT)})
                            Return False
                        ElseIf dataDate > _khnjhTbl.Kaikkknend_date.Value AndAlso dataDate <= denpDate3 Then
                            '伝票日付が会計期間の最終日より後 でかつ入力限界日以前であった場合
                            If _khnjhTbl.Dnpysiban_jnd_no > NCJConst.NCJ_MAX_SWK_COUNT Then
                                '次年度分の伝票採番番号が上限を超える場合
                                BRAMsgBox.Show(Me, "AZM027E", New String() {ConverNullToEmpty(NCJConst.NCJ_MAX_SWK_COUNT)})
                                Return False
                            End If
                        End If

                    End If
                Next
                ' True is reached only when every changed row in the range passes all checks.
                Return True

            Catch ex As Exception
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Function

    End Class

End Namespace
