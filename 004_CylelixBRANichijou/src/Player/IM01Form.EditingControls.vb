' Handles keyboard, mouse and row events for the TblNyrykJrList grid of IM01Form and for the
' combo-box and text-box editing controls it hosts. Each KeyDown handler resets _checkResult to
' "0" and then stores the code returned by NichijouCommon.IsCanInput. The text-box KeyPress and
' KeyUp handlers for the same keystroke read that code to block the character or to send an Enter
' key. _scrolling links the combo MouseWheel and KeyDown handlers, and the DropDown handler copies
' the current code, name and update flag into the _moto fields. The mouse-down handlers rebuild
' the context menu from the row count and _canPaste, and the RowsAdding and RowsAdded pair checks,
' marks and numbers new rows.
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports BRKSCommon.Common
Imports Cylelix.BRA.Nichijou.Player.Common
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common
Imports Cylelix.BRA.Common.Player
Imports NXLogger
Imports GrapeCity.Win.MultiRow
Imports BRKSCommon.Common.SearchMnnyryk
Imports Cylelix.BRA.Nichijou.StringUtil

Namespace Player
Partial Public Class IM01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

#Region "変数"


#End Region

#Region "コンボボックス併用部品"
    ''' <summary>
    ''' ComboBoxEditingControlDropDownイベント
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub comboBoxEditingControl_DropDown(ByVal sender As Object, ByVal e As System.EventArgs)

        ' メソッド名
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' Created on each drop-down only so that cell values can be read through ConverNullToEmpty
        ' into the _moto fields below.
        Dim npCommon As New NichijouCommonPLayer

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' コンボボックスが空ではない場合
            If Not Me.getCurrentMultiRow.EditingControl Is Nothing Then

                ' Returning here still runs the Finally block, so METHOD_END is logged even when
                ' the editing control is not a combo box.
                Dim cbo = TryCast(Me.getCurrentMultiRow.EditingControl, ComboBoxEditingControl)
                If cbo Is Nothing Then
                    Return
                End If
                ' Only the two code cells save a code and name. For any other combo cell,
                ' _motoKmkCd and _motoKmkName keep whatever an earlier drop-down stored, while the
                ' update flag below is still copied.
                If "CmcKrktKmkCd".Equals(Me.TblNyrykJrList.CurrentCell.Name) Then
                    ' 入力元（科目CDコンボボックス(貸方)）の現在選択されている科目CDとその科目名を待避
                    Me._motoKmkCd = npCommon.ConverNullToEmpty(Me.TblNyrykJrList.CurrentRow.Cells("CmcKrktKmkCd").Value)
                    ' Each code cell is paired with the name label of the same side in the same
                    ' row: Krkt with LbcKrktKmkMei and Kskt with LbcKsktKmkMei.
                    Me._motoKmkName = npCommon.ConverNullToEmpty(Me.TblNyrykJrList.CurrentRow.Cells("LbcKrktKmkMei").Value)
                ElseIf "CmcKsktKmkCd".Equals(Me.TblNyrykJrList.CurrentCell.Name) Then
                    ' 入力元（科目CDコンボボックス(借方)）の現在選択されている科目CDとその科目名を待避
                    Me._motoKmkCd = npCommon.ConverNullToEmpty(Me.TblNyrykJrList.CurrentRow.Cells("CmcKsktKmkCd").Value)
                    Me._motoKmkName = npCommon.ConverNullToEmpty(Me.TblNyrykJrList.CurrentRow.Cells("LbcKsktKmkMei").Value)
                End If
                ' 入力元（科目CDコンボボックス(貸借共通)）の更新フラグを待避
                Me._motoKoshinFlg = Me._isKousin
            End If

        Catch ex As Exception
            ' Errors are logged with code ZZM499E and passed to BRAExceptionHandler.Execute.
            ' Nothing is rethrown here, and every try-wrapped handler below follows the same
            ' pattern.
            Me._logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' MouseWheelイベント(ComboBoxEditingControlを作成する場合) 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub comboBoxEditingControl_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'メソッド名
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            ' Only raises _scrolling. The next combo KeyDown reads the flag to skip its automatic
            ' selection and then clears it.
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            'スクロールフラグON
            _scrolling = True
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' KeyDownイベント(ComboBoxの場合)
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub comboBoxEditingControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim currentCell As Cell = Nothing
        Dim chkArrKey As String = Nothing
        Dim lentgh As Integer = 0
        ' Reset before the Try, so a key that returns early or fails leaves "0" in _checkResult,
        ' and the text-box KeyPress and KeyUp handlers do not act on "0".
        Me._checkResult = "0"
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            'EndEditできる状態にする
            Me.TblNyrykJrList.BeginEdit(True)
            currentCell = getCurrentCell()
            ' コンボボックスが空ではない場合
            If Not Me.getCurrentMultiRow.EditingControl Is Nothing Then

                Dim cbo = TryCast(Me.getCurrentMultiRow.EditingControl, ComboBoxEditingControl)
                If cbo Is Nothing Then
                    ' This early return skips the _scrolling reset at the end, so a wheel flag
                    ' stays set until a later KeyDown reaches that line.
                    Return
                End If

                ' KeyData includes modifier bits, so Shift+Down or Alt+Down do not match here and
                ' go to the input check branch instead.
                If e.KeyData = Keys.Down OrElse e.KeyData = Keys.Up Then

                    ' Up or Down only opens a closed list and marks the key handled. When the list
                    ' is already open, the key is left to the combo box.
                    If Not cbo.DroppedDown Then

                        cbo.DroppedDown = True
                        e.Handled = True

                        If currentCell.Name = "CmcKrktKmkCd" OrElse currentCell.Name = "CmcKsktKmkCd" Then

                            '前回のスクロールから選択されてない 且つ スクロールしていない時
                            If cbo.SelectedIndex = -1 AndAlso Not _scrolling Then
                                '一番上を選択
                                cbo.SelectedIndex = 1
                            End If

                        End If

                    End If

                ElseIf e.KeyData = Keys.F4 Then
                    ' F4 is marked handled so the combo box does not act on it.
                    e.Handled = True
                Else
                    ' Any other key is checked before it reaches the control. The cell name, the
                    ' edited text, the selected text and the caret position go to IsCanInput, and
                    ' its result code is kept in _checkResult.
                    Me._selectedStr = cbo.SelectedText
                    'テキスト内容チェック
                    Me._checkResult = NichijouCommon.IsCanInput(
                                                currentCell.Name,
                                                NichijouCommon.GetCellEditedText(CType(currentCell, ComboBoxCell)),
                                                getChkArrKey(),
                                                False,
                                                Me._selectedStr,
                                                cbo.SelectionStart,
                                                e)
                End If
            End If
            'スクロールフラグ初期化
            _scrolling = False
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub

