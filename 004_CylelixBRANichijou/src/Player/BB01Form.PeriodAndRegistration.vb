' Renumbers voucher numbers on the journal grid, opens the subject selection dialog for a chosen
' period, and handles the register button by checking the grid and then inserting, updating or
' deleting journal rows. The register handler picks its checks and its action from _preModeHenshu
' (0, 1, or anything else), fills _changedRow, and only then calls TorokuSakujoTorokuMode or
' TorokuSakujoShuseiMode, which read that list. Those two build one T001_swk per changed row and
' pass the whole list with _khnjhTbl to NichijouCommonFLayer in a single call. _hasError, set when
' the register checks fail, is later read by BtnSetteiKikan_Click. Values for the next
' BB01Form_Load and for FK01Form travel through BRASession keys.
Imports System.Text
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
Partial Public Class BB01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

    '「ロガー」
    '「画面表示モード」
    '「取得した・・・科目表」
    '「登録開始行」
    '「変更された行」
    '「変更前_モード」
    '「変更前_表示順」
    'エラー場合、「全件選択」をする
    '「画面再ロード」
    '「フラグ_コンボボックスのＳelectionChangeCommittedイベント」
    '「前に選択された伝票№枝番」
    '「「キャンセル」のフラグ」

    ''' <summary>
    ''' 「伝票№枝番」を編集する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ResetDnpyNo()

        ' Uses two running counters: rows dated on or before _khnjhTbl.Kaikkknend_date take
        ' numbers from the first, later rows from the second, and each counter moves up by one
        ' only when it is used.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim denpKai As Integer = 0
        Dim denpKyu As Integer = 0
        Dim denpDate As Date

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            '開始順番のデータをセット
            denpKai = _khnjhTbl.Dnpysiban_no
            ' Example: Dnpysiban_no = 10 and Dnpysiban_jnd_no = 500, with rows dated before,
            ' after, before the boundary, gives the numbers 10, 500, 11. Rows above
            ' _torokukaishiGyo are never renumbered.
            denpKyu = _khnjhTbl.Dnpysiban_jnd_no

            '「更新順の場合」、「伝票No」を表示する
            For i As Integer = _torokukaishiGyo To TblSwkList.RowCount - 1

                ' EditedFormattedValue is read so a value still being typed is counted; a null
                ' cell becomes an empty string before trimming.
                Dim dnpyYearTo As String = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.Rows(i).Cells("TbcDenpdateYear").EditedFormattedValue))
                Dim dnpyMonthTo As String = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.Rows(i).Cells("TbcDenpdateMonth").EditedFormattedValue))
                Dim dnpyDayTo As String = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.Rows(i).Cells("TbcDenpdateDay").EditedFormattedValue))
                ' A row with any blank date part is skipped, so it keeps its number and does not
                ' use up a counter value.
                If Not "".Equals(dnpyYearTo) Then

                    If Not "".Equals(dnpyMonthTo) Then

                        If Not "".Equals(dnpyDayTo) Then

                            ' A date that does not exist on the calendar, such as day 30 in
                            ' February, is compared as the first of that month; the cell itself is
                            ' left unchanged.
                            If Not DateTimeUtils.CheckDateExist(dnpyYearTo, dnpyMonthTo, dnpyDayTo) Then
                                dnpyDayTo = "01"
                            End If

                            Dim denpDateStr As StringBuilder = New StringBuilder()
                            denpDateStr.Append(dnpyYearTo)
                            denpDateStr.Append("/")
                            denpDateStr.Append(dnpyMonthTo)
                            denpDateStr.Append("/")
                            denpDateStr.Append(dnpyDayTo)
                            ' Date.Parse reads the composed "year/month/day" text and throws if it
                            ' is not a date; that exception goes to the caller through the Throw
                            ' below.
                            denpDate = Date.Parse(denpDateStr.ToString())

                            '開開ナンバー（始）の場合
                            If denpDate <= _khnjhTbl.Kaikkknend_date Then
                                '伝票No計算
                                CellUpdateDenpyoNo(i, denpKai)
                                ' The comparison includes the boundary, so a row dated exactly on
                                ' Kaikkknend_date still uses the first counter.
                                denpKai = denpKai + 1

                                '開開ナンバー（終)の場合
                            Else
                                '伝票No計算
                                CellUpdateDenpyoNo(i, denpKyu)
                                denpKyu = denpKyu + 1

                            End If
                        End If
                    End If
                End If

            Next

        Catch ex As Exception
            ' Rethrows without wrapping so the caller's handler sees the original exception; the
            ' Finally still writes the end log.
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Confirms pending changes, then, unless a cancel or an earlier register error stops it, puts
    ''' the period and caller type into BRASession, opens FK01Form, and reloads the screen if a
    ''' subject was chosen.
    ''' </summary>
    Private Sub BtnSetteiKikan_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSetteiKikan.Click

        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            '「変数_画面再ロード」がTrue
            _gamenLoad = True

            ' When the confirmation returns No, the screen is reloaded first. The cancel and error
            ' flags checked next then decide whether the dialog still opens.
            If HenkoKakunin() = DialogResult.No Then
                'Noの場合
                Call BB01Form_Load(Nothing, Nothing)
            End If

            '「キャンセル」のフラグ」
            If _hasCanceled = True Then
                '「変数_キャンセル」を「ｆａｌｓｅ」にする
                _hasCanceled = False

                'フォーカス対象コントロールがコンボボックスの場合、設定処理を行うと、
                'ＳelectionChangeCommittedイベントが発火するため、
                'そのための対応として、下記処理を実施
                _selectionChangeCommitted = False
                ' Leaving here skips the dialog; _hasCanceled has already been reset, so the next
                ' click starts fresh.
                Exit Sub
            End If

            ' _hasError is set by BB01Form_ClickBtnEnter when a check fails and cleared there on
            ' success; while it is set, the period dialog is not opened.
            If _hasError Then
                _selectionChangeCommitted = False
                Exit Sub
            End If

            'フォーカス対象コントロールがコンボボックスの場合、設定処理を行うと、
            'ＳelectionChangeCommittedイベントが発火するため、
            'そのための対応として、下記処理を実施
            _selectionChangeCommitted = False

            ' The text must hold the start and end separated by a full-width tilde: the start is
            ' the text before it and the end the text after it. Without the tilde IndexOf gives
            ' -1, Substring throws, and the Catch below reports it.
            Dim pos As Integer = TxtSetteiKikan.Text.IndexOf("～")

            '期間開始日時をセッションに設定
            BRASession.SetAttribute("NCJ.IF_SetKknStrDate", DateTime.Parse(TxtSetteiKikan.Text.Substring(0, pos)))

            '期間終了日時をセッションに設定
            BRASession.SetAttribute("NCJ.IF_SetKknEndDate", DateTime.Parse(TxtSetteiKikan.Text.Substring(pos + 1)))

            '出力区分
            '（呼び出し元が月次、日記、日計表か、年次か、メニューか
            '　のいずれであるのかを判定するためのデータ。
            '　月次、日記、日計表、メニュー・・・1、年次・・・2）
            BRASession.SetAttribute("NCJ.NCJ_IF_GymKbn", 2)
            '選択された科目のチェックボックスIndex退避
            Dim selKSRIdx As Integer? = CType(BRASession.GetAttribute("NCJ.IF_SelKsnSriswk"), Integer?)

            '--------------------------
            '科目選択画面を表示する
            '--------------------------

            Dim form As FK01Form = New FK01Form()
            ' ShowDialog blocks until FK01Form closes; the result is read back only through the
            ' NCJ.IF_SelKsnSriswk session key.
            form.ShowDialog()
            ' selKSRIdx was saved before the dialog, so if the key is empty afterwards the earlier
            ' selection is put back. Otherwise the mode and order indexes are stored so the reload
            ' can restore them.
            If BRASession.GetAttribute("NCJ.IF_SelKsnSriswk") Is Nothing Then
                '科目選択しなかった場合は、呼び出し元の前回の状態を戻す
                BRASession.SetAttribute("NCJ.IF_SelKsnSriswk", selKSRIdx)
            Else
                '科目選択した場合は、再ロードを行う

                '引継ぎデータの設定
                BRASession.RemoveAttribute("NCJ.IF_SwkHenshumotoFlg")
                'クリアボタン
                BRASession.SetAttribute("NCJ.IF_ShokiHyoji", False)
                '画面表示_モード
                BRASession.SetAttribute("NCJ.IF_GamenHyojiMode", CmbModeHenshu.SelectedIndex)
                '画面表示_順
                BRASession.SetAttribute("NCJ.IF_GamenHyojiJun", CmbHyojiJun.SelectedIndex)

                '呼び出し元再ロードを行う
                Call BB01Form_Load(Nothing, Nothing)
            End If

        Catch ex As Exception

            ' Errors are logged with code ZZM499E and passed to BRAExceptionHandler, which ends
            ' the exception here instead of rethrowing it.
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 「NCJ_相互メイン.登録ボタン」アクション
    ''' ／Click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BB01Form_ClickBtnEnter(ByVal sender As System.Object, ByVal e As EventArgs) Handles Me.ClickBtnEnter

        ' Every early exit below puts the mode and order combo boxes back to the _preModeHenshu
        ' and _preHyojiJun values and enables BtnEnter again, so the user can correct the data and
        ' retry.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '戻り値
        Dim judgeRet As Boolean

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            '「摘要名」
            Dim tykMei As String = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.CurrentRow.Cells("TbcTkyMei").EditedFormattedValue))

            ' The index of the row being edited is kept so the cursor can go back near it after
            ' the grid is reloaded.
            Dim cellDataSelectRowIdx As Integer

            'フォーカスを登録ボタンへ設定する
            BtnEnter.Focus()

            ' Focus moves to the button and EndEdit commits any open cell edit before rows are
            ' read. The description text was taken from the edited value beforehand, then written
            ' back trimmed.
            TblSwkList.EndEdit()

            '全角空白は削除せず摘要名をセット
            TblSwkList.CurrentRow.Cells("TbcTkyMei").Value = tykMei

            '登録ボタンを使用不可にする

            BtnEnter.Enabled = False

            ' 現在編集している行Indexの取得
            cellDataSelectRowIdx = TblSwkList.CurrentRow.Index


            '「更新順」で「データ」が複数行ある場合
            If _preModeHenshu = 0 AndAlso (TblSwkList.Rows.Count - _torokukaishiGyo) > 1 Then

                ' 最終行から編集した行までのチェック処理
                For i As Integer = TblSwkList.RowCount - 1 To _torokukaishiGyo + 1 Step -1

                    '「フラグ_空白」
                    ' 複数行の全てのセルが空白（全て空白行の場合）
                    Dim isRowSpace As Boolean

                    ' isRowSpace is set to True at each cell. The voucher number and the three
                    ' date cells are skipped, so a row counts as blank when every other cell trims
                    ' to empty.
                    For j As Integer = 0 To TblSwkList.Rows(i).Cells.Count - 1

                        ' One non-empty cell sets isRowSpace to False and ends this inner loop for
                        ' the row.
                        isRowSpace = True

                        'セル名が「枝番」の場合、スキップする
                        If TblSwkList.Rows(i).Cells(j).Name = "TbcDenpNo" Then
                            Continue For
                        End If

                        'セル名が「年」の場合、スキップする
                        If TblSwkList.Rows(i).Cells(j).Name = "TbcDenpdateYear" Then
                            Continue For
                        End If

                        'セル名が「月」の場合、スキップする
                        If TblSwkList.Rows(i).Cells(j).Name = "TbcDenpdateMonth" Then
                            Continue For
                        End If

                        'セル名が「日」の場合、スキップする
                        If TblSwkList.Rows(i).Cells(j).Name = "TbcDenpdateDay" Then
                            Continue For
                        End If

                        If Not "".Equals(NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.Rows(i).Cells(j).EditedFormattedValue))) Then
                            isRowSpace = False
                            Exit For '対象の行がデータありの場合、その時点で次の行へ
                        End If

                    Next

                    ' Rows are scanned from the last row upward, stopping at the first row with
                    ' data. Trailing blank rows get IsChanged = False, so the Where filters below
                    ' leave them out. The row at _torokukaishiGyo itself is never tested.
                    If Not isRowSpace Then
                        Exit For '対象の行がデータありの場合、その時点で次の行へ
                    Else
                        '行のデータ削除
                        DirectCast(TblSwkList.Rows(i).Tag, MultiRowTagInfoSwk).IsChanged = False
                    End If

                Next

            End If

            '変更前_モードが「更新中」以外の場合
            If _preModeHenshu <> 2 Then

                'この時点で更新処理を行えないデータが存在する場合
                judgeRet = CheckOnBtnTorokuSakujoKyotsu(0, TblSwkList.RowCount - 1)
                ' For every mode except 2, the common check runs over the whole grid from row 0 to
                ' the last row before the mode-specific checks.
                If Not judgeRet Then
                    _hasError = True
                    'モードにおいて元々選択していた状態にする
                    CmbModeHenshu.SelectedIndex = _preModeHenshu
                    CmbHyojiJun.SelectedIndex = _preHyojiJun

                    'エラー場所へフォーカスを移す
                    BtnEnter.Enabled = True

                    Exit Sub
                End If

            End If

            '変更前_モードが「削除中」の場合
            If _preModeHenshu = 0 Then

                '「登録」処理を行えるデータが存在しない場合
                judgeRet = CheckOnBtnTorokuSakujoTorokuEdition()
                ' Mode 0 runs two checks in order, an overall one and then a per-row one over the
                ' whole grid; the first failure stops the handler.
                If Not judgeRet Then
                    _hasError = True
                    'モードにおいて元々選択していた状態にする
                    CmbModeHenshu.SelectedIndex = _preModeHenshu
                    CmbHyojiJun.SelectedIndex = _preHyojiJun

                    'エラー場所へフォーカスを移す
                    BtnEnter.Enabled = True

                    Exit Sub
                End If

                judgeRet = CheckOnBtnTorokuSakujoToroku(0, TblSwkList.RowCount - 1)
                If Not judgeRet Then

                    _hasError = True
                    'モードにおいて元々選択していた状態にする
                    CmbModeHenshu.SelectedIndex = _preModeHenshu
                    CmbHyojiJun.SelectedIndex = _preHyojiJun

                    'エラー場所へフォーカスを移す
                    BtnEnter.Enabled = True

                    Exit Sub
                End If

                ' _changedRow is a snapshot of the rows whose tag says IsChanged;
                ' TorokuSakujoTorokuMode reads it, so it must be set before that call. Every row's
                ' Tag must be a MultiRowTagInfoSwk or the cast throws.
                _changedRow = TblSwkList.Rows.Where(Function(r) DirectCast(r.Tag, MultiRowTagInfoSwk).IsChanged = True).ToList()

                '登録処理
                TorokuSakujoTorokuMode()

            ElseIf _preModeHenshu = 1 Then

                '「修正」処理を行えるデータが存在しない場合
                judgeRet = CheckOnBtnTorokuSakujoShusei(0, TblSwkList.RowCount - 1)
                ' Mode 1 runs only the per-row correction check before collecting changed rows for
                ' TorokuSakujoShuseiMode.
                If Not judgeRet Then
                    '値が返されるので必ず判断
                    _hasError = True

                    'モードにおいて元々選択していた状態にする
                    CmbModeHenshu.SelectedIndex = _preModeHenshu
                    CmbHyojiJun.SelectedIndex = _preHyojiJun

                    'エラー場所へフォーカスを移す
                    BtnEnter.Enabled = True

                    Exit Sub
                End If

                ' Same changed-row snapshot as mode 0; afterwards the voucher number of the first
                ' selected row is kept in _preSelectDenpNo.
                _changedRow = TblSwkList.Rows.Where(Function(r) CType(r.Tag, MultiRowTagInfoSwk).IsChanged = True).ToList()

                '修正処理
                TorokuSakujoShuseiMode()

                '前に選択された伝票№枝番
                _preSelectDenpNo = CStr(TblSwkList.SelectedRows(0).Cells("TbcDenpNo").EditedFormattedValue)

            Else

                '削除処理
                'メッセージを出し確認する
                Dim msgBoxResult As DialogResult = BRAMsgBox.Show(Me, "AZM019I")
                ' Any other mode deletes only after the AZM019I confirmation. Answering No leaves
                ' _hasError as it was and only re-enables the button.
                If msgBoxResult = DialogResult.No Then
                    'IF No の場合
                    BtnEnter.Enabled = True
                    Exit Sub
                Else
                    '削除処理
                    TorokuSakujoSakujoMode()
                End If

            End If


            ' Reaching this line means the chosen action finished, so the error flag is cleared
            ' and BtnSetteiKikan_Click will open its dialog again.
            _hasError = False

            '引継ぎデータの設定
            'クリアボタン
            BRASession.SetAttribute("NCJ.IF_ShokiHyoji", False)
            '更新順アイコン
            BRASession.SetAttribute("NCJ.IF_GamenHyojiMode", CmbModeHenshu.SelectedIndex)
            '表示順ボタン
            BRASession.SetAttribute("NCJ.IF_GamenHyojiJun", CmbHyojiJun.SelectedIndex)

            '「直接データ行」の場合、「推定補正計計算」
            If BRASession.GetAttribute("NCJ.IF_SwkHenshumotoFlg") IsNot Nothing Then
                ' GetSbrkmzmSwk runs only when NCJ.IF_SwkHenshumotoFlg is present and equals 0.
                ' The DirectCast needs the stored value to be a boxed Integer.
                If DirectCast(BRASession.GetAttribute("NCJ.IF_SwkHenshumotoFlg"), Integer) = 0 Then
                    GetSbrkmzmSwk()
                End If
            End If

            '「画面再ロード」が「True」の場合
            If _gamenLoad Then
                'チラつきを防ぐため、列を中を削除する
                TmpTblSwkList = New TmpTblSwkList()
                ' _gamenLoad is set by BtnSetteiKikan_Click. Rows are cleared and a fresh
                ' TmpTblSwkList template is assigned and resized before BB01Form_Load refills the
                ' grid.
                TblSwkList.Rows.Clear()
                TblSwkList.Template = TmpTblSwkList
                BRACommonPlayer.ResizeMultiRow(TblSwkList)

                BB01Form_Load(Nothing, Nothing)
            End If

            '画面表示モードが0以外の場合
            If _gmhjMode <> 0 Then
                '登録前と登録完了の最終行で比較する
                If TblSwkList.RowCount <= cellDataSelectRowIdx Then
                    ' The saved row index is clamped to the new row count. Example: the user was
                    ' on row 7 and only 5 rows remain after reload, so the cursor goes to row 4.
                    ' With no rows the index is -1 and no cell is selected.
                    cellDataSelectRowIdx = TblSwkList.RowCount - 1
                End If

                '「データ」がある場合
                If cellDataSelectRowIdx > -1 Then
                    ' The cursor is placed on the month cell of that row.
                    TblSwkList.CurrentCellPosition = New CellPosition(cellDataSelectRowIdx, "TbcDenpdateMonth")
                End If
                TblSwkList.Focus()
            End If

        Catch ex As Exception

            ' Errors from the insert, update or delete routines, which rethrow, end up here and
            ' are logged with ZZM499E.
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)

            BRAExceptionHandler.Execute(Me, ex)
        Finally

            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub


    ''' <summary>
    ''' 「登録」「削除中」→「編集中」
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TorokuSakujoTorokuMode()
        ' Turns each row in _changedRow into a new T001_swk and passes the whole list with
        ' _khnjhTbl to InsertSwk in one call. If _changedRow is empty, an empty list is passed.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        'FLayer
        Dim nichijouCommonFLayer As NichijouCommonFLayer

        'ｓｗｋデータリスト
        Dim swkList As New List(Of T001_swk)
        '伝票日付
        Dim dnpyDate As Date

        '処理対象の行
        Dim rowsHasData As Row

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            '「属性_変更模様の行」からデータのすべてを取得する
            For i As Integer = 0 To _changedRow.Count - 1

                '「データ行」をコピーする
                rowsHasData = _changedRow(i)

                ' A new record is made for each row, and fields not set here keep their default
                ' values. Unlike the update routine, Kaik_nend is not copied from the row tag.
                Dim swk As T001_swk = New T001_swk
                Dim dnpyDateStr As String

                '変数_伝票日付年Toをｓｗｋデータにセットする
                dnpyDateStr = NXStringUtil.Trim(ConverNullToEmpty(rowsHasData.Cells("TbcDenpdateYear").EditedFormattedValue))
                '変数_伝票日付月Toをｓｗｋデータにセットする
                Dim dnpyMonth As String = NXStringUtil.Trim(ConverNullToEmpty(rowsHasData.Cells("TbcDenpdateMonth").EditedFormattedValue))
                '変数_伝票日付日Toをｓｗｋデータにセットする
                Dim dnpyDay As String = NXStringUtil.Trim(ConverNullToEmpty(rowsHasData.Cells("TbcDenpdateDay").EditedFormattedValue))

                '変数_伝票日付に日付に変換したデータをセットする
                Dim denpDateStr As StringBuilder = New StringBuilder()
                denpDateStr.Append(dnpyDateStr)
                denpDateStr.Append("/")
                denpDateStr.Append(dnpyMonth)
                denpDateStr.Append("/")
                denpDateStr.Append(dnpyDay)
                ' No day fallback is applied here as in ResetDnpyNo, so a nonexistent date makes
                ' Date.Parse throw. Because InsertSwk runs only after the loop, any such failure
                ' means nothing is inserted.
                dnpyDate = Date.Parse(denpDateStr.ToString())

                'ｓｗｋデータ.伝票主番号 = 伝票No枝番（伝票No取得のため)
                swk.Dnpy_main_no = CInt(SakujoHosiKeigen(CStr(rowsHasData.Cells("TbcDenpNo").EditedFormattedValue)))
                'ｓｗｋデータ.伝票副番号 = 1固定）
                swk.Dnpy_sub_no = 1
                '伝票日付
                'ｓｗｋデータ.伝票日付 = 変数_伝票日付
                swk.Denp_date = dnpyDate

                '「借方」
                '借方科目cd
                'ｓｗｋデータ.借方科目cd= CmcKKmkCd - 「借方科目コード」
                swk.Krkt_kmk_cd = NXStringUtil.Trim(ConverNullToEmpty(rowsHasData.Cells("CmcKrktKmkCd").EditedFormattedValue))
                '借方補助科目cd
                'ｓｗｋデータ.借方補助科目cd= TbcKsiCd - 「補助科目コード」
                swk.Krkt_hj_kmk_cd = NXStringUtil.Trim(ConverNullToEmpty(rowsHasData.Cells("TbcKrktHjKmkCd").Value))
                '借方金額
                'ｓｗｋデータ.借方金額 = TbcKrktMoney - 「借方金額」
                ''DecimalのPaeseメソッドはサポート外
                swk.Krkt_kmk_kngk = CDec(NXStringUtil.Trim(ConverNullToEmpty(rowsHasData.Cells("TbcKrktMoney").Value)).Replace(",", ""))

                '「貸方」
                '貸方科目cd
                'ｓｗｋデータ.貸方科目cd =CmcKmkCd - 「貸方科目コード」
                swk.Kskt_kmk_cd = NXStringUtil.Trim(ConverNullToEmpty(rowsHasData.Cells("CmcKsktKmkCd").EditedFormattedValue))
                '貸方補助科目cd
                'ｓｗｋデータ.貸方補助科目cd =TbcKsiCd - 「貸方補助科目コード」
                swk.Kskt_hj_kmk_cd = NXStringUtil.Trim(ConverNullToEmpty(rowsHasData.Cells("TbcKsktHjKmkCd").Value))
                '貸方金額
                'ｓｗｋデータ.貸方金額 = TbcKsktMoney - 「貸方金額」
                'DecimalのParseメソッドはサポート外
                swk.Kskt_kmk_kngk = CDec(NXStringUtil.Trim(ConverNullToEmpty(rowsHasData.Cells("TbcKsktMoney").Value)).Replace(",", ""))

                '摘要名
                'ｓｗｋデータ.摘要名 = TbcTkyMei- 摘要名
                swk.Tky_mei = NXStringUtil.Trim(ConverNullToEmpty(rowsHasData.Cells("TbcTkyMei").Value))

                '不定値区分
                '「通常」
                'ｓｗｋデータ.不定値区分= 1固定（不定値区分）
                swk.Fti_jh_kbn = CByte(1)

                '借方税区分
                'ｓｗｋデータ.借方税区分 = CmcKrktZeiKbn - 「借方科目税区分」
                Dim swkKrktZKub As DisplayItem(Of ZeikubunCode)

                ' TryCast gives Nothing when the cell value is not a DisplayItem(Of ZeikubunCode).
                ' When the item is empty, Krkt_z_kbn keeps its default; otherwise IDNumber must
                ' fit in a Byte (0 to 255) or CByte throws.
                swkKrktZKub = TryCast(rowsHasData.Cells("CmcKrktZeiKbn").Value, DisplayItem(Of ZeikubunCode))

                If Not swkKrktZKub.IsEmpty Then
                    swk.Krkt_z_kbn = CByte(swkKrktZKub.Value.IDNumber)
                End If

                '貸方税区分
                'ｓｗｋデータ.貸方税区分 = CmcKsktZeiKbn - 「貸方科目税区分」
                Dim swkKsktZKub As DisplayItem(Of ZeikubunCode)

                ' The credit tax class follows the same rule as the debit one above.
                swkKsktZKub = TryCast(rowsHasData.Cells("CmcKsktZeiKbn").Value, DisplayItem(Of ZeikubunCode))

                If Not swkKsktZKub.IsEmpty Then
                    swk.Kskt_z_kbn = CByte(swkKsktZKub.Value.IDNumber)
                End If

                '詳細回数s
                ''ｓｗｋデータ.詳細回数=0
                swk.Shse_cnt = 0

                ' Amounts were read from the cell Value with commas removed before CDec, so
                ' "12,000" becomes 12000, while a blank amount makes CDec throw.
                swkList.Add(swk)

            Next

            nichijouCommonFLayer = New NichijouCommonFLayer
            ' The whole batch goes to the data layer together with _khnjhTbl in a single InsertSwk
            ' call.
            nichijouCommonFLayer.InsertSwk(_khnjhTbl, swkList)
        Catch ex As Exception
            ' Rethrown so BB01Form_ClickBtnEnter logs it and skips the session updates and reload
            ' that follow the action.
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 「修正」「更新中」→「編集中」
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TorokuSakujoShuseiMode()
        ' Builds records from _changedRow like the insert routine but calls UpdateSwk. Kaik_nend,
        ' Fti_jh_kbn and Shse_cnt are copied from the record stored in each row's
        ' MultiRowTagInfoSwk tag instead of being set to fixed values.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name


        'FLayer
        Dim nichijouCommonFLayer As NichijouCommonFLayer

        '伝票日付
        Dim dnpyDate As Date

        '処理対象の行
        Dim rowsHasData As Row

        'ｓｗｋデータリスト
        Dim swkList As New List(Of T001_swk)

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' 「属性_変更模様の行」からデータのすべてを取得する
            For i As Integer = 0 To _changedRow.Count - 1

                '「データ行」をコピーする
                rowsHasData = _changedRow(i)

                ' The fiscal-year field comes from the loaded record in the tag, not from the
                ' grid, so editing the date cells does not change it.
                Dim swk As T001_swk = New T001_swk

                '開開年度
                'ｓｗｋデータ.開開年度 = 変数_開開年度
                swk.Kaik_nend = DirectCast(rowsHasData.Tag, MultiRowTagInfoSwk).Swk.Kaik_nend


                '変数_伝票日付年Toをｓｗｋデータにセットする
                Dim dnpyDateStr As String = NXStringUtil.Trim(ConverNullToEmpty(rowsHasData.Cells("TbcDenpdateYear").EditedFormattedValue))
                '変数_伝票日付月Toをｓｗｋデータにセットする
                Dim dnpyMonth As String = NXStringUtil.Trim(ConverNullToEmpty(rowsHasData.Cells("TbcDenpdateMonth").EditedFormattedValue))
                '変数_伝票日付日Toをｓｗｋデータにセットする
                Dim dnpyDay As String = NXStringUtil.Trim(ConverNullToEmpty(rowsHasData.Cells("TbcDenpdateDay").EditedFormattedValue))

                '変数_伝票日付に日付に変換したデータをセットする
                Dim denpDateStr As StringBuilder = New StringBuilder()
                denpDateStr.Append(dnpyDateStr)
                denpDateStr.Append("/")
                denpDateStr.Append(dnpyMonth)
                denpDateStr.Append("/")
                denpDateStr.Append(dnpyDay)
                ' The date is built the same way as on insert, with no fallback for a nonexistent
                ' day; a parse failure stops the loop before UpdateSwk is called.
                dnpyDate = Date.Parse(denpDateStr.ToString())

                'ｓｗｋデータ.伝票主番号 = 伝票No枝番（伝票No取得のため)
                swk.Dnpy_main_no = CInt(SakujoHosiKeigen(CStr(rowsHasData.Cells("TbcDenpNo").EditedFormattedValue)))
                'ｓｗｋデータ.伝票副番号 = 1固定）
                swk.Dnpy_sub_no = 1
                '伝票日付
                'ｓｗｋデータ.伝票日付 = 変数_伝票日付
                swk.Denp_date = dnpyDate

                '「借方」
                '借方科目cd
                'ｓｗｋデータ.借方科目cd= CmcKKmkCd - 「借方科目コード」
                swk.Krkt_kmk_cd = NXStringUtil.Trim(ConverNullToEmpty(rowsHasData.Cells("CmcKrktKmkCd").EditedFormattedValue))
                '借方補助科目cd
                'ｓｗｋデータ.借方補助科目cd= TbcKsiCd - 「補助科目コード」
                swk.Krkt_hj_kmk_cd = NXStringUtil.Trim(ConverNullToEmpty(rowsHasData.Cells("TbcKrktHjKmkCd").Value))
                '借方金額
                'ｓｗｋデータ.借方金額 = TbcKrktMoney - 「借方金額」
                swk.Krkt_kmk_kngk = CDec(NXStringUtil.Trim(ConverNullToEmpty(rowsHasData.Cells("TbcKrktMoney").Value)).Replace(",", ""))

                '「貸方」
                '貸方科目cd
                'ｓｗｋデータ.貸方科目cd =CmcKmkCd - 「貸方科目コード」
                swk.Kskt_kmk_cd = NXStringUtil.Trim(ConverNullToEmpty(rowsHasData.Cells("CmcKsktKmkCd").EditedFormattedValue))
                '貸方補助科目cd
                'ｓｗｋデータ.貸方補助科目cd =TbcKsiCd - 「貸方補助科目コード」
                swk.Kskt_hj_kmk_cd = NXStringUtil.Trim(ConverNullToEmpty(rowsHasData.Cells("TbcKsktHjKmkCd").Value))
                '貸方金額
                'ｓｗｋデータ.貸方金額 = TbcKsktMoney - 「貸方金額」
                'DecimalのParseメソッドはサポート外
                swk.Kskt_kmk_kngk = CDec(NXStringUtil.Trim(ConverNullToEmpty(rowsHasData.Cells("TbcKsktMoney").Value)).Replace(",", ""))

                '摘要名
                'ｓｗｋデータ.摘要名 = TbcTkyMei- 摘要名
                swk.Tky_mei = NXStringUtil.Trim(ConverNullToEmpty(rowsHasData.Cells("TbcTkyMei").Value))

                '不定値区分
                'ｓｗｋデータ.不定値区分=Byte型（模様の行の状態が保持されるはず）
                swk.Fti_jh_kbn = CType(DirectCast(rowsHasData.Tag, MultiRowTagInfoSwk).Swk.Fti_jh_kbn, Byte)

                '借方科目税区分
                Dim swkKrktZKub As DisplayItem(Of ZeikubunCode)

                ' The tax classes follow the same empty-item rule as on insert: an empty item
                ' leaves the field at its default.
                swkKrktZKub = TryCast(rowsHasData.Cells("CmcKrktZeiKbn").Value, DisplayItem(Of ZeikubunCode))

                If Not swkKrktZKub.IsEmpty Then
                    swk.Krkt_z_kbn = CByte(swkKrktZKub.Value.IDNumber)
                End If

                '貸方科目税区分
                Dim swkKsktZKub As DisplayItem(Of ZeikubunCode)

                swkKsktZKub = TryCast(rowsHasData.Cells("CmcKsktZeiKbn").Value, DisplayItem(Of ZeikubunCode))

                If Not swkKsktZKub.IsEmpty Then
                    swk.Kskt_z_kbn = CByte(swkKsktZKub.Value.IDNumber)
                End If

                '詳細回数s
                'ｓｗｋデータ.詳細回数=Ram上の詳細回数
                swk.Shse_cnt = DirectCast(rowsHasData.Tag, MultiRowTagInfoSwk).Swk.Shse_cnt

                ' One record is added per changed row, in the order of _changedRow.
                swkList.Add(swk)
            Next

            nichijouCommonFLayer = New NichijouCommonFLayer
            ' All edited rows are sent in one UpdateSwk call together with _khnjhTbl.
            nichijouCommonFLayer.UpdateSwk(_khnjhTbl, swkList)

        Catch ex As Exception
            ' Rethrown to the register handler, which reports the error through
            ' BRAExceptionHandler.
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

End Class
End Namespace
