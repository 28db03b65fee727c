' Supports the journal-entry grid `TblFrkeDnpyNyryList` on this form: it handles its mouse, focus
' and scroll events, its combo-box drop-down and commit events, and the tax-rate button. When a
' combo drops down over a debit or credit account-code cell, the row's current account,
' sub-account and tax-category values and their ReadOnly states are copied into the `_moto*`
' fields. When a tax-category value is committed or edited, `LabelUpdateDenpyoNo` rebuilds the
' slip-number label, prefixing it with "*" while `_isClosing` is set and with "軽" when any row's
' debit or credit tax category passes `ZeikubunCode.Check軽減`. `isRealKmk` checks account codes
' against the in-memory `_knjkmkTbl`, and the tax-rate button reloads the form after the
' `AA04Form` dialog saves.
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Player.Dao
Imports Cylelix.BRA.Common.Player.Element
Imports System.Text.RegularExpressions
Imports Cylelix.BRA.Nichijou.Flayer
Imports Hitachi.Cocktail.NXpand.Util
Imports Hitachi.Cocktail.NXpand.Common
Imports Hitachi.Cocktail.NXpand.Common.NXDateFormat
Imports Hitachi.Cocktail.NXpand.NXLogger.Factory

Namespace Player
Partial Public Class BA01Form : Inherits BRABaseForm

    '--------------------------------------------------------
    ' 2017.9.18 ADDED BRKS_GRP_C08 START
    '-------------------------------------------------------
    '================================================
    ' 2017.9.18 ADDED BRKS_GRP_C08 END
    '================================================
    '----------------------------------------------------------
    '20170927 START  勘定科目対応 RIM418-3
    '----------------------------------------------------------
    '----------------------------------------------------------
    '20170927 END  RIM418-3
    '----------------------------------------------------------
    '2020.01.08 Mod S
    '2020.01.08 Mod E


    ''' <summary>
    ''' 税区分選択式コンボボックス変更時(コンボボックス選択時)処理。
    ''' </summary>
    Private Sub comboBoxEditingControl_DropDown(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Each handler here follows the same pattern: it logs start and end by its own method
        ' name, and routes any exception to the error log and `BRAExceptionHandler` instead of
        ' letting it escape the event.
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ
            _logger.WriteInfoLog(method, "METHOD_START")

            ' No editing control means the grid is not in edit mode, so there is no drop-down to
            ' adjust and nothing is captured.
            If getCurrentMultiRow().EditingControl IsNot Nothing Then
                Dim comboBox As ComboBoxEditingControl = TryCast(Me.getCurrentMultiRow().EditingControl, ComboBoxEditingControl)
                '----------------------------------------------------------
                '20170802  検査指摘事項対応 RIM-223 START
                '----------------------------------------------------------
                If comboBox Is Nothing Then
                    ' The current editing control can be a non-combo control (for example a text
                    ' box), and `TryCast` then yields Nothing, so the handler leaves without
                    ' touching anything.
                    Exit Sub
                End If
                '----------------------------------------------------------
                '20170802  検査指摘事項対応 RIM-223 END
                '----------------------------------------------------------
                '-----------------------------------------------------------
                '文字単位以上 2014/10/10 START
                '-----------------------------------------------------------
                '軽減の場合マスクする
                If comboBox.SelectedIndex = 0 Then

                    '-----------------------------------------------------------
                    '文字単位以上 2014/10/10 END
                    '-----------------------------------------------------------
                    ' 税区分の行、カラムは決め打ちにする

                    '----------------------------------------------------------
                    '20170706  検査指摘事項対応 START  RIM-426
                    '----------------------------------------------------------
                    If "CmcKarikatazeikubun" = TblFrkeDnpyNyryList.CurrentCell.Name OrElse
                        "CmcKashikatazeikubun" = TblFrkeDnpyNyryList.CurrentCell.Name Then
                        ' Only the two tax-category cells are affected: if the drop-down opens
                        ' with index 0 selected, the selection is moved to index 1, so index 0 is
                        ' never the starting choice there. Other combo cells keep index 0.
                        comboBox.SelectedIndex = 1
                    End If
                    '----------------------------------------------------------
                    '20170706  検査指摘事項対応 END  RIM-426
                    '---------------------------------------------------------------------
                End If

                ' 元の値を保持する
                '---------------------------------------------------------------------
                '20170921 CHANGED RIM-545 START
                '---------------------------------------------------------------------
                If "CmcKarikataCode".Equals(Me.TblFrkeDnpyNyryList.CurrentCell.Name) Then
                    ' Captures the debit side of the row as it was before the user picks a new
                    ' account: code, name and sub-account values are trimmed, with null cells
                    ' turned into empty strings first.
                    _motoKmkCd = NXStringUtil.Trim(ConverNullToEmpty(Me.TblFrkeDnpyNyryList.CurrentRow.Cells("CmcKarikataCode").Value())) '実科目コード
                    _motoKmkName = NXStringUtil.Trim(ConverNullToEmpty(Me.TblFrkeDnpyNyryList.CurrentRow.Cells("LbcKarikatakamokuName").Value())) '実科目名
                    _motoHjKmkCd = NXStringUtil.Trim(ConverNullToEmpty(Me.TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKarikatahojokamokuCode").Value())) '補助科目
                    ' The ReadOnly state of the sub-account cell is stored as well, so both its
                    ' value and whether it was editable are known.
                    _motoHjKmkCdKasei = Me.TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKarikatahojokamokuCode").ReadOnly   '補助科目 加工
                    _motoHjKmkName = NXStringUtil.Trim(ConverNullToEmpty(Me.TblFrkeDnpyNyryList.CurrentRow.Cells("LbcKarikatahojokamokuName").Value())) '補助科目名

                    Dim zeiKbn As Object = Nothing
                    '---------------------------------------------------------------------
                    '20171227 CHANGED RIM418-556 START
                    '---------------------------------------------------------------------
                    Dim itemTemp As DisplayItem(Of ZeikubunCode)
                    ' `TryCast` returns Nothing when the cell holds something other than a
                    ' `DisplayItem(Of ZeikubunCode)`, for example an empty cell.
                    itemTemp = TryCast(Me.TblFrkeDnpyNyryList.CurrentRow.Cells("CmcKarikatazeikubun").Value(), DisplayItem(Of ZeikubunCode))
                    ' `DisplayItem(Of ZeikubunCode).Empty` is substituted for Nothing, so
                    ' `_motoZeiKbn` never holds Nothing after this branch.
                    _motoZeiKbn = If(itemTemp Is Nothing, DisplayItem(Of ZeikubunCode).Empty, itemTemp) '税区分
                    '---------------------------------------------------------------------
                    '20171227 CHANGED RIM418-556 END
                    '---------------------------------------------------------------------
                    zeiKbn = Nothing
                    ' Stores the ReadOnly state of the debit tax-category cell alongside its
                    ' value.
                    _motoZeiKbnKasei = Me.TblFrkeDnpyNyryList.CurrentRow.Cells("CmcKarikatazeikubun").ReadOnly     '税区分 加工

                ElseIf "CmcKashikataCode".Equals(Me.TblFrkeDnpyNyryList.CurrentCell.Name) Then
                    ' Same snapshot as the debit branch, but read from the credit-side cells. Only
                    ' one branch runs, chosen by the name of the current cell.
                    _motoKmkCd = NXStringUtil.Trim(ConverNullToEmpty(Me.TblFrkeDnpyNyryList.CurrentRow.Cells("CmcKashikataCode").Value())) '実科目コード
                    _motoKmkName = NXStringUtil.Trim(ConverNullToEmpty(Me.TblFrkeDnpyNyryList.CurrentRow.Cells("LbcKashikataName").Value())) '実科目名
                    _motoHjKmkCd = NXStringUtil.Trim(ConverNullToEmpty(Me.TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKashikatahojokamokuCode").Value())) '補助科目
                    _motoHjKmkCdKasei = Me.TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKashikatahojokamokuCode").ReadOnly     '補助科目 加工
                    _motoHjKmkName = NXStringUtil.Trim(ConverNullToEmpty(Me.TblFrkeDnpyNyryList.CurrentRow.Cells("LbcKashikatahojokamokuName").Value())) '補助科目名

                    Dim zeiKbn As Object = Nothing
                    '---------------------------------------------------------------------
                    '20171227 CHANGED RIM418-556 START
                    '---------------------------------------------------------------------
                    Dim itemTemp As DisplayItem(Of ZeikubunCode)
                    itemTemp = TryCast(Me.TblFrkeDnpyNyryList.CurrentRow.Cells("CmcKashikatazeikubun").Value(), DisplayItem(Of ZeikubunCode))
                    _motoZeiKbn = If(itemTemp Is Nothing, DisplayItem(Of ZeikubunCode).Empty, itemTemp) '税区分
                    '---------------------------------------------------------------------
                    '20171227 CHANGED RIM418-556 END
                    '---------------------------------------------------------------------
                    zeiKbn = Nothing
                    _motoZeiKbnKasei = Me.TblFrkeDnpyNyryList.CurrentRow.Cells("CmcKashikatazeikubun").ReadOnly    '税区分 加工
                End If
                '---------------------------------------------------------------------
                '20170921 CHANGED RIM-545 END
                '---------------------------------------------------------------------
                '20170926 MOVE RIM-530 START
                _motoKoshinFlg = DirectCast(BRASession.GetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg"), Boolean)
                '20170926 MOVE RIM-530 END

            End If

        Catch ex As Exception
            ' The error is logged under the shared message ID and then passed to the common
            ' handler, which reports it on this form.
            _logger.WriteErrorLog(method, ex, "ZZM499E")
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(method, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' TextBoxEditingControl EditingControl_KeyUp時処理
    ''' </summary>
    Private Sub TextBoxEditingControl_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        ' The command is built before the Try with the date text boxes as they read when the key
        ' is released, so it carries that date to the grid.
        Dim strCommand As New BA01CustomNext(Keys.Enter, TxtYear.Text, TxtMonth.Text, TxtDay.Text)

        Try
            'ログ
            _logger.WriteInfoLog(method, "METHOD_START")

            ' Acts only when `_checkResult` holds "8" or "9"; every other value makes this key-up
            ' a no-op.
            If String.Equals(_checkResult, "8") OrElse String.Equals(_checkResult, "9") Then
                strCommand.Execute(TblFrkeDnpyNyryList)
                TblFrkeDnpyNyryList.BeginEdit(False)
                ' Resetting `_checkResult` to "1" means the command runs once per time the flag is
                ' set, not on every following key-up.
                _checkResult = "1"
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(method, ex, "ZZM499E")
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(method, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' カレントRowのMultiRowを取得
    ''' </summary>
    ''' <returns>アクティブコントロール</returns>
    ''' <remarks>現在のMultiRowを返す</remarks>
    Private Function getCurrentMultiRow() As GcMultiRow

        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        _logger.WriteInfoLog(method, "METHOD_START")

        _logger.WriteInfoLog(method, "METHOD_END")
        ' Always returns the single grid of this form, whatever row or cell is current.
        Return TblFrkeDnpyNyryList
    End Function

    ''' <summary>
    ''' カレントRowのCellを取得
    ''' </summary>
    ''' <returns>Cell</returns>
    ''' <remarks>現在のCellを返す</remarks>
    Private Function getCurrentCell() As Cell
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        _logger.WriteInfoLog(method, "METHOD_START")

        Dim cell As Cell

        Try
            ' Returns Nothing when the grid has no current cell; callers must check for that.
            cell = getCurrentMultiRow().CurrentCell
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(method, "METHOD_END")
        End Try

        Return cell

    End Function

    ''' <summary>
    ''' 画面キーの取得
    ''' </summary>
    ''' <returns>チェック配列のキー</returns>
    Private Function getChkArrKey() As String
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        _logger.WriteInfoLog(method, "METHOD_START")

        _logger.WriteInfoLog(method, "METHOD_END")
        ' Returns a fixed key for this screen, independent of any state.
        Return "BA01"
    End Function

    ''' <summary>
    ''' 勘定科目の存在チェック
    ''' </summary>
    ''' <param name="kmkCd">科目コード</param>
    ''' <param name="hjkmkCd">補助科目コード</param>
    ''' <param name="errStr">エラー項目名</param>
    ''' <param name="gyoSu">行数</param>
    ''' <returns>存在する場合True</returns>
    Private Function isRealKmk(ByVal kmkCd As String, ByVal hjkmkCd As String, ByVal errStr As String, ByVal gyoSu As Integer) As Boolean
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(method, "METHOD_START")

            Dim kmkList As List(Of T002_knjkmk)
            ' With an empty sub-account code, only the account code is matched. For example,
            ' `kmkCd` "100" with `hjkmkCd` "" is accepted if any row has `Kmk_cd` "100", whatever
            ' its sub-account.
            If "".Equals(hjkmkCd) Then
                kmkList = _knjkmkTbl.Where(Function(k) k.Kmk_cd = kmkCd).ToList()
            Else
                ' With a sub-account code given, both codes must match on the same row of
                ' `_knjkmkTbl`.
                kmkList = _knjkmkTbl.Where(Function(k) k.Kmk_cd = kmkCd AndAlso k.Hjkmk_cd = hjkmkCd).ToList()
            End If

            If kmkList.Count = 0 Then
                ' On a miss the user is shown the message with the item name and the row number,
                ' and False is returned. The caller only has to act on the result, because the
                ' message has already been shown.
                BRAMsgBox.Show(Me, "AZM029E", New String() {errStr, CStr(gyoSu)})
                Return False
            End If

            Return True
        Catch
            ' Unlike the event handlers, this function does not handle exceptions itself; they
            ' propagate to the caller after the end log is written.
            Throw
        Finally
            _logger.WriteInfoLog(method, "METHOD_END")
        End Try
    End Function


    ''' <summary>
    ''' TblFrkeDnpyNyryList_CellMouseDown
    ''' TblFrkeDnpyNyryList上でのマウスダウン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub TblFrkeDnpyNyryList_CellMouseDown(sender As Object, e As CellMouseEventArgs) Handles TblFrkeDnpyNyryList.CellMouseDown
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            'ログ
            _logger.WriteInfoLog(method, "METHOD_START")

            If e.Button = MouseButtons.Right Then
                ' A right-click moves the current cell only when it lands on a row cell of a
                ' selectable row. Right-clicks on headers or on non-selectable rows change
                ' nothing.
                If e.Scope = CellScope.Row AndAlso TblFrkeDnpyNyryList.Rows(e.SectionIndex).Selectable Then
                    '----------------------------------------------------------
                    '20170713  検査指摘事項対応 START  RIM-686
                    '----------------------------------------------------------
                    If TblFrkeDnpyNyryList.Template.Row.Cells(e.CellIndex).GetType() = GetType(RowHeaderCell) Then
                        ' When the clicked cell is the row header, the current cell becomes cell 0
                        ' of that row, because the header cell cannot be used as the current cell
                        ' there.
                        TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(e.Scope, e.RowIndex, 0)
                    Else
                        '----------------------------------------------------------
                        '20170713  検査指摘事項対応 END  RIM-686
                        '----------------------------------------------------------
                        TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(e.Scope, e.RowIndex, e.CellIndex)
                    End If
                End If
            Else
                ' Any other mouse button puts the grid into edit mode at once; passing True asks
                ' it to select the whole cell content.
                TblFrkeDnpyNyryList.BeginEdit(True)
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(method, ex, "ZZM499E")
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(method, "METHOD_END")
        End Try

    End Sub

    ''' <summary>
    ''' TblFrkeDnpyNyryList_GotFocus
    ''' GcMultiRow上でのゲットフォーカス
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub TblFrkeDnpyNyryList_GotFocus(sender As Object, e As EventArgs) Handles TblFrkeDnpyNyryList.GotFocus
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(method, "METHOD_START")
            ' Entering the grid by focus starts editing immediately, selecting the cell content as
            ' the mouse-down path does.
            TblFrkeDnpyNyryList.BeginEdit(True)
        Catch ex As Exception
            _logger.WriteErrorLog(method, ex, "ZZM499E")
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(method, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' TblFrkeDnpyNyryList_Scroll
    ''' TblFrkeDnpyNyryList上でのスクロール
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub TblFrkeDnpyNyryList_Scroll(sender As Object, e As ScrollEventArgs)
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        _logger.WriteInfoLog(method, "METHOD_START")

        ' Commits any cell being edited before scrolling, so the editing control is not left over
        ' a cell that may scroll away.
        TblFrkeDnpyNyryList.EndEdit()
        _logger.WriteInfoLog(method, "METHOD_END")
    End Sub

    ''' <summary>
    ''' 税区分選択式コンボボックス変更時(選択後)処理
    ''' </summary>
    Private Sub comboBoxEditingControl_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            If getCurrentMultiRow().EditingControl IsNot Nothing Then

                ' As in the drop-down handler, a non-combo editing control ends the handler
                ' without changes.
                Dim comboBox As ComboBoxEditingControl = TryCast(Me.getCurrentMultiRow().EditingControl, ComboBoxEditingControl)
                '----------------------------------------------------------
                '20170802  検査指摘事項対応 RIM-223 START
                '----------------------------------------------------------
                If comboBox Is Nothing Then
                    Exit Sub
                End If
                '----------------------------------------------------------
                '20170802  検査指摘事項対応 RIM-223 END
                '----------------------------------------------------------

                '選択された値で直接コンボボックスの項目を更新する場合はこちら
                If Me.TblFrkeDnpyNyryList.CurrentCell IsNot Nothing AndAlso comboBox.SelectedItem IsNot Nothing Then
                    'フォーカスが借方科目コード or 貸方科目コードか調べる
                    If "CmcKarikataCode".Equals(Me.TblFrkeDnpyNyryList.CurrentCell.Name) _
                         OrElse "CmcKashikataCode".Equals(Me.TblFrkeDnpyNyryList.CurrentCell.Name) Then
                        ' Raises `_comboMouseSelected` so that other code can tell the
                        ' account-code value came from a combo selection and not from typing.
                        _comboMouseSelected = True

                        ' The selected item's text is written straight into the account-code cell.
                        Me.TblFrkeDnpyNyryList.CurrentCell.Value = comboBox.SelectedItem.ToString()

                    ElseIf "CmcKarikatazeikubun".Equals(Me.TblFrkeDnpyNyryList.CurrentCell.Name) _
                      OrElse "CmcKashikatazeikubun".Equals(Me.TblFrkeDnpyNyryList.CurrentCell.Name) Then
                        ' For a tax-category cell, the newly selected text is this side's
                        ' category, and the opposite side's category is read from the row as it
                        ' stands.
                        Dim selectedSyohizeiText As String = comboBox.SelectedItem.ToString()

                        Dim ZeikubunCode As String
                        If "CmcKarikatazeikubun".Equals(Me.TblFrkeDnpyNyryList.CurrentCell.Name) Then
                            ' The local `ZeikubunCode` string holds the other side's cell value:
                            ' the credit value when the debit cell changed, and the debit value
                            ' otherwise. `String.Format` turns a null cell into an empty string.
                            ZeikubunCode = String.Format("{0}", Me.TblFrkeDnpyNyryList.CurrentRow.Cells("CmcKashikatazeikubun").Value())
                        Else
                            ZeikubunCode = String.Format("{0}", Me.TblFrkeDnpyNyryList.CurrentRow.Cells("CmcKarikatazeikubun").Value())
                        End If
                        ' The current row is judged from these two strings instead of from its
                        ' cells, because the committed selection may not be in the cell value yet.
                        Me.LabelUpdateDenpyoNo(selectedSyohizeiText, ZeikubunCode)

                    End If
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(method, ex, "ZZM499E")
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(method, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 伝票No更新処理
    ''' </summary>
    Private Sub LabelUpdateDenpyoNo()
        ' Overload that uses the current row's own debit and credit tax-category cells. It needs a
        ' current row, and both cell values must be non-null for `ToString()` to succeed.
        Me.LabelUpdateDenpyoNo(Me.TblFrkeDnpyNyryList.CurrentRow.Cells("CmcKarikatazeikubun").Value.ToString(), Me.TblFrkeDnpyNyryList.CurrentRow.Cells("CmcKashikatazeikubun").Value.ToString())
    End Sub

    ''' <summary>
    ''' 伝票No更新処理
    ''' </summary>
    Private Sub LabelUpdateDenpyoNo(ByVal jibnZeiKbn As String, ByVal aiteZeiKbn As String)
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim yyyymmdd As String '対象伝票日付
        Dim year As String '年
        Dim month As String '月
        Dim day As String '日
        Dim denpyuNo As String '伝票番号
        Dim after As String '補助記号
        Dim keigen As String

        Dim iGyoCnt As Integer
        Dim dateHdke As DateTime

        Try
            after = ""
            keigen = ""

            ' The common layer is created once and reused for the consumption-tax check on every
            ' row.
            Dim shisanFlayer = New NichijouCommonFLayer()

            '入力中の日付
            year = NXStringUtil.Trim(TxtYear.Text)
            month = NXStringUtil.Trim(TxtMonth.Text)
            day = NXStringUtil.Trim(TxtDay.Text)

            'yyyymmdd設定
            If DateTimeUtils.CheckDateExist(year, month, day) Then
                ' The date string is built only when year, month and day form an existing date;
                ' otherwise `dateHdke` keeps its default value for the check below.
                yyyymmdd = String.Format("{0}/{1}/{2}", year, month, day)
                dateHdke = DateTime.Parse(yyyymmdd)
            End If

            '現在の伝票番号の補助記号を取り除く
            denpyuNo = Regex.Replace(LblDenpyuNo.Text, String.Format("[{0}|{1}]", "*", "軽"), "")

            ' 明細摘要の仕訳状況区分を表示する
            For iGyoCnt = 0 To TblFrkeDnpyNyryList.Rows.Count() - 1
                ' `after` becomes "*" for every row while `_isClosing` is set. With no rows the
                ' loop body never runs, so no "*" is added even then.
                If Me._isClosing Then
                    after = "*"
                End If

                '消費税使用フラグ1を判定する
                If shisanFlayer.CheckUsedShohizei(Me._khnjh, dateHdke) = True Then
                    ' The row being edited is judged from the two strings passed in; every other
                    ' row is judged from its stored debit and credit tax-category cells.
                    If iGyoCnt = Me.TblFrkeDnpyNyryList.CurrentRow.Index Then
                        '今回入力中のケース
                        If ZeikubunCode.Check軽減(aiteZeiKbn) OrElse ZeikubunCode.Check軽減(jibnZeiKbn) Then
                            ' `keigen` is set once and never cleared inside the loop, so one
                            ' qualifying row is enough to mark the whole slip.
                            keigen = "軽"
                        End If
                    Else
                        '入力済みのケース
                        If ZeikubunCode.Check軽減(String.Format("{0}", Me.TblFrkeDnpyNyryList.Rows(iGyoCnt).Cells("CmcKarikatazeikubun").Value)) _
                             OrElse ZeikubunCode.Check軽減(String.Format("{0}", Me.TblFrkeDnpyNyryList.Rows(iGyoCnt).Cells("CmcKashikatazeikubun").Value)) Then
                            keigen = "軽"
                        End If
                    End If
                End If
            Next

            ' Any "*", "|" or "軽" characters were stripped from the old label, so rebuilding never
            ' stacks marks. For example "*軽123" becomes "123", and then, say, "軽123" once closing
            ' has ended but a row still qualifies.
            Me.LblDenpyuNo.Text = after & keigen & denpyuNo

        Catch ex As Exception
            _logger.WriteErrorLog(method, ex, "ZZM499E")
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(method, "METHOD_END")
        End Try

    End Sub

    ''' <summary>
    ''' TblDenpyo_CellEditedFormattedValueChanged
    ''' MultiRowでCellEditedFormattedValueChanged時処理
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント発生時のパラメータ</param>
    Private Sub TblDenpyo_CellEditedFormattedValueChanged(ByVal sender As System.Object, ByVal e As GrapeCity.Win.MultiRow.CellEditedFormattedValueChangedEventArgs) Handles TblFrkeDnpyNyryList.CellEditedFormattedValueChanged
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try

            If e.CellName = "CmcKarikatazeikubun" OrElse e.CellName = "CmcKashikatazeikubun" Then
                ' Editing a tax-category cell directly reuses the commit logic. That handler
                ' ignores its sender and event arguments, so passing Nothing for both is enough.
                Call comboBoxEditingControl_SelectionChangeCommitted(Nothing, Nothing)
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(method, ex, "ZZM499E")
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(method, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 税率ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnZeikuritsu_Click(sender As Object, e As EventArgs) Handles BtnZeikuritsu.Click
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' The three flags read below are checked right after `CheckOnChanged`, and each flag
            ' is reset before returning, so the next click starts from a clean state.
            CheckOnChanged() '変更かチェックする

            '2020.01.08 Mod S
            If _hasCanceled Then
                ' On cancel the grid goes back into edit mode and the dialog is not opened.
                _hasCanceled = False
                TblFrkeDnpyNyryList.BeginEdit(False)
                Exit Sub
            End If

            If _hasError Then
                _hasError = False
                Exit Sub
            End If

            ' Answering No reloads the form before the dialog opens.
            If Me._dlgResult = DialogResult.No Then
                Call BA01Form_Load(Nothing, Nothing)
            End If
            '2020.01.08 Mod E

            Dim selected As AA04Form = New AA04Form
            ' The dialog is modal, so the code below runs only after it is closed.
            selected.ShowDialog()

            '内容に変更のあった時だけ画面更新処理を行う
            If selected.SaveClosed Then
                Dim aa04Flayer = New NichijouCommonFLayer()
                Dim khnjh As T000_khnjh = aa04Flayer.GetKhnjh(Nothing)
                Dim t014List As List(Of T014_zeikubun_seigyo) = aa04Flayer.GetT014税区分制御List()
                '更新後の値でAvailableZeikubunCodeCollectionを更新する
                _available税区分CodeCollection = New SortedZeikubunCodeCollection(khnjh, t014List)
                '登録・削除系のFormならば、外部から呼ばれた時を考慮して適当なタイミングで必ず以下のメソッドを実行し、
                '更新後の値を表示すること。
                Call BA01Form_Load(Nothing, Nothing)
            End If
            ' The dialog is disposed whether or not it saved, and editing resumes on the grid
            ' without selecting its content.
            selected.Dispose()
            selected = Nothing
            TblFrkeDnpyNyryList.BeginEdit(False)
        Catch ex As Exception
            _logger.WriteErrorLog(method, ex, "ZZM499E")
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(method, "METHOD_END")
        End Try
    End Sub


End Class
End Namespace
