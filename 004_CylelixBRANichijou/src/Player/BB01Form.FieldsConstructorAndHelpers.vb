' Holds the BB01 form's field state, its constructor and helpers for the journal list TblSwkList.
' CheckOnBtnTekiyoSetteiClick validates the debit and credit account codes of the first selected
' row, then checks them against the key information master. The SelectionChanged handler widens
' the selection to every row of the same voucher and enables buttons and context-menu row edits by
' mode and lock state. The constructor must run InitializeComponent before InitializeMultiRow,
' which remaps the grid's navigation keys. ConverNullToEmpty turns null cells into "" and is used
' by both methods.
Imports System.Text.RegularExpressions
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
Partial Public Class BB01Form
    Inherits BRABusinessBaseForm

#Region "定数"

#End Region

#Region "フィールド"

    ' ログ初期化
    Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    ''キーワードでの呼び出しフラグ
    Private _keyWordKmkFlg As Boolean = False

    ''初期表示フラグ 
    Private _shokiHyoji As Boolean = True

    '旧補助科目コード
    Private _motoHjKmkCd As String = ""
    '旧補助科目名
    Private _motoHjKmkName As String = ""
    '旧科目コード
    Private _motoKmkCd As String = ""
    '旧科目名
    Private _motoKmkName As String = ""

    ''伝票移動HS

    '移動元
    Private _swkHsMoto As Integer = 1

    ''伝票ロック

    '伝票ロックモード

    ''作成する
    '登録開始行

    ''データロード
    '非同期データロード：データロード中ならtrue
    Private _isLoad As Boolean = True

    ''貼り付け可能

    ''チェック結果
    'チェック結果
    Private _checkResult As String = "1"

    ''明細の選択
    '選択行が変わるならtrue

    ''入力された伝票番号
    Private _preSelectDenpNo As String = ""

    ''停止・キャンセル
    'ダイアログでキャンセルが押された
    Private _hasCanceled As Boolean = False

    ''行スクロール
    '行スクロールならtrue
    Private _scrolling As Boolean = False

    ''コンボのマウス選択
    'コンボボックスがマウス選択されているならtrue
    Private _comboMouseSelected As Boolean = False

    '前回モード変更コンボ
    Private _Pre_CmbModeHenshu_Value As Integer = 0

    '表示順コンボ
    Private _Pre_CmbHyojiJun_Value As Integer = 0

    ''連続貼り付けフラグ
    Private _renzokuHaritukeKbn As Boolean = False

    '前回補助科目コード（借方）
    Private _preHjKrCd As String = ""

    '前回補助科目コード（貸方）
    Private _preHjKsCd As String = ""

    ''税区分
    '税区分コンボのアイテム
    Private _moto税区分ComboBoxItem As DisplayItem(Of ZeikubunCode) = DisplayItem(Of ZeikubunCode).Empty

    ''プロパティ(ACCESS)
    '利用可能許可コード

#End Region

#Region "プロパティ"

#End Region

