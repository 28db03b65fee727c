' Prepares and controls editing in the TblSwkjrList grid. AddNewLine fills a new row's tag, combo
' items and starting values. Each time an editing control is shown, key and mouse handlers are
' attached to it. Input filtering runs through the shared _checkResult field: each KeyDown resets
' it to "0" and may store the result of IsCanInput. KeyPress then suppresses the character for "1"
' or "9", and KeyUp sends Enter for "8" or "9". Opening an account combo drop-down snapshots the
' row's current values into the _moto fields, and each mouse-down rebuilds which right-click row
' operations are enabled.
Imports Hitachi.Cocktail.NXpand.Util
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.UserContorl
Imports Cylelix.BRA.Nichijou.Common.NichijouCommon
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
Partial Public Class IK01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

#Region "プロパティ"

    '-------20181228 自動仕訳設定 変更予告機能 ADD START -------
    '-------20181228 自動仕訳設定 変更予告機能 ADD END -------

    ''' <summary>編集コントロールの右クリックメニュー（空）</summary>
    Private ReadOnly _emptyContextMenu As New ContextMenuStrip()

#End Region

#Region "メソッド"

    ''' <summary>
    ''' 新規行の行追加を行う
    ''' </summary>
    ''' <param name="currentRow">行オブジェクト</param>
    ''' <remarks></remarks>
    Private Sub AddNewLine(ByVal currentRow As Row)
        Const methodName As String = NameOf(AddNewLine)
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")


            '-------20181228 自動仕訳設定 変更予告機能 MOD START -------
            '新規行のタグ情報をセット
            Dim data As New MultiRowTagInfoSwkjr
            ' The new row's tag starts with an empty T003_swkjr, marked unchanged and new. The
            ' mouse-down handler casts any non-null row Tag to MultiRowTagInfoSwkjr and reads its
            ' Swkjr, so rows need a tag of this type.
            data.Swkjr = New T003_swkjr()
            data.IsChanged = False
            data.IsNewLine = True
            currentRow.Tag = data

            ' The player object is used only to build the tax category list for this row.
            Dim player As NichijouCommonPLayer = New NichijouCommonPLayer
            '借方税区分選択項目にデータを追加
            For Each itemBody As DisplayItem(Of ZeikubunCode) In player.Create税区分ComboBoxListWithBlank(_available税区分CodeCollection)
                ' The same DisplayItem instance goes into both the CmcKrktZKbn and CmcKsktZKbn
                ' combos, so both list the same items at the same indexes.
                currentRow.ComboBoxCell("CmcKrktZKbn").Items.Add(itemBody)
                currentRow.ComboBoxCell("CmcKsktZKbn").Items.Add(itemBody)
            Next
            '表示パターンコードを空に設定
            currentRow.ComboBoxCell("CmcKrktZKbn").SelectComboItem(0)
            ' Index 0 is the entry the drop-down handler replaces with index 1 when a tax combo is
            ' opened with index 0 selected.
            currentRow.ComboBoxCell("CmcKsktZKbn").SelectComboItem(0)

            '税区分を常に入力不可に
            currentRow.Cells("CmcKrktZKbn").ReadOnly = True
            ' The drop-down handler records this ReadOnly state into _motoZKbnKasei when an
            ' account combo is opened.
            currentRow.Cells("CmcKsktZKbn").ReadOnly = True

            ' Account items are added as DisplayMember strings in _knjkmkMstList order, so combo
            ' index n matches list entry n. The DirectCast throws if an entry is not a KnjkmkMst,
            ' and the Catch below rethrows it to the caller.
            For index As Integer = 0 To _knjkmkMstList.Count - 1
                Dim dispkmkMst As KnjkmkMst = DirectCast(_knjkmkMstList(index), KnjkmkMst)
                DirectCast(currentRow.Cells("CmcKrktKmkCd"), ComboBoxCell).Items.Add(dispkmkMst.DisplayMember)
                DirectCast(currentRow.Cells("CmcKsktKmkCd"), ComboBoxCell).Items.Add(dispkmkMst.DisplayMember)
            Next
            '初期表示をセットする
            currentRow.Cells("TbcKwdMei").Value = ""
            ' Name labels start blank, and the sub-account code cells start read-only. The
            ' drop-down handler later copies these values and the ReadOnly flags into the _moto
            ' fields.
            currentRow.Cells("LbcKrktKmkMei").Value = ""
            currentRow.Cells("TbcKrktHjKmkCd").Value = ""
            currentRow.Cells("TbcKrktHjKmkCd").ReadOnly = True
            currentRow.Cells("LbcKrktHjKmkMei").Value = ""
            currentRow.Cells("TbcTkyMei").Value = ""
            currentRow.Cells("LbcKsktKmkMei").Value = ""
            currentRow.Cells("TbcKsktHjKmkCd").Value = ""
            currentRow.Cells("TbcKsktHjKmkCd").ReadOnly = True
            currentRow.Cells("LbcKsktHjKmkMei").Value = ""
            '-------20181228 自動仕訳設定 変更予告機能 MOD END -------
        Catch ex As Exception
            ' The exception goes to the caller, and the Finally block still writes the METHOD_END
            ' log.
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' nullをブランクに置き換える
    ''' </summary>
    ''' <param name="objectString"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ConverNullToEmpty(ByVal objectString As Object) As String
        Const methodName As String = NameOf(ConverNullToEmpty)
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' Nothing becomes "". Any other value is converted with CStr and trimmed by
            ' NXStringUtil.Trim, so a value that CStr cannot convert throws and is rethrown.
            If objectString Is Nothing Then
                Return ""
            Else
                Return NXStringUtil.Trim(CStr(objectString))
            End If

        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function

    ''' <summary>
    ''' 編集コントロール表示イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TblSwkjrList_EditingControlShowing(ByVal sender As Object, ByVal e As EditingControlShowingEventArgs) Handles TblSwkjrList.EditingControlShowing
        Const methodName As String = NameOf(TblSwkjrList_EditingControlShowing)
        ' Both casts are tried up front. At most one of them can be non-null for a given control.
        Dim textBoxEditControl As TextBoxEditingControl = TryCast(e.Control, TextBoxEditingControl)
        Dim comboBoxEditControl As ComboBoxEditingControl = TryCast(e.Control, ComboBoxEditingControl)
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            If textBoxEditControl IsNot Nothing Then
                ' Giving the editing control an empty strip means a right-click inside a cell
                ' being edited shows no menu items.
                textBoxEditControl.ContextMenuStrip = _emptyContextMenu
            End If
            If comboBoxEditControl IsNot Nothing Then
                comboBoxEditControl.ContextMenuStrip = _emptyContextMenu
            End If

            If TypeOf e.Control Is TextBoxEditingControl Then
                If textBoxEditControl IsNot Nothing Then
                    ' This event runs each time editing starts and can hand back the same control.
                    ' Removing before adding leaves exactly one subscription, and RemoveHandler on
                    ' a handler that was never added does nothing.
                    RemoveHandler textBoxEditControl.KeyDown, AddressOf Me.textBoxEditingControl_KeyDown
                    AddHandler textBoxEditControl.KeyDown, AddressOf Me.textBoxEditingControl_KeyDown

                    RemoveHandler textBoxEditControl.KeyPress, AddressOf Me.textBoxEditingControl_KeyPress
                    AddHandler textBoxEditControl.KeyPress, AddressOf Me.textBoxEditingControl_KeyPress

                    RemoveHandler textBoxEditControl.KeyUp, AddressOf Me.TextBoxEditingControl_KeyUp
                    AddHandler textBoxEditControl.KeyUp, AddressOf Me.TextBoxEditingControl_KeyUp
                End If
            ElseIf TypeOf e.Control Is ComboBoxEditingControl Then
                ' The TypeOf test guarantees that the TryCast above succeeded, so no null check is
                ' needed in this branch.
                RemoveHandler comboBoxEditControl.MouseWheel, AddressOf Me.comboBoxEditingControl_MouseWheel
                AddHandler comboBoxEditControl.MouseWheel, AddressOf Me.comboBoxEditingControl_MouseWheel

                RemoveHandler comboBoxEditControl.DropDown, AddressOf Me.comboBoxEditingControl_DropDown
                AddHandler comboBoxEditControl.DropDown, AddressOf Me.comboBoxEditingControl_DropDown

                RemoveHandler comboBoxEditControl.KeyDown, AddressOf Me.comboBoxEditingControl_KeyDown
                AddHandler comboBoxEditControl.KeyDown, AddressOf Me.comboBoxEditingControl_KeyDown

                ' The combo control shares the text box KeyPress and KeyUp handlers, so the
                ' _checkResult filtering covers both control kinds.
                RemoveHandler comboBoxEditControl.KeyPress, AddressOf Me.textBoxEditingControl_KeyPress
                AddHandler comboBoxEditControl.KeyPress, AddressOf Me.textBoxEditingControl_KeyPress

                RemoveHandler comboBoxEditControl.KeyUp, AddressOf Me.TextBoxEditingControl_KeyUp
                AddHandler comboBoxEditControl.KeyUp, AddressOf Me.TextBoxEditingControl_KeyUp

                RemoveHandler comboBoxEditControl.SelectionChangeCommitted, AddressOf Me.comboBoxEditingControl_SelectionChangeCommitted
                AddHandler comboBoxEditControl.SelectionChangeCommitted, AddressOf Me.comboBoxEditingControl_SelectionChangeCommitted
            End If

        Catch ex As Exception
            ' Errors are logged and passed to BRAExceptionHandler rather than leaving the event
            ' handler.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub
    ''' <summary>
    ''' ComboBox編集コントロールドロップダウンオープン時イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub comboBoxEditingControl_DropDown(ByVal sender As Object, ByVal e As EventArgs)
        Const methodName As String = NameOf(comboBoxEditingControl_DropDown)

        Dim commonPlayer As New NichijouCommonPLayer


        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")


            ' Nothing is snapshotted or changed when the grid has no active editing control.
            If (Me.getCurrentMultiRow().EditingControl IsNot Nothing) Then
                ''コントロールを取得
                Dim comboEditControl As ComboBoxEditingControl = TryCast(Me.getCurrentMultiRow().EditingControl, ComboBoxEditingControl)

                If comboEditControl Is Nothing Then
                    Exit Sub
                End If

                ' When a tax combo opens with index 0 selected, the selection moves to index 1,
                ' the first item after the one AddNewLine selects.
                If comboEditControl.SelectedIndex = 0 Then
                    If "CmcKrktZKbn".Equals(TblSwkjrList.CurrentCell.Name) OrElse "CmcKsktZKbn".Equals(TblSwkjrList.CurrentCell.Name) Then
                        comboEditControl.SelectedIndex = 1
                    End If
                End If

                ' The Krkt column group's account, sub-account and tax values and the ReadOnly
                ' flags are copied before the user picks a new account. The Kskt branch below does
                ' the same for the Kskt columns.
                If "CmcKrktKmkCd".Equals(TblSwkjrList.CurrentCell.Name) Then
                    _motoKmkCd = commonPlayer.ConverNullToEmpty(TblSwkjrList.CurrentRow.Cells("CmcKrktKmkCd").Value)
                    _motoKmkName = commonPlayer.ConverNullToEmpty(TblSwkjrList.CurrentRow.Cells("LbcKrktKmkMei").Value)
                    _motoHjKmkCd = commonPlayer.ConverNullToEmpty(TblSwkjrList.CurrentRow.Cells("TbcKrktHjKmkCd").Value)
                    _motoHjKmkCdKasei = TblSwkjrList.CurrentRow.Cells("TbcKrktHjKmkCd").ReadOnly
                    _motoHjKmkName = commonPlayer.ConverNullToEmpty(TblSwkjrList.CurrentRow.Cells("LbcKrktHjKmkMei").Value)
                    ' The If operator falls back to DisplayItem(Of ZeikubunCode).Empty when the
                    ' cell value is Nothing or is not a DisplayItem.
                    _motoZKbn = If(TryCast(TblSwkjrList.CurrentRow.Cells("CmcKrktZKbn").Value, DisplayItem(Of ZeikubunCode)), DisplayItem(Of ZeikubunCode).Empty)
                    _motoZKbnKasei = TblSwkjrList.CurrentRow.Cells("CmcKrktZKbn").ReadOnly
                ElseIf "CmcKsktKmkCd".Equals(TblSwkjrList.CurrentCell.Name) Then
                    _motoKmkCd = commonPlayer.ConverNullToEmpty(TblSwkjrList.CurrentRow.Cells("CmcKsktKmkCd").Value)
                    _motoKmkName = commonPlayer.ConverNullToEmpty(TblSwkjrList.CurrentRow.Cells("LbcKsktKmkMei").Value)
                    _motoHjKmkCd = commonPlayer.ConverNullToEmpty(TblSwkjrList.CurrentRow.Cells("TbcKsktHjKmkCd").Value)
                    _motoHjKmkCdKasei = TblSwkjrList.CurrentRow.Cells("TbcKsktHjKmkCd").ReadOnly
                    _motoHjKmkName = commonPlayer.ConverNullToEmpty(TblSwkjrList.CurrentRow.Cells("LbcKsktHjKmkMei").Value)
                    _motoZKbn = If(TryCast(TblSwkjrList.CurrentRow.Cells("CmcKsktZKbn").Value, DisplayItem(Of ZeikubunCode)), DisplayItem(Of ZeikubunCode).Empty)
                    _motoZKbnKasei = TblSwkjrList.CurrentRow.Cells("CmcKsktZKbn").ReadOnly
                End If
                ' This copy runs for any cell with an active editing control, not only the two
                ' account combos. Opening another combo refreshes _motoKoshinFlg but leaves the
                ' other _moto fields at their earlier values.
                _motoKoshinFlg = _kousinFlg

            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox編集コントロールマウスホイールイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub comboBoxEditingControl_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs)
        Const methodName As String = NameOf(comboBoxEditingControl_MouseWheel)

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' The combo KeyDown handler reads this flag to skip its automatic selection of index
            ' 1, and it clears the flag at the end.
            _scrolling = True

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox編集コントロールキーダウン時イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub comboBoxEditingControl_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Const methodName As String = NameOf(comboBoxEditingControl_KeyDown)

        Dim currentCell As Cell = Nothing
        Dim cellValue As String = Nothing
        Dim cellIndex As Integer = 0
        ' The result is reset before any check, so a "1" or "9" left by an earlier key cannot
        ' block this key's KeyPress.
        _checkResult = "0"

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            '現在セルの編集を開始する
            TblSwkjrList.BeginEdit(True)
            '現在セルを取得
            currentCell = Me.getCurrentCell()

            ' Only an active ComboBoxEditingControl is processed. The early Exit Sub below skips
            ' the reset of _scrolling at the end of the method.
            If (Me.getCurrentMultiRow().EditingControl IsNot Nothing) Then
                ''コントロールを取得
                Dim textEditCtl As ComboBoxEditingControl = TryCast(Me.getCurrentMultiRow().EditingControl, ComboBoxEditingControl)
                If textEditCtl Is Nothing Then
                    Exit Sub
                End If

                'DOWN、UPキー押し下げ時

                If e.KeyData = Keys.Down OrElse e.KeyData = Keys.Up Then
                    'ドロップダウンが開かれていない場合
                    If textEditCtl.DroppedDown = False Then
                        'ドロップダウン処理
                        textEditCtl.DroppedDown = True
                        ' Marking the key handled stops the same Down or Up press from also
                        ' changing the selection while the list opens.
                        e.Handled = True

                        ' An account combo with nothing selected gets index 1 when the list opens
                        ' by key, unless a mouse wheel event set _scrolling first. For example,
                        ' Down with SelectedIndex -1 and _scrolling False selects index 1.
                        If textEditCtl.SelectedIndex = -1 Then
                            If "CmcKrktKmkCd".Equals(TblSwkjrList.CurrentCell.Name) OrElse "CmcKsktKmkCd".Equals(TblSwkjrList.CurrentCell.Name) Then
                                If Not _scrolling Then
                                    textEditCtl.SelectedIndex = 1
                                End If
                            End If
                        End If

                    End If


                ElseIf e.KeyData = Keys.F4 Then
                    ' F4 is swallowed, so the combo's own F4 drop-down toggle does not run. Up and
                    ' Down are the only keys here that open the list.
                    e.Handled = True
                Else
                    ' Every other key goes to IsCanInput with the cell name, the edited text, the
                    ' "IK01" format key, the selected text and the caret position. KeyPress and
                    ' KeyUp then act on the stored result.
                    _selectedStr = textEditCtl.SelectedText
                    Me._checkResult = IsCanInput(currentCell.Name, NichijouCommon.GetCellEditedText(DirectCast(currentCell, ComboBoxCell)), Me.getChkArrKey(), False, _selectedStr, textEditCtl.SelectionStart, e)
                End If
            End If
            ' The scroll flag is cleared after each key handled past the control check, so a wheel
            ' event affects at most the next key press.
            _scrolling = False

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

    End Sub

    ''' <summary>
    ''' TextBox編集コントロールキーダウン時イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub textBoxEditingControl_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Const methodName As String = NameOf(textBoxEditingControl_KeyDown)

        Dim currentCell As Cell = Nothing

        Dim cellValue As String = Nothing
        Dim cellIndex As Integer = 0
        ' As in the combo handler, the result is reset so that only this key's check affects
        ' KeyPress and KeyUp.
        _checkResult = "0"

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            '現在セルを取得
            currentCell = Me.getCurrentCell()

            If (Me.getCurrentMultiRow().EditingControl IsNot Nothing) Then
                ''コントロールを取得
                Dim textEditCtl As TextBoxEditingControl = TryCast(Me.getCurrentMultiRow().EditingControl, TextBoxEditingControl)
                If textEditCtl Is Nothing Then
                    Exit Sub
                End If


                '確定ボタンが使用不可の場合
                If e.Control AndAlso e.KeyCode = Keys.Enter AndAlso Not Me.BtnEnter.Enabled Then
                    ' With BtnEnter disabled, Ctrl+Enter gets "1" without calling IsCanInput, so
                    ' KeyPress swallows the key.
                    Me._checkResult = "1"
                    Exit Sub
                End If

                ' Only Ctrl alone, with no Alt or Shift, combined with C or V qualifies.
                ' Ctrl+Shift+V, for example, goes on to IsCanInput.
                If (e.Control AndAlso Not e.Alt AndAlso Not e.Shift) AndAlso (e.KeyCode = Keys.C OrElse e.KeyCode = Keys.V) Then
                    '摘要メモ欄
                    If TblSwkjrList.CurrentCell.Name = "TbcTkyMei" Then
                        ' In TbcTkyMei, copy and paste run through the grid's EditingActions on
                        ' the current selection and clipboard.
                        If e.KeyCode = Keys.C Then
                            '選択範囲の値をコピー
                            EditingActions.Copy.Execute(TblSwkjrList)
                        Else
                            'クリップボードの値を貼り付ける
                            EditingActions.Paste.Execute(TblSwkjrList)
                        End If
                        ' Leaving before IsCanInput keeps _checkResult at "0", so the paste is not
                        ' filtered. In other cells, Ctrl+C and Ctrl+V fall through to the check.
                        Exit Sub
                    End If
                End If

                _selectedStr = textEditCtl.SelectedText
                ' The DirectCast throws if the current cell is not a TextBoxCell, and the Catch
                ' below logs it and passes it to BRAExceptionHandler.
                Me._checkResult = IsCanInput(currentCell.Name, NichijouCommon.GetCellEditedText(DirectCast(currentCell, TextBoxCell)), Me.getChkArrKey(), False, _selectedStr, textEditCtl.SelectionStart, e)

            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

    End Sub

    ''' <summary>
    ''' TextBox、ComboBox編集コントロールキープレス時イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub textBoxEditingControl_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Const methodName As String = NameOf(textBoxEditingControl_KeyPress)

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' "1" and "9" both mean the typed character must not reach the editing control. Any
            ' other value lets it through.
            If _checkResult = "1" OrElse _checkResult = "9" Then
                e.Handled = True
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' TextBox編集コントロールキーアップ時イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TextBoxEditingControl_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
        Const methodName As String = NameOf(TextBoxEditingControl_KeyUp)

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' "8" and "9" both move on with a simulated Enter. "9" has also had its character
            ' suppressed in KeyPress, while "8" has let it through.
            If _checkResult = "8" OrElse _checkResult = "9" Then

                System.Windows.Forms.SendKeys.Send("{Enter}")
                ' After the Enter is sent, the current cell is put back into edit mode.
                TblSwkjrList.BeginEdit(False)
                ' Setting "1" stops a repeated KeyUp from sending Enter again, and it keeps
                ' KeyPress suppressing characters until the next KeyDown resets the value to "0".
                _checkResult = "1"

            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 対象のMultiRowを取得する
    ''' </summary>
    ''' <returns>対象のMultiRow</returns>
    ''' <remarks></remarks>
    Private Function getCurrentMultiRow() As GcMultiRow
        Const methodName As String = NameOf(getCurrentMultiRow)
        _logger.WriteInfoLog(methodName, "METHOD_START")

        Try
            ' This always returns TblSwkjrList. The editing handlers reach the grid through this
            ' method.
            Return TblSwkjrList
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function
    ''' <summary>
    ''' 現在のセルを取得する
    ''' </summary>
    ''' <returns>現在のセル</returns>
    ''' <remarks></remarks>
    Private Function getCurrentCell() As GrapeCity.Win.MultiRow.Cell
        Const methodName As String = NameOf(getCurrentCell)
        _logger.WriteInfoLog(methodName, "METHOD_START")
        Try
            ' This returns whatever cell the grid reports as current, which can be Nothing when no
            ' cell is current.
            Return Me.getCurrentMultiRow().CurrentCell
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function
    ''' <summary>
    ''' 文字チェック用フォーマット取得キーを取得する
    ''' </summary>
    ''' <returns>文字チェック用フォーマット取得キー</returns>
    ''' <remarks></remarks>
    Private Function getChkArrKey() As String
        Const methodName As String = NameOf(getChkArrKey)
        _logger.WriteInfoLog(methodName, "METHOD_START")
        Try
            ' This fixed key is passed to IsCanInput as the format key for character checks.
            Return "IK01"
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function
    ''' <summary>
    ''' コンテキストメニューの表示対象を制御する
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">マウスイベントアーギュメント</param>
    ''' <remarks></remarks>
    Private Sub IK01Form_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        Const methodName As String = NameOf(IK01Form_MouseDown)
        ' The array holds six flags, indexes 0 to 5. This method assigns only 0 to 4, so index 5
        ' stays False.
        Dim isRowEditEnabledList(5) As Boolean
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            '操作可否の基本設定
            If TblSwkjrList.RowCount = 0 Then
                '行情報なし
                isRowEditEnabledList(0) = False
                ' Without rows, flags 0 to 3 are off. Flag 4 is set here but is overwritten by the
                ' row-limit check below in both cases.
                isRowEditEnabledList(1) = False
                isRowEditEnabledList(2) = False
                isRowEditEnabledList(3) = False
                isRowEditEnabledList(4) = True
            Else
                '行情報あり
                isRowEditEnabledList(0) = True
                isRowEditEnabledList(1) = True
                isRowEditEnabledList(2) = True
                isRowEditEnabledList(3) = True
                isRowEditEnabledList(4) = True
            End If

            '行上限数の場合は挿入不可
            If TblSwkjrList.RowCount >= 999 Then
                ' The row limit alone decides flag 4 at this point: 999 rows gives False and 998
                ' gives True, whatever the branch above set.
                isRowEditEnabledList(4) = False
            Else
                isRowEditEnabledList(4) = True
            End If

            '行貼り付け可否
            If _canRowPaste Then
                '行貼り付け可
                isRowEditEnabledList(2) = True
            Else
                '行貼り付け不可
                isRowEditEnabledList(2) = False
            End If

            Dim swkjrData As T003_swkjr
            ' Only the first selected row is checked. No selection, or a row without a tag, means
            ' no per-row restriction applies.
            If TblSwkjrList.SelectedRows.Count = 0 OrElse TblSwkjrList.SelectedRows(0).Tag Is Nothing Then
                swkjrData = Nothing
            Else
                ' The DirectCast throws if the Tag is some other type, and the Catch below handles
                ' the exception.
                swkjrData = DirectCast(TblSwkjrList.SelectedRows(0).Tag, MultiRowTagInfoSwkjr).Swkjr
            End If

            If swkjrData IsNot Nothing Then
                ' A row with Fkg_kbn 2 cannot be deleted. It also loses insert when Swkjr_sub_no
                ' is above 1, so sub number 1 keeps whatever the row limit allowed, while sub
                ' number 2 gets False.
                If swkjrData.Fkg_kbn = 2 Then
                    '削除不可
                    isRowEditEnabledList(3) = False
                    If swkjrData.Swkjr_sub_no > 1 Then
                        '同一伝票番号内の1行目以外は挿入不可
                        isRowEditEnabledList(4) = False
                    End If
                End If
            End If

            '操作対象を設定する
            RowEdit.RowEditEnabledList = isRowEditEnabledList
            '右クリックメニューを取得
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, RowEdit.RowEditOptionsList, RowEdit.RowEditEnabledList, True)

        Catch ex As Exception
            ' Any failure, including a bad Tag cast, is logged and handled here, and the menu
            ' assignment is skipped.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

    End Sub
    ''' <summary>
    ''' コンテキストメニューの表示対象を制御する
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">マウスイベントアーギュメント</param>
    ''' <remarks></remarks>
    Private Sub TblSwkjrList_MouseDown(sender As Object, e As MouseEventArgs) Handles TblSwkjrList.MouseDown
        Const methodName As String = NameOf(TblSwkjrList_MouseDown)
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' IK01Form_MouseDown reads neither sender nor e, so passing Nothing still rebuilds the
            ' form's ContextMenuStrip from the current grid state when the grid is clicked.
            IK01Form_MouseDown(Nothing, Nothing)

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

#End Region

End Class
End Namespace
