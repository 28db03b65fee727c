' Handles editing in the TblKshznList grid and the start-date logic around it. Cell begin-edit
' strips commas from the TbcZanko value, and end-edit formats a numeric value back. When a text
' editor is shown, KeyDown, KeyPress and KeyUp handlers are attached, and they share
' `_checkResult`: KeyDown sets it through NichijouCommon.IsCanInput, KeyPress swallows the
' character on "1" or "9", and KeyUp moves to the next editable cell on "8" or "9".
' callUpdateViewHi reacts to a changed month/day, asks for confirmation, rebuilds the list and
' snapshots balances into `_tagInfoSave`, or puts the boxes back to `_oldKaishiHi`. setMotoirekin
' folds the gap between the two totals into one row's balance.
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player
Partial Public Class AC01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

#Region "定数"

#End Region

#Region "テーブル定義済み変数"

#End Region

#Region "メンバー変数"

    '変更があった履歴金額の行数

    ''変更前の開始日
#End Region

#Region "ロード処理"

#End Region

#Region "イベント定義"

    ''-------------------------------------------------------------------------------
    Private Sub TblKshznList_CellBeginEdit(ByVal sender As Object, ByVal e As CellBeginEditEventArgs) Handles TblKshznList.CellBeginEdit
        Dim methodName = Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_START)
            ' Only the TbcZanko cell is touched. Its commas are removed so the editor shows plain
            ' digits: "1,234,567" becomes "1234567". Nothing becomes "" through ConverNullToEmpty,
            ' so Replace never runs on a null.
            If e.CellName = "TbcZanko" Then
                CType(TblKshznList.CurrentRow, Section).Cells("TbcZanko").Value = ConverNullToEmpty(CType(TblKshznList.CurrentRow, Section).Cells("TbcZanko").Value).Replace(",", "")
            End If
        Catch ex As Exception
            ' Errors are logged and shown through BRAExceptionHandler rather than rethrown, so a
            ' failure here does not escape the grid event.
            _logger.WriteErrorLog(methodName, ex, BRACommonConst.ZZM499E)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_END)
        End Try
    End Sub
    ''-------------------------------------------------------------------------------
    Private Sub TblKshznList_CellEndEdit(ByVal sender As Object, ByVal e As CellEndEditEventArgs) Handles TblKshznList.CellEndEdit
        Dim methodName = Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_START)
            If e.CellName = "TbcZanko" Then
                ' Only numeric text is reformatted. Empty or non-numeric text is left as typed,
                ' which also keeps CDec from being called on text it cannot convert.
                If IsNumeric(CType(TblKshznList.Rows(e.RowIndex), Section).Cells("TbcZanko").Value) Then
                    ' This applies the same digit pattern that setMotoirekin uses, which undoes
                    ' the comma stripping done when editing began.
                    CType(TblKshznList.CurrentRow, Section).Cells("TbcZanko").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+--,.\,.", CDec(ConverNullToEmpty(CType(TblKshznList.CurrentRow, Section).Cells("TbcZanko").Value)))
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, BRACommonConst.ZZM499E)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_END)
        End Try
    End Sub
    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' nullを空文字に変換
    ''' </summary>
    ''' <param name="objectString">変換前の文字列</param>
    ''' <returns>変換後の文字列</returns>
    ''' <remarks></remarks>
    ''-------------------------------------------------------------------------------
    Private Function ConverNullToEmpty(ByVal objectString As Object) As String
        Dim methodName = Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_START)
            ' A null cell value maps to "" so that callers can call string methods on the result
            ' without a null check.
            If Nothing Is objectString Then
                Return ""
            Else
                ' Non-null values go through CStr and then NXStringUtil.Trim. A value that CStr
                ' cannot convert throws, and the catch below passes that on to the calling event
                ' handler.
                Return NXStringUtil.Trim(CStr(objectString))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_END)
        End Try
    End Function
    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' 提出内訳明細(TblSwkList)の金額テキストボックス変更前の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''-------------------------------------------------------------------------------
    Private Sub TblSwkList_EditingControlShowing(ByVal sender As Object, ByVal e As EditingControlShowingEventArgs) _
    Handles TblKshznList.EditingControlShowing
        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        ' TryCast yields Nothing for editors that are not text boxes, and then both setup blocks
        ' below are skipped.
        Dim textBoxEditingControl As TextBoxEditingControl = TryCast(e.Control, TextBoxEditingControl)
        Try
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_START)
            If textBoxEditingControl IsNot Nothing Then
                ' The editor gets an empty context menu. Any menu left from an earlier showing is
                ' disposed first, so menus do not pile up each time editing starts.
                Dim contextMenu As New ContextMenuStrip()
                If textBoxEditingControl.ContextMenuStrip IsNot Nothing Then textBoxEditingControl.ContextMenuStrip.Dispose()
                textBoxEditingControl.ContextMenuStrip = contextMenu
            End If

            ' Each handler is removed before it is added, so it is attached exactly once. If the
            ' same editor instance is shown again without this, a single keystroke would run each
            ' handler several times.
            If TypeOf e.Control Is TextBoxEditingControl AndAlso textBoxEditingControl IsNot Nothing Then
                RemoveHandler textBoxEditingControl.KeyDown, AddressOf textBoxEditingControl_KeyDown
                AddHandler textBoxEditingControl.KeyDown, AddressOf textBoxEditingControl_KeyDown
                RemoveHandler textBoxEditingControl.KeyPress, AddressOf textBoxEditingControl_KeyPress
                AddHandler textBoxEditingControl.KeyPress, AddressOf textBoxEditingControl_KeyPress
                RemoveHandler textBoxEditingControl.KeyUp, AddressOf TextBoxEditingControl_KeyUp
                AddHandler textBoxEditingControl.KeyUp, AddressOf TextBoxEditingControl_KeyUp

            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, BRACommonConst.ZZM499E)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_END)
        End Try
    End Sub
    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' TblSwkList内のテキストボックスのキーを押された後の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''-------------------------------------------------------------------------------
    Private Sub textBoxEditingControl_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        Dim cCell As Cell = Nothing
        Dim textBoxEditingControl As TextBoxEditingControl
        Dim value As String = Nothing
        Dim checkKeyCount = 0
        ' The result is reset on every key-down so a value left from the previous key cannot block
        ' or redirect this one. "0" triggers neither the KeyPress suppression nor the KeyUp move.
        _checkResult = "0"
        Try
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_START)
            cCell = getCurrentCell()

            If getCurrentMultiRow.EditingControl IsNot Nothing Then
                textBoxEditingControl = TryCast(getCurrentMultiRow.EditingControl, TextBoxEditingControl)
                ' The length, selection, caret and text are copied before the key changes
                ' anything. They are kept in form fields so they outlive this handler.
                _motoStrLen = textBoxEditingControl.TextLength
                _selectedStr = textBoxEditingControl.SelectedText
                _selectionStartPos = textBoxEditingControl.SelectionStart

                _motoStr = textBoxEditingControl.Text

                ' IsCanInput receives the cell name, the cell's edited text, the screen key
                ' "AC01", the selected text, the caret position and the key data. The string it
                ' returns decides what KeyPress and KeyUp do for this same keystroke.
                _checkResult = NichijouCommon.IsCanInput(
                            cCell.Name,
                            NichijouCommon.GetCellEditedText(cCell),
                            getChkArrKey(),
                            False,
                            _selectedStr,
                            textBoxEditingControl.SelectionStart,
                            e)
                _keyDownFlg = True

                'BackSpaceキー選択
                If e.KeyCode = Keys.Back Then
                    _backKeyFlg = True
                Else
                    _backKeyFlg = False
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, BRACommonConst.ZZM499E)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_END)
        End Try
    End Sub
    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' TblSwkList内のテキストボックスのKeyPressイベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''-------------------------------------------------------------------------------
    Private Sub textBoxEditingControl_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_START)

            ' KeyPress runs between KeyDown and KeyUp, so it sees the result computed for the same
            ' key. Setting Handled stops the character from reaching the text box.
            If String.Equals(_checkResult, "1") OrElse String.Equals(_checkResult, "9") Then
                e.Handled = True
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, BRACommonConst.ZZM499E)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_END)
        End Try
    End Sub

    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' テキストボックス上のキーアップイベント処理
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    ''-------------------------------------------------------------------------------
    Private Sub TextBoxEditingControl_KeyUp(sender As Object, e As KeyEventArgs)
        Dim methodName = Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_START)

            ' On "9" the character was already swallowed in KeyPress, while on "8" it went in;
            ' both then advance. The loop keeps moving while the new current cell is read-only, so
            ' the caret only lands on an editable cell.
            If String.Equals(_checkResult, "8") OrElse String.Equals(_checkResult, "9") Then
                SelectionActions.MoveToNextCell.Execute(getCurrentMultiRow())
                Do While TblKshznList.CurrentCell.ReadOnly = True
                    SelectionActions.MoveToNextCell.Execute(getCurrentMultiRow())
                Loop
                ' Editing restarts in the new cell without selecting all of its text.
                TblKshznList.BeginEdit(False)
                ' Setting "1" means a further KeyUp or KeyPress that arrives before the next
                ' KeyDown neither moves the caret again nor lets a character through.
                _checkResult = "1"
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, BRACommonConst.ZZM499E)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_END)
        End Try
    End Sub

    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' getCurrentMultiRowの処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''-------------------------------------------------------------------------------
    Private Function getCurrentMultiRow() As GcMultiRow
        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_START)
        Try
            ' Always returns TblKshznList. getCurrentCell and the key handlers reach the grid
            ' through this method.
            Return TblKshznList
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_END)
        End Try
    End Function
    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' CurrentCellの処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''-------------------------------------------------------------------------------
    Private Function getCurrentCell() As Cell
        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_START)
        Try
            Return getCurrentMultiRow.CurrentCell
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_END)
        End Try
    End Function
    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' 入力チェック用のキーを取得する
    ''' </summary>
    ''' <returns>入力チェック用のキー</returns>
    ''' <remarks></remarks>
    ''-------------------------------------------------------------------------------
    Private Function getChkArrKey() As String
        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_START)
        Try
            ' A fixed screen key that IsCanInput uses to select its input rules.
            Return "AC01"
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_END)
        End Try
    End Function
    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' 履歴金額を変更する処理
    ''' </summary>
    ''' <remarks></remarks>
    ''-------------------------------------------------------------------------------
    Private Sub setMotoirekin()
        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        Dim t000_khnjh As New T000_khnjh
        Dim sasi_int As Decimal
        Dim kari_int As Decimal
        Dim zanko As Decimal
        Dim sagaku As Decimal
        Try
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_START)

            With t000_khnjh
                ' The date is built from the first four characters of the trimmed LblKasNe text,
                ' then TxtKasTs as the month and TxtKasHi as the day, joined with slashes.
                ' DateTime.Parse throws on a date that does not exist, and the Catch rethrows it
                ' to the caller.
                .Kaiszndksete_date = DateTime.Parse(Mid(Trim(LblKasNe.Text), 1, 4) & "/" & Me.TxtKasTs.Text & "/" & Me.TxtKasHi.Text)
            End With

            ' The adjustment runs only when this date equals `_if_T000_khnjh`.Kaikkknstr_date.
            ' Otherwise nothing changes.
            If _if_T000_khnjh.Kaikkknstr_date = t000_khnjh.Kaiszndksete_date Then
                ' The balance is read from the MultiRowTagInfo in the Tag of row
                ' `_motoirekin_index`. That row must carry such a tag, or DirectCast throws.
                zanko = CType((DirectCast(TblKshznList.Rows(_motoirekin_index).Tag, MultiRowTagInfo).CurrentKmk.Kskt_kaiszndk_kngk), Decimal)
                ' The totals are parsed from their labels by removing commas and treating "△" as a
                ' minus sign: "△1,200" becomes "-1200", which is -1200.
                sasi_int = Me.LblKasiKokei.Text.Replace(",", "").Replace("△", "-")
                kari_int = Me.LblKariKokei.Text.Replace(",", "").Replace("△", "-")
                sagaku = kari_int - sasi_int
                ' A zero difference exits at once and leaves the row, its tag and all three labels
                ' unchanged.
                If sagaku = 0 Then Exit Sub
                ' With kari_int 5000 and sasi_int 3000, sagaku is 2000. The row balance grows by
                ' 2000 in both its tag and its cell, the first total becomes 5000 so the two
                ' totals match, and the difference label shows zero.
                zanko = zanko + sagaku
                DirectCast(TblKshznList.Rows(_motoirekin_index).Tag, MultiRowTagInfo).CurrentKmk.Kskt_kaiszndk_kngk = zanko
                CType(TblKshznList.Rows(_motoirekin_index), Section).Cells("TbcZanko").Value = zanko
                Me.LblKasiKokei.Text = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", sasi_int + sagaku)
                Me.LblKariKokei.Text = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kari_int)
                ' Assigning Nothing to a Decimal sets it to 0, which is the value the difference
                ' label then shows.
                sagaku = Nothing
                Me.LblSagaku.Text = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", sagaku)
            End If
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_END)
        End Try

    End Sub
    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' 起算日付（開始年月日)　が入力済みかどうか判定 変換も行う。しかしきちんと変換されるかはD02で行われるので　再度チェック必要
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''-------------------------------------------------------------------------------
    Private Function ChecKKaiszndksete_date() As Boolean
        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_START)
            ' An empty month or day fails at once, before the existence check runs.
            If String.Equals(TxtKasTs.Text, "") Then
                Return False
            End If

            If String.Equals(TxtKasHi.Text, "") Then
                Return False
            End If
            ' The year comes from the first four characters of LblKasNe, as in setMotoirekin. True
            ' is returned only when that year, month and day form a real date.
            If Not DateTimeUtils.CheckDateExist(Mid(Trim(LblKasNe.Text), 1, 4), TxtKasTs.Text, TxtKasHi.Text) Then
                Return False
            End If
            Return True
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_END)
        End Try
    End Function

    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' 一覧のエリアに入った際にキャレットをAccessKeyの位置に合わせる
    ''' スキーマの仕様上のため対応できない箇所もある
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''-------------------------------------------------------------------------------
    Private Sub TblKshznList_CellEnter(sender As Object, e As CellEventArgs) Handles TblKshznList.CellEnter

        ' Entering the TbcZanko cell swaps the row to a named selected style but keeps this cell
        ' white, both selected and unselected.
        If e.CellName = "TbcZanko" Then
            CType(TblKshznList.CurrentRow, Section).DefaultCellStyle = New NamedCellStyle("RowsDefaultCellSelectedStyle1")
            CType(TblKshznList.CurrentRow, Section).Cells("TbcZanko").Style.SelectionBackColor = Color.White
            CType(TblKshznList.CurrentRow, Section).Cells("TbcZanko").Style.BackColor = Color.White
        End If


        ' The form's context menu is rebuilt on every cell entry, whichever cell it is.
        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, True)
    End Sub

    Private Sub TblKshznList_CellLeave(sender As Object, e As CellEventArgs) Handles TblKshznList.CellLeave
        ' Leaving TbcZanko puts a different named style on the row and keeps the cell white.
        If e.CellName = "TbcZanko" Then
            CType(TblKshznList.CurrentRow, Section).DefaultCellStyle = New NamedCellStyle("RowsDefaultCellStyle2_White")
            CType(TblKshznList.CurrentRow, Section).Cells("TbcZanko").Style.BackColor = Color.White
            CType(TblKshznList.CurrentRow, Section).Cells("TbcZanko").Style.SelectionBackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Returns True when the entry at index has blank Kmk_cd and Hj_kmk_cd (three spaces each) and
    ''' one of these holds: its sub code is C01, G01, H01, I01 or J01; its sub code is blank and no
    ''' other entry shares its main code; or its sub code is not blank and no other entry shares
    ''' both its main and sub codes. In every other case it returns False, including when either
    ''' code is not blank.
    ''' </summary>
    Private Function CheckKmkSubCd(ByVal var As List(Of T002_knjkmk), ByVal index As Integer) As Boolean

        ''-------------------------------------------------------------------------------
        '''<summary>勘定科目が残らない行の残高欄をロックする</summary>
        ''-------------------------------------------------------------------------------
        Dim CheckFlg As Boolean = False
        ' The five listed sub codes lock the row outright, with no search of the list.
        If String.Equals(var(index).Kmk_cd, "   ") And String.Equals(var(index).Hj_kmk_cd, "   ") _
            And String.Equals(var(index).Kmk_sub_cd, "C01") Then
            CheckFlg = True
            Return CheckFlg
        End If
        If String.Equals(var(index).Kmk_cd, "   ") And String.Equals(var(index).Hj_kmk_cd, "   ") _
            And String.Equals(var(index).Kmk_sub_cd, "G01") Then
            CheckFlg = True
            Return CheckFlg
        End If
        If String.Equals(var(index).Kmk_cd, "   ") And String.Equals(var(index).Hj_kmk_cd, "   ") _
            And String.Equals(var(index).Kmk_sub_cd, "H01") Then
            CheckFlg = True
            Return CheckFlg
        End If
        If String.Equals(var(index).Kmk_cd, "   ") And String.Equals(var(index).Hj_kmk_cd, "   ") _
            And String.Equals(var(index).Kmk_sub_cd, "I01") Then
            CheckFlg = True
            Return CheckFlg
        End If
        If String.Equals(var(index).Kmk_cd, "   ") And String.Equals(var(index).Hj_kmk_cd, "   ") _
            And String.Equals(var(index).Kmk_sub_cd, "J01") Then
            CheckFlg = True
            Return CheckFlg
        End If
        ' With all three codes blank, the lock depends on whether any other entry in the list
        ' shares this row's main code.
        If String.Equals(var(index).Kmk_cd, "   ") And String.Equals(var(index).Hj_kmk_cd, "   ") _
            And String.Equals(var(index).Kmk_sub_cd, "   ") Then
            Dim var_lvkk02 = var(index).Kmk_main_cd
            If var.Count > 0 Then
                Dim lstkk02 As List(Of T002_knjkmk)
                ' `IsNot` compares object identity, so only var(index) itself is left out. Another
                ' object with equal field values still counts as a match and leaves the row
                ' unlocked. For example, if the other two entries of a three-entry list have
                ' different main codes, the result is empty and the row locks.
                lstkk02 = (From koteikmk In var
                      Where koteikmk.Kmk_main_cd = var_lvkk02 AndAlso koteikmk IsNot var(index)
                        Select koteikmk).ToList()
                If lstkk02.Count < 1 Then
                    CheckFlg = True
                    Return CheckFlg
                End If
            End If
        End If
        ' With a sub code present, the lock depends on whether any other entry shares both the
        ' main and the sub code. var(index) must be a valid index, or these lookups throw.
        If String.Equals(var(index).Kmk_cd, "   ") And String.Equals(var(index).Hj_kmk_cd, "   ") _
          And Not String.Equals(var(index).Kmk_sub_cd, "   ") Then
            Dim var_lvkk01 = var(index).Kmk_main_cd
            Dim var_lvkk02 = var(index).Kmk_sub_cd

            If var.Count > 0 Then
                Dim lstkk01 As List(Of T002_knjkmk)
                lstkk01 = (From koteikmk In var
                       Where koteikmk.Kmk_main_cd = var_lvkk01 And koteikmk.Kmk_sub_cd = var_lvkk02 AndAlso koteikmk IsNot var(index)
                        Select koteikmk).ToList()
                If lstkk01.Count < 1 Then
                    CheckFlg = True
                    Return CheckFlg
                End If
            End If
        End If
        Return CheckFlg
    End Function

    ''-------------------------------------------------------------------------------
    ''' <summary>起算日と期首日が一致しているか判定</summary>
    ''-------------------------------------------------------------------------------
    Private Function checkKisyuSameDate() As Boolean
        ' The default is False; only the comparison at the end can change it.
        checkKisyuSameDate = False
        Dim present_if_T000_khnjh As New T000_khnjh
        Try
            ' When the month or day is empty or not a real date, no date is assigned and the code
            ' jumps to the comparison. A parse exception is swallowed by the empty Catch and also
            ' falls through to it, so the comparison then uses whatever the fresh T000_khnjh
            ' holds.
            If ChecKKaiszndksete_date() = True Then
                With present_if_T000_khnjh
                    .Kaiszndksete_date = DateTime.Parse(Mid(Trim(LblKasNe.Text), 1, 4) & "/" & Me.TxtKasTs.Text & "/" & Me.TxtKasHi.Text)
                End With
            Else
                GoTo KishuSameEnd
            End If
        Catch

        End Try
KishuSameEnd:
        If _if_T000_khnjh.Kaikkknstr_date = present_if_T000_khnjh.Kaiszndksete_date Then
            checkKisyuSameDate = True
        End If

    End Function

    ''-------------------------------------------------------------------------------
    ''' <summary>１月１日の起算日とそうでない場合の表示内容の変更</summary>
    ''-------------------------------------------------------------------------------
    Private Sub callUpdateViewHi()
        ' Nothing happens until both the month and day boxes contain text.
        If TxtKasTs.Text.Length = 0 Then
            Exit Sub
        End If
        If TxtKasHi.Text.Length = 0 Then
            Exit Sub
        End If

        Dim isChanged As Boolean = True
        ' `_oldKaishiHi` holds the accepted start as four zero-padded digits, month then day:
        ' month "4" and day "1" give "0401". Re-entering the same values counts as no change.
        If _oldKaishiHi.Equals(TxtKasTs.Text.PadLeft(2, "0"c) & TxtKasHi.Text.PadLeft(2, "0"c)) Then
            isChanged = False
        End If

        Dim zankoValue As Decimal
        ' The date is checked against the period start twice. A match leads to one confirmation
        ' with extra resetPLkmk, and a mismatch leads to another confirmation without it; the mode
        ' flag records which branch was taken.
        If isChanged AndAlso checkKisyuSameDate() Then
            Dim sameResult As DialogResult = BRAMsgBox.Show(Me, "ACM002I")
            If sameResult = DialogResult.Yes Then
                resetPLkmk()
                UpdateTblKshznList()
                _first_load_flag = True
                _presentGamenKisyuSameMode = True
                _tagInfoSave = New List(Of Decimal)
                ' Each row's TbcZanko value is stored in order, with Nothing or "" stored as 0, so
                ' `_tagInfoSave` has one entry per row.
                For i As Integer = 0 To TblKshznList.Rows.Count - 1
                    If CType(TblKshznList.Rows(i), Section).Cells("TbcZanko").Value Is Nothing Or String.Equals(CStr(CType(TblKshznList.Rows(i), Section).Cells("TbcZanko").Value), "") Then
                        zankoValue = 0D
                    Else
                        zankoValue = CDec(CType(TblKshznList.Rows(i), Section).Cells("TbcZanko").Value)
                    End If
                    _tagInfoSave.Add(zankoValue)
                Next
                TblKshznList.Enabled = True
                lblMask.Visible = False
                ' The new start is recorded only after Yes. After that the restore checks below
                ' find it matching the boxes and leave them alone.
                _oldKaishiHi = TxtKasTs.Text.PadLeft(2, "0"c) & TxtKasHi.Text.PadLeft(2, "0"c)
                TblKshznList.Focus()
            End If
        ElseIf isChanged AndAlso Not checkKisyuSameDate() Then
            Dim diffResult As DialogResult = BRAMsgBox.Show(Me, "ACM003I")
            If diffResult = DialogResult.Yes Then
                UpdateTblKshznList()
                _first_load_flag = True
                _presentGamenKisyuSameMode = False
                _tagInfoSave = New List(Of Decimal)
                For j As Integer = 0 To TblKshznList.Rows.Count - 1
                    If CType(TblKshznList.Rows(j), Section).Cells("TbcZanko").Value Is Nothing Or String.Equals(CStr(CType(TblKshznList.Rows(j), Section).Cells("TbcZanko").Value), "") Then
                        zankoValue = 0D
                    Else
                        zankoValue = CDec(CType(TblKshznList.Rows(j), Section).Cells("TbcZanko").Value)
                    End If
                    _tagInfoSave.Add(zankoValue)
                Next
                TblKshznList.Enabled = True
                lblMask.Visible = False
                _oldKaishiHi = TxtKasTs.Text.PadLeft(2, "0"c) & TxtKasHi.Text.PadLeft(2, "0"c)
                TblKshznList.Focus()
            End If
        End If

        ' If the user answered No, the boxes still differ from `_oldKaishiHi` and are put back.
        ' For example, with "0401" recorded and 5/1 typed, the month returns to "04" and then goes
        ' through CovertMonth.
        If Not Mid(_oldKaishiHi, 1, 2).Equals(TxtKasTs.Text.PadLeft(2, "0"c)) Then
            TxtKasTs.Text = Mid(_oldKaishiHi, 1, 2)
            TxtKasTs.Text = DateTimeCommon.CovertMonth(TxtKasTs.Text)
        End If
        ' The day is restored the same way from the last two characters and passed through
        ' CovertDay.
        If Not Mid(_oldKaishiHi, 3, 2).Equals(TxtKasHi.Text.PadLeft(2, "0"c)) Then
            TxtKasHi.Text = Mid(_oldKaishiHi, 3, 2)
            TxtKasHi.Text = DateTimeCommon.CovertDay(TxtKasHi.Text)
        End If
    End Sub
#End Region


End Class
End Namespace
