' Loads the journal-entry screen (仕訳帳入力). It scales fonts to the screen DPI, restores screen state
' from BRASession keys, fills the edit-mode and display-order combo boxes, builds the period text,
' sorts the journal list and passes it to one of FormLoad1 to FormLoad4, chosen by lock mode and
' display mode. It then places the current cell and writes state back to the session. The grid's
' CellValueChanged and Scroll handlers are detached for the whole load and reattached in the
' Finally block, which also restores enablement, focus and cursor on both success and error.
' Business exceptions go straight to BRAExceptionHandler; any other exception is logged first.
Imports System.Text
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Define
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Define
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
    Partial Public Class BB01Form
        Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

        ''' <summary>
        ''' フォームロード処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub BB01Form_Load(sender As Object, e As EventArgs)

            ' 呼び出したメソッド名
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' User settings supply only the large-font choice used when sizing the grid's cell
            ' styles.
            Dim userXml As UserXmlList = BRAUserXml.GetUserXml()
            ' Detaching these handlers keeps the grid filling and current-cell moves below from
            ' running them; the Finally block adds them back.
            RemoveHandler TblSwkList.CellValueChanged, AddressOf TblSwkList_CellValueChanged
            RemoveHandler TblSwkList.Scroll, AddressOf TblSwkList_Scroll

            Try
                '開始ログ
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                'タイトル
                LblTitle.Text = "仕訳帳入力"
                ' Base grid font size in points; with the large-font option it becomes 14.25.
                Dim tuneFontSize As Double = 11.25
                If userXml.UseLargeFont Then
                    '大きな文字を利用する
                    tuneFontSize = 11.25 + 3
                End If
                ' Sizes below are multiplied by 96 / DpiX. At 96 DPI they are unchanged; at 120
                ' DPI, 11.25 becomes 9.0 and 14.25 becomes 11.4.
                Dim readDpiX As Single
                Using g As Graphics = Me.CreateGraphics()
                    readDpiX = g.DpiX
                End Using
                ' Every named cell style gets the scaled size with FontStyle.Regular, so any bold
                ' or italic the style had is dropped.
                For Each style As CellStyle In TblSwkList.NamedCellStyles.Values()
                    style.Font = New Font(style.Font.FontFamily, CSng(tuneFontSize * 96 / readDpiX), FontStyle.Regular)
                Next

                ' The three header controls use a scaled 9.75 and keep their own style. The lock
                ' notice uses a scaled 11.25 whether or not the large-font option is on.
                TxtSetteiKikan.Font = New Font(TxtSetteiKikan.Font.FontFamily, CSng(9.75 * 96 / readDpiX), TxtSetteiKikan.Font.Style)
                CmbModeHenshu.Font = New Font(CmbModeHenshu.Font.FontFamily, CSng(9.75 * 96 / readDpiX), CmbModeHenshu.Font.Style)
                CmbHyojiJun.Font = New Font(CmbHyojiJun.Font.FontFamily, CSng(9.75 * 96 / readDpiX), CmbHyojiJun.Font.Style)
                TxtNyuryokuLock.Font = New Font(TxtNyuryokuLock.Font.FontFamily, CSng(11.25 * 96 / readDpiX), TxtNyuryokuLock.Font.Style)

                'フォームサイズ制御
                Me.Dock = DockStyle.Fill
                Me.WindowState = FormWindowState.Maximized

                'ロード中かどうかの判定
                _isLoad = True
                ' These fields are reset here so that nothing from an earlier load of this form
                ' carries into this one.
                _newRowCount = 0
                _canPaste = False
                _krktKngkGk = 0
                _ksktKngkGk = 0
                _selectionChangeCommitted = False
                'ローディング画面表示タイトル
                showLoadingScreen(String.Empty)
                ' The form stays disabled under a wait cursor while it loads; the Finally block
                ' undoes both even if an exception is thrown.
                Me.ParentForm.Cursor = Cursors.WaitCursor
                Me.Enabled = False

                '画面遷移時の値取得
                If BRASession.GetAttribute("NCJ.IF_GamenHyojiMode") IsNot Nothing Then
                    ' Each value passed from the calling screen is read only when present;
                    ' otherwise the field keeps the value it already had. DirectCast needs the
                    ' stored object to be exactly the boxed type, or it throws
                    ' InvalidCastException, which the general Catch handles.
                    _gmhjMode = DirectCast(BRASession.GetAttribute("NCJ.IF_GamenHyojiMode"), Integer)
                End If

                If BRASession.GetAttribute("NCJ.IF_GamenHyojiJun") IsNot Nothing Then
                    _gmhjJun = DirectCast(BRASession.GetAttribute("NCJ.IF_GamenHyojiJun"), Integer)
                End If

                If BRASession.GetAttribute("NCJ.IF_ShokiHyoji") IsNot Nothing Then
                    _shokiHyoji = DirectCast(BRASession.GetAttribute("NCJ.IF_ShokiHyoji"), Boolean)
                End If

                If BRASession.GetAttribute("NCJ.IF_SetKknStrDate") IsNot Nothing Then
                    _stkkFrom = DirectCast(BRASession.GetAttribute("NCJ.IF_SetKknStrDate"), Date)
                End If

                If BRASession.GetAttribute("NCJ.IF_SetKknEndDate") IsNot Nothing Then
                    _stkkTo = DirectCast(BRASession.GetAttribute("NCJ.IF_SetKknEndDate"), Date)
                End If
                If BRASession.GetAttribute("NCJ.IF_SelKsnSriswk") IsNot Nothing Then
                    _ksnFlg = DirectCast(BRASession.GetAttribute("NCJ.IF_SelKsnSriswk"), Integer)
                Else
                    ' With no session value, _ksnFlg is 1. The same value goes to
                    ' GetSwkLockKnjkmkKikan below and later into FB01List.KsSwkSelect.
                    _ksnFlg = 1
                End If

                'デフォルト表示の画面モードは仕訳データテーブル(1)
                _swkHsMoto = 1
                ' The session can override the default of 1. A value of 0 makes the locally held
                ' list from NCJ.IF_SbrkmzmSwkTbl replace _swkList further down.
                If BRASession.GetAttribute("NCJ.IF_SwkHenshumotoFlg") IsNot Nothing Then
                    _swkHsMoto = DirectCast(BRASession.GetAttribute("NCJ.IF_SwkHenshumotoFlg"), Integer)
                End If

                ' This code list feeds the two combo-box filters and _fukugoCdList.
                _t006CodeRecordList = CType(BRASession.GetAttribute("NCJ.IF_CdTbl"), List(Of T006_cd))
                ' Kept in a local and used only when _swkHsMoto is 0.
                Dim swkList As List(Of T001_swk) = CType(BRASession.GetAttribute("NCJ.IF_SbrkmzmSwkTbl"), List(Of T001_swk))

                Dim commonPLayer As New NichijouCommonPLayer
                Dim commonFLayer = New NichijouCommonFLayer
                ' Runs with the period and _ksnFlg gathered above, before the header, account,
                ' journal and lock-mode values are read from the session.
                commonPLayer.GetSwkLockKnjkmkKikan(Me, "BB01", _stkkFrom, _stkkTo, _ksnFlg)
                _khnjhTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

                ' 勘定科目データテーブル
                _knjkmkList = CType(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))

                ' 仕訳データテーブル
                _swkList = CType(BRASession.GetAttribute("NCJ.IF_SwkTbl"), List(Of T001_swk))

                ' 入力ロックモード値
                _lockMode = DirectCast(BRASession.GetAttribute("NCJ.IF_NyryklockMode"), Integer)
                ' In lock mode 2, InitializeShohizei10pc runs on _khnjhTbl before the tax-category
                ' collection is built from that same table.
                If _lockMode = 2 Then
                    commonFLayer.InitializeShohizei10pc(_khnjhTbl)
                End If
                ' 税区分制御データテーブル
                Dim t014ZeikubunSeigyoList = commonFLayer.GetT014税区分制御List
                ' The collection is built from the header table together with the T014 control
                ' list.
                _available税区分CodeCollection =
                    New SortedZeikubunCodeCollection(_khnjhTbl, t014ZeikubunSeigyoList)

                '仕訳編集元切替で過去試算表の場合
                '過去仕訳を仕訳データテーブルに代入する
                If _swkHsMoto = 0 Then
                    _swkList = swkList
                End If

                '主表示事業者のコードが'税率別消費税額計算を行う(true or 未設定)の場合('税率別消費税額を計算する）'以外の場合
                If _khnjhTbl.Tndshhiz_flg = True OrElse _khnjhTbl.Jndshhiz_flg = True Then
                    ' The button is shown when either Tndshhiz_flg or Jndshhiz_flg is True.
                    BtnZeikuritsu.Visible = True
                Else
                    BtnZeikuritsu.Visible = False
                End If

                ' Entries are filtered by cd_syu. Each combo box displays out_cd and takes in_cd
                ' as its value.
                Dim zennahelistselect = From t In _t006CodeRecordList
                                 Where t.cd_syu = BRACommonConst.CdSyuCdEnum.ModeHenshu

                CmbModeHenshu.DataSource = zennahelistselect.ToList
                CmbModeHenshu.DisplayMember = "out_cd"
                CmbModeHenshu.ValueMember = "in_cd"

                '表示順
                Dim cHyojiJunList = From t In _t006CodeRecordList
                                    Where t.cd_syu = BRACommonConst.CdSyuCdEnum.HyojiJun

                CmbHyojiJun.DataSource = cHyojiJunList.ToList
                CmbHyojiJun.DisplayMember = "out_cd"
                CmbHyojiJun.ValueMember = "in_cd"

                ' Materialized with ToList so later uses read a fixed list rather than re-running
                ' the query.
                _fukugoCdList = (From t In _t006CodeRecordList
                                 Where t.cd_syu = BRACommonConst.CdSyuCdEnum.Fukugosiwkpt).ToList()

                Dim settei As New StringBuilder()
                '設定期間の設定
                If _shokiHyoji Then
                    ' On initial display the period comes from the two header dates; .Value
                    ' requires both to be set. Parts are appended without zero padding, so month 4
                    ' is written as 4, not 04.
                    settei.Append(_khnjhTbl.Kaiszndksete_date.Value.Year)
                    settei.Append("/")
                    settei.Append(_khnjhTbl.Kaiszndksete_date.Value.Month)
                    settei.Append("/")
                    settei.Append(_khnjhTbl.Kaiszndksete_date.Value.Day)
                    settei.Append("～")
                    settei.Append(_khnjhTbl.Kaikkknend_date.Value.Year)
                    settei.Append("/")
                    settei.Append(_khnjhTbl.Kaikkknend_date.Value.Month)
                    settei.Append("/")
                    settei.Append(_khnjhTbl.Kaikkknend_date.Value.Day)
                    ' The nullable dates are reparsed from their string form and overwrite the
                    ' period read from the session, so every later step uses the header dates.
                    _stkkFrom = Date.Parse(_khnjhTbl.Kaiszndksete_date.ToString)
                    _stkkTo = Date.Parse(_khnjhTbl.Kaikkknend_date.ToString)
                Else
                    settei.Append(_stkkFrom.Year)
                    settei.Append("/")
                    settei.Append(_stkkFrom.Month)
                    settei.Append("/")
                    settei.Append(_stkkFrom.Day)
                    settei.Append("～")
                    settei.Append(_stkkTo.Year)
                    settei.Append("/")
                    settei.Append(_stkkTo.Month)
                    settei.Append("/")
                    settei.Append(_stkkTo.Day)
                End If

                TxtSetteiKikan.Text = settei.ToString

                ' The text is split at ～: the left part is parsed as the start and the right part
                ' as the end. The session therefore holds exactly the period shown. DateTime.Parse
                ' reads the year/month/day order under the current culture.
                Dim dateIndex As Integer = TxtSetteiKikan.Text.IndexOf("～")

                BRASession.SetAttribute("NCJ.IF_SetKknStrDate", DateTime.Parse(TxtSetteiKikan.Text.Substring(
                                                           0, dateIndex)))

                BRASession.SetAttribute("NCJ.IF_SetKknEndDate", DateTime.Parse(TxtSetteiKikan.Text.Substring(
                                                           dateIndex + 1)))


                'ボタン設定
                If "戻る".Equals(BtnEsc.Caption) Then
                    ' Both arrays list 14 captions and differ only in the last one. It stays 戻る if
                    ' BtnEsc already shows 戻る; otherwise it becomes メニューへ.
                    MyBase.SetBtnNameList(New String() {"印刷", "半角/全角", "最新表示", "事例設定", "事例参照",
                                                        "科目設定", "科目参照", "摘要設定", "摘要参照", "行編集", "検索条件",
                                                        "複合仕訳", "登録", "戻る"})
                Else
                    MyBase.SetBtnNameList(New String() {"印刷", "半角/全角", "最新表示", "事例設定", "事例参照",
                                                        "科目設定", "科目参照", "摘要設定", "摘要参照", "行編集", "検索条件",
                                                        "複合仕訳", "登録", "メニューへ"})
                End If

                ' Only lock mode 1 shows the lock-period notice; every other mode hides it.
                If _lockMode = 1 Then
                    TxtNyuryokuLock.Show()
                    TxtNyuryokuLock.Text = "入力ロック期間は表示されていません。"
                Else
                    TxtNyuryokuLock.Hide()
                End If
                '画面表示順に何もないとき
                If _gmhjJun = 0 Then
                    ' Display order 0 sorts by denptk_date alone; any other value sorts by
                    ' denp_ym, then swkarino_no. LINQ ordering is stable, so rows with equal keys
                    ' keep their session order.
                    _swkList = (From s In _swkList
                                Order By s.denptk_date).ToList
                Else
                    _swkList = (From s In _swkList
                                Order By s.denp_ym, s.swkarino_no).ToList
                End If

                ' Starts empty so the Count checks below pick the last row when no earlier
                ' selection is found.
                Dim preSelectGyoList As New List(Of Row)

                'フォームロード時共通関数(NichijouCommonPlayer)
                If _lockMode = 0 Then
                    ' Lock mode 0 calls only FormLoad1 and leaves the current cell wherever
                    ' FormLoad1 puts it.
                    FormLoad1(_khnjhTbl, _swkList, _knjkmkList, _shokiHyoji)
                    Me.ParentForm.Cursor = Cursors.Default
                Else
                    If _gmhjMode = 0 Then
                        ' Display mode 0 puts the cursor on row _torokukaishiGyo in the day column
                        ' and shows both total fields, each starting at "0".
                        FormLoad2(_khnjhTbl, _swkList, _knjkmkList, _shokiHyoji)
                        Me.ParentForm.Cursor = Cursors.Default
                        TblSwkList.CurrentCellPosition = New CellPosition(_torokukaishiGyo, "TbcDenpdateDay")
                        LblKrktKngk.Visible = True
                        TxtKrktKngk.Visible = True
                        LblKsktKngk.Visible = True
                        TxtKsktKngk.Visible = True

                        TxtKrktKngk.Text = "0"
                        TxtKsktKngk.Text = "0"
                    ElseIf _gmhjMode = 1 Then
                        FormLoad3(_khnjhTbl, _swkList, _knjkmkList, _shokiHyoji)
                        'カーソルを残す機能対応(仕訳帳）②(23)

                        If _preSelectDenpNo.Equals(String.Empty) = False Then
                            ' Finds rows whose bound SwkLayoutRowData has DenpNo equal to
                            ' _preSelectDenpNo; the first match is used below.
                            preSelectGyoList =
                        (From row As Row In TblSwkList.Rows
                         Where CType(row.DataBoundItem, SwkLayoutRowData).DenpNo = _preSelectDenpNo
                         ).ToList()
                        End If
                        Me.ParentForm.Cursor = Cursors.Default
                        ' Ksnswkhasezm_flg places the cursor in TbcKrktMoney; otherwise it goes in
                        ' TbcDenpdateMonth. With no match the cursor goes to the last row, for
                        ' example index 9 of 10 rows.
                        If TblSwkList.RowCount > 0 Then
                            If _khnjhTbl.Ksnswkhasezm_flg = True Then
                                If preSelectGyoList.Count = 0 Then
                                    TblSwkList.CurrentCellPosition = New CellPosition(TblSwkList.Rows.Count - 1, "TbcKrktMoney")
                                Else
                                    TblSwkList.CurrentCellPosition = New CellPosition(preSelectGyoList(0).Index, "TbcKrktMoney")
                                End If
                            Else
                                If preSelectGyoList.Count = 0 Then
                                    TblSwkList.CurrentCellPosition = New CellPosition(TblSwkList.Rows.Count - 1, "TbcDenpdateMonth")
                                Else
                                    TblSwkList.CurrentCellPosition = New CellPosition(preSelectGyoList(0).Index, "TbcDenpdateMonth")
                                End If
                            End If
                            ' Cleared only on this path and only when rows exist, so a later load
                            ' does not look for the same number again.
                            _preSelectDenpNo = String.Empty
                        End If
                    Else
                        ' Any other display mode calls FormLoad4 and always uses the month column.
                        ' _preSelectDenpNo is left unchanged on this path.
                        FormLoad4(_khnjhTbl, _swkList, _knjkmkList, _shokiHyoji)
                        'カーソルを残す機能対応(仕訳帳）②(23)

                        If _preSelectDenpNo.Equals(String.Empty) = False Then
                            preSelectGyoList =
                        (From row As Row In TblSwkList.Rows
                         Where CType(row.DataBoundItem, SwkLayoutRowData).DenpNo = _preSelectDenpNo
                         ).ToList()
                        End If
                        Me.ParentForm.Cursor = Cursors.Default
                        If TblSwkList.RowCount > 0 Then
                            If preSelectGyoList.Count = 0 Then
                                TblSwkList.CurrentCellPosition = New CellPosition(TblSwkList.Rows.Count - 1, "TbcDenpdateMonth")
                            Else
                                TblSwkList.CurrentCellPosition = New CellPosition(preSelectGyoList(0).Index, "TbcDenpdateMonth")
                            End If
                        End If
                    End If
                End If

                ' Scrolls so the current cell becomes the first one displayed; this needs
                ' CurrentRow and CurrentCell to be set whenever rows exist.
                If TblSwkList.RowCount > 0 Then
                    TblSwkList.FirstDisplayedCellPosition = New CellPosition(TblSwkList.CurrentRow.Index,
                                                                             TblSwkList.CurrentCell.CellIndex)
                End If

                Me.Enabled = True

                ' The enabled flags pair with the options by position: IC_UP True, IC_DOWN
                ' _canPaste (False after the reset), IC_PASTE True, IC_DELETE False. The context
                ' menu gets the same two arrays.
                If _lockMode <> 0 AndAlso _gmhjMode = 0 Then

                    RowEdit.RowEditEnabledList = {True, _canPaste, True, False}
                    RowEdit.RowEditOptionsList = {BRACommonConst.RowEditOptions.IC_UP,
                                                  BRACommonConst.RowEditOptions.IC_DOWN,
                                                  BRACommonConst.RowEditOptions.IC_PASTE,
                                                  BRACommonConst.RowEditOptions.IC_DELETE}
                    ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, {BRACommonConst.RowEditOptions.IC_UP,
                                                                     BRACommonConst.RowEditOptions.IC_DOWN,
                                                                     BRACommonConst.RowEditOptions.IC_PASTE,
                                                                     BRACommonConst.RowEditOptions.IC_DELETE},
                                                                     {True, _canPaste, True, False}, False)
                Else
                    ' In all other cases only three options are listed, and IC_DOWN is always
                    ' disabled.
                    RowEdit.RowEditEnabledList = {True, False, True}
                    RowEdit.RowEditOptionsList = {BRACommonConst.RowEditOptions.IC_UP,
                                                  BRACommonConst.RowEditOptions.IC_DOWN,
                                                  BRACommonConst.RowEditOptions.IC_PASTE}
                    ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, {BRACommonConst.RowEditOptions.IC_UP,
                                                                     BRACommonConst.RowEditOptions.IC_DOWN,
                                                                     BRACommonConst.RowEditOptions.IC_PASTE},
                                                                     {True, False, True}, False)
                End If


                ' The result is saved to the session under NCJ.IF_TkyjrTbl below.
                Dim tkyjrList As List(Of T004_tkyjr) = commonFLayer.GetTkyjr("BB01")

                ' Loading ends here, before the session write-back and the FB01List setup.
                _isLoad = False

                _gamenLoad = True

                'プルダウンの変更前の値を事前に保持しておく
                '登録ボタン押下時に比較し、値が変わっていた場合、
                '登録するかどうかのメッセージの制御に使用する
                _preModeHenshu = CmbModeHenshu.SelectedIndex
                ' Stored as indexes, not values, so registration compares SelectedIndex against
                ' these.
                _preHyojiJun = CmbHyojiJun.SelectedIndex

                ' The scaled fonts are applied again now that FormLoad1 to FormLoad4 have filled
                ' the grid.
                For Each style As CellStyle In TblSwkList.NamedCellStyles.Values()
                    style.Font = New Font(style.Font.FontFamily, CSng(tuneFontSize * 96 / readDpiX), FontStyle.Regular)
                Next
                ' BeginEdit(False) starts editing the current cell without selecting its text.
                TblSwkList.BeginEdit(False)

                'セッション情報上書き保存

                BRASession.SetAttribute("NCJ.IF_TkyjrTbl", tkyjrList)
                ' Setting ShokiHyoji to False means the next load takes the period from the
                ' session instead of the header dates. GamenHyojiMode is stored as the combo's
                ' SelectedIndex.
                BRASession.SetAttribute("NCJ.IF_KoshinFlg", False)
                BRASession.SetAttribute("NCJ.IF_GamenHyojiMode", CmbModeHenshu.SelectedIndex)
                BRASession.SetAttribute("NCJ.IF_ShokiHyoji", False)

                Dim fb01ListData As FB01List

                ' The first load creates FB01List with select-all defaults. Later loads reuse the
                ' stored object, and only the period and KsSwkSelect are overwritten.
                If BRASession.GetAttribute("NCJ.IF_FB01List") Is Nothing Then
                    fb01ListData = New FB01List
                    fb01ListData.TkyoSelectAll = True
                    fb01ListData.TkyoSelectJken = CInt(BRACommonConst.TKYSELECT.JKNKKGN).ToString
                    BRASession.SetAttribute("NCJ.IF_FB01List", fb01ListData)
                Else
                    fb01ListData = CType(BRASession.GetAttribute("NCJ.IF_FB01List"), FB01List)
                End If

                ' The stored date parts are unpadded strings, for example "4" for April.
                fb01ListData.KkStartYear = _stkkFrom.Year.ToString
                fb01ListData.KkStartMonth = _stkkFrom.Month.ToString
                fb01ListData.KkStartDay = _stkkFrom.Day.ToString

                fb01ListData.KkEndYear = _stkkTo.Year.ToString
                fb01ListData.KkEndMonth = _stkkTo.Month.ToString
                fb01ListData.KkEndDay = _stkkTo.Day.ToString

                fb01ListData.KsSwkSelect = _ksnFlg.ToString

                ' A fresh instance is used for the check.
                commonPLayer = New NichijouCommonPLayer

                'FB01List初期化
                If commonPLayer.checkFB01ListInitValue(_khnjhTbl, fb01ListData) = False Then
                    If TblSwkList.Rows.Count > 0 Then
                        TblSwkList.CurrentCellPosition = New CellPosition(0, "TbcDenpdateDay")

                        TblSwkList.BeginEdit(True)
                    End If
                End If
                ' Focus is set here on success; the Finally block sets it again for the error
                ' path.
                TblSwkList.Focus()

            Catch ex As BRASystemException

                '業務エラーメッセージ
                BRAExceptionHandler.Execute(Me, ex)
            Catch ex As Exception
                'エラーログの設定
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                'エラー画面遷移
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                ' Runs after both success and error, so the form never stays disabled or under the
                ' wait cursor.
                closeLoadingScreen()
                Me.Enabled = True
                TblSwkList.Focus()
                Me.ParentForm.Cursor = Cursors.Default
                '終了ログ
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
                ' Matches the RemoveHandler calls at the start and re-enables the grid events only
                ' after loading has finished.
                AddHandler TblSwkList.CellValueChanged, AddressOf TblSwkList_CellValueChanged
                AddHandler TblSwkList.Scroll, AddressOf TblSwkList_Scroll
            End Try
        End Sub
    End Class

End Namespace
