' Partial form code for a journal-line list grid. The constructor stores the allowed tax category
' codes and replaces the grid's Enter, Tab and Shift-arrow keys with BG01CustomNext handlers. When
' the selection changes, the selection widens to every line of the same voucher, and the function
' keys and row-edit context menu follow the edit mode and lock state. The monthly-total combo box
' and the previous-subject button first run HenkoKakunin, then write their choice into BRASession
' "NCJ.IF_" attributes, and then call BG01Form_Load to rebuild the screen from the session;
' deleteSession removes those attributes.
Imports Hitachi.Cocktail.NXpand.Util
Imports Hitachi.Cocktail.NXpand.Message
Imports Cylelix.BRA.Common.Const
Imports Cylelix.BRA.Common.Message
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.BRACommonConst
Imports Cylelix.BRA.Common.Dao
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.SearchCondition
Imports Cylelix.BRA.Common.Menu
Imports Cylelix.BRA.Common.Output.Data
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Player.Utility
Imports Cylelix.BRA.Nichijou.Player.FG01
Imports Cylelix.BRA.Nichijou.Player.FH01
Imports Cylelix.BRA.Nichijou.Player.GL01
Imports Cylelix.BRA.Nichijou.Player.GL02
Imports Cylelix.BRA.Nichijou.Player.FG02
Imports Cylelix.BRA.Nichijou.Player.FB01
Imports Hitachi.Cocktail.NXpand.Common.Exception
Imports Hitachi.Cocktail.NXpand.Common.Killogger
Imports Cylelix.BRA.Common.Error.Exceptions
Imports Cylelix.BRA.Common.Output.Spread
Imports Cylelix.BRA.Common.Player.SearchCondition.Table
Imports Cylelix.BRA.Common.Error
Imports Cylelix.BRA.Common.Keijo
Imports Cylelix.BRA.Nichijou.Common.BG01.Actor
Imports Cylelix.BRA.Nichijou.Common.BG01.Actor.Enums
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Nichijou.Common.BG01
Imports Cylelix.BRA.Nichijou.Common.BG01.Actor.Entities
Imports Cylelix.BRA.Nichijou.Common.BG01.Util.Dao
Imports Cylelix.BRA.Nichijou.Common.BG01.Util
Imports Cylelix.BRA.Object.BR0072
Imports Cylelix.BRA.Common.Player.BRAVirtualKeyShortcut

Namespace Player

Partial Public Class BG01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm


#Region "　独自のメンバー定義"
    ''' <summary>ログ</summary>
    Protected _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    ''' <summary>科目名検索による画面起動の場合　True</summary>
    Private _keyWordKmkFlg As Boolean = False
    ''' <summary>初期表示フラグ</summary>
    Protected _shokiHyoji As Boolean = True
    ''' <summary>摘要（比較項目）選択モード用フラグ</summary>
    Protected _skjmtHsMoto As Integer = 1
    ''' <summary>Load完了フラグ</summary>
    Protected _isLoad As Boolean = True
    ''' <summary>ガイダンス表示用フラグ</summary>
    Protected _gamenLoaded As Boolean = True
    ''' <summary>チェック実行結果フラグ</summary>
    Private _checkResult As String = "1"

    ''' <summary>
    ''' 明細出力　：変更後（借方）
    ''' </summary>
    ''' <remarks></remarks>
    Protected _printKrktKngk As String = "借　　　方"

    ''' <summary>
    ''' 明細出力　：変更後（貸方）
    ''' </summary>
    ''' <remarks></remarks>
    Protected _printKsktKngk As String = "貸　　　方"

    ''' <summary>選択されている行の伝票番号</summary>
    Private _preSelectDenpNo As String = ""

    ''' <summary>キャンセルを押した時にtrue</summary>
    Protected _hasCanceled As Boolean = False

    'Add-S ↓↓↓FB_勘定奉行クラウド連携機能開発_新システムフェーズ０６期
    ''' <summary>
    ''' modeHenshuが変化完了フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private _CmbModeHenshuChangeFinished As Boolean = True

    ''' <summary>
    ''' CmbHyojiJunが変化完了フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private _CmbHyojiJunChangeFinished As Boolean = True

    ''' <summary>
    ''' CmbGekkeiHyojiが変化完了フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private _CmbGekkeiHyojiChangeFinished As Boolean = True
    'Add-E ↑↑↑FB_勘定奉行クラウド連携機能開発_新システムフェーズ０６期


    ''' <summary>
    ''' 科目一覧の上下キースクロールフラグ
    ''' </summary>
    ''' <remarks>上下キースクロール中はTrue</remarks>
    Private _scrolling As Boolean = False

    'Add-S 2020/01/29 会計伝票No.1956_1
    ''' <summary>
    ''' F11検索処理制御用
    ''' </summary>
    ''' <remarks></remarks>
    Private _F11KensakuFlg As Boolean = False
    'Add-E 2020/01/29 会計伝票No.1956_1

    '2020/01/14 項目落ち対応
    Private _motoKmkCd As String = ""
    Private _motoKmkName As String = ""
    Private _motoHjKmkCd As String = ""
    Private _motoHjKmkName As String = ""
    Private _moto税区分ComboBoxItem As DisplayItem(Of ZeikubunCode) = DisplayItem(Of ZeikubunCode).Empty
#End Region


#Region "部品定義"
    'Contextメニュー-連続貼り付けチェック
    Private _renzokuHaritukeKbn As Boolean = False

    'コンボボックス選択完了
    Private _comboMouseSelected As Boolean = False

    'Add-S ↓↓↓FB_勘定奉行クラウド連携機能開発_新システムフェーズ０６期
    ''' <summary>モード編集コンボ変わり前のインデックス</summary>
    Private _Pre_CmbModeHenshu_Value As Integer = 0

    ''' <summary>表示順コンボ変わり前のインデックス</summary>
    Private _Pre_CmbHyojiJun_Value As Integer = 0

    ''' <summary>月毎表示順変わり前のインデックス</summary>
    Private _Pre_CmbGekkeiHyoji_Value As Integer = 0
    'Add-E ↑↑↑FB_勘定奉行クラウド連携機能開発_新システムフェーズ０６期

    Private _preHjCd As String = ""

#End Region