#Region "メソッド"

    '----------チェック処理----------

    ''' <summary> 
    ''' 適用ボタンクリック前のチェック
    ''' </summary>
    ''' <returns>True:問題ない、false:問題あり</returns>
    ''' <remarks></remarks>
    Private Function CheckOnBtnTekiyoSetteiClick() As Boolean

        'ログ出力
        Dim methodName As String =
            System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim nCPLayer As NichijouCommonPLayer = New NichijouCommonPLayer

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' The master rows are loaded for "BB01" before any check runs, so they are fetched
            ' even when an early check returns False; they are only used by the final filter
            ' below.
            Dim nCFLayer As NichijouCommonFLayer = New NichijouCommonFLayer

            Dim t004tkyjrList As List(Of T004_tkyjr) = nCFLayer.GetTkyjr("BB01")    'キー情報マスタを取得
            Dim tmpT004tkyjrList As List(Of T004_tkyjr)

            ' Tekiyo is read like the others but none of the checks below compare it.
            Dim KmkCd As String     '科目コード
            Dim HjKmkCd As String   '補助科目コード
            Dim Tekiyo As String    '摘要
            Dim FkmkCd As String    '相手科目コード
            Dim FHjKmkCd As String  '相手補助科目コード
            Dim DenpNo As String    '伝票番号

            ' Every value comes from the edited formatted text of the first selected row, so
            ' uncommitted typing is what gets validated. With no selected row, SelectedRows(0)
            ' throws and the Catch rethrows it to the caller.
            KmkCd = ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("CmcKrktKmkCd").EditedFormattedValue)
            HjKmkCd = ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("TbcKrktHjKmkCd").EditedFormattedValue)
            Tekiyo = ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("TbcTkyMei").EditedFormattedValue)
            FkmkCd = ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("CmcKsktKmkCd").EditedFormattedValue)
            FHjKmkCd = ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("TbcKsktHjKmkCd").EditedFormattedValue)
            ' DenpNo is only passed on for messages and checks; it is not validated itself.
            DenpNo = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim( _
                ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("TbcDenpNo").EditedFormattedValue))

            '■キー情報マスタ関連チェック(借方科目コード＆補助科目コード)
            'データ空チェック
            If Not "".Equals(KmkCd) Then
                'キー情報チェック
                If Not nCPLayer.CheckOnHKCd(Me, KmkCd, HjKmkCd _
                                        , "借方補助科目コード", DenpNo) Then

                    ' 補助科目コードにフォーカスへ移動
                    Me.TblSwkList.CurrentCellPosition = _
                        New GrapeCity.Win.MultiRow.CellPosition(Me.TblSwkList.SelectedRows(0).Index,
                                                                "TbcKrktHjKmkCd")
                    ' 編集モードにする
                    Me.TblSwkList.BeginEdit(False)
                    ' A failed check moves the current cell to the offending field, opens it for
                    ' editing and returns at once, so the later checks never run. Debit is checked
                    ' before credit, so at most one field is focused.
                    Return False
                End If

                '科目コードチェック
                If Not isRealKmk(KmkCd, HjKmkCd, "借方科目コード", DenpNo) Then
                    '科目コードにフォーカスへ移動
                    Me.TblSwkList.CurrentCellPosition = _
                        New GrapeCity.Win.MultiRow.CellPosition(
                            Me.TblSwkList.SelectedRows(0).Index, "CmcKrktKmkCd")

                    ' 編集モードにする
                    Me.TblSwkList.BeginEdit(False)
                    Return False
                End If
            End If

            '科目コードチェック
            'データ空チェック
            If Not "".Equals(FkmkCd) Then
                '補助科目コードチェック
                If Not nCPLayer.CheckOnHKCd(Me, FkmkCd, FHjKmkCd _
                                            , "貸方補助科目コード", DenpNo) Then

                    ' 補助科目コードにフォーカスへ移動
                    Me.TblSwkList.CurrentCellPosition = _
                        New GrapeCity.Win.MultiRow.CellPosition(Me.TblSwkList.SelectedRows(0).Index,
                                                                "TbcKsktHjKmkCd")
                    ' 編集モードにする
                    Me.TblSwkList.BeginEdit(False)
                    ' The credit side repeats the debit order: the subaccount check first, then
                    ' the account check, with focus on the matching credit cell.
                    Return False

                End If
                '科目コードチェック
                If Not isRealKmk(FkmkCd, FHjKmkCd, "貸方科目コード", DenpNo) Then
                    '科目コードにフォーカスへ移動
                    Me.TblSwkList.CurrentCellPosition = _
                        New GrapeCity.Win.MultiRow.CellPosition(
                            Me.TblSwkList.SelectedRows(0).Index, "CmcKsktKmkCd")

                    ' 編集モードにする
                    Me.TblSwkList.BeginEdit(False)
                    Return False
                End If
            End If

            ' The same-account test runs only when a debit code exists; an empty debit with an
            ' empty credit is not flagged.
            If Not "".Equals(KmkCd) Then
                ' Both the account and the subaccount must match. Example: debit 100/01 and credit
                ' 100/01 show AZM044E, but debit 100/01 and credit 100/02 pass.
                If KmkCd.Equals(FkmkCd) AndAlso HjKmkCd.Equals(FHjKmkCd) Then
                    '同一科目をアラートメッセージ
                    Call BRAMsgBox.Show(Me, "AZM044E", DenpNo)
                    '科目コードにフォーカスへ移動
                    Me.TblSwkList.CurrentCellPosition = _
                        New GrapeCity.Win.MultiRow.CellPosition(
                            Me.TblSwkList.SelectedRows(0).Index, "CmcKrktKmkCd")

                    ' 編集モードにする
                    Me.TblSwkList.BeginEdit(False)
                    Return False
                End If
            End If

            '－－「補助科目責任部課リンク(MT007_hjkmbbr)」テーブルデータのチェック（BB01も該当）

            '　　Ａ．マスタ存在チェック
            tmpT004tkyjrList = (From r In t004tkyjrList
                                Where 1 = r.BBNo AndAlso "1" = r.ErrKind
                                Select r).ToList()
            '　　Ｂ．相手科目チェック
            If Not "".Equals(KmkCd) Then
                ' Each of the four codes narrows the list in turn. A filled code keeps only the
                ' records with the same code, and an empty code keeps only the records whose code
                ' is also empty. In both cases that field's error kind must be "1".
                tmpT004tkyjrList = (From r In tmpT004tkyjrList
                                    Where KmkCd = r.KmkCd AndAlso "1" = r.KmkErrKind
                                    Select r).ToList()
            Else
                tmpT004tkyjrList = (From r In tmpT004tkyjrList
                                    Where "".Equals(r.KmkCd) AndAlso "1" = r.KmkErrKind
                                    Select r).ToList()
            End If
            ' Example: debit 100, empty subaccount, credit 200, empty subaccount. A record with
            ' KmkCd "100", HjKmkCd "", FKmkCd "200" and FHjKmkCd "", whose BBNo is 1 and whose
            ' error kinds are all "1", survives every step.
            If Not "".Equals(HjKmkCd) Then
                tmpT004tkyjrList = (From r In tmpT004tkyjrList
                                    Where HjKmkCd = r.HjKmkCd AndAlso "1" = r.HjKmkErrKind
                                    Select r).ToList()
            Else
                tmpT004tkyjrList = (From r In tmpT004tkyjrList
                                    Where "".Equals(r.HjKmkCd) AndAlso "1" = r.HjKmkErrKind
                                    Select r).ToList()
            End If

            If Not "".Equals(FkmkCd) Then
                tmpT004tkyjrList = (From r In tmpT004tkyjrList
                                    Where FkmkCd = r.FKmkCd AndAlso "1" = r.FKmkErrKind
                                    Select r).ToList()
            Else
                tmpT004tkyjrList = (From r In tmpT004tkyjrList
                                    Where "".Equals(r.FKmkCd) AndAlso "1" = r.FKmkErrKind
                                    Select r).ToList()
            End If
            If Not "".Equals(FHjKmkCd) Then
                tmpT004tkyjrList = (From r In tmpT004tkyjrList
                                    Where FHjKmkCd = r.FHjKmkCd AndAlso "1" = r.FHjKmkErrKind
                                    Select r).ToList()
            Else
                tmpT004tkyjrList = (From r In tmpT004tkyjrList
                                    Where "".Equals(r.FHjKmkCd) AndAlso "1" = r.FHjKmkErrKind
                                    Select r).ToList()
            End If
            ' Any record that survives all five filters blocks the apply, and warning AZM014W is
            ' shown without moving focus.
            If 0 < tmpT004tkyjrList.Count Then
                Call BRAMsgBox.Show(Me, "AZM014W")
                Return False
            End If

            ' True is reached only when every account check passed and no master record matched
            ' the row's code combination.
            Return True

        Catch ex As Exception
            ' Exceptions go back to the caller unchanged. The Finally still writes the end log on
            ' every early Return.
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Function

    '削除
    '10-1- フォーカスが「明細の選択(TblSwkList)」の対象行の場合
    Private Sub TblSwkList_SelectionChanged(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs) Handles TblSwkList.SelectionChanged

        Dim methodName As String =
                System.Reflection.MethodBase.GetCurrentMethod().Name

        ' The inner Try logs the error and hands it to the common handler. The outer Finally
        ' writes the end log even on an Exit Sub.
        Try
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                Dim tblSwkList_S As T001_swk

                ' An empty selection, for example while the grid is cleared, ends the handler
                ' before any row is indexed.
                If TblSwkList.SelectedRows.Count < 1 Then
                    Exit Sub
                End If
                ' The handler changes row selection itself, and that raises SelectionChanged
                ' again. While _selectChanged is True, those nested events end here.
                If _selectChanged Then
                    Exit Sub
                End If

                Dim selectList As New List(Of Integer) 'MultiSelect=true用に選択行のリスト
                Dim tmpFkgKbn As String
                ' LbcFkgKbn decides below whether function keys F4, F5, F6 and F10 are usable in
                ' mode 1.
                tmpFkgKbn = ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("LbcFkgKbn").EditedFormattedValue)

                '変換モードの初期表示で行が未選択の場合、for文で回してIndexオブジェクトのSwkレコードを取得
                If CType(TblSwkList.SelectedRows(0).Tag, MultiRowTagInfoSwk) Is Nothing Then
                    ' A first selected row without a tag has no journal record to group by, so
                    ' nothing is changed.
                    Exit Sub
                End If
                Dim sWk As T001_swk
                ' In mode 2 the anchor record is taken from the last selected row, in other modes
                ' from the first. Either anchor's voucher date and main number decide which rows
                ' belong together.
                If CmbModeHenshu.SelectedIndex = 2 Then
                    sWk = CType(TblSwkList.SelectedRows(TblSwkList.SelectedRows.Count - 1).Tag, MultiRowTagInfoSwk).Swk
                Else
                    sWk = CType(TblSwkList.SelectedRows(0).Tag, MultiRowTagInfoSwk).Swk
                End If
                ' In mode 1 the F-keys are enabled only for rows whose LbcFkgKbn is empty; any
                ' value disables all four.
                If CmbModeHenshu.SelectedIndex = 1 Then
                    If "".Equals(tmpFkgKbn) Then
                        BtnF4.Enabled = True
                        BtnF5.Enabled = True
                        BtnF6.Enabled = True
                        BtnF10.Enabled = True
                    Else
                        BtnF4.Enabled = False
                        BtnF5.Enabled = False
                        BtnF6.Enabled = False
                        BtnF10.Enabled = False
                    End If
                End If

                ' Mode 0 with a nonzero _lockMode forces single selection. Other states allow
                ' multiple rows, because a whole voucher is selected together.
                If CmbModeHenshu.SelectedIndex = 0 AndAlso
                    _lockMode <> 0 Then
                    '初期表示かつロックなら
                    TblSwkList.MultiSelect = False
                ElseIf CmbModeHenshu.SelectedIndex = 2 Then
                    '削除なら
                    TblSwkList.MultiSelect = True
                    ' In mode 2 every row with the same voucher date and main number as the anchor
                    ' is added to the selection. Rows already selected are not cleared, and
                    ' selectList stays empty here.
                    For i As Integer = 0 To TblSwkList.Rows.Count - 1
                        ' Every row's Tag is assumed to hold a MultiRowTagInfoSwk here; a row
                        ' without a tag would throw and reach the Catch.
                        tblSwkList_S = CType(TblSwkList.Rows(i).Tag, MultiRowTagInfoSwk).Swk
                        If tblSwkList_S.Denp_date = sWk.Denp_date _
                            AndAlso tblSwkList_S.Dnpy_main_no = sWk.Dnpy_main_no Then

                            TblSwkList.Rows(i).Selected = True
                        End If
                    Next
                Else
                    '変換モード
                    TblSwkList.MultiSelect = True
                    ' In the remaining modes, rows of the anchor's voucher are collected by index
                    ' and all other rows are deselected. _selectChanged is set so the events
                    ' raised by these changes return early.
                    For i As Integer = 0 To TblSwkList.Rows.Count - 1
                        tblSwkList_S = CType(TblSwkList.Rows(i).Tag, MultiRowTagInfoSwk).Swk
                        If tblSwkList_S.Denp_date = sWk.Denp_date _
                            AndAlso tblSwkList_S.Dnpy_main_no = sWk.Dnpy_main_no Then

                            selectList.Add(i) '同じ伝票の行ならリストに追加
                            _selectChanged = True
                        Else
                            TblSwkList.Rows(i).Selected = False 'それ以外の行は選択を外す
                        End If
                    Next
                End If
                ' Selecting from the smallest to the largest collected index makes the voucher one
                ' contiguous block. Example: indices 3, 4 and 6 select rows 3 to 6.
                If selectList.Count > 0 Then  'リストが0件でなければ最小行から最大行までを選択する
                    ' The first selected row is cleared before the range is applied; if it belongs
                    ' to the voucher, the loop selects it again.
                    TblSwkList.SelectedRows(0).Selected = False '先に0行目の選択を外す
                    For i As Integer = selectList.Min To selectList.Max
                        TblSwkList.Rows(i).Selected = True 'リストの最小と最大の間の行を選択
                    Next
                End If
                ' The guard is reset only after all selection changes are done, so later user
                ' clicks are handled again.
                _selectChanged = False

                ' In locked mode 0, a row above _torokukaishiGyo allows only Insert. F5 and F12
                ' are disabled, and the context menu and RowEdit get the same enable flags.
                If _lockMode <> 0 AndAlso
                                        CmbModeHenshu.SelectedIndex = 0 AndAlso
                                        TblSwkList.SelectedRows(0).Index < _torokukaishiGyo Then

                    BtnF5.Enabled = False
                    BtnF12.Enabled = False
                    ' The Boolean array is positional and matches the options array: Insert,
                    ' Paste, Delete, Move.
                    Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me,
                        New BRACommonConst.RowEditOptions() _
                                {BRACommonConst.RowEditOptions.Insert,
                                 BRACommonConst.RowEditOptions.Paste,
                                 BRACommonConst.RowEditOptions.Delete,
                                 BRACommonConst.RowEditOptions.Move},
                        New Boolean() {True, False, False, False}, False)

                    RowEdit.RowEditEnabledList =
                        New Boolean() {True, False, False, False}

                ElseIf _lockMode <> 0 AndAlso CmbModeHenshu.SelectedIndex = 0 Then

                    BtnF5.Enabled = True
                    BtnF12.Enabled = True

                    ' Move is offered only when more than one row lies at or below
                    ' _torokukaishiGyo. Example: 10 rows with _torokukaishiGyo 8 gives 2, so Move
                    ' is enabled; with 9 it gives 1, so Move is disabled.
                    If TblSwkList.Rows.Count - _torokukaishiGyo > 1 Then

                        '行間移動可能
                        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me,
                        New BRACommonConst.RowEditOptions() _
                                {BRACommonConst.RowEditOptions.Insert,
                                 BRACommonConst.RowEditOptions.Paste,
                                 BRACommonConst.RowEditOptions.Delete,
                                 BRACommonConst.RowEditOptions.Move},
                        New Boolean() {True, _canPaste, True, True}, False)

                        ' RowEdit.RowEditEnabledList is kept equal to the menu flags, so other
                        ' row-edit paths follow the same rules as the menu. Paste follows
                        ' _canPaste.
                        RowEdit.RowEditEnabledList =
                            New Boolean() {True, _canPaste, True, True}
                    Else

                        '行間移動不可能
                        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me,
                        New BRACommonConst.RowEditOptions() _
                                {BRACommonConst.RowEditOptions.Insert,
                                 BRACommonConst.RowEditOptions.Paste,
                                 BRACommonConst.RowEditOptions.Delete,
                                 BRACommonConst.RowEditOptions.Move},
                        New Boolean() {True, _canPaste, True, False}, False)

                        RowEdit.RowEditEnabledList =
                             New Boolean() {True, _canPaste, True, False}
                    End If

                Else

                    ' Outside locked mode 0, the menu has only Insert, Paste and Delete, with
                    ' Paste following _canPaste. RowEdit.RowEditEnabledList is not updated in this
                    ' branch.
                    Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me,
                    New BRACommonConst.RowEditOptions() _
                            {BRACommonConst.RowEditOptions.Insert,
                             BRACommonConst.RowEditOptions.Paste,
                             BRACommonConst.RowEditOptions.Delete},
                    New Boolean() {True, _canPaste, True}, False)
                End If

            Catch ex As Exception
                ' Errors are logged with code ZZM499E and shown through the common handler instead
                ' of escaping the event.
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                Call BRAExceptionHandler.Execute(Me, ex)
            End Try

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub

    ''' <summary> 
    ''' 初期処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal available税区分CodeCollection As SortedZeikubunCodeCollection)
        ' Errors during construction are logged and handled here rather than thrown, so the form
        ' object is still created.
        Dim methodName As String =
            System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()

            ' The tax-category code collection passed by the caller is kept in
            ' _available税区分CodeCollection for later use by the form.
            _available税区分CodeCollection = available税区分CodeCollection

            ' InitializeMultiRow must run after InitializeComponent, because it changes key
            ' bindings on TblSwkList, which InitializeComponent creates.
            InitializeMultiRow()
            Dim NichijouPLayer As NichijouCommonPLayer = New NichijouCommonPLayer

            ' Called with this form and the code "BB01", the same code CheckOnBtnTekiyoSetteiClick
            ' passes to GetTkyjr.
            NichijouPLayer.GetSwkLockKnjkmk(Me, "BB01")

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub

    ''' <summary> 
    ''' 明細一覧初期送り設定処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeMultiRow()
        Dim methodName As String =
            System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            'マルチロー初期化
            TblSwkList.ShortcutKeyManager.Unregister(Keys.Enter)
            ' The grid's own handlers for Enter, Tab, Shift+Right and Shift+Left are removed
            ' first, so only the BB01CustomNext actions react to those keys.
            TblSwkList.ShortcutKeyManager.Unregister(Keys.Tab)
            TblSwkList.ShortcutKeyManager.Unregister(Keys.Right Or Keys.Shift)
            TblSwkList.ShortcutKeyManager.Unregister(Keys.Left Or Keys.Shift)
            ' Each BB01CustomNext is created with the same key combination it is registered for.
            ' Shift+Tab and Shift+Enter are also registered, without a preceding Unregister.
            TblSwkList.ShortcutKeyManager.Register(New BB01CustomNext(Keys.Enter), Keys.Enter)
            TblSwkList.ShortcutKeyManager.Register(New BB01CustomNext(Keys.Tab), Keys.Tab)
            TblSwkList.ShortcutKeyManager.Register(New BB01CustomNext(Keys.Tab Or Keys.Shift), Keys.Tab Or Keys.Shift)
            TblSwkList.ShortcutKeyManager.Register(New BB01CustomNext(Keys.Enter Or Keys.Shift), Keys.Enter Or Keys.Shift)
            TblSwkList.ShortcutKeyManager.Register(New BB01CustomNext(Keys.Left Or Keys.Shift), Keys.Left Or Keys.Shift)
            TblSwkList.ShortcutKeyManager.Register(New BB01CustomNext(Keys.Right Or Keys.Shift), Keys.Right Or Keys.Shift)

        Catch ex As Exception
            ' Any failure goes back to the constructor, whose Catch logs and handles it.
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary> 
    ''' 「ConverNullToEmpty」メソッド
    ''' 引数で渡されたオブジェクトを文字列に変換し返す
    ''' </summary>
    ''' <param name="objectString">　文字列へ変換するオブジェクト</param>
    ''' <returns>　文字列</returns>
    ''' <remarks></remarks>
    Private Function ConverNullToEmpty(ByVal objectString As Object) As String

        Dim methodName As String =
            System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)


            ''引数がNothingの場合は""を返す
            If objectString Is Nothing Then
                ' A null cell value becomes "", so callers can compare with "".Equals without a
                ' null check.
                Return ""
            Else
                ''文字列に変換し返す
                Return Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(CType(objectString, String))
            End If

        Catch ex As Exception
            ' Other values are converted with CType, and a value that cannot become a String
            ' raises an exception that is rethrown to the caller.
            Throw ex

        Finally
            ' Start and end are logged on every call, including each cell read in the validation
            ' and selection code.
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary> 
    ''' 「SakujoHosiKeigen」メソッド
    ''' 発生日（表示用）に文字列が渡ってきた場合、＊と軽を削る（詳細05-09追加）
    ''' </summary>
    ''' <remarks></remarks>
    Private Function SakujoHosiKeigen(ByVal objectString As String) As String

        Dim methodName As String =
            System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' The pattern is the bracket class [*|軽], so every single occurrence of a character in
            ' the class is deleted, anywhere in the string. Example: "*軽12" becomes "12".
            Return Regex.Replace(objectString,
                                 String.Format("[{0}|{1}]", "*", "軽"), "")

        Catch ex As Exception
            ' Regex.Replace throws on a Nothing input, and that exception is rethrown here.
            Throw ex

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

#End Region

End Class
End Namespace
