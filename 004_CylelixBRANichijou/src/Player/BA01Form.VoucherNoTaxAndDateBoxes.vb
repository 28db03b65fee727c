' Drives the posting-date year, month and day text boxes of the form, and from that date sets the
' voucher number label and the tax-category combo cells of the journal grid. Each keystroke or
' text change filters the input and moves focus forward once a box is full. On a screen that is
' not new, each change also enables BtnEnter and sets a session update flag. Leaving any box
' normalizes its text and calls SetDnpyNo. SetKrktZeiKbn and SetKsktZeiKbn pick the tax flags from
' _khnjh by the same date, for the Karikata and Kashikata columns of one row.
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Component.Common
Imports Cylelix.BRA.Common.Component.Exception
Imports Cylelix.BRA.Common.Component.Query
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Common.Player.UserContorl
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports System.Text
Imports System.Text.RegularExpressions
Namespace Player
Partial Public Class BA01Form
    Inherits BRABaseForm

    ''' <summary>
    ''' 伝票No設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetDnpyNo()
        ' The method name is captured once so the START log in the Try and the END log in the
        ' Finally carry the same name.
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim checkDate As String
        Dim yyyymmdd As Date = New Date
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START")

            Dim vYear As String
            Dim vMonth As String
            Dim vDay As String
            Dim commonFLayer As New NichijouCommonFLayer()
            ' Each part is null-converted and trimmed. An empty part exits at once and leaves
            ' LblDenpyuNo unchanged, so a half-entered date keeps the number already shown. Exit
            ' Sub inside Try still runs the Finally, so the END log is always written.
            vYear = NXStringUtil.Trim(ConverNullToEmpty(TxtYear.Text))
            If "".Equals(vYear) Then
                Exit Sub
            End If
            vMonth = NXStringUtil.Trim(ConverNullToEmpty(TxtMonth.Text))
            If "".Equals(vMonth) Then
                Exit Sub
            End If
            vDay = NXStringUtil.Trim(ConverNullToEmpty(TxtDay.Text))

            If "".Equals(vDay) Then
                Exit Sub
            End If


            '必須項目が存在する場合
            If DateTimeUtils.CheckDateExist(vYear, vMonth, vDay) Then
                ' The parts are joined as "year/month/day" only after CheckDateExist has accepted
                ' them. Date.Parse then relies on the current culture reading that
                ' slash-separated, year-first form.
                Dim dayBuff As New StringBuilder
                dayBuff.Append(vYear)
                dayBuff.Append("/")
                dayBuff.Append(vMonth)
                dayBuff.Append("/")
                dayBuff.Append(vDay)
                yyyymmdd = Date.Parse(dayBuff.ToString)

                '新規の伝票を入力中の場合
                If _displayMode = NCJConst.NCJBA01DisplayMode.Shinki _
                    AndAlso _dnpymainnoIndex = _dnpymainnoList.Count Then

                    ' This point is reached only for a new voucher whose index equals the list
                    ' count, one past the last stored voucher. Example with Kaiszndksete_date
                    ' 2024/04/01 and Kaikkknend_date 2024/04/30: a date of 2024/04/15 shows
                    ' Dnpysiban_no, 2024/05/01 shows Dnpysiban_jnd_no, and 2024/03/31 matches
                    ' neither branch and leaves the label as it was.
                    If yyyymmdd >= _khnjh.Kaiszndksete_date Then
                        '期首繰越開始日以降に入力された場合
                        '期首繰越終了日以前の場合
                        If yyyymmdd <= _khnjh.Kaikkknend_date Then
                            ' A Nothing number is shown as a blank label rather than keeping the
                            ' previous voucher's number.
                            If _khnjh.Dnpysiban_no Is Nothing Then
                                LblDenpyuNo.Text = ""
                            Else
                                LblDenpyuNo.Text = _khnjh.Dnpysiban_no
                            End If
                        End If
                    End If
                    ' This test needs the date after Kaikkknend_date, and the block above needs it
                    ' on or before that date. So at most one of the two assignments runs per call.
                    If yyyymmdd > _khnjh.Kaikkknend_date Then
                        '期中繰越終了日以降に入力された場合
                        '期首繰越終了日より後の場合
                        If _khnjh.Dnpysiban_jnd_no Is Nothing Then
                            LblDenpyuNo.Text = ""
                        Else
                            LblDenpyuNo.Text = _khnjh.Dnpysiban_jnd_no
                        End If
                    End If
                    ' While _isLoad is set, the method returns before GetLastInputRow, so loading
                    ' data does not run it. The Finally still logs METHOD_END.
                    If _isLoad Then
                        ' 既存の前回科目コードをセットする
                        Return
                    End If
                    ' GetLastInputRow runs only for a new voucher with a complete, existing date,
                    ' and only outside loading.
                    GetLastInputRow()
                End If
            End If
        Catch
            ' The exception is rethrown unchanged. The Leave handlers that call this method are
            ' the ones that log it and pass it to BRAExceptionHandler.
            Throw
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' Decides for one grid row whether the Karikata tax-category combo is editable and what it
    ''' shows. It uses the row's account and sub-account codes, the account master held in the
    ''' session, and a flag/kind pair from _khnjh chosen by the posting date.
    ''' </summary>
    Private Sub SetKrktZeiKbn(rowIndex As Integer)
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim vYear As String
        Dim TmpKrktKmkCode As String
        Dim TmpHjKmkCode As String

        Dim longStart As Integer = -1
        Dim vMonth As String
        Dim vDay As String
        Dim hanIDate As Date = New Date

        Dim hankakuKana As New Regex("^[｡-ﾟ].*")
        Dim hankaku As New Regex("^[A-Za-z0-9]+$")

        Dim kmkDialogForm As KeyWordKmkDialogForm = New KeyWordKmkDialogForm()
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START")

            ' The account master list must already be stored in the session under this key. A
            ' value of another type makes DirectCast throw.
            Dim tmpkmkTblList = DirectCast(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))

            ' An empty or non-numeric account code exits before any lookup, leaving the combo's
            ' selection and ReadOnly state as they were.
            TmpKrktKmkCode = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKarikataCode").Value))
            Dim KrktKmkCode As String = TmpKrktKmkCode
            If IsNumeric(KrktKmkCode) = False Then
                Exit Sub
            End If

            TmpHjKmkCode = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKarikatahojokamokuCode").Value))
            Dim HjKmkCode As String = TmpHjKmkCode

            ' Unlike SetDnpyNo, these texts are not null-converted. Incomplete input is handled by
            ' the CheckDateExist test below.
            vYear = NXStringUtil.Trim(TxtYear.Text)
            vMonth = NXStringUtil.Trim(TxtMonth.Text)
            vDay = NXStringUtil.Trim(TxtDay.Text)

            Dim TndZkKbnFlg As Boolean
            Dim TndZkKbnKbn As Integer
            '消費税伝票起票区分チェック
            If DateTimeUtils.CheckDateExist(vYear, vMonth, vDay) = False Then
                TndZkKbnFlg = _khnjh.Tndshhiz_flg
                TndZkKbnKbn = _khnjh.Tndshhiz_kbn
            Else
                Dim buff As New StringBuilder
                buff.Append(vYear)
                buff.Append("/")
                buff.Append(vMonth)
                buff.Append("/")
                buff.Append(vDay)

                hanIDate = DateTime.Parse(buff.ToString)
                '期首繰越終了日以前の場合
                If hanIDate <= _khnjh.Kaikkknend_date Then
                    TndZkKbnFlg = _khnjh.Tndshhiz_flg
                    TndZkKbnKbn = _khnjh.Tndshhiz_kbn
                Else
                    If hanIDate > _khnjh.Kaikkknend_date Then
                        TndZkKbnFlg = _khnjh.Jndshhiz_flg
                        TndZkKbnKbn = _khnjh.Jndshhiz_kbn
                    End If
                End If
            End If
            Dim tmpKrktKnikz As T002_knjkmk
            ' A numeric sub-account code must match together with the account code. Otherwise the
            ' first master row with that account code is taken. When nothing matches, ToList()(0)
            ' throws, and the Catch passes that on to the caller.
            If IsNumeric(HjKmkCode) Then
                tmpKrktKnikz = tmpkmkTblList.Where( _
                                            Function(t) t.Knjkmk_code = KrktKmkCode _
                                            AndAlso t.Hjkmk_code = HjKmkCode).ToList()(0)
            Else
                tmpKrktKnikz = tmpkmkTblList.Where( _
                                            Function(t) t.Knjkmk_code = KrktKmkCode _
                                            ).ToList()(0)
            End If
            '科目マスター.消費税伝票起票区分が 1:入力可（選択可） の場合
            Dim comboBoxCellOfZeikubunCode = Me.TblFrkeDnpyNyryList.Rows(rowIndex).ComboBoxCell("CmcKarikatazeikubun")
            Dim zeiKbnItemValue = TryCast(comboBoxCellOfZeikubunCode.Value, DisplayItem(Of ZeikubunCode))
            ' Kind 1 with the flag set: when the account has no Shhz_kbn, the cell is unlocked and
            ' the current selection is kept. Otherwise, outside loading, the item whose Value is
            ' Nothing is selected and the cell is unlocked.
            If TndZkKbnFlg = True AndAlso TndZkKbnKbn = 1 Then
                If tmpKrktKnikz.Shhz_kbn Is Nothing Then
                    Me.TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKarikatazeikubun").ReadOnly = False
                    Exit Sub
                End If
                ' 既存の前回科目コードをセットする
                If _isLoad = False Then
                    ' The predicate picks the combo item whose Value is Nothing. This is skipped
                    ' while _isLoad is set, so loading keeps the stored selection.
                    comboBoxCellOfZeikubunCode.SelectComboItem(Of DisplayItem(Of ZeikubunCode))(
                        Function(item)
                            Return item.Value Is Nothing
                        End Function)
                End If
                comboBoxCellOfZeikubunCode.ReadOnly = False
                '科目マスター.消費税伝票起票区分が 2:確認の上選択可 の場合
            ElseIf TndZkKbnFlg = True AndAlso TndZkKbnKbn = 2 Then
                If tmpKrktKnikz.Knikz_flg = True Then
                    ' 既存の前回科目コードをセットする
                    If _isLoad = False Then
                        comboBoxCellOfZeikubunCode.SelectComboItem(Of DisplayItem(Of ZeikubunCode))(
                            Function(item)
                                Return item.Value Is Nothing
                            End Function)
                    End If
                    Me.TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKarikatazeikubun").ReadOnly = False
                Else
                    Me.TblFrkeDnpyNyryList.Rows(rowIndex).ComboBoxCell("CmcKarikatazeikubun").SelectComboItem(0)
                    Me.TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKarikatazeikubun").ReadOnly = True
                End If
            Else
                ' Any other flag/kind pair, including a cleared flag, forces item index 0 and
                ' locks the cell, so the user cannot change the tax category.
                Me.TblFrkeDnpyNyryList.Rows(rowIndex).ComboBoxCell("CmcKarikatazeikubun").SelectComboItem(0)
                Me.TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKarikatazeikubun").ReadOnly = True
            End If
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same rules as SetKrktZeiKbn to the Kashikata code, sub-account code and
    ''' tax-category columns of the same row. In the kind-2, Knikz_flg-true branch the cell is
    ''' unlocked before the selection is made, which is the reverse order; the resulting state is
    ''' the same.
    ''' </summary>
    Private Sub SetKsktZeiKbn(rowIndex As Integer)
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim vYear As String
        Dim TmpKsktKmkCode As String
        Dim TmpHjKmkCode As String

        Dim longStart As Integer = -1
        Dim vMonth As String
        Dim vDay As String
        Dim hanIDate As Date = New Date

        Dim hankakuKana As New Regex("^[｡-ﾟ].*")
        Dim hankaku As New Regex("^[A-Za-z0-9]+$")

        Dim kmkDialogForm As KeyWordKmkDialogForm = New KeyWordKmkDialogForm()
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START")

            ' The same session list used for the Karikata side. It must be present and of type
            ' List(Of T002_knjkmk).
            Dim tmpkmkTblList = DirectCast(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))

            TmpKsktKmkCode = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKashikataCode").Value))
            Dim KsktKmkCode As String = TmpKsktKmkCode
            If IsNumeric(KsktKmkCode) = False Then
                Exit Sub
            End If

            TmpHjKmkCode = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKashikatahojokamokuCode").Value))
            Dim HjKmkCode As String = TmpHjKmkCode

            vYear = NXStringUtil.Trim(TxtYear.Text)
            vMonth = NXStringUtil.Trim(TxtMonth.Text)
            vDay = NXStringUtil.Trim(TxtDay.Text)

            Dim TndZkKbnFlg As Boolean
            Dim TndZkKbnKbn As Integer
            '消費税伝票起票区分チェック
            If DateTimeUtils.CheckDateExist(vYear, vMonth, vDay) = False Then
                TndZkKbnFlg = _khnjh.Tndshhiz_flg
                TndZkKbnKbn = _khnjh.Tndshhiz_kbn
            Else
                Dim buff As New StringBuilder
                buff.Append(vYear)
                buff.Append("/")
                buff.Append(vMonth)
                buff.Append("/")
                buff.Append(vDay)

                hanIDate = DateTime.Parse(buff.ToString)
                '期首繰越終了日以前の場合
                If hanIDate <= _khnjh.Kaikkknend_date Then
                    TndZkKbnFlg = _khnjh.Tndshhiz_flg
                    TndZkKbnKbn = _khnjh.Tndshhiz_kbn
                Else
                    If hanIDate > _khnjh.Kaikkknend_date Then
                        TndZkKbnFlg = _khnjh.Jndshhiz_flg
                        TndZkKbnKbn = _khnjh.Jndshhiz_kbn
                    End If
                End If
            End If
            Dim tmpKsktKnikz As T002_knjkmk
            ' When no master row matches the code pair, ToList()(0) throws and the exception
            ' propagates to the caller.
            If IsNumeric(HjKmkCode) Then
                tmpKsktKnikz = tmpkmkTblList.Where( _
                                            Function(t) t.Knjkmk_code = KsktKmkCode _
                                            AndAlso t.Hjkmk_code = HjKmkCode).ToList()(0)
            Else
                tmpKsktKnikz = tmpkmkTblList.Where( _
                                            Function(t) t.Knjkmk_code = KsktKmkCode _
                                            ).ToList()(0)
            End If
            '科目マスター.消費税伝票起票区分が 1:入力可（選択可） の場合
            Dim comboBoxCellOfZeikubunCode = Me.TblFrkeDnpyNyryList.Rows(rowIndex).ComboBoxCell("CmcKashikatazeikubun")
            Dim zeiKbnItemValue = TryCast(comboBoxCellOfZeikubunCode.Value, DisplayItem(Of ZeikubunCode))
            If TndZkKbnFlg = True AndAlso TndZkKbnKbn = 1 Then
                If tmpKsktKnikz.Shhz_kbn Is Nothing Then
                    Me.TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKashikatazeikubun").ReadOnly = False
                    Exit Sub
                End If
                ' 既存の前回科目コードをセットする
                If _isLoad = False Then
                    comboBoxCellOfZeikubunCode.SelectComboItem(Of DisplayItem(Of ZeikubunCode))(
                        Function(item)
                            Return item.Value Is Nothing
                        End Function)
                End If
                comboBoxCellOfZeikubunCode.ReadOnly = False
                '科目マスター.消費税伝票起票区分が 2:確認の上選択可 の場合
            ElseIf TndZkKbnFlg = True AndAlso TndZkKbnKbn = 2 Then
                If tmpKsktKnikz.Knikz_flg = True Then
                    Me.TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKashikatazeikubun").ReadOnly = False
                    ' 既存の前回科目コードをセットする
                    If _isLoad = False Then
                        comboBoxCellOfZeikubunCode.SelectComboItem(Of DisplayItem(Of ZeikubunCode))(
                            Function(item)
                                Return item.Value Is Nothing
                            End Function)
                    End If
                Else
                    ' Forcing index 0 and locking the cell happens whenever kind 2 applies to an
                    ' account whose Knikz_flg is False.
                    Me.TblFrkeDnpyNyryList.Rows(rowIndex).ComboBoxCell("CmcKashikatazeikubun").SelectComboItem(0)
                    Me.TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKashikatazeikubun").ReadOnly = True
                End If
            Else
                Me.TblFrkeDnpyNyryList.Rows(rowIndex).ComboBoxCell("CmcKashikatazeikubun").SelectComboItem(0)
                Me.TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKashikatazeikubun").ReadOnly = True
            End If
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' Selects the whole text when any of the three date boxes is clicked or focused, so typing
    ''' replaces the old value. It acts on ActiveControl rather than sender, and does nothing unless
    ''' that control is a TextBox.
    ''' </summary>
    Private Sub TxtDateSelectAll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TxtDay.Click, TxtDay.GotFocus, TxtMonth.Click, TxtMonth.GotFocus, TxtYear.Click, TxtYear.GotFocus
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START")
            If TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
                TryCast(Me.ActiveControl, System.Windows.Forms.TextBox).SelectAll()
            End If
        Catch ex As Exception
            ' Errors are logged with message code ZZM499E and passed to BRAExceptionHandler
            ' instead of being rethrown, so an event handler does not escape to the message loop.
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END")
        End Try

    End Sub

    ''' <summary>
    ''' 計上日(年)TextChangedイベントです。
    ''' </summary>
    ''' <remarks>
    ''' 年入力時、全角両数値に自動変換
    ''' </remarks>
    Private Sub TxtYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtYear.TextChanged
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START")
            ' Assigning Text raises TextChanged again whenever the value changes. CovertYear must
            ' therefore return its own input unchanged on the second pass, or this handler would
            ' keep re-entering.
            TxtYear.Text = DateTimeCommon.CovertYear(TxtYear.Text.ToString)
            ' Moving focus to the month box after four characters fires TxtYear_Leave, which
            ' validates the year and calls SetDnpyNo.
            If TxtYear.Text.Length = 4 Then
                TxtMonth.Focus()
            End If

            ' On a screen that is not new, any edit enables BtnEnter and sets the session update
            ' flag to True. Nothing in these handlers sets it back to False.
            If _flgNew = False Then
                BtnEnter.Enabled = True
                BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", True)
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 計上日(年)Leaveイベントです。
    ''' </summary>
    ''' <remarks>
    ''' 画面表示を更新します。
    ''' </remarks>
    Private Sub TxtYear_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtYear.Leave
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START")

            ' A non-numeric year is cleared before SetDnpyNo runs. SetDnpyNo then sees an empty
            ' year and exits without changing the voucher number.
            If Not IsNumeric(TxtYear.Text) Then
                TxtYear.Text = Nothing
            End If

            SetDnpyNo()

        Catch ex As Exception
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 計上日(月)keypressイベントです。
    ''' </summary>
    ''' <remarks>
    ''' 2文字以上入力出来ないように制御する
    ''' </remarks>
    Private Sub TxtMonth_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMonth.KeyPress
        ' Setting Handled to True discards the keystroke. Whether a character is allowed, given
        ' the box's current text, is decided entirely by CanInputCharIntoMonthTextBox.
        If TextBoxCommon.CanInputCharIntoMonthTextBox(TxtMonth, e.KeyChar) Then
            ' ok even text box has data, user can input
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' 計上日(月)TextChangedイベントです。
    ''' </summary>
    ''' <remarks>
    ''' 月入力時、TxtDayにフォーカスを移します。
    ''' </remarks>
    Private Sub TxtMonth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtMonth.TextChanged
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START")

            ' Non-numeric text, such as pasted input, clears the whole box. The empty string then
            ' raises TextChanged once more.
            If Not TextBoxCommon.IsNumeric(TxtMonth.Text) Then
                TxtMonth.Text = ""
            End If

            ' The Focused check limits auto-advance to typing in this box. A two-character value
            ' set while another control has focus does not pull focus to the day box.
            If TxtMonth.Text.Length = 2 AndAlso TxtMonth.Focused Then
                TxtDay.Focus()
            End If

            If _flgNew = False Then
                BtnEnter.Enabled = True
                BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", True)
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 計上日(月)Leaveイベントです。
    ''' </summary>
    ''' <remarks>
    ''' 画面表示を更新します。
    ''' </remarks>
    Private Sub TxtMonth_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtMonth.Leave
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START")
            ' The month is normalized on leave before SetDnpyNo reads it. If the text changes,
            ' TextChanged runs again and can re-enable BtnEnter.
            TxtMonth.Text = DateTimeCommon.CovertMonth(TxtMonth.Text.ToString)
            SetDnpyNo()
        Catch ex As Exception
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 計上日(日)keypressイベントです。
    ''' </summary>
    ''' <remarks>
    ''' 2文字以上入力出来ないように制御する
    ''' </remarks>
    Private Sub TxtDay_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDay.KeyPress
        ' The keystroke is rejected by setting Handled when CanInputCharIntoDayTextBox refuses the
        ' character for the day box's current text.
        If TextBoxCommon.CanInputCharIntoDayTextBox(TxtDay, e.KeyChar) Then
            ' ok even text box has data, user can input
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' 計上日(日)TextChangedイベントです。
    ''' </summary>
    ''' <remarks>
    ''' 日入力時、次のコントロールにフォーカスを移します。
    ''' </remarks>
    Private Sub TxtDay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDay.TextChanged
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START")

            ' Non-numeric day text is cleared in the same way as the month box.
            If Not TextBoxCommon.IsNumeric(TxtDay.Text) Then
                TxtDay.Text = ""
            End If

            If TxtDay.Text.Length = 2 AndAlso TxtDay.Focused Then
                ' After two digits, focus moves to the next tab stop in forward order, descending
                ' into nested controls and wrapping past the last one. Leaving the box this way
                ' fires TxtDay_Leave.
                SelectNextControl(Me.ActiveControl, True, True, True, True)
            End If

            If _flgNew = False Then
                BtnEnter.Enabled = True
                BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", True)
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 計上日(日)Leaveイベントです。
    ''' </summary>
    ''' <remarks>
    ''' 画面表示を更新します。
    ''' </remarks>
    Private Sub TxtDay_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDay.Leave
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START")

            ' The day is normalized before SetDnpyNo. Because the handler is attached to Leave,
            ' SetDnpyNo reevaluates the voucher number every time focus leaves any of the three
            ' boxes.
            TxtDay.Text = DateTimeCommon.CovertDay(TxtDay.Text.ToString)
            SetDnpyNo()
        Catch ex As Exception
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END")
        End Try
    End Sub

End Class
End Namespace
