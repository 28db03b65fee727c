' Loads the ledger screen: it reads the screen's state from session attributes (display mode and
' order, search period, settlement flag, selected accounts, lock mode) and writes defaults back on
' first entry. On a redisplay it rebuilds the selected-account list instead. It then builds the
' row list through the shared helper and hands grid filling to one of four FormLoad routines,
' chosen by lock mode and display mode. Afterwards it scales fonts to the user's setting, sets the
' row-edit menu and function keys, syncs the FB01List search conditions with the period, and may
' focus the first input row. Application_Idle closes the form after Load when no selectable
' account remains.
Imports Cylelix.BRA.Common.Common
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Common
Imports System.Reflection
Namespace Player
Partial Public Class BG01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

#Region "メンバー変数"

#End Region

#Region "画面New時処理"
    ''' <summary>フォームロード実行時の処理</summary>
    ''' <param name="sender">イベント発生元のオブジェクト</param>
    ''' <param name="e">発生したイベントのデータ</param>
    Protected Overridable Sub BG01Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Returns before any session or grid access so the designer can open the form without
        ' runtime data.
        If IsInDesignMode() Then
            Exit Sub
        End If

        '最初にマウスカーソルを回す関係で一番先
        Dim methodName As String = MethodInfo.GetCurrentMethod.Name
        Dim stackTraces(14) As String

        Dim befLineCtrlFlgArray(3) As Boolean
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            Me.Dock = DockStyle.Fill

            ' Raised here and lowered in Finally, so it is true only while this method runs.
            _isLoad = True

            _canPaste = False

            _gamenId = "BG01"

            '待機系処理を開始
            Me.ParentForm.Cursor = Cursors.WaitCursor

            ' The loading screen, disabled form and wait cursor set from here are all undone in
            ' Finally, even on an exception or the early Exit Sub below.
            showLoadingScreen("")

            Me.WindowState = FormWindowState.Maximized
            'フォームを無効にする
            Me.Enabled = False


#Region "仮日常処理選択画面  セッション格納"

            '画面表示モード
            If Not BRASession.GetAttribute("NCJ.IF_GamenHyojiMode") Is Nothing Then
                ' Each session read in this region keeps the field's current value when the
                ' attribute is absent; only the settlement flag and the origin flag get an
                ' explicit default in an Else branch.
                _gmhjMode = CInt(BRASession.GetAttribute("NCJ.IF_GamenHyojiMode"))
            End If

            '画面表示順
            If Not BRASession.GetAttribute("NCJ.IF_GamenHyojiJun") Is Nothing Then
                _gmhjJun = CInt(BRASession.GetAttribute("NCJ.IF_GamenHyojiJun"))
            End If

            ' 初期表示
            If Not BRASession.GetAttribute("NCJ.IF_ShokiHyoji") Is Nothing Then
                '仮日常処理選択から呼ばれた場合、処理日時格納
                _shokiHyoji = CBool(BRASession.GetAttribute("NCJ.IF_ShokiHyoji"))
            End If

            '検索期間開始
            If Not BRASession.GetAttribute("NCJ.IF_SetKknStrDate") Is Nothing Then
                _stkkFrom = CType(BRASession.GetAttribute("NCJ.IF_SetKknStrDate"), Date)
            End If

            '検索期間終了
            If Not BRASession.GetAttribute("NCJ.IF_SetKknEndDate") Is Nothing Then
                _stkkTo = CType(BRASession.GetAttribute("NCJ.IF_SetKknEndDate"), Date)
            End If

            '決算仕訳選択チェック
            If Not BRASession.GetAttribute("NCJ.IF_SelKsnSriswk") Is Nothing Then
                _ksnFlg = CInt(BRASession.GetAttribute("NCJ.IF_SelKsnSriswk"))
            Else
                ' Defaults to 1 when nothing was stored; the value is later passed to the
                ' lock-period lookup and written to FB01List as text.
                _ksnFlg = 1
            End If

            'ここから計算書のプロパティをセット
            '月計表示チェック
            If Not BRASession.GetAttribute("NCJ.IF_GekkeihyojiFlg") Is Nothing Then
                _gekkeihyojiflg = CInt(BRASession.GetAttribute("NCJ.IF_GekkeihyojiFlg"))
            End If

            '補助科目チェック
            If Not BRASession.GetAttribute("NCJ.IF_HojoKmkMode") Is Nothing Then
                _hojokmkMode = CInt(BRASession.GetAttribute("NCJ.IF_HojoKmkMode"))
            End If

            '選択科目セット
            If Not BRASession.GetAttribute("NCJ.IF_TitleKmk") Is Nothing Then
                _titleKmk = CType(BRASession.GetAttribute("NCJ.IF_TitleKmk"), T002_knjkmk)
            End If

            '選択科目リストセット
            If Not BRASession.GetAttribute("NCJ.IF_TitleKmkList") Is Nothing Then
                _titleKmkList = CType(BRASession.GetAttribute("NCJ.IF_TitleKmkList"), List(Of T002_knjkmk))
            End If


            '日常処理入力画面から展開された仮日常処理
            If Not BRASession.GetAttribute("NCJ.IF_SkjmtHenshumotoFlg") Is Nothing Then
                _skjmtHsMoto = CInt(BRASession.GetAttribute("NCJ.IF_SkjmtHenshumotoFlg"))
            Else
                ' Default 1 means the stored work table stays in use; only 0 swaps in the table
                ' read just below.
                _skjmtHsMoto = 1
            End If

#End Region

            ''セッション格納コードテーブル
            _t006CodeRecordList = CType(BRASession.GetAttribute("NCJ.IF_CdTbl"), List(Of T006_cd))

            ' Read here but used only when the origin flag is 0, to replace _swkList after the
            ' lock-mode setup.
            Dim swkTbl As List(Of T001_swk) = CType(BRASession.GetAttribute("NCJ.IF_SbrkmzmSwkTbl"), List(Of T001_swk))

            ' Runs after the period and settlement flag above are loaded, because it receives them
            ' as arguments.
            _nchjCmmn.GetSwkLockKnjkmkKikan(Me, _gamenId, _stkkFrom, _stkkTo, _ksnFlg)

            _khnjhTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            '科目テーブルリスト
            _knjkmkList = CType(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))

            ' 日常処理作業テーブル
            _swkList = CType(BRASession.GetAttribute("NCJ.IF_SwkTbl"), List(Of T001_swk))

            '入力ロック機能
            _lockMode = CInt(BRASession.GetAttribute("NCJ.IF_NyryklockMode"))

            Dim nchjCmnlayer As New NichijouCommonFLayer

            ' Only lock mode 2 initializes the 10% tax handling on the base info table. CInt of an
            ' absent attribute gives 0, so a missing lock mode behaves as mode 0.
            If _lockMode = 2 Then
                nchjCmnlayer.InitializeShohizei10pc(_khnjhTbl)
            End If

            Dim t014List As List(Of T014_zeikubun_seigyo) = nchjCmnlayer.GetT014税区分制御List()
            ' The tax-category collection combines the base info table with the control list just
            ' fetched.
            _available税区分CodeCollection = New SortedZeikubunCodeCollection(_khnjhTbl, t014List)

            ' 仮日常処理から戻った場合、更新するデータに差し替え
            If _skjmtHsMoto = 0 Then
                _swkList = swkTbl
            End If

            ' ボタン初期化
            If (_khnjhTbl.Tndshhiz_flg = True OrElse _khnjhTbl.Jndshhiz_flg = True) Then
                ' The rate button is shown when either of the two base-table tax flags is set, and
                ' hidden otherwise.
                Me.BtnZeikuritsu.Visible = True
            Else
                Me.BtnZeikuritsu.Visible = False
            End If

            '処理日時格納
            If BRASession.GetAttribute("NCJ.IF_ShokiHyoji") Is Nothing Then
                ' 日常処理選択から呼ばれた場合、処理日時格納
                _shokiHyoji = True
                ' First entry: the attribute was absent, so the defaults are written back. The
                ' next load then finds it and takes the redisplay branch.
                BRASession.SetAttribute("NCJ.IF_ShokiHyoji", _shokiHyoji)

                '初期値は1
                _gekkeihyojiflg = 1
                BRASession.SetAttribute("NCJ.IF_GekkeihyojiFlg", _gekkeihyojiflg)

                '画面表示順
                _gmhjJun = 0
                BRASession.SetAttribute("NCJ.IF_GamenHyojiJun", _gmhjJun)

                '画面表示モード
                BRASession.SetAttribute("NCJ.IF_GamenHyojiMode", 0)

            Else

                ' 再描画の場合、とりあえず、全部削除→再度作成
                If Me.TblSkjmtList.RowCount <> 0 Then
                    ' A redisplay removes every existing row before the grid is rebuilt.
                    Me.TblSkjmtList.Rows.Remove(0, Me.TblSkjmtList.RowCount)
                End If

                Dim changeedTitleList As New List(Of T002_knjkmk)

                ' 選択科目チェック
                ' 処理日付変わって非表示などになった場合にノーヒットになる
                Dim selectableTitleKmkList As List(Of T002_knjkmk) = _knjkmkList.Where(AddressOf isKnjkmk選択科目一覧表示あり).ToList()

                ' If a date change leaves no selectable account, a message is shown. Closing is
                ' deferred to the next idle event, so it happens after Exit Sub and Finally have
                ' finished the load.
                If selectableTitleKmkList.Count = 0 Then
                    BRAMsgBox.Show(Me, "AZM030E")

                    AddHandler Application.Idle, AddressOf Application_Idle
                    Exit Sub
                End If

                '上で更新した選択科目設定
                _titleKmk = selectableTitleKmkList.Item(0)
                ' The first selectable account becomes the title account, replacing whatever the
                ' session held.
                BRASession.SetAttribute("NCJ.IF_TitleKmk", _titleKmk)

                '日付変更後の選択科目選択リストがタイトル選択から外れた時のセット
                For Each tknjkmk As T002_knjkmk In _titleKmkList
                    ' An entry whose four codes all match the new title account is replaced by
                    ' that object; all other entries are kept. For example, with [A, B] and a
                    ' title matching B, the list becomes [A, title]. If nothing matches, the
                    ' content stays the same.
                    If _titleKmk.Kmk_main_cd = tknjkmk.Kmk_main_cd _
                        AndAlso _titleKmk.Kmk_sub_cd = tknjkmk.Kmk_sub_cd _
                        AndAlso _titleKmk.Kmk_cd = tknjkmk.Kmk_cd _
                        AndAlso _titleKmk.Hj_kmk_cd = tknjkmk.Hj_kmk_cd Then
                        changeedTitleList.Add(_titleKmk)
                    Else
                        changeedTitleList.Add(tknjkmk)
                    End If
                Next
                _titleKmkList = changeedTitleList
                BRASession.SetAttribute("NCJ.IF_TitleKmkList", _titleKmkList)

            End If

            '年間整理 ZEX入力画面No.51で0時のMOD　2012/03/08
            If BRASession.GetAttribute("NCJ.IF_FIRT_MINUS_FLG") IsNot Nothing AndAlso CBool(BRASession.GetAttribute("NCJ.IF_FIRT_MINUS_FLG")) Then
                ' When the minus-line flag is set, display order is forced to 0 before the row
                ' list is built.
                _gmhjJun = 0
            End If

            ' 元帳に開いた科目（タイトル科目リスト）を単票とする（1科目だけなら FormLoad2 が入力行を出す）
            _knjkmkList.Where(Function(k) _titleKmkList.Exists(Function(t) t.Kmk_cd = k.Kmk_cd AndAlso t.Hj_kmk_cd = k.Hj_kmk_cd)).ToList().ForEach(Sub(k) k.mae_denp_kbn = 1)

            ' Builds the displayed rows from the work table for the title account, using the
            ' display order and sub-account mode.
            _skjmtList = _nchjCmmn.CreateSwkListByKmk(_swkList, _titleKmk, _gmhjJun, _hojokmkMode)

            ' Receives the display mode, sub-account mode and both lists just prepared, so it must
            ' follow the row-list build.
            _nchjCmmn.checkMultiSwk(_gmhjMode, _hojokmkMode, _skjmtList, _swkList)

            '仮日常処理格納用
            BRASession.SetAttribute("NCJ.IF_SkjmtList", _skjmtList)

            '仮日常処理更新フラグ
            BRASession.SetAttribute("NCJ.IF_KoshinFlg", False)

            ' Cleared after every load, so a selection change can only be flagged by later events.
            _selectChanged = False

#Region "制御により変えるgrid"

            ' The read-only template is swapped in only when lock mode is nonzero and display mode
            ' is 0. Its rows can be selected but not edited.
            If _lockMode <> 0 AndAlso _gmhjMode = 0 Then

                Me.TmpTblSkjmtList = New TmpTblSkjmtList

                ' 前のGrid設定を初期化
                Me.TblSkjmtList.Rows.Clear()

                Me.TmpTblSkjmtList.Row.Selectable = True
                Me.TmpTblSkjmtList.Row.ReadOnly = True

                Me.TblSkjmtList.Template = Me.TmpTblSkjmtList
            End If

#End Region

#Region "計算書の設定"
            ' Runs before the title text is set, so the title assignment below is what remains
            ' visible.
            FormLoadCommon()

            ' GridViewタイトル文字列
            If _hojokmkMode = 0 Then
                ' Sub-account mode 0 shows the general ledger title; any other value shows the
                ' auxiliary ledger title, on both the label and the form.
                LblTitle.Text = "総勘定元帳"
                Me.Text = "総勘定元帳"
            Else
                LblTitle.Text = "補助元帳"
                Me.Text = "補助元帳"
            End If

#End Region

            '入力ロック機能の状態により入力ロック期間の表示を切り替える

            If _lockMode = 1 Then
                ' Only lock mode 1 shows the notice that lock periods are not displayed.
                TxtNyuryokuLock.Show()
                TxtNyuryokuLock.Text = "入力ロック期間は表示されていません。"
            Else
                TxtNyuryokuLock.Hide()
            End If

            '（グリッド再生成時必要）初期表示
            If _lockMode = 0 Then
                ' Lock mode 0 always uses FormLoad1, whatever the display mode. Otherwise display
                ' mode 0 uses FormLoad2 and 1 uses FormLoad3, and any other value falls through to
                ' FormLoad4.
                FormLoad1()
            ElseIf _gmhjMode = 0 Then
                ' 個別表示
                FormLoad2()
            ElseIf _gmhjMode = 1 Then
                ' 連勘一覧
                FormLoad3()
            Else
                ' 集計単位一覧

                FormLoad4()

            End If

            '年間整理 ZEX入力画面No.51でMOD　2012/03/08　前回マイナス行へスクロール　START
            If BRASession.GetAttribute("NCJ.IF_FIRT_MINUS_FLG") IsNot Nothing AndAlso CBool(BRASession.GetAttribute("NCJ.IF_FIRT_MINUS_FLG")) Then
                ' The old line number is removed first so a value left from an earlier load cannot
                ' drive the scroll. Scrolling happens only if SetFirstMinusLine stores a new one
                ' and display mode is 0.
                BRASession.RemoveAttribute("NCJ.IF_FIRST_MINUS_LINE")
                SetFirstMinusLine()
                If _gmhjMode = 0 AndAlso BRASession.GetAttribute("NCJ.IF_FIRST_MINUS_LINE") IsNot Nothing Then
                    Me.TblSkjmtList.FirstDisplayedCellPosition = New CellPosition(CInt(BRASession.GetAttribute("NCJ.IF_FIRST_MINUS_LINE")), 1)
                End If
            End If
            '年間整理 ZEX入力画面No.51でMOD　2012/03/08　前回マイナス行へスクロール　END


            'MultirowでZEX-8 ''セルのフォントサイズ変更後に行色が設定されない現象を確認していますので改修をお願いします
            'の対応　MODE　2015/06/17　取得処理をForm.Loadイベントへ移動　START

            Dim userXml As UserXmlList = BRAUserXml.GetUserXml
            ' Base size is 11.25 points, or 14.25 with the large-font setting, scaled by 96
            ' divided by the screen DPI. At 120 DPI, 11.25 becomes 9.0; at 96 DPI it is unchanged.
            Dim fontSize As Double = 11.25
            If userXml.UseLargeFont Then
                fontSize = 14.25
            End If
            Dim dpiX As Single
            Using g As System.Drawing.Graphics = Me.CreateGraphics()
                dpiX = g.DpiX
            End Using
            ' Every named cell style gets the new size and keeps its font family, but its style is
            ' reset to Regular.
            For Each namedCellStyle As GrapeCity.Win.MultiRow.CellStyle In TblSkjmtList.NamedCellStyles.Values

                namedCellStyle.Font = New System.Drawing.Font(namedCellStyle.Font.FontFamily, CSng(fontSize * 96 / dpiX), FontStyle.Regular)
            Next
            'MultirowでZEX-8 ''セルのフォントサイズ変更後に行色が設定されない現象を確認していますので改修をお願いします
            'の対応　MODE　2015/06/17　取得処理をForm.Loadイベントへ移動　END

            'フォームを有効にする
            Me.Enabled = True

            ' Lock mode nonzero with edit-mode index 0 adds a fourth option with enabled flag
            ' False. Enabled flags pair with options by position in both the menu and the
            ' function-key lists.
            If _lockMode <> 0 AndAlso CmbModeHenshu.SelectedIndex = 0 Then
                ' コンテキストメニューの行編集設定
                Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, _
                                       New BRACommonConst.RowEditOptions() _
                                       {BRACommonConst.RowEditOptions.JYUTSUGO, _
                                        BRACommonConst.RowEditOptions.JYUTSU_IGAI, _
                                        BRACommonConst.RowEditOptions.NYURYOKU_LOCK, _
                                        BRACommonConst.RowEditOptions.SYUUSEI}, _
                                       New Boolean() {True, False, True, False}, _
                                       False)

                ' ファンクションキーの行編集設定
                RowEdit.RowEditEnabledList = New Boolean() {True, False, True, False}
                RowEdit.RowEditOptionsList = New BRACommonConst.RowEditOptions() _
                                       {BRACommonConst.RowEditOptions.JYUTSUGO, _
                                        BRACommonConst.RowEditOptions.JYUTSU_IGAI, _
                                        BRACommonConst.RowEditOptions.NYURYOKU_LOCK, _
                                        BRACommonConst.RowEditOptions.SYUUSEI}
            Else
                ' ファンクションキーの行編集設定
                RowEdit.RowEditEnabledList = New Boolean() {True, False, True}
                RowEdit.RowEditOptionsList = New BRACommonConst.RowEditOptions() _
                                       {BRACommonConst.RowEditOptions.JYUTSUGO, _
                                        BRACommonConst.RowEditOptions.JYUTSU_IGAI, _
                                        BRACommonConst.RowEditOptions.NYURYOKU_LOCK}

                ' コンテキストメニューの行編集設定
                Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, _
                                       New BRACommonConst.RowEditOptions() _
                                       {BRACommonConst.RowEditOptions.JYUTSUGO, _
                                        BRACommonConst.RowEditOptions.JYUTSU_IGAI, _
                                        BRACommonConst.RowEditOptions.NYURYOKU_LOCK}, _
                                       New Boolean() {True, False, True}, _
                                       False)
            End If

            '仮日常処理選択画面を初期起動した場合は、FB01List格納はされない
            'そのため、ここで作成する
            ' FB01ファンクションキーから起動した場合は、格納されている
            Dim _fb01List As FB01List
            ' Absent means a first start, so a select-all FB01List is created and stored.
            ' Otherwise the stored instance is reused and updated directly.
            If BRASession.GetAttribute("NCJ.IF_FB01List") Is Nothing Then
                ' 仮日常処理選択画面を初期起動した場合
                _fb01List = New FB01List

                ' 初期値は全選択
                _fb01List.TkyoSelectAll = True
                _fb01List.TkyoSelectJken = "1"
                BRASession.SetAttribute("NCJ.IF_FB01List", _fb01List)
            Else
                _fb01List = CType(BRASession.GetAttribute("NCJ.IF_FB01List"), FB01List)

            End If
            ' The period fields are overwritten on every load from the current period without zero
            ' padding; month 4 becomes "4", not "04".
            _fb01List.KkStartYear = _stkkFrom.Year.ToString
            _fb01List.KkStartMonth = _stkkFrom.Month.ToString
            _fb01List.KkStartDay = _stkkFrom.Day.ToString()
            _fb01List.KkEndYear = _stkkTo.Year.ToString
            _fb01List.KkEndMonth = _stkkTo.Month.ToString
            _fb01List.KkEndDay = _stkkTo.Day.ToString()

            _fb01List.KsSwkSelect = _ksnFlg.ToString

            '年間整理 ZEX入力画面No.51でMOD 2012/02/14日 FROZEN PANE START
            If BRASession.GetAttribute("NCJ.IF_FIRT_MINUS_FLG") Is Nothing OrElse Not CBool(BRASession.GetAttribute("NCJ.IF_FIRT_MINUS_FLG")) Then
                ' Focus moves to an input row only when the minus-line flag is off and
                ' checkFB01ListInitValue returns False.
                If Not _nchjCmmn.checkFB01ListInitValue(_khnjhTbl, _fb01List) Then
                    '最初の金額入力行を取得し、
                    '日付入力セルにフォーカスを設定する
                    For Each row As Row In Me.TblSkjmtList.Rows
                        ' The first row with row kind 1 gets the current cell on the day column
                        ' and enters edit mode; later rows are not checked.
                        If CType(row.Tag, MultiRowTagInfoSwkRow).RowKbn = 1 Then
                            Me.TblSkjmtList.CurrentCellPosition = New CellPosition(row.Index, "TbcDenpdateDay")

                            '0段目から編集をかける
                            Me.TblSkjmtList.BeginEdit(True)
                            Exit For
                        End If
                    Next
                End If
            End If
            '年間整理 No.51　でMOD　2012/02/14　日　FROZEN PANE　END

        Catch bEx As BRASystemException
            ' System exceptions go straight to the handler. Any other exception is first logged
            ' with its method name and message code.
            BRAExceptionHandler.Execute(Me, bEx)

        Catch procEx As Exception
            _logger.WriteErrorLog(methodName, procEx, "ZZM499E")
            BRAExceptionHandler.Execute(Me, procEx)

        Finally
            '終了時にマウスカーソルを元に戻す
            closeLoadingScreen()
            ' Runs on every exit path, including the early exit for no selectable account, so the
            ' form is always re-enabled, the cursor restored and the grid focused.
            Me.Enabled = True
            Me.ParentForm.Cursor = Cursors.Default
            Me.TblSkjmtList.Focus()
            _gamenLoaded = True
            _isLoad = False
            _logger.WriteInfoLog(methodName, "METHOD_END")

        End Try
    End Sub

    ''' <summary>
    ''' Runs on the first idle event after Load exits. It clears the session, closes the form and
    ''' detaches itself, so it runs only once.
    ''' </summary>
    Private Sub Application_Idle(sender As Object, e As EventArgs)
        Me.deleteSession()
        Me.Close()
        RemoveHandler Application.Idle, AddressOf Application_Idle
    End Sub

#End Region

End Class
End Namespace
