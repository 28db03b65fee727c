' Drives the journal grid TblSkjmtList on this form in two ways. Two buttons change which account
' the screen is built for, and a set of editing-control handlers filter keys, clipboard use and
' combo behaviour while a cell is edited. Account choice goes through the FG02 dialog and the
' session: the form writes request values under "NCJ.IF_..." keys, shows the dialog, reads back
' the chosen list, stores it in _titleKmk and _titleKmkList and their session copies, then reruns
' BG01Form_Load to rebuild the screen. Key input is a three-step handshake on _checkResult:
' KeyDown resets it and asks NichijouCommon.IsCanInput, KeyPress swallows the character on "1" or
' "9", and KeyUp moves to the next cell on "8" or "9". _scrolling carries wheel use from
' MouseWheel to the next combo KeyDown, and OnLoad passes _gamenId, which Init sets to "BG01".
Imports System.Reflection
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
Partial Public Class BG01Form

    Inherits BRABusinessBaseForm
    ''' <summary>
    ''' One empty ContextMenuStrip is shared by every editing control that should show no menu.
    ''' Assigning it instead of Nothing replaces the editor's standard right-click menu with one
    ''' that has no items.
    ''' </summary>
    Private ReadOnly _emptyContextMenu As New ContextMenuStrip()

    'ログ
    '項目欄の補助項目の項目区分
    'タイトル欄の現在の項目
    'タイトル欄モードの場合、そのタイトル項目のリスト
    '順に表示した項目のリスト
    'エラーの場合、有
    'ロード済みかを判定する場合
    '日常系共通クラス

    'ADD-START      2019.8.23        #67221

    '画面ID

    'ADD-E N D   2019.8.23        #67221

    'ADD-START      2019.9.9        #67307


    'キャンセルの場合、有

    'ADD-E N D   2019.9.9        #67307

    'ADD-START      #71192対応  2020.3.26
    'ADD-E N D 

    'ADD-START #82879
    '以下の場合に、確認メッセージが表示される
    '仕訳一覧から仕訳データの修正時
    'ADD-E N D

    ''' <summary>
    ''' タップで科目一覧
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BtntsuKamoku_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtntsuKamoku.Click
        ' Steps to the next account in _titleKmkList and reloads the screen for it, once
        ' HenkoKakunin has had the chance to cancel or fail. METHOD_NAME comes from reflection, so
        ' the start, error and end log entries carry this method's name.
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod.Name
        ' An empty _titleKmkList makes the Mod below divide by zero. That exception, like any
        ' other here, goes to the error log and BRAExceptionHandler, and the screen is not
        ' reloaded.
        Try
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理開始）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            'フォーカスセット
            BtntsuKamoku.Focus()

            '変数初期化
            _hasError = False
            ' _gamenLoaded is cleared before HenkoKakunin and before the reload below. It is not
            ' set back in this method, so on the cancel and error exits it stays False.
            _gamenLoaded = False

            ' The return value of HenkoKakunin is ignored here. The outcome is read from
            ' _hasCanceled and _hasError, which this method inspects right after the call.
            HenkoKakunin()
            'キャンセルの場合
            If _hasCanceled Then
                ' The cancel flag is consumed so the next action starts clear. The current account
                ' and the screen stay as they are.
                _hasCanceled = False
                ' Return and Exit Sub both still run the Finally block, so the end log entry is
                ' written on every exit path.
                Return
            ElseIf _hasError Then
                ' _hasError is left True on this exit. Both click handlers reset it at their
                ' start.
                Exit Sub
            End If

            'タイトル部に表示している科目のIndex
            Dim index As Integer = _titleKmkList.IndexOf(_titleKmk)
            '再設定する
            _titleKmk = _titleKmkList((index + 1) Mod _titleKmkList.Count)
            ' The item is advanced by IndexOf + 1. If the current item is not in the list, IndexOf
            ' gives -1 and the first entry is chosen. On the last entry the index wraps to the
            ' first entry. The session copy is kept in step with the field.
            BRASession.SetAttribute("NCJ.IF_TitleKmk", _titleKmk)
            '初期表示フラグ無効
            BRASession.SetAttribute("NCJ.IF_ShokiHyoji", False)

            'add 2017/04/14 start
            _F11KensakuFlg = False '#39933【C#8.16】BG01揺れ
            'add end 
            BRASession.SetAttribute("NCJ.IF_F11_KENSAKU_FLG", _F11KensakuFlg) 'ADD    #71192対応  2020.3.26

            'リフレッシュ
            Me.BG01Form_Load(Nothing, Nothing)

        Catch ex As Exception
            '-------------------------------------------------------------------------------
            'INFO  ログ（例外詳細）
            '-------------------------------------------------------------------------------
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)

            '-------------------------------------------------------------------------------
            ' 共通例外処理
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理終了）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 科目一覧ボタンクリック
    ''' </summary>
    ''' <remarks>
    ''' 科目一覧ボタンクリック時の処理
    ''' </remarks>
    Protected Overridable Sub BtnKamokuIchiran_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnKamokuIchiran.Click
        ' Opens FG02 so the user can pick a new account list, then sets mode, print title and
        ' title list from the first chosen entry and reloads. Unlike the tap button, it reacts to
        ' HenkoKakunin answering No by reloading with the edits discarded before it goes on.
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod.Name
        ' Exceptions from the dialog, the session, or an empty returned list (at Item(0)) end in
        ' the Catch below and go to BRAExceptionHandler. No reload happens in that case.
        Try
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理開始）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            'フォーカスセット
            BtnKamokuIchiran.Focus()

            '変数初期化
            _hasError = False
            'ADD-START      2019.11.6        #68761
            If HenkoKakunin() = Windows.Forms.DialogResult.No Then
                '変更を破棄して再表示する
                Call BG01Form_Load(Nothing, Nothing)
            End If

            'キャンセルの場合
            If Me._hasCanceled Then
                ' Even after the discard-and-reload above, a cancel can still stop here. The flag
                ' is reset so it does not carry into the next action.
                Me._hasCanceled = False
                Exit Sub
            End If

            'ADD-E N D   2019.11.6        #68761
            'ADD:#78972:2020/06/19
            If Me._hasError Then
                ' On error FG02 is not opened, and no session request values have been written
                ' yet.
                Return
            End If

            '画面IDセッター
            BRASession.SetAttribute("NCJ.IF_FG02SenimotoGamen", _gamenId)
            '画面ボタン区分退避
            BRASession.SetAttribute("NCJ.IF_ButtonKbnFlag", 1)
            '表示を順させる科目リストをフィードバッククラスに設定する
            BRASession.SetAttribute("NCJ.IF_ToFg02KmkList", _knjkmkList)
            '次の画面の項目モードを設定する
            BRASession.SetAttribute("NCJ.IF_HyojMdStartValue", _hojokmkMode + 1)
            ' The request written just above differs from the one Init sends. The button flag is 1
            ' instead of 2. The start value follows the current mode: _hojokmkMode 0 sends 1 and 1
            ' sends 2, where Init always sends 1. "NCJ.IF_FIRT_MINUS_FLG" is removed only on this
            ' path.
            Call BRASession.RemoveAttribute("NCJ.IF_FIRT_MINUS_FLG")

            'FG02画面起動
            Dim kmkForm As FG02Form = New FG02Form
            ' ShowDialog blocks until FG02 closes. The choice comes back only through the session
            ' key "NCJ.IF_FG02SelectedKmkList", not through the dialog's return value.
            kmkForm.ShowDialog()
            'フィードバック情報取得
            Dim lst As List(Of T002_knjkmk) = BRASession.GetAttribute("NCJ.IF_FG02SelectedKmkList")

            'キャンセルボタン押下の場合
            If lst Is Nothing Then
                ' On Nothing, the request values written before the dialog stay in the session and
                ' no reload happens. Otherwise only the first entry decides the mode. A blank or
                ' whitespace-only Hj_kmk_cd such as "  " gives mode 0; any other value gives mode
                ' 1, and the whole list becomes the title list.
                Return
            End If

            '項目区分格納
            If String.IsNullOrWhiteSpace(lst.Item(0).Hj_kmk_cd) Then
                '補助項目モードではない場合
                _hojokmkMode = 0
                '次画面に渡す項目区分
                Call BRASession.SetAttribute("NCJ.IF_HojoKmkMode", _hojokmkMode)
                'タイトルの設定
                _printTitle = "総勘定元帳"
            Else
                '補助項目モードである場合
                _hojokmkMode = 1
                '次画面に渡す項目区分
                Call BRASession.SetAttribute("NCJ.IF_HojoKmkMode", _hojokmkMode)
                'タイトルの設定
                _printTitle = "補助元帳"
            End If

            'タイトル項目格納
            _titleKmk = lst.Item(0)
            'セッションに項目区分とタイトル項目格納
            BRASession.SetAttribute("NCJ.IF_TitleKmk", _titleKmk)

            'タイトル項目リスト格納
            _titleKmkList = lst
            'セッションにタイトル項目リストをセット
            BRASession.SetAttribute("NCJ.IF_TitleKmkList", _titleKmkList)


            '初期表示フラグ無効
            BRASession.SetAttribute("NCJ.IF_ShokiHyoji", False)

            'add 2017/04/14 start
            _F11KensakuFlg = False '#39933【C#8.16】BG01揺れ
            'add end 
            BRASession.SetAttribute("NCJ.IF_F11_KENSAKU_FLG", _F11KensakuFlg) 'ADD    #71192対応  2020.3.26

            'Load再度コールバック
            Me.BG01Form_Load(Nothing, Nothing)

        Catch ex As Exception
            '-------------------------------------------------------------------------------
            'INFO  ログ（例外詳細）
            '-------------------------------------------------------------------------------
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)

            '-------------------------------------------------------------------------------
            ' 共通例外処理
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理終了）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs each time the grid shows an editor for a cell. It sets the editor's right-click menu by
    ''' cell name and attaches the key, wheel, dropdown and selection handlers that drive input
    ''' checking.
    ''' </summary>
    Private Sub TblSkjmtList_EditingControlShowing(ByVal sender As System.Object, ByVal e As GrapeCity.Win.MultiRow.EditingControlShowingEventArgs) Handles TblSkjmtList.EditingControlShowing
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod.Name
        ' Both casts are taken up front, and at most one of them is non-Nothing. For any other
        ' editor type both are Nothing and nothing below changes.
        Dim textBoxControl As TextBoxEditingControl = TryCast(e.Control, TextBoxEditingControl)
        Dim comboBoxControl As ComboBoxEditingControl = TryCast(e.Control, ComboBoxEditingControl)
        Try
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理開始）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            'セル編集時、コンテキストメニュー出現させない
            If textBoxControl IsNot Nothing Then
                ' sender is cast back to GcMultiRow. This handler is bound only to TblSkjmtList
                ' through Handles, so the cast holds.
                Dim cellName As String = TryCast(sender, GcMultiRow).CurrentCell.Name
                Select Case cellName
                    Case "TbcTkyMei", "TbcKrktMoney", "TbcKsktMoney",
                        "TbcDenpdateYear", "TbcDenpdateMonth", "TbcDenpdateDay", "TbcHjKmkCd"
                        ' Nothing leaves the editor's standard menu in place for these seven
                        ' editable text cells. Every other text cell gets the empty strip, so
                        ' right-click there shows nothing.
                        textBoxControl.ContextMenuStrip = Nothing
                    Case Else
                        textBoxControl.ContextMenuStrip = _emptyContextMenu
                End Select
            End If
            'セル編集時、コンテキストメニュー出現させない
            If comboBoxControl IsNot Nothing Then
                Dim cellName As String = TryCast(sender, GcMultiRow).CurrentCell.Name
                Select Case cellName
                    Case "CmcKmkCd"
                        ' Among combo cells, only CmcKmkCd keeps its standard menu.
                        comboBoxControl.ContextMenuStrip = Nothing
                    Case Else
                        comboBoxControl.ContextMenuStrip = _emptyContextMenu
                End Select
            End If
            ' If the same editor instance is shown again for a later cell, a plain AddHandler
            ' would attach a second copy. RemoveHandler of a handler that is not attached does
            ' nothing, so each Remove/Add pair keeps exactly one subscription per event.
            If TypeOf (e.Control) Is TextBoxEditingControl Then
                If textBoxControl IsNot Nothing Then
                    '　キーのフックする
                    RemoveHandler textBoxControl.KeyDown, AddressOf textBoxEditingControl_KeyDown
                    AddHandler textBoxControl.KeyDown, AddressOf textBoxEditingControl_KeyDown
                    RemoveHandler textBoxControl.KeyPress, AddressOf textBoxEditingControl_KeyPress
                    AddHandler textBoxControl.KeyPress, AddressOf textBoxEditingControl_KeyPress
                    RemoveHandler textBoxControl.KeyUp, AddressOf TextBoxEditingControl_KeyUp
                    AddHandler textBoxControl.KeyUp, AddressOf TextBoxEditingControl_KeyUp
                End If
            ElseIf TypeOf (e.Control) Is ComboBoxEditingControl Then
                ' comboBoxControl is non-Nothing here because the TypeOf test matched. Combo
                ' editors share the text-box KeyPress and KeyUp handlers, so the same _checkResult
                ' handshake governs both kinds of editor.
                RemoveHandler comboBoxControl.MouseWheel, AddressOf comboBoxEditingControl_MouseWheel
                AddHandler comboBoxControl.MouseWheel, AddressOf comboBoxEditingControl_MouseWheel
                RemoveHandler comboBoxControl.DropDown, AddressOf Me.comboBoxEditingControl_DropDown
                AddHandler comboBoxControl.DropDown, AddressOf Me.comboBoxEditingControl_DropDown
                RemoveHandler comboBoxControl.KeyDown, AddressOf Me.comboBoxEditingControl_KeyDown
                AddHandler comboBoxControl.KeyDown, AddressOf Me.comboBoxEditingControl_KeyDown
                RemoveHandler comboBoxControl.KeyPress, AddressOf Me.textBoxEditingControl_KeyPress
                AddHandler comboBoxControl.KeyPress, AddressOf Me.textBoxEditingControl_KeyPress
                RemoveHandler comboBoxControl.KeyUp, AddressOf Me.TextBoxEditingControl_KeyUp
                AddHandler comboBoxControl.KeyUp, AddressOf Me.TextBoxEditingControl_KeyUp

                RemoveHandler comboBoxControl.SelectionChangeCommitted, AddressOf Me.comboBoxEditingControl_SelectionChangeCommitted
                AddHandler comboBoxControl.SelectionChangeCommitted, AddressOf Me.comboBoxEditingControl_SelectionChangeCommitted

            End If
        Catch ex As Exception
            '-------------------------------------------------------------------------------
            'INFO  ログ（例外詳細）
            '-------------------------------------------------------------------------------
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)

            '-------------------------------------------------------------------------------
            ' 共通例外処理
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理終了）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Records that the wheel was used over a combo editor. The next combo KeyDown reads this flag
    ''' to skip the automatic selection, and then clears it.
    ''' </summary>
    Private Sub comboBoxEditingControl_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod.Name
        Try
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理開始）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            _scrolling = True

        Catch ex As Exception
            '-------------------------------------------------------------------------------
            'INFO  ログ（例外詳細）
            '-------------------------------------------------------------------------------
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)

            '-------------------------------------------------------------------------------
            ' 共通例外処理
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理終了）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Combo editor KeyDown. Up/Down opens the list and F4 is swallowed. Ctrl+C/V/X on CmcKmkCd
    ''' goes to the grid's clipboard actions. Any other key leaves the IsCanInput verdict in
    ''' _checkResult for KeyPress and KeyUp.
    ''' </summary>
    Private Sub comboBoxEditingControl_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod.Name
        Dim ce As Cell = Nothing
        Dim cb As ComboBoxEditingControl
        Dim cellName As String = Nothing

        Dim indexs As Integer = 0


        ' The reset happens before the Try, so an early return or an exception leaves "0". Neither
        ' KeyPress nor KeyUp acts on "0".
        _checkResult = "0"
        Try
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理開始）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' BeginEdit(True) puts the current cell into edit mode with its content selected, so
            ' the editing control queried below exists.
            TblSkjmtList.BeginEdit(True)

            ce = getCurrentCell()

            ' getCurrentMultiRow always returns TblSkjmtList, so this reads that grid's active
            ' editor.
            If getCurrentMultiRow.EditingControl IsNot Nothing Then
                cb = TryCast(getCurrentMultiRow.EditingControl, ComboBoxEditingControl)
                If cb Is Nothing Then
                    Return
                End If

                ' e.KeyData includes modifier keys, so only plain Up or Down, without Shift, Ctrl
                ' or Alt, match here.
                If System.Windows.Forms.Keys.Down = e.KeyData OrElse System.Windows.Forms.Keys.Up = e.KeyData Then
                    ' When the list is already open, the key is left for the combo to move through
                    ' its items.
                    If cb.DroppedDown Then

                    Else
                        ' The first Up/Down only opens the list and is marked handled.
                        cb.DroppedDown = True
                        e.Handled = True

                        ' Example: on CmcKmkCd with nothing chosen (SelectedIndex -1) and no wheel
                        ' use since the last KeyDown, pressing Down opens the list and selects
                        ' index 1, the second entry. After a wheel turn _scrolling is True and the
                        ' selection stays at -1.
                        If cb.SelectedIndex = -1 AndAlso
                          "CmcKmkCd".Equals(TblSkjmtList.CurrentCell.Name) AndAlso
                          Not _scrolling Then
                            cb.SelectedIndex = 1
                        End If
                    End If
                ElseIf e.KeyData = System.Windows.Forms.Keys.F4 Then
                    ' F4 is swallowed. Unlike Up/Down, it neither opens the list nor reaches
                    ' IsCanInput.
                    e.Handled = True
                Else

                    ' Only Ctrl on its own with C, V or X matches. Combinations such as
                    ' Ctrl+Shift+V fall through to the input check.
                    If e.Control AndAlso Not e.Alt AndAlso Not e.Shift Then
                        If e.KeyCode = Keys.C OrElse e.KeyCode = Keys.V OrElse e.KeyCode = Keys.X Then
                            Select Case TblSkjmtList.CurrentCell.Name
                                Case "CmcKmkCd"
                                    If e.KeyCode = Keys.C Then
                                        EditingActions.Copy.Execute(TblSkjmtList)
                                    ElseIf e.KeyCode = Keys.V Then
                                        EditingActions.Paste.Execute(TblSkjmtList)
                                    ElseIf e.KeyCode = Keys.X Then
                                        EditingActions.Cut.Execute(TblSkjmtList)
                                    End If
                                    ' Exit Sub skips the _scrolling reset at the end, so on
                                    ' CmcKmkCd the wheel flag survives a clipboard key.
                                    Exit Sub

                                Case Else
                                    ' On other combo cells the clipboard key is neither run nor
                                    ' checked, and _checkResult stays "0".
                                    _scrolling = False
                                    Exit Sub
                            End Select
                        End If
                    End If

                    '選択
                    _selectedStr = cb.SelectedText
                    ' IsCanInput receives the cell name, the cell's edited text, the key "BG01",
                    ' the selected text, the caret position and the key event. Its string result
                    ' is what KeyPress and KeyUp test. DirectCast throws if the current cell is
                    ' not a ComboBoxCell, and the Catch below handles it.
                    _checkResult = NichijouCommon.IsCanInput(ce.Name, NichijouCommon.GetCellEditedText(DirectCast(ce, ComboBoxCell)), getChkArrKey(), False, _selectedStr, cb.SelectionStart, e)

                End If

            End If
            ' Any key that gets this far clears the wheel flag. After one ordinary key, Up/Down
            ' auto-selection works again.
            _scrolling = False

        Catch ex As Exception
            '-------------------------------------------------------------------------------
            'INFO  ログ（例外詳細）
            '-------------------------------------------------------------------------------
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)

            '-------------------------------------------------------------------------------
            ' 共通例外処理
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理終了）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' KeyDown
    ''' </summary>
    ''' <remarks>
    ''' 　キーボード操作によるセルの移動・値のクリア
    ''' </remarks>
    Private Sub textBoxEditingControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Text editor KeyDown, using the same handshake as the combo version. Ctrl+Enter is
        ' blocked when BtnEnter is off, clipboard keys on editable cells go to the grid, and every
        ' other key is judged by IsCanInput.
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod.Name
        Dim ce As Cell = Nothing
        Dim te As TextBoxEditingControl
        Dim cellName As String = Nothing

        Dim indexs As Integer = 0


        _checkResult = "0"
        Try
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理開始）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            ' ce is read before the editor check but is used only after te is confirmed to be a
            ' text editor.
            ce = getCurrentCell()
            If getCurrentMultiRow.EditingControl IsNot Nothing Then
                te = TryCast(getCurrentMultiRow.EditingControl, TextBoxEditingControl)
                If te Is Nothing Then
                    Return
                End If
                ' Ctrl+Enter while BtnEnter is disabled sets "1", so the following KeyPress is
                ' swallowed and IsCanInput is skipped. With BtnEnter enabled, Ctrl+Enter goes on
                ' to IsCanInput like any other key.
                If e.Control AndAlso e.KeyCode = Keys.Enter AndAlso Not BtnEnter.Enabled Then
                    _checkResult = "1"
                    Return
                End If

                ' Ctrl+C/V/X on the seven editable text cells runs as a MultiRow EditingAction on
                ' the whole grid and returns with _checkResult "0". On any other text cell the
                ' Case Else is empty, so the key falls through to IsCanInput.
                If e.Control AndAlso Not e.Alt AndAlso Not e.Shift Then
                    If e.KeyCode = Keys.C OrElse e.KeyCode = Keys.V OrElse e.KeyCode = Keys.X Then
                        Select Case TblSkjmtList.CurrentCell.Name
                            Case "TbcTkyMei", "TbcKrktMoney", "TbcKsktMoney", "TbcHjKmkCd",
                                  "TbcDenpdateYear", "TbcDenpdateMonth", "TbcDenpdateDay"
                                If e.KeyCode = Keys.C Then
                                    EditingActions.Copy.Execute(TblSkjmtList)
                                ElseIf e.KeyCode = Keys.V Then
                                    EditingActions.Paste.Execute(TblSkjmtList)
                                Else
                                    EditingActions.Cut.Execute(TblSkjmtList)
                                End If
                                Exit Sub
                            Case Else
                        End Select
                    End If
                End If

                '選択
                _selectedStr = te.SelectedText
                ' This is the same call as in the combo handler, but with a TextBoxCell cast and
                ' the text editor's selection. The result stays in _checkResult for the KeyPress
                ' and KeyUp of this same keystroke.
                _checkResult = NichijouCommon.IsCanInput(ce.Name, NichijouCommon.GetCellEditedText(DirectCast(ce, TextBoxCell)), getChkArrKey(), False, _selectedStr, te.SelectionStart, e)

            End If

        Catch ex As Exception
            '-------------------------------------------------------------------------------
            'INFO  ログ（例外詳細）
            '-------------------------------------------------------------------------------
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)

            '-------------------------------------------------------------------------------
            ' 共通例外処理
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理終了）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Marks the character handled when _checkResult is "1" or "9", so it is not entered. Any other
    ''' value, including "0" and "8", lets it through.
    ''' </summary>
    Private Sub textBoxEditingControl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod.Name
        Try
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理開始）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' Example: when IsCanInput returned "9", this swallows the character and KeyUp then
            ' moves to the next cell. With "8" the character is entered and the move follows on
            ' KeyUp.
            If String.Equals(_checkResult, "1") OrElse String.Equals(_checkResult, "9") Then
                e.Handled = True
                Return
            End If

        Catch ex As Exception
            '-------------------------------------------------------------------------------
            'INFO  ログ（例外詳細）
            '-------------------------------------------------------------------------------
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)

            '-------------------------------------------------------------------------------
            ' 共通例外処理
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理終了）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

#Region "KeyUp時の処理"
    ''' <summary>
    ''' KeyUp for both editor kinds. On "8" or "9" it moves to the next cell and reopens editing
    ''' there.
    ''' </summary>
    Private Sub TextBoxEditingControl_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod.Name
        ' A BG01CustomNext built with Keys.Enter is created on every KeyUp, even when no move
        ' follows.
        Dim down As New BG01CustomNext(System.Windows.Forms.Keys.Enter)
        Try
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理開始）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            If String.Equals(_checkResult, "8") OrElse String.Equals(_checkResult, "9") Then
                ' Execute moves within TblSkjmtList. BeginEdit(False) then starts editing the new
                ' cell without selecting its content.
                down.Execute(TblSkjmtList)
                TblSkjmtList.BeginEdit(False)
                ' "1" after the move means a repeated KeyUp before the next KeyDown does not move
                ' again, and a KeyPress in that window is swallowed. The next KeyDown resets the
                ' flag to "0".
                _checkResult = "1"
            End If
        Catch ex As Exception
            '-------------------------------------------------------------------------------
            'INFO  ログ（例外詳細）
            '-------------------------------------------------------------------------------
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)

            '-------------------------------------------------------------------------------
            ' 共通例外処理
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理終了）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' DropDown for combo editors. It gives the three tax cells a default selection and, on
    ''' CmcKmkCd, records the row's values before the user changes them.
    ''' </summary>
    Private Sub comboBoxEditingControl_DropDown(ByVal sender As Object, ByVal e As EventArgs)
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod.Name
        Dim co As ComboBoxEditingControl
        Try
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理開始）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            If getCurrentMultiRow.EditingControl IsNot Nothing Then
                co = TryCast(getCurrentMultiRow.EditingControl, ComboBoxEditingControl)
                If co Is Nothing Then
                    Return
                End If

                ' Example: opening CmcKrktZeiKbn with index 0 selected moves the selection to
                ' index 1. On other cells, or with any other index including -1, the selection is
                ' left alone.
                If co.SelectedIndex = 0 Then
                    If "CmcZeiKbn".Equals(TblSkjmtList.CurrentCell.Name) OrElse
                      "CmcKrktZeiKbn".Equals(TblSkjmtList.CurrentCell.Name) OrElse
                       "CmcKsktZeiKbn".Equals(TblSkjmtList.CurrentCell.Name) Then
                        co.SelectedIndex = 1
                    End If
                End If

                'ADD-START #82879
                '仕訳一覧から仕訳データの修正時に、
                '以下の変更がある場合に、メッセージを表示する
                '１．科目コード　　　
                '２．科目名　　　　　
                '３．補助科目コード　
                '４．補助科目名　　　
                '５．消費税区分　　　
                '６．課税区分　　　　
                '７．相手科目コード　
                '８．相手補助科目コード
                '９．相手消費税区分　
                '10．税額　　　　　　
                '11．金額

                '修正項目が科目コードか判定する
                If "CmcKmkCd".Equals(TblSkjmtList.CurrentCell.Name) Then
                    '科目コード
                    _motoKmkCd = ConverNullToEmpty(TblSkjmtList.CurrentRow.Cells("CmcKmkCd").Value)
                    '科目名
                    _motoKmkName = ConverNullToEmpty(TblSkjmtList.CurrentRow.Cells("LbcKmkMei").Value)
                    '補助科目コード
                    _motoHjKmkCd = ConverNullToEmpty(TblSkjmtList.CurrentRow.Cells("TbcHjKmkCd").Value)
                    '補助科目コードは加工行か否か
                    _motoHjKmkCdKasei = TblSkjmtList.CurrentRow.Cells("TbcHjKmkCd").ReadOnly
                    '補助科目名
                    _motoHjKmkName = ConverNullToEmpty(TblSkjmtList.CurrentRow.Cells("LbcHjKmkMei").Value)
                    '消費税区分
                    Dim ZeiKbn As DisplayItem(Of ZeikubunCode) = TryCast(TblSkjmtList.CurrentRow.Cells("CmcZeiKbn").Value, DisplayItem(Of ZeikubunCode))
                    ' TryCast stores Nothing when CmcZeiKbn holds a value of another type. These
                    ' _moto fields are written only on a CmcKmkCd dropdown, so they keep the
                    ' values from the last such dropdown.
                    _moto税区分ComboBoxItem = ZeiKbn
                    ' The ReadOnly states of TbcHjKmkCd and CmcZeiKbn are saved along with their
                    ' values. Unlike these fields, _motoKoshinFlg below is refreshed from the
                    ' session on every combo dropdown, whatever the cell.
                    _motoZKbnKasei = TblSkjmtList.CurrentRow.Cells("CmcZeiKbn").ReadOnly
                End If
                '更新フラグも保存する
                _motoKoshinFlg = DirectCast(BRASession.GetAttribute("NCJ.IF_KoshinFlg"), Boolean)
                'ADD-E N D #82879
            End If

        Catch ex As Exception
            '-------------------------------------------------------------------------------
            'INFO  ログ（例外詳細）
            '-------------------------------------------------------------------------------
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)

            '-------------------------------------------------------------------------------
            ' 共通例外処理
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理終了）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' カレント行を取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Function getCurrentMultiRow() As GcMultiRow
        ' Always returns TblSkjmtList. The Catch only rethrows with the original stack, so the
        ' error is logged once by the calling handler.
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod.Name
        Try
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理開始）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            Return TblSkjmtList

        Catch ex As Exception
            Throw

        Finally
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理終了）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Function


    ''' <summary>
    ''' カレントセルを取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Function getCurrentCell() As Cell
        ' The current cell of TblSkjmtList. Both KeyDown handlers read it before they check the
        ' editor type.
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod.Name
        Try
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理開始）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            Return getCurrentMultiRow.CurrentCell

        Catch ex As Exception
            Throw

        Finally
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理終了）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Function

    ''' <summary>
    ''' チェック内容をComonCheckの対応キーを取得
    ''' </summary>
    ''' <returns></returns>
    Private Function getChkArrKey() As String
        ' Returns the fixed key "BG01", which IsCanInput receives to pick this screen's input
        ' checks. It equals the _gamenId that Init sets.
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod.Name
        Try
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理開始）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            '確認するチェックの種類をCommonCheckクラスのchkKeyToMethoddとマッチングするキーを返す
            Return "BG01"

        Catch ex As Exception
            Throw

        Finally
            '-------------------------------------------------------------------------------
            'INFO  ログ（処理終了）
            '-------------------------------------------------------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Function


    Public Function IsInDesignMode() As Boolean
        Return False
    End Function

    ''' <summary>全ての項目の値を設定する</summary>
    ''' <remarks></remarks>
    Public Overridable Function Init() As Boolean
        '画面ID
        _gamenId = "BG01"

        '表示項目リストを取得する
        _knjkmkList = BRASession.GetAttribute("NCJ.IF_KnjkmkTbl")
        '画面IDセッター
        BRASession.SetAttribute("NCJ.IF_FG02SenimotoGamen", _gamenId)
        '画面ボタン区分退避
        BRASession.SetAttribute("NCJ.IF_ButtonKbnFlag", 2)
        '表示を順させる科目リストをフィードバッククラスに設定する
        BRASession.SetAttribute("NCJ.IF_ToFg02KmkList", _knjkmkList)
        '次の画面の項目モードを設定する
        '科目まで
        BRASession.SetAttribute("NCJ.IF_HyojMdStartValue", 1)
        'FG02画面起動
        Dim kmkForm As FG02Form = New FG02Form
        ' Init opens FG02 with button flag 2 and start value 1, where the account-list button
        ' sends 1 and the current mode plus one. _knjkmkList is loaded from the session first and
        ' is reused later by that button. Init has no Try, so an empty returned list throws from
        ' Item(0) to the caller.
        kmkForm.ShowDialog()
        'フィードバック情報取得
        Dim lst As List(Of T002_knjkmk) = BRASession.GetAttribute("NCJ.IF_FG02SelectedKmkList")
        'キャンセルボタン押下の場合
        If lst Is Nothing Then
            ' False tells the caller no account was chosen. By this point _gamenId and the request
            ' keys are already written, but _titleKmk, _titleKmkList and _hojokmkMode are
            ' unchanged.
            Return False
        End If

        '項目区分格納
        If String.IsNullOrWhiteSpace(lst.Item(0).Hj_kmk_cd) Then
            '補助項目モードではない場合
            _hojokmkMode = 0
            '次画面に渡す項目区分
            Call BRASession.SetAttribute("NCJ.IF_HojoKmkMode", _hojokmkMode)
            'タイトルの設定
            _printTitle = "総勘定元帳"
        Else
            '補助項目モードである場合
            _hojokmkMode = 1
            '次画面に渡す項目区分
            Call BRASession.SetAttribute("NCJ.IF_HojoKmkMode", _hojokmkMode)
            'タイトルの設定
            _printTitle = "補助元帳"

        End If

        'タイトル項目格納
        _titleKmk = lst.Item(0)
        'セッションに項目区分とタイトル項目格納
        BRASession.SetAttribute("NCJ.IF_TitleKmk", _titleKmk)
        'タイトル項目リスト格納
        _titleKmkList = lst
        'セッションにタイトル項目リストをセット
        BRASession.SetAttribute("NCJ.IF_TitleKmkList", _titleKmkList)
        ' True is returned only after mode, print title, title account and title list are all set,
        ' both in the fields and in the session.
        Return True
    End Function

    ''' <summary>
    ''' Load
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        '「デザインモードかチェックする」
        If IsInDesignMode() = True Then
            Return
        End If

        ' The lock lookup runs with _gamenId before MyBase.OnLoad, so it finishes before the Load
        ' event is raised to its handlers.
        Call _nchjCmmn.GetSwkLockKnjkmk(Me, _gamenId)
        MyBase.OnLoad(e)

    End Sub

End Class
End Namespace