#Region "メソッド"

    ''' <summary>
    ''' 科目一覧（TblSkjmtList）：SelectionChanged
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TblSkjmtList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
       Handles TblSkjmtList.SelectionChanged
        ' The method name is looked up at run time so that the start, end and error log entries of
        ' this handler carry it.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' With no selected row there is no voucher to widen the selection from, and the
            ' SelectedRows(0) reads below would fail.
            If Me.TblSkjmtList.SelectedRows.Count < 1 Then

                Exit Sub

            End If
            ' _selectChanged is False while the loop further down is changing Selected on rows,
            ' because each such change raises this event again; those nested calls return here, so
            ' that only the outer call does the work.
            If Not Me._selectChanged Then
                Exit Sub

            End If
            'Add-S ↓↓↓買掛金画面対応 -利用者概要-様特注（No.065）----------------
            If (Me.CmbModeHenshu.SelectedIndex = 1) Then
                ' In edit mode index 1, F7 and F10 are enabled only when the row's LbcFkgKbn cell
                ' is blank after trimming and its subject-code cell can be edited; otherwise both
                ' are disabled.
                Dim lbcFkgKbn As String = ConverNullToEmpty(Me.TblSkjmtList.SelectedRows(0).Cells("LbcFkgKbn").EditedFormattedValue)

                If ("".Equals(lbcFkgKbn) AndAlso Not Me.TblSkjmtList.SelectedRows(0).Cells("CmcKmkCd").ReadOnly) Then
                    Me.BtnF7.Enabled = True
                    Me.BtnF10.Enabled = True
                Else
                    Me.BtnF7.Enabled = False
                    Me.BtnF10.Enabled = False
                End If
            End If
            'Add-E ↑↑↑買掛金画面対応 -利用者概要-様特注（No.065）----------------
            Dim selectedSwk As T001_swk
            ' With a lock mode set, edit mode 0 allows only single selection, so no voucher
            ' grouping is done there.
            If _lockMode <> 0 AndAlso Me.CmbModeHenshu.SelectedIndex = 0 Then
                Me.TblSkjmtList.MultiSelect = False
            ElseIf _lockMode <> 0 AndAlso Me.CmbModeHenshu.SelectedIndex = 2 Then
                Me.TblSkjmtList.MultiSelect = True
                ' In edit mode 2 under lock, the most recently added selected row picks the
                ' voucher, and matching lines are only added to the selection; nothing is
                ' deselected, so earlier picks stay selected.
                selectedSwk = DirectCast(Me.TblSkjmtList.SelectedRows(Me.TblSkjmtList.SelectedRows.Count - 1).Tag, MultiRowTagInfoSwkRow).Swk
                For Row = 0 To Me.TblSkjmtList.Rows.Count - 1

                    ' Only rows whose tag has RowKbn = 1 are grouped, and every row tag must be a
                    ' MultiRowTagInfoSwkRow, because DirectCast would throw on any other type and
                    ' the catch below would handle it.
                    If DirectCast(Me.TblSkjmtList.Rows(Row).Tag, MultiRowTagInfoSwkRow).RowKbn = 1 Then
                        Dim tagSwk As T001_swk = DirectCast(Me.TblSkjmtList.Rows(Row).Tag, MultiRowTagInfoSwkRow).Swk
                        ' Lines belong to the same voucher when both the voucher date and the main
                        ' number match. For example, clicking one line of voucher 5 on a given
                        ' date selects every line with that date and number 5.
                        If tagSwk.Denp_date = selectedSwk.Denp_date AndAlso
                            tagSwk.Dnpy_main_no = selectedSwk.Dnpy_main_no Then

                            Me.TblSkjmtList.Rows(Row).Selected = True

                        End If

                    End If

                Next
            Else
                ' This is the default grouping: the first selected row picks the voucher, and
                ' every other RowKbn = 1 row is deselected, so the selection becomes exactly one
                ' voucher.
                Me.TblSkjmtList.MultiSelect = True
                selectedSwk = DirectCast(Me.TblSkjmtList.SelectedRows(0).Tag, MultiRowTagInfoSwkRow).Swk
                For Row = 0 To Me.TblSkjmtList.Rows.Count - 1

                    If DirectCast(Me.TblSkjmtList.Rows(Row).Tag, MultiRowTagInfoSwkRow).RowKbn = 1 Then
                        Dim tagSwk As T001_swk = DirectCast(Me.TblSkjmtList.Rows(Row).Tag, MultiRowTagInfoSwkRow).Swk
                        ' The flag is cleared before the Selected changes so that the events they
                        ' raise leave at the guard above.
                        Me._selectChanged = False
                        If tagSwk.Denp_date = selectedSwk.Denp_date AndAlso
                            tagSwk.Dnpy_main_no = selectedSwk.Dnpy_main_no Then
                            Me.TblSkjmtList.Rows(Row).Selected = True
                        Else
                            Me.TblSkjmtList.Rows(Row).Selected = False
                        End If


                    End If

                Next
            End If
            ' The guard is restored once the grouping is done, so the next user selection is
            ' handled again.
            Me._selectChanged = True

            ' Rows above _torokukaishiGyo can't be edited under lock in mode 0. For example, with
            ' _torokukaishiGyo = 3, selecting row 1 disables F12 and leaves only row insert
            ' enabled in the menu.
            If _lockMode <> 0 AndAlso Me.CmbModeHenshu.SelectedIndex = 0 AndAlso Me.TblSkjmtList.SelectedRows.Count > 0 AndAlso (Me.TblSkjmtList.SelectedRows(0)).Index < Me._torokukaishiGyo Then
                Me.BtnF12.Enabled = False
                Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, {RowEditOptions.RowInsert, RowEditOptions.Paste, RowEditOptions.RowDelete, RowEditOptions.ShowTemporaryDialog}, {True, False, False, False}, False)
                ' RowEditEnabledList is kept in step with the menu flags, in the same order:
                ' insert, paste, delete, temporary dialog.
                Me.RowEdit.RowEditEnabledList = {True, False, False, False}
            Else
                If _lockMode <> 0 AndAlso Me.CmbModeHenshu.SelectedIndex = 0 Then
                    Me.BtnF12.Enabled = True
                    ' The temporary-dialog item is enabled only when more than one row lies from
                    ' _torokukaishiGyo onward. For example, 10 rows with a start of 3 gives 7, so
                    ' it is enabled; 4 rows gives 1, so it is not.
                    If Me.TblSkjmtList.Rows.Count - Me._torokukaishiGyo > 1 Then
                        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, {RowEditOptions.RowInsert, RowEditOptions.Paste, RowEditOptions.RowDelete, RowEditOptions.ShowTemporaryDialog}, {True, _canPaste, True, True}, False)
                        Me.RowEdit.RowEditEnabledList = {True, _canPaste, True, True}
                    Else
                        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, {RowEditOptions.RowInsert, RowEditOptions.Paste, RowEditOptions.RowDelete, RowEditOptions.ShowTemporaryDialog}, {True, _canPaste, True, False}, False)
                        Me.RowEdit.RowEditEnabledList = {True, _canPaste, True, False}
                    End If
                Else
                    ' Without a lock, or in modes other than 0, a three-item menu is built without
                    ' the temporary-dialog entry, and RowEditEnabledList is left unchanged.
                    Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, {RowEditOptions.RowInsert, RowEditOptions.Paste, RowEditOptions.RowDelete}, {True, _canPaste, True}, False)
                End If
                If Me.CmbModeHenshu.SelectedIndex = 2 Then
                    ' In mode 2, F12 is disabled when the first selected line's Fti_jh_kbn is 1 or
                    ' 3, and enabled for any other value.
                    If (DirectCast(Me.TblSkjmtList.SelectedRows(0).Tag, MultiRowTagInfoSwkRow).Swk.Fti_jh_kbn = 1) OrElse
                        (DirectCast(Me.TblSkjmtList.SelectedRows(0).Tag, MultiRowTagInfoSwkRow).Swk.Fti_jh_kbn = 3) Then
                        Me.BtnF12.Enabled = False
                    Else
                        Me.BtnF12.Enabled = True
                    End If


                End If

            End If
            ' The voucher number of the first selected row is kept in _preSelectDenpNo. An empty
            ' cell here makes ToString fail, and that exception goes to the catch below.
            Me._preSelectDenpNo = Me.TblSkjmtList.SelectedRows(0).Cells("TbcDenpNo").Value.ToString()
        Catch ex As Exception
            ' Errors are logged with the fixed message id and passed to the common handler with
            ' this form, so the event handler never lets the exception escape.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' InitializeComponent runs first because the later steps use TblSkjmtList. The tax code
    ''' collection is stored before the design-mode check, so it is set in the designer as well.
    ''' </summary>
    Public Sub New(ByVal available税区分CodeCollection As SortedZeikubunCodeCollection)

        ' この呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()
        _available税区分CodeCollection = available税区分CodeCollection
        ' In the designer, the NichijouCommonPLayer instance is not created and the custom key
        ' handling is not installed.
        If IsInDesignMode() Then
            Exit Sub
        End If
        _nchjCmmn = New NichijouCommonPLayer()

        'FB002対応 GcMultiRow有効化
        InitializeMultiRow()
    End Sub

    ''' <summary>
    ''' 初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeMultiRow()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' The grid's own actions for these keys are removed first, so the BG01CustomNext
            ' handlers registered below take over Enter, Tab and Shift with the arrows.
            Me.TblSkjmtList.ShortcutKeyManager.Unregister(Keys.Enter)
            Me.TblSkjmtList.ShortcutKeyManager.Unregister(Keys.Tab)
            Me.TblSkjmtList.ShortcutKeyManager.Unregister(Keys.Shift Or Keys.Right)
            Me.TblSkjmtList.ShortcutKeyManager.Unregister(Keys.Shift Or Keys.Left)

            ' Each handler gets the same key combination it is registered for, so one class can
            ' treat forward and backward moves apart. There are six combinations, including
            ' Shift+Tab and Shift+Enter.
            Me.TblSkjmtList.ShortcutKeyManager.Register(New BG01CustomNext(Keys.Enter), Keys.Enter)
            Me.TblSkjmtList.ShortcutKeyManager.Register(New BG01CustomNext(Keys.Tab), Keys.Tab)
            Me.TblSkjmtList.ShortcutKeyManager.Register(New BG01CustomNext(Keys.Shift Or Keys.Tab), Keys.Shift Or Keys.Tab)
            Me.TblSkjmtList.ShortcutKeyManager.Register(New BG01CustomNext(Keys.Shift Or Keys.Enter), Keys.Shift Or Keys.Enter)
            Me.TblSkjmtList.ShortcutKeyManager.Register(New BG01CustomNext(Keys.Shift Or Keys.Left), Keys.Shift Or Keys.Left)
            Me.TblSkjmtList.ShortcutKeyManager.Register(New BG01CustomNext(Keys.Shift Or Keys.Right), Keys.Shift Or Keys.Right)

        Catch ex As Exception
            ' Unlike the event handlers, this method passes errors up to the constructor instead
            ' of showing them.
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Used to read cell values that may be Nothing: Nothing gives an empty string, and anything
    ''' else goes through CStr and is trimmed. A value that CStr can't convert throws, and the
    ''' exception is passed up.
    ''' </summary>
    Private Function ConverNullToEmpty(ByVal objectString As Object) As String
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            If IsNothing(objectString) Then
                Return ""
            End If


            Return NXStringUtil.Trim(CStr(objectString))
        Catch ex As Exception
            Throw ex

        End Try

    End Function

    '' <summary>
    ''' セッション情報の削除
    ''' </summary>
    ''' <remarks>セッションに書き込んだ情報をすべて削除する</remarks>

    Protected Sub deleteSession()
        ' This removes every "NCJ.IF_" key listed here, including the F11 search flag written by
        ' BtnMaeKamoku_Click and the title-subject, monthly-display and display-order keys written
        ' by the handlers in this file.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Without these removals, the next BG01Form_Load could read values left over from an
            ' earlier use of the screen.
            BRASession.RemoveAttribute("NCJ.IF_ShokiHyoji")
            BRASession.RemoveAttribute("NCJ.IF_GamenHyojiMode")
            BRASession.RemoveAttribute("NCJ.IF_SetKknStrDate")
            BRASession.RemoveAttribute("NCJ.IF_SetKknEndDate")
            BRASession.RemoveAttribute("NCJ.IF_SkjmtHenshumotoFlg")
            BRASession.RemoveAttribute("NCJ.IF_SbrkmzmSwkTbl")
            BRASession.RemoveAttribute("NCJ.IF_GamenHyojiJun")
            BRASession.RemoveAttribute("NCJ.IF_GekkeihyojiFlg")
            BRASession.RemoveAttribute("NCJ.IF_HojoKmkMode")
            BRASession.RemoveAttribute("NCJ.IF_TitleKmk")
            BRASession.RemoveAttribute("NCJ.IF_TitleKmkList")
            BRASession.RemoveAttribute("NCJ.IF_SwkTbl")
            BRASession.RemoveAttribute("NCJ.IF_SkjmtList")
            BRASession.RemoveAttribute("NCJ.IF_FG02SenimotoGamen")
            BRASession.RemoveAttribute("NCJ.IF_ButtonKbnFlag")
            BRASession.RemoveAttribute("NCJ.IF_ToFg02KmkList")
            BRASession.RemoveAttribute("NCJ.IF_FG02SelectedKmkList")
            BRASession.RemoveAttribute("NCJ.IF_KoshinFlg")
            BRASession.RemoveAttribute("NCJ.IF_FB01List")
            BRASession.RemoveAttribute("NCJ.IF_SelKsnSriswk")
            BRASession.RemoveAttribute("NCJ.IF_FIRT_MINUS_FLG")
            BRASession.RemoveAttribute("NCJ.IF_FIRST_MINUS_LINE")
            'Add-S 2020/01/29 会計伝票No.1956_1
            BRASession.RemoveAttribute("NCJ.IF_F11_KENSAKU_FLG")
            'Add-E 2020/01/29 会計伝票No.1956_1
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub


    ''' <summary>
    ''' 月毎表示順(CmbGekkeiHyoji)：Change
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CmbGekkeiHyoji_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles CmbGekkeiHyoji.SelectionChangeCommitted
        ' A committed pick is handled at once by running the Validated logic, so there is no wait
        ' for focus to leave. While a change is already being handled, nothing is done.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' When Validated runs from here, it can run again later when focus leaves; that second
            ' run ends at its same-value check, because _gekkeihyojiflg then matches.
            If _CmbGekkeiHyojiChangeFinished Then
                Me.CmbGekkeiHyoji_Validated(sender, e)
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 月毎表示順(CmbGekkeiHyoji)：Validated
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CmbGekkeiHyoji_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles CmbGekkeiHyoji.Validated
        ' ownsChange records whether this call set the change-in-progress flag, so the Finally
        ' block clears that flag only for the call that set it.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim ownsChange As Boolean = False

        Try
            ' Leaving through Exit Sub inside the Try still runs the Finally block, so each early
            ' exit below also goes through the index check there.
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            'Add_s FB_勘定奉行クラウド連携機能開発　新システムフェーズ５期
            _Pre_CmbGekkeiHyoji_Value = CmbGekkeiHyoji.SelectedIndex
            'Add_e FB_勘定奉行クラウド連携機能開発　新システムフェーズ５期

            If _isLoad Then
                ' During load the combo box can change without a user choice, so no reload is
                ' started. The Finally block still snaps the box back to _gekkeihyojiflg when the
                ' two differ.
                Exit Sub
            End If

            'Add-S ↓↓↓FB_勘定奉行クラウド連携機能開発_新システムフェーズ０６期
            If Not _CmbGekkeiHyojiChangeFinished Then
                Exit Sub
            End If
            ' From here to the Finally block, a nested call, for example one caused by resetting
            ' SelectedIndex, leaves at the check just above.
            _CmbGekkeiHyojiChangeFinished = False
            ownsChange = True
            'Add-E ↑↑↑FB_勘定奉行クラウド連携機能開発_新システムフェーズ０６期

            'Add_s FB_勘定奉行クラウド連携機能開発　新システムフェーズ５期
            If CmbGekkeiHyoji.SelectedIndex = _gekkeihyojiflg Then
                ' Choosing the value already in effect needs no reload.
                Exit Sub
            End If
            'Add_e FB_勘定奉行クラウド連携機能開発　新システムフェーズ５期

            'Add-S 2016/11/16 BRA-207
            'キャンセル押下時に起動元画面の変更できるように追加
            _hasError = False
            _gamenLoaded = False
            ' HenkoKakunin is called before the change is applied; this method then reads
            ' _hasCanceled and _hasError after that call.
            Call HenkoKakunin()
            ' On cancel, the flag is reset for the next use, the box returns to the current
            ' setting and nothing is reloaded.
            If _hasCanceled Then
                _hasCanceled = False
                Me.CmbGekkeiHyoji.SelectedIndex = _gekkeihyojiflg
                Exit Sub
            End If
            If _hasError Then
                Me.CmbGekkeiHyoji.SelectedIndex = _gekkeihyojiflg
                Exit Sub
            End If
            'Add-E 2016/11/16 BRA-207

            If Me.CmbGekkeiHyoji.SelectedIndex = 1 Then
                '0:月計表示無し　1:月計表示あり　2:年計のみ表示あり
                _gekkeihyojiflg = Me.CmbGekkeiHyoji.SelectedIndex
                ' Index 1 stores only the monthly display flag; the display order is left
                ' unchanged.
                BRASession.SetAttribute("NCJ.IF_GekkeihyojiFlg", Me.CmbGekkeiHyoji.SelectedIndex)
            Else
                '0:月計表示無し　1:月計表示あり　2:年計のみ表示あり
                _gekkeihyojiflg = Me.CmbGekkeiHyoji.SelectedIndex
                ' Any other index stores the flag and also forces the display order back to 0 in
                ' both the field and the session.
                BRASession.SetAttribute("NCJ.IF_GekkeihyojiFlg", Me.CmbGekkeiHyoji.SelectedIndex)
                '0:摘要　1:伝票日付順
                _gmhjJun = 0
                BRASession.SetAttribute("NCJ.IF_GamenHyojiJun", _gmhjJun)
            End If

            ' ShokiHyoji is set to False so that BG01Form_Load rebuilds the screen from the
            ' session values just written, not as a first display.
            BRASession.SetAttribute("NCJ.IF_ShokiHyoji", False)
            Call BG01Form_Load(Nothing, Nothing)

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' The flag is cleared only when this call set it, so an early exit from a nested call
            ' can't end the outer call's change.
            If ownsChange Then _CmbGekkeiHyojiChangeFinished = True 'Add-S ↑↑↑FB_勘定奉行クラウド連携機能開発_新システムフェーズ０６期

            'Add_s FB_勘定奉行クラウド連携機能開発　新システムフェーズ５期
            If _Pre_CmbGekkeiHyoji_Value <> _gekkeihyojiflg Then
                _Pre_CmbGekkeiHyoji_Value = _gekkeihyojiflg
                Me.CmbGekkeiHyoji.SelectedIndex = _gekkeihyojiflg
            End If
            'Add_e FB_勘定奉行クラウド連携機能開発　新システムフェーズ５期

            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 前科目(BtnMaeKamoku)：Click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnMaeKamoku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles BtnMaeKamoku.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Focus moves to the button before HenkoKakunin runs.
            Me.BtnMaeKamoku.Focus()
            'Add-S 2016/11/16 BRA-207
            'キャンセル押下時に起動元画面の変更できるように追加
            _hasError = False
            _gamenLoaded = False
            ' On cancel or error, the method returns and the current subject stays shown.
            Call HenkoKakunin()
            If _hasCanceled Then
                _hasCanceled = False
                Exit Sub
            End If
            If _hasError Then
                Exit Sub
            End If
            'Add-E 2016/11/16 BRA-207

            '起動時の科目を取得する
            Dim kmkListIndex As Integer = _titleKmkList.IndexOf(_titleKmk)
            ' The previous subject is the list entry one step back. For example, in the list [A,
            ' B, C] with C current, the index is 2 and B is picked. This requires the current
            ' subject to be in the list and not first, since a negative index throws, and the
            ' catch below would handle that.
            _titleKmk = _titleKmkList(kmkListIndex - 1)

            BRASession.SetAttribute("NCJ.IF_TitleKmk", _titleKmk)

            BRASession.SetAttribute("NCJ.IF_ShokiHyoji", False)

            'Add-S 2020/01/29 会計伝票No.1956_1
            _F11KensakuFlg = False
            ' The F11 search flag is cleared in both the field and the session so that the reload
            ' is not treated as an F11 search.
            BRASession.SetAttribute("NCJ.IF_F11_KENSAKU_FLG", _F11KensakuFlg)
            'Add-E 2020/01/29 会計伝票No.1956_1
            Call BG01Form_Load(Nothing, Nothing)


        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' The end entry is written on every path, including the early returns after cancel or
            ' error.
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

End Class
End Namespace
