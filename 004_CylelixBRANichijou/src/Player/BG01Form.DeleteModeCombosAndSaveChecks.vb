' Deletes whole slips chosen in the TblSkjmtList grid, reacts to the display-order and
' display-mode combo boxes, and checks edited or new rows before they are saved. Both combo
' handlers follow the same order: SelectionChangeCommitted forwards to the Validated handler,
' which confirms pending edits through HenkoKakunin, stores the choice in BRASession and reloads
' the form through BG01Form_Load. The shared state is _gmhjJun and _gmhjMode (the committed
' choices), the _Pre_ values, and the *ChangeFinished flags that keep a pass from running while
' another is active. The check functions return False at the first failing row, after showing a
' message and usually moving the cursor to that row's year cell.
Imports System.Text
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player
Partial Public Class BG01Form
    Inherits BRABusinessBaseForm

#Region "カスタムメンバ"
    '------------------------------------------------------------------------------------
    'カスタムメンバ
    '------------------------------------------------------------------------------------
    '全般

    '------------------------------------------------------------------------------------
#End Region

#Region "イベント"
    '------------------------------------------------------------------------------------
    'イベント
    '------------------------------------------------------------------------------------
    ''' <summary>
    ''' 選択伝票行を削除する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TorokuSakujoSakujoMode()

        ' The method object is captured only so that the start and end log entries carry this
        ' method's name.
        Dim objMeth As Reflection.MethodBase = Reflection.MethodBase.GetCurrentMethod()

        Try
            _logger.WriteInfoLog(objMeth.Name, "METHOD_START", Nothing, Nothing)

            'ローカル変数の宣言
            Dim selectSwkList As New List(Of T001_swk)              '削除項目を格納リスト
            ' Reused for each selected row; it holds the slip line stored in that row's Tag.
            Dim cnj As New T001_swk                                 '条件式に用いる
            Dim selectedAllWkRow As Row                             '制御処理のタグをもつ行
            ' Scratch list that receives each query result in both loops below.
            Dim wkmkList As New List(Of T001_swk)
            Dim nchjCmmn As NichijouCommonFLayer

            '同一伝票行の取得
            For i As Integer = 0 To Me.TblSkjmtList.SelectedRows.Count - 1

                '条件式を実行
                cnj = New T001_swk

                'タグをもつ行に切り替え
                selectedAllWkRow = Me.TblSkjmtList.SelectedRows(i)

                'オプジェクトの型付け
                cnj = CType(CType(selectedAllWkRow, Section).Tag, MultiRowTagInfoSwkRow).Swk

                'オプジェクトわたし
                wkmkList = (From cnk As T001_swk In selectSwkList
                           Where cnk.Dnpy_main_no = cnj.Dnpy_main_no).ToList

                ' Only the first selected row of each slip main number is kept. Selecting lines of
                ' slips A, A and B gives the list [A, B], so each slip is handled once.
                If wkmkList.Count = 0 Then

                    selectSwkList.Add(cnj)

                End If

            Next i


            ' Collects every line in _swkList whose Dnpy_main_no matches a chosen slip, so the
            ' deletion covers whole slips and not only the highlighted rows.
            Dim swklst As New List(Of T001_swk)
            '行の抽出
            For i As Integer = 0 To selectSwkList.Count - 1

                '条件式を実行
                cnj = selectSwkList(i)

                'オプジェクトの型付け
                wkmkList = (From cnk As T001_swk In _swkList
                            Where cnk.Dnpy_main_no = cnj.Dnpy_main_no).ToList

                Dim wk As T001_swk
                ' Copies each matching line; a slip with three lines in _swkList adds three
                ' entries.
                For Each wk In wkmkList
                    swklst.Add(wk)
                Next
            Next i

            nchjCmmn = New NichijouCommonFLayer

            ' All the collected lines go to DeleteSwk in a single call, together with _knjkmkList;
            ' this method does not refresh the grid itself.
            nchjCmmn.DeleteSwk(swklst, _knjkmkList)


        Catch ex As Exception
            ' Rethrows unchanged so the caller handles the failure; the Finally still writes the
            ' end log.
            Throw
        Finally
            _logger.WriteInfoLog(objMeth.Name, "METHOD_END", Nothing, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' 表示順変更コントロールの判定
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub _
    CmbHyojiJun_SelectionChangeCommitted _
    (ByVal sender As Object, ByVal e As EventArgs) _
    Handles CmbHyojiJun.SelectionChangeCommitted

        'ローカル変数の宣言
        Dim objMeth As Reflection.MethodBase = Reflection.MethodBase.GetCurrentMethod()

        Try
            _logger.WriteInfoLog(objMeth.Name, "METHOD_START", Nothing, Nothing)

            ' Forwards only when no earlier pass of CmbHyojiJun_Validated is still running. A
            ' committed selection is then handled at once instead of waiting for focus to leave
            ' the combo.
            If (_CmbHyojiJunChangeFinished) Then
                'ﾌﾗｸﾞ無の場合
                CmbHyojiJun_Validated(sender, e)
            End If

        Catch ex As Exception

            ' Being an event handler, it logs the exception under ZZM499E and shows it through
            ' BRAExceptionHandler instead of rethrowing.
            _logger.WriteErrorLog(objMeth.Name, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(objMeth.Name, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 表示順変更コントロール会計期間切り替え
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub CmbHyojiJun_Validated(ByVal sender As Object, ByVal e As EventArgs) _
    Handles CmbHyojiJun.Validated

        'ローカル変数の宣言
        Dim objMeth As Reflection.MethodBase = Reflection.MethodBase.GetCurrentMethod()

        Try
            ' The current index is recorded before any early return, because the Finally block
            ' compares it with _gmhjJun.
            _logger.WriteInfoLog(objMeth.Name, "METHOD_START", Nothing, Nothing)
            'ロード時の値を一時保持
            _Pre_CmbHyojiJun_Value = Me.CmbHyojiJun.SelectedIndex
            'ロード中判定
            If _isLoad Then

                ' Even on this return the Finally runs, so during load the combo is still forced
                ' back to _gmhjJun if its index differs.
                Return

            End If
            If (_CmbHyojiJunChangeFinished = True) Then
                'ﾌﾗｸﾞ無の場合は処理続行
            Else
                ' A pass is already in progress, so this call does nothing. The Finally still sets
                ' the flag back to True.
                Return
            End If

            ' Cleared for the rest of this pass, including the form reload below. The Finally
            ' restores it on every exit path.
            _CmbHyojiJunChangeFinished = False

            ' Choosing the order already in effect reloads nothing.
            If (CmbHyojiJun.SelectedIndex = Me._gmhjJun) Then

                '前回と同じ選択の場合
                Return

            End If

            ' Both flags are reset before HenkoKakunin so that the checks below only see values
            ' set during this pass.
            _hasError = False

            _gamenLoaded = False

            ' After this returns, _hasCanceled or _hasError decides whether the new order is kept.
            Call HenkoKakunin()

            If _hasCanceled Then

                ' Reset so the next change starts clean.
                _hasCanceled = False
                'コンボボックスを元に戻す
                Me.CmbHyojiJun.SelectedIndex = _gmhjJun
                ' The Finally then sees _Pre_CmbHyojiJun_Value (the new index) differ from
                ' _gmhjJun (the old one) and resets the combo again, which is harmless.
                Return

            End If
            If _hasError Then
                'コンボボックス生成エラー時の処理
                Me.CmbHyojiJun.SelectedIndex = _gmhjJun
                Return

            End If
            ' The new order is committed only after confirmation raised no cancel and no error.
            Me._gmhjJun = CmbHyojiJun.SelectedIndex

            ' The reload reads the display order from this session key.
            BRASession.SetAttribute _
            ("NCJ.IF_GamenHyojiJun", Me._gmhjJun)

            ' Only index 1 sets the flag to 1 and stores it. Other indexes leave both the field
            ' and its session value as they were.
            If Me.CmbHyojiJun.SelectedIndex = 1 Then
                Me._gekkeihyojiflg = 1
                BRASession.SetAttribute _
                ("NCJ.IF_GekkeihyojiFlg", Me._gekkeihyojiflg)
            End If
            ' Stored as False before the reload.
            BRASession.SetAttribute _
            ("NCJ.IF_ShokiHyoji", False)

            ' Reloads the whole form with no sender or args while _CmbHyojiJunChangeFinished is
            ' still False.
            Call BG01Form_Load(Nothing, Nothing)

        Catch ex As Exception

            _logger.WriteErrorLog(objMeth.Name, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)

        Finally
            '表示順Changedコントロールの終了フラグを更新する
            Me._CmbHyojiJunChangeFinished = True

            ' Example: _gmhjJun is 0, the user picks 2 and then cancels. _Pre becomes 2 while
            ' _gmhjJun stays 0, so both are set back to 0. On success both are 2 and nothing
            ' changes.
            If Me._Pre_CmbHyojiJun_Value _
            <> Me._gmhjJun Then

                Me._Pre_CmbHyojiJun_Value = Me._gmhjJun
                Me.CmbHyojiJun.SelectedIndex = Me._gmhjJun

            End If

            _logger.WriteInfoLog(objMeth.Name, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' [画面]表示モード　判定
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub _
    CmbModeHenshu_SelectionChangeCommitted _
    (ByVal sender As Object, ByVal e As EventArgs) _
    Handles CmbModeHenshu.SelectionChangeCommitted

        'ローカル変数の宣言
        Dim objMeth As Reflection.MethodBase = Reflection.MethodBase.GetCurrentMethod()

        Try
            _logger.WriteInfoLog(objMeth.Name, "METHOD_START", Nothing, Nothing)

            ' Same guard as the order combo: forwards only when no mode change is in progress.
            If (Me._CmbModeHenshuChangeFinished) Then
                'ﾌﾗｸﾞ無の場合
                Call CmbModeHenshu_Validated(sender, e)
            End If

        Catch ex As Exception

            ' Logged and shown rather than rethrown, since this is an event handler.
            _logger.WriteErrorLog(objMeth.Name, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(objMeth.Name, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' [画面]表示モード
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub CmbModeHenshu_Validated(ByVal sender As Object, ByVal e As EventArgs) _
    Handles CmbModeHenshu.Validated

        'ローカル変数の宣言
        Dim objMeth As Reflection.MethodBase = Reflection.MethodBase.GetCurrentMethod()

        Try
            ' Recorded first because the Finally compares it with _gmhjMode, including after the
            ' early returns.
            _logger.WriteInfoLog(objMeth.Name, "METHOD_START", Nothing, Nothing)
            'ロード時の値を一時保持
            _Pre_CmbModeHenshu_Value = CmbModeHenshu.SelectedIndex
            'ロード中判定
            If _isLoad Then

                ' Return from Try still runs the Finally, so during load the combo is reset to
                ' _gmhjMode if its index differs.
                Return

            End If
            'フラグ確認
            If _CmbModeHenshuChangeFinished Then
                'ﾌﾗｸﾞ無の場合
            Else
                ' Exit Sub still runs the Finally, which sets the flag back to True.
                Exit Sub
            End If

            ' Cleared for the rest of the pass, including the reload at the end.
            _CmbModeHenshuChangeFinished = False

            ' Choosing the mode already in effect does nothing.
            If CmbModeHenshu.SelectedIndex = Me._gmhjMode Then

                '前回と同じ選択の場合
                Exit Sub

            End If

            'エラー情報初期化
            _hasError = False

            ' Reset before HenkoKakunin so the later checks only reflect this pass.
            _gamenLoaded = False

            Call HenkoKakunin()

            If _hasCanceled Then

                ' Reset so the next change starts clean. The combo is then put back to the
                ' previous mode.
                Me._hasCanceled = False
                'コンボボックスを元に戻す
                Me.CmbModeHenshu.SelectedIndex = Me._gmhjMode
                Exit Sub

            End If
            If _hasError Then
                'コンボボックス生成エラー時の処理
                Me.CmbModeHenshu.SelectedIndex = Me._gmhjMode
                ' Leaves _gmhjMode unchanged; the Finally sets the combo back to it.
                Exit Sub

            End If

            '画面表示モードにより分岐
            If CmbModeHenshu.SelectedIndex = 1 Then

                ' Indexes 1 and 2 map directly to modes 1 and 2.
                Me._gmhjMode = 1

            ElseIf Me.CmbModeHenshu.SelectedIndex = 2 Then

                Me._gmhjMode = 2

            Else
                ' Any other index, including 0 or -1, becomes mode 0. Only this branch clears
                ' _preSelectDenpNo.
                Me._gmhjMode = 0
                '選択伝票番号を空にする
                _preSelectDenpNo = ""

            End If

            ' The reload reads the mode from this session key.
            BRASession.SetAttribute _
            ("NCJ.IF_GamenHyojiMode", Me._gmhjMode)

            BRASession.SetAttribute _
            ("NCJ.IF_ShokiHyoji", False)

            ' Reloads the whole form in the new mode while the change flag is still False.
            Call BG01Form_Load(Nothing, Nothing)

        Catch ex As Exception

            _logger.WriteErrorLog(objMeth.Name, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)

        Finally
            '前回の画面表示モードより違う場合には値を保存する
            If (Me._Pre_CmbModeHenshu_Value _
            <> Me._gmhjMode) Then
                ' Keeps the combo and the saved value in line with the committed mode. For
                ' example, a cancelled switch from 0 to 2 puts the combo back to 0.
                Me._Pre_CmbModeHenshu_Value _
                = Me._gmhjMode
                Me.CmbModeHenshu.SelectedIndex _
                = Me._gmhjMode
            End If

            _logger.WriteInfoLog(objMeth.Name, "METHOD_END", Nothing, Nothing)
            ' Restored last and on every exit path, including the early Exit Sub returns, so the
            ' next committed selection is processed.
            Me._CmbModeHenshuChangeFinished = True

        End Try

    End Sub
    '------------------------------------------------------------------------------------
#End Region

#Region "メソッド"
    '------------------------------------------------------------------------------------
    'メソッド
    '------------------------------------------------------------------------------------


    ''' <summary>
    ''' 登録・削除モード時の判定処理
    ''' </summary>
    ''' <param name="startNum">入力データ開始行</param>
    ''' <param name="endNum">入力データ終了行</param>
    ''' <returns>判定結果</returns>
    ''' <remarks></remarks>
    Private Function CheckOnBtnTorokuSakujoShusei(ByVal startNum As Integer, _
                                                  ByVal endNum As Integer) As Boolean

        'ローカル変数の宣言
        Dim objMeth As Reflection.MethodBase = Reflection.MethodBase.GetCurrentMethod()
        ' Rows startNum through endNum are checked inclusively. Rows whose Tag is not marked
        ' IsChanged are skipped entirely.
        Dim curRow As Row
        Dim denpdate As DateTime = Nothing
        Dim denpNo As String

        Dim errCellPosition As CellPosition                 '処理中行
        Try
            _logger.WriteInfoLog(objMeth.Name, "METHOD_START", Nothing, Nothing)

            For dataCount As Integer = startNum To endNum

                '処理中行の特定
                curRow = Me.TblSkjmtList.Rows(dataCount)

                ' The trimmed slip number is used only as the message parameter.
                denpNo = NXStringUtil.Trim(ConverNullToEmpty(CType(curRow, Section).Cells("TbcDenpNo").EditedFormattedValue))

                If CType(CType(curRow, Section).Tag, MultiRowTagInfoSwkRow).IsChanged Then

                    '処理中のデータ
                    Dim curData As T001_swk = CType(CType(curRow, Section).Tag, MultiRowTagInfoSwkRow).Swk

                    '再仕訳確認
                    If curData.Shse_cnt >= 9 Then

                        'AZM048W
                        Call BRAMsgBox.Show(Me, "AZM048W", ConverNullToEmpty(curData.Dnpy_main_no))
                        ' After the AZM048W warning (Shse_cnt of 9 or more), the cursor goes to
                        ' the year cell and the changed mark is cleared. The loop does not return,
                        ' so this row's date checks below still run and can still fail.
                        errCellPosition = New CellPosition(dataCount, "TbcDenpdateYear")
                        Me.TblSkjmtList.CurrentCellPosition = errCellPosition
                        Me.TblSkjmtList.BeginEdit(False)

                        '変更レ点を戻す
                        CType(CType(curRow, Section).Tag, MultiRowTagInfoSwkRow).IsChanged = False

                    End If


                    '入力行の伝票日付の使用
                    Dim strBuf As New System.Text.StringBuilder
                    ' The year comes from EditedFormattedValue, so text still being typed counts.
                    ' Month and day come from the committed Value.
                    strBuf.Append(NXStringUtil.Trim(ConverNullToEmpty((CType(curRow, Section).Cells("TbcDenpdateYear").EditedFormattedValue))))
                    strBuf.Append("/")
                    strBuf.Append(NXStringUtil.Trim(ConverNullToEmpty((CType(curRow, Section).Cells("TbcDenpdateMonth").Value))))
                    strBuf.Append("/")
                    strBuf.Append(NXStringUtil.Trim(ConverNullToEmpty((CType(curRow, Section).Cells("TbcDenpdateDay").Value))))

                    ' The parts are joined as year/month/day and parsed with the current culture.
                    ' An empty or invalid part makes Parse throw, and that exception reaches the
                    ' caller through the rethrow below.
                    denpdate = DateTime.Parse(strBuf.ToString)

                    '伝票日付の範囲違反('会計期間外)を検出
                    If denpdate < _khnjhTbl.Kaiszndksete_date OrElse _
                    denpdate > _nchjCmmn.add3Month(_khnjhTbl.Kaikkknend_date.Value) Then

                        'AZM028E
                        Call BRAMsgBox.Show(Me, "AZM028E", denpNo)

                        ' Dates earlier than Kaiszndksete_date, or later than the limit add3Month
                        ' returns for Kaikkknend_date, stop the check here.
                        errCellPosition = New CellPosition(dataCount, "TbcDenpdateYear")

                        Me.TblSkjmtList.CurrentCellPosition = errCellPosition
                        Me.TblSkjmtList.BeginEdit(False)
                        ' The first failing row ends the check; later rows are not examined.
                        Return False

                    Else

                        '残高繰越済処理 START'

                        '繰越済判定
                        If (curData.Denp_date <= _khnjhTbl.Kaikkknend_date AndAlso _
                            denpdate > _khnjhTbl.Kaikkknend_date) OrElse _
                            (curData.Denp_date > _khnjhTbl.Kaikkknend_date AndAlso _
                            denpdate <= _khnjhTbl.Kaikkknend_date) Then

                            '繰越済データの変更操作
                            'AZM055E
                            Call BRAMsgBox.Show(Me, "AZM055E", denpNo)

                            ' Reached when the stored Denp_date and the edited date fall on
                            ' different sides of Kaikkknend_date. Example: stored on or before it,
                            ' edited to after it. Moving a slip across that boundary is refused
                            ' with AZM055E.
                            errCellPosition = New CellPosition(dataCount, "TbcDenpdateYear")

                            Me.TblSkjmtList.CurrentCellPosition = errCellPosition
                            Me.TblSkjmtList.BeginEdit(False)
                            Return False

                        End If
                    End If

                    'END

                End If

            Next

            ' True only when every changed row in the range passed.
            Return True

        Catch
            ' Exceptions, including a failed date parse, go to the caller unchanged.
            Throw
        Finally
            _logger.WriteInfoLog(objMeth.Name, "METHOD_END", Nothing, Nothing)
        End Try

    End Function

    ''' <summary>
    ''' 登録・削除モード時の判定処理
    ''' </summary>
    ''' <param name="startNum">入力データ開始行</param>
    ''' <param name="endNum">入力データ終了行</param>
    ''' <param name="oneLineFlg">１行のみ判断するかどうか</param>
    ''' <returns>判定結果</returns>
    ''' <remarks></remarks>
    Private Function CheckOnBtnTorokuSakujoToroku(ByVal startNum As Integer, _
                                                  ByVal endNum As Integer, _
                                                  ByVal oneLineFlg As Boolean) As Boolean

        'ローカル変数の宣言
        Dim objMeth As Reflection.MethodBase = Reflection.MethodBase.GetCurrentMethod()
        Dim curRow As Row
        Dim denpdate As DateTime = Nothing
        Dim denpNo As String
        Dim check As Boolean

        Dim errCellPosition As CellPosition                 '処理中行
        Try
            _logger.WriteInfoLog(objMeth.Name, "METHOD_START", Nothing, Nothing)

            ' In mode 0 without oneLineFlg, the range starts at _torokukaishiGyo instead of the
            ' caller's startNum.
            If _gmhjMode = 0 AndAlso Not oneLineFlg Then
                startNum = _torokukaishiGyo
                If (startNum < endNum) Then
                    ' Scans from the last row down to startNum+1. A row counts as empty when every
                    ' cell except TbcDenpNo trims to empty. Trailing empty rows lose their changed
                    ' mark, and the first non-empty row found becomes endNum. Example: RowCount
                    ' 10, startNum 3, rows 9 and 8 empty, row 7 filled: rows 9 and 8 are unmarked
                    ' and endNum becomes 7.
                    For i As Integer = TblSkjmtList.RowCount - 1 To startNum + 1 Step -1
                        For c As Integer = 0 To CType(TblSkjmtList.Rows(i), Section).Cells.Count - 1
                            check = True
                            If CType(TblSkjmtList.Rows(i), Section).Cells(c).Name <> "TbcDenpNo" Then
                                If Not "".Equals(NXStringUtil.Trim(ConverNullToEmpty(CType(TblSkjmtList.Rows(i), Section).Cells(c).EditedFormattedValue))) Then
                                    check = False
                                    endNum = i
                                    Exit For
                                End If
                            End If

                        Next
                        If check = False Then
                            ' Stops at the first row with data, leaving that row and the rows
                            ' above it untouched.
                            Exit For
                        End If
                        '変更レ点を戻す
                        CType(CType(TblSkjmtList.Rows(i), Section).Tag, MultiRowTagInfoSwkRow).IsChanged = False
                    Next
                Else
                    ' When startNum is not below endNum, the start row is marked changed so that
                    ' the loop below checks it.
                    CType(CType(TblSkjmtList.Rows(startNum), Section).Tag, MultiRowTagInfoSwkRow).IsChanged = True

                End If
            End If

            ' The common checks see the range after the adjustment above. Their failure also sets
            ' _hasError for the caller.
            Dim kyotsuChk As Boolean = CheckOnBtnTorokuSakujoKyotsu(startNum, endNum, oneLineFlg)

            If kyotsuChk = False Then
                _hasError = True
                Return False
            End If

            Dim kaikkknYMD As DateTime

            ' The upper date limit is computed once for all rows.
            kaikkknYMD = _nchjCmmn.add3Month(_khnjhTbl.Kaikkknend_date.Value)

            ' Only rows marked IsChanged are checked, so the trailing empty rows unmarked above
            ' are skipped.
            For dataCount As Integer = startNum To endNum

                '処理中行の特定
                curRow = Me.TblSkjmtList.Rows(dataCount)

                denpNo = NXStringUtil.Trim(ConverNullToEmpty(CType(curRow, Section).Cells("TbcDenpNo").EditedFormattedValue))

                If CType(CType(curRow, Section).Tag, MultiRowTagInfoSwkRow).IsChanged Then

                    '入力行の伝票日付の使用
                    Dim strBuf As New System.Text.StringBuilder
                    ' The date is built as in CheckOnBtnTorokuSakujoShusei: the year from the
                    ' edited text, the month and day from Value.
                    strBuf.Append(NXStringUtil.Trim(ConverNullToEmpty(CType(curRow, Section).Cells("TbcDenpdateYear").EditedFormattedValue)))
                    strBuf.Append("/")
                    strBuf.Append(NXStringUtil.Trim(ConverNullToEmpty(CType(curRow, Section).Cells("TbcDenpdateMonth").Value)))
                    strBuf.Append("/")
                    strBuf.Append(NXStringUtil.Trim(ConverNullToEmpty(CType(curRow, Section).Cells("TbcDenpdateDay").Value)))

                    denpdate = DateTime.Parse(strBuf.ToString)

                    '伝票日付の範囲違反('会計期間外)を検出
                    If denpdate < _khnjhTbl.Kaiszndksete_date OrElse _
                    denpdate > kaikkknYMD Then

                        'AZM028E
                        Call BRAMsgBox.Show(Me, "AZM028E", denpNo)

                        ' Out-of-range dates move the cursor to the year cell before returning
                        ' False.
                        errCellPosition = New CellPosition(dataCount, "TbcDenpdateYear")

                        Me.TblSkjmtList.CurrentCellPosition = errCellPosition
                        Me.TblSkjmtList.BeginEdit(False)
                        Return False

                    Else

                        '残高繰越済処理 START'

                        '繰越済判定
                        If (denpdate >= _khnjhTbl.Kaiszndksete_date.Value) AndAlso _
                                (denpdate <= _khnjhTbl.Kaikkknend_date.Value) AndAlso _
                                (_khnjhTbl.Dnpysiban_no > 32734) Then

                            'AZM027E
                            Call BRAMsgBox.Show(Me, "AZM027E", ConverNullToEmpty(32734))
                            ' A date inside the current period is refused when Dnpysiban_no
                            ' exceeds 32734. AZM027E shows 32734 as its parameter. Unlike the date
                            ' errors, the cursor is not moved.
                            Return False

                        ElseIf (denpdate > _khnjhTbl.Kaikkknend_date.Value) AndAlso _
                                (denpdate <= kaikkknYMD) AndAlso _
                                (_khnjhTbl.Dnpysiban_jnd_no > 32734) Then

                            'AZM027E
                            Call BRAMsgBox.Show(Me, "AZM027E", ConverNullToEmpty(32734))
                            ' A date after Kaikkknend_date, up to the limit, is checked against
                            ' Dnpysiban_jnd_no instead, with the same 32734 threshold.
                            Return False

                        End If
                    End If

                    'END

                End If
            Next

            ' True only when every changed row passed the date and count checks.
            Return True

        Catch
            Throw
        Finally
            _logger.WriteInfoLog(objMeth.Name, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' 登録・削除モード時の判定処理
    ''' </summary>
    ''' <returns>判定結果</returns>
    ''' <remarks></remarks>
    Private Function CheckOnBtnTorokuSakujoTorokuEdition() As Boolean

        'ローカル変数の宣言
        Dim objMeth As Reflection.MethodBase = Reflection.MethodBase.GetCurrentMethod()
        Dim edtnCheck As New EditionCheck
        Dim trialEdition As Boolean
        Dim errCellPosition As CellPosition                 '処理中行
        Try
            _logger.WriteInfoLog(objMeth.Name, "METHOD_START", Nothing, Nothing)

            ' The limit applies to the sum of the two counters and only in the trial edition.
            Dim maxCount As Integer = 101

            trialEdition = edtnCheck.GetTrialEdition()
            If trialEdition Then

                ' Example: 60 + 42 = 102 exceeds 101 and is refused; 60 + 41 = 101 passes. The
                ' cursor goes to the year cell of row _torokukaishiGyo.
                If (_khnjhTbl.Dnpysiban_no + _khnjhTbl.Dnpysiban_jnd_no) > maxCount Then
                    Call BRAMsgBox.Show(Me, "AZM006E")
                    errCellPosition = New CellPosition(_torokukaishiGyo, "TbcDenpdateYear")
                    Me.TblSkjmtList.CurrentCellPosition = errCellPosition
                    Me.TblSkjmtList.BeginEdit(False)
                    Return False
                End If
            End If

            ' Outside the trial edition this check always passes.
            Return True

        Catch
            Throw
        Finally
            _logger.WriteInfoLog(objMeth.Name, "METHOD_END", Nothing, Nothing)
        End Try

    End Function

    '------------------------------------------------------------------------------------
#End Region

End Class
End Namespace