#End Region

#Region "テキストボックス・コンボボックス部品"

    ''' <summary>
    ''' KeyDownイベント(TextBoxの場合)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub textBoxEditingControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim currentCell As Cell = Nothing
        Dim chkArrKey As String = Nothing
        Dim txt As TextBoxEditingControl = Nothing
        Dim text As String = Nothing
        Dim lentgh As Integer = 0
        ' Same reset as in the combo handler: any path that does not reach IsCanInput leaves "0".
        Me._checkResult = "0"
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            currentCell = getCurrentCell()
            ' 編集コントロールが空ではない場合
            If Not Me.getCurrentMultiRow.EditingControl Is Nothing Then
                ' Only a TextBoxEditingControl goes on to the check. Unlike the combo version,
                ' this handler does not call BeginEdit first.
                txt = TryCast(Me.getCurrentMultiRow.EditingControl, TextBoxEditingControl)
                If txt Is Nothing Then
                    Return
                End If

                ' _selectedStr is shared with the combo handler, and each KeyDown overwrites it
                ' just before the check.
                Me._selectedStr = txt.SelectedText
                'テキスト内容チェック
                Me._checkResult = NichijouCommon.IsCanInput(
                                             currentCell.Name,
                                             NichijouCommon.GetCellEditedText(CType(currentCell, TextBoxCell)),
                                             getChkArrKey(),
                                             False,
                                             Me._selectedStr,
                                             txt.SelectionStart,
                                             e)

            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' KeyPressイベント(TextBoxの場合)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub textBoxEditingControl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Codes "1" and "9" from the preceding KeyDown cancel the character so it never
            ' reaches the text box. Any other code lets it through.
            If String.Equals(Me._checkResult, "1") OrElse _
                    String.Equals(Me._checkResult, "9") Then
                e.Handled = True
                Return
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' KeyUpイベント(TextBoxの場合)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TextBoxEditingControl_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        'メソッド名
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Codes "8" and "9" commit the cell by sending an Enter key. For "9" the character was
            ' already blocked in KeyPress; for "8" it was typed in before the Enter is sent.
            If String.Equals(Me._checkResult, "8") OrElse _
                    String.Equals(Me._checkResult, "9") Then
                'GotFocusが発生して、ユーザーが入力した最後の文字が失われるのを防ぐ
                SendKeys.Send("{Enter}")
                ' Restarts editing and sets _checkResult to "1". Until the next KeyDown resets it
                ' to "0", KeyPress swallows characters and this handler does not send Enter again.
                Me.TblNyrykJrList.BeginEdit(False)
                Me._checkResult = "1"
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region "共通メソッド"
    ''' <summary>
    ''' カレントMultiRowの取得
    ''' </summary>
    ''' <returns>カレントMultiRow</returns>
    ''' <remarks></remarks>
    Private Function getCurrentMultiRow() As GrapeCity.Win.MultiRow.GcMultiRow
        ' Always returns TblNyrykJrList and logs start and end. The Catch only rethrows.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Me._logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
        Try
            Return Me.TblNyrykJrList
        Catch ex As Exception
            Throw
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' カレントセルの取得
    ''' </summary>
    ''' <returns>カレントセル</returns>
    ''' <remarks></remarks>
    Private Function getCurrentCell() As Cell
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Me._logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
        Try
            ' The result can be Nothing when the grid has no current cell. The KeyDown callers
            ' then fail on currentCell.Name and end up in their Catch blocks.
            Return getCurrentMultiRow().CurrentCell
        Catch ex As Exception
            Throw
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' CheckArrのKey取得
    ''' </summary>
    ''' <returns>CheckArrのKey</returns>
    ''' <remarks></remarks>
    Private Function getChkArrKey() As String
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Me._logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
        Try
            ' Fixed key passed to IsCanInput by both KeyDown handlers.
            Return "IM01"
        Catch ex As Exception
            Throw
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function
#End Region
    ''' <summary>
    ''' 電信本部日次登録画面(IM01Form)で右クリックメニュー表示時に、(行の削除, 行のコピー, 行の貼り付け, 行の挿入, 行の追加)の表示/非表示を行なう
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub IM01Form_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' An upper bound of 5 gives six slots, 0 to 5. Only 0 to 4 are set below, so slot 5 stays
        ' False.
        Dim rowEditEnabledList(5) As Boolean
        Const minRowCount As Integer = 0
        Const maxRowCount As Integer = 999

        Try
            Me._logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' With no rows, slots 0, 1 and 3 are disabled. Slots 2 and 4 are also set here, but
            ' both are decided again below.
            If TblNyrykJrList.RowCount = minRowCount Then
                '行数が0件の場合
                rowEditEnabledList(0) = False
                rowEditEnabledList(1) = False
                rowEditEnabledList(2) = False
                rowEditEnabledList(3) = False
                rowEditEnabledList(4) = True
            Else
                '行が1件以上存在する場合
                rowEditEnabledList(0) = True
                rowEditEnabledList(1) = True
                rowEditEnabledList(2) = True
                rowEditEnabledList(3) = True
                rowEditEnabledList(4) = True
            End If

            '行数が999件以上の場合
            If TblNyrykJrList.RowCount >= maxRowCount Then
                rowEditEnabledList(4) = False
            Else
                rowEditEnabledList(4) = True
            End If


            '貼り付けフラグがFalse
            If Me._canPaste = False Then
                rowEditEnabledList(2) = False
            Else
                rowEditEnabledList(2) = True
            End If
            ' The array is stored in RowEdit before GetContextMenu reads it back with the option
            ' list, so the menu reflects the state at this click.
            RowEdit.RowEditEnabledList = rowEditEnabledList
            'コンテキストメニューの表示
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, RowEdit.RowEditOptionsList, RowEdit.RowEditEnabledList, True)
        Catch ex As Exception
            Me._logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 電信本部日次登録画面(IM01Form)で行ヘッダー右クリック(TblNyrykJrList_CellMouseDown)へのイベントハンドラの追加により
    ''' 右クリックメニューの表示/非表示を行なわせる
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TblNyrykJrList_MouseDown(sender As Object, e As MouseEventArgs) Handles TblNyrykJrList.MouseDown
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            Me._logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' IM01Form_MouseDown does not use its arguments, so passing Nothing is enough to
            ' rebuild the menu for a click on the grid.
            Me.IM01Form_MouseDown(Nothing, Nothing)
        Catch ex As Exception
            Me._logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 電信本部日次登録画面(IM01Form)で行追加時の行番号採番
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TblNyrykJrList_RowsAdded(sender As Object, e As RowsAddedEventArgs) Handles TblNyrykJrList.RowsAdded

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            Me._logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' While _isLoad is set, added rows are neither initialized nor numbered here.
            If _isLoad Then
                Exit Sub
            End If

            'セル初期化
            Call CreateNewRow(TblNyrykJrList.Rows(e.RowIndex))

            '行番号を採番
            TblNyrykJrList.Rows(e.RowIndex).Cells("LbcNo").Value = TblNyrykJrList.RowCount

        Catch ex As Exception
            Me._logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 電信本部日次登録画面(IM01Form)で行追加前の変更フラグ制御
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">RowsAddingEventArgs</param>
    ''' <remarks></remarks>
    Private Sub TblNyrykJrList_RowsAdding(
    sender As Object,
    e As RowsAddingEventArgs) Handles TblNyrykJrList.RowsAdding

        'メソッド名
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            '最大行もっと増えたらエラーの問題を処理
            BRASession.SetAttribute("NCJ.IF_RowAdded", False)
            'データロード中なら、処理スキップ
            If Me._isLoad Then
                Exit Sub
            End If

            'セル数が上限を超えた場合
            If TblNyrykJrList.RowCount > 32734 Then
                e.Cancel = True
                Return
            End If

            '行追加する前に、あらかじめ現在行を変更済みとする
            CType(TblNyrykJrList.CurrentRow.Tag, MultiRowTagInfoMnnyryk).IsChanged = True

            '新規行かどうか判定
            If Not CheckOneLine(TblNyrykJrList.CurrentRow.Index) Then
                e.Cancel = True
                Return
            End If
            '現在行が行追加行の場合、変更フラグをTrueにする
            If CType(TblNyrykJrList.CurrentRow.Tag, MultiRowTagInfoMnnyryk).IsNewLine Then
                CType(TblNyrykJrList.CurrentRow.Tag, MultiRowTagInfoMnnyryk).IsChanged = True
            End If

            '行が追加できた場合
            BRASession.SetAttribute("NCJ.IF_RowAdded", True)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 電信本部日次登録画面(IM01Form)でCellMouseDownイベント(右クリック)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TblNyrykJrList_CellMouseDown(ByVal sender As Object, ByVal e As CellMouseEventArgs) Handles TblNyrykJrList.CellMouseDown
        ' Right-clicks only move the current cell. Any other button starts editing the current
        ' cell instead.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Acts only on row-scope clicks on a selectable row. Other sections and unselectable
            ' rows leave the current cell unchanged.
            If e.Scope = CellScope.Row AndAlso TblNyrykJrList.Rows(e.SectionIndex).Selectable Then
                ' The cell type is read from the template row. A click on the row header moves to
                ' cell index 1 of that row, while a body click selects the clicked cell. This
                ' handler has no logging or Catch.
                If Me.TblNyrykJrList.Template.Row.Cells(e.CellIndex).GetType() Is GetType(RowHeaderCell) Then
                    'ヘッダーの場合は2番目のセルをカレントセルにする
                    Me.TblNyrykJrList.CurrentCellPosition = New CellPosition(e.Scope, e.RowIndex, 1)
                Else
                    'ボディの場合はクリックされたセルをカレントセルにする
                    Me.TblNyrykJrList.CurrentCellPosition = New CellPosition(e.Scope, e.RowIndex, e.CellIndex)
                End If
            End If
        Else
            'カレントセルの値を編集可能状態にする
            Me.TblNyrykJrList.BeginEdit(True)
        End If
    End Sub

    ''' <summary>
    ''' 電信本部日次登録画面(IM01Form)でGotFocusイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TblNyrykJrList_GotFocus(sender As Object, e As EventArgs) Handles TblNyrykJrList.GotFocus
        ' The current cell is put into edit mode as soon as the grid gets focus.
        Me.TblNyrykJrList.BeginEdit(True)
    End Sub

    ''' <summary>
    ''' 電信本部日次登録画面(IM01Form)でScrollイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TblNyrykJrList_Scroll(sender As Object, e As ScrollEventArgs) Handles TblNyrykJrList.Scroll
        ' Ends the current edit whenever the grid scrolls. GotFocus or the next non-right click
        ' starts a new one.
        Me.TblNyrykJrList.EndEdit()
    End Sub

End Class
End Namespace
