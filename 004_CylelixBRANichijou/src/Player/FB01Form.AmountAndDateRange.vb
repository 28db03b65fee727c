' Handles the period date boxes and the amount-range boxes of FB01Form. CheckOnBtnJkoClick checks
' everything in one pass, shows a message and focuses the offending box on the first failure.
' While the user types, the date TextChanged handlers normalise each box, jump focus forward, and
' call AutoSetEndYMD or AutoSetStartYMD to refill the opposite end of the period from the bounds
' held in _khnJhTbl. The shared autoSetRunning flag stops one side's refill from triggering the
' other. The amount boxes pair GotFocus with TextChanged through _kngkStartFlag and _kngkEndFlag,
' so that stripping commas does not trigger the auto-advance.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
Partial Public Class FB01Form
    Inherits Global.Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

    ''' <summary>
    ''' Checks run in a fixed order: start date exists, end date exists, start is not before
    ''' Kaiszndksete_date, end is not after the add3Month bound of Kaikkknend_date, start is not
    ''' after end, then the free-text filter. Returns True only when every check passes. Exceptions
    ''' are rethrown to the caller after the END log rather than shown here.
    ''' </summary>
    Private Function CheckOnBtnJkoClick(startDate As String, endDate As String) As Boolean

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim startDateTime As DateTime
        Dim endDateTime As DateTime
        Dim isValid As Boolean = True
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' All three start boxes empty means there is no start date, which is allowed, and
            ' isValid stays True. A partly filled start, for example a month with no year, still
            ' goes to CheckDateExist.
            If (Equals(TxtKkStartYear.Text, "") AndAlso Equals(TxtKkStartMonth.Text, "") AndAlso Equals(TxtKkStartDay.Text, "")) Then
            Else
                isValid = DateTimeUtils.CheckDateExist(Trim(TxtKkStartYear.Text), Trim(TxtKkStartMonth.Text), Trim(TxtKkStartDay.Text))
            End If
            If Not isValid Then
                BRAMsgBox.Show(Me, "AZM010E", "期間開始年月日")
                ' For every date error the focus goes to the month box, not the year box.
                TxtKkStartMonth.Focus()
                Return False

            End If

            ' Same rule for the end date. isValid is always True on entry here, because a failed
            ' start check has already returned.
            If (Equals(TxtKkEndYear.Text, "") AndAlso Equals(TxtKkEndMonth.Text, "") AndAlso Equals(TxtKkEndDay.Text, "")) Then
            Else
                isValid = DateTimeUtils.CheckDateExist(Trim(TxtKkEndYear.Text), Trim(TxtKkEndMonth.Text), Trim(TxtKkEndDay.Text))
            End If
            If Not isValid Then
                BRAMsgBox.Show(Me, "AZM010E", "期間終了年月日")
                TxtKkEndMonth.Focus()
                Return False
            End If

            ''チェック:前後関係の整合性チェック
            Dim dtmWk As NichijouCommonPLayer

            ' From here only the year box decides whether a start date is present. A non-empty
            ' year means the boxes were not all empty, so CheckDateExist has already accepted the
            ' text that Convert.ToDateTime parses.
            If Equals(Trim(TxtKkStartYear.Text), "") Then
            Else
                Dim startDateStr = Trim(TxtKkStartYear.Text) & "/" & Trim(TxtKkStartMonth.Text) & "/" & Trim(TxtKkStartDay.Text)
                startDateTime = Convert.ToDateTime(startDateStr)
                ' Lower bound: the start may not precede Kaiszndksete_date and may equal it.
                If startDateTime < _khnJhTbl.Kaiszndksete_date Then
                    BRAMsgBox.Show(Me, "AZM017E")
                    TxtKkStartMonth.Focus()
                    Return False
                End If
            End If

            If Equals(Trim(TxtKkEndYear.Text), "") Then
            Else
                Dim endDateStr = Trim(TxtKkEndYear.Text & "/" & TxtKkEndMonth.Text & "/" & TxtKkEndDay.Text)
                endDateTime = Convert.ToDateTime(endDateStr)
                dtmWk = New NichijouCommonPLayer
                ' The upper bound is add3Month of Kaikkknend_date, not Kaikkknend_date itself, so
                ' an end past Kaikkknend_date passes up to that bound. .Value requires
                ' Kaikkknend_date to hold a value at this point.
                If endDateTime > dtmWk.add3Month(_khnJhTbl.Kaikkknend_date.Value) Then
                    BRAMsgBox.Show(Me, "AZM017E")
                    TxtKkEndMonth.Focus()
                    Return False
                End If
            End If

            ' Order is compared only when both years are filled. In that case both startDateTime
            ' and endDateTime were assigned above; otherwise they keep their defaults and are not
            ' read.
            If Not Equals(Trim(TxtKkStartYear.Text), "") Then
                If Not Equals(Trim(TxtKkEndYear.Text), "") Then
                    If startDateTime > endDateTime Then
                        BRAMsgBox.Show(Me, "AZM016E")
                        TxtKkStartMonth.Focus()
                        Return False
                    End If
                End If
            End If

            ' The free text is checked only when the 'else' radio is selected. A True result from
            ' IsStringSurrogate counts as an error and shows AZM022E.
            If RdiTkySelectElse.Checked Then
                dtmWk = New NichijouCommonPLayer
                isValid = dtmWk.IsStringSurrogate(TxtTkyoSelect.Text)
                If isValid Then BRAMsgBox.Show(Me, "AZM022E") : TxtTkyoSelect.Focus() : Return False
            End If

            Return True
        Catch ex As Exception
            ' A bare Throw keeps the original stack trace. The Finally block still writes the END
            ' log before the exception leaves.
            Throw
        Finally

            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Function

    ''' <summary>
    ''' F2 toggles the IME mode of the active box only. With the 'else' radio checked that box must
    ''' be TxtTkyoSelect; otherwise it must be one of the two code boxes. Any other active control
    ''' is left alone.
    ''' </summary>
    Private Sub BtnF2_Click(sender As Object, e As EventArgs) Handles BtnF2.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            If RdiTkySelectElse.Checked = True Then
                If Me.ActiveControl Is TxtTkyoSelect Then
                    ' Two-state toggle: Hiragana goes to Alpha, and any other mode, including the
                    ' starting one, goes to Hiragana.
                    If TxtTkyoSelect.ImeMode = ImeMode.Hiragana Then
                        TxtTkyoSelect.ImeMode = ImeMode.Alpha
                    Else
                        TxtTkyoSelect.ImeMode = ImeMode.Hiragana
                    End If

                End If
            Else
                If Me.ActiveControl Is TxtKjKmkCodeStart OrElse Me.ActiveControl Is TxtKjKmkCodeEnd Then
                    ' For the code boxes, any mode other than KatakanaHalf becomes KatakanaHalf,
                    ' and KatakanaHalf becomes Off.
                    If Not Me.ActiveControl.ImeMode = ImeMode.KatakanaHalf Then
                        Me.ActiveControl.ImeMode = ImeMode.KatakanaHalf
                    Else
                        Me.ActiveControl.ImeMode = ImeMode.Off
                    End If

                End If
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' On entry, the separators that LostFocus inserted are removed so the user edits plain digits,
    ''' for example "1,234,567" becomes "1234567".
    ''' </summary>
    Private Sub TxtKngkStart_GotFocus(sender As Object, e As EventArgs) Handles TxtKngkStart.GotFocus
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim strSap As String
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            If Equals(TxtKngkStart.Text, "") Then
            Else
                strSap = TxtKngkStart.Text
                ' The flag is raised before the commas are removed. The TextChanged that the
                ' removal raises reads it, skips the jump to TxtKngkEnd once, and clears it. If the
                ' text had no commas, no TextChanged fires here, and the flag waits for the user's
                ' first keystroke.
                _kngkStartFlag = True
                TxtKngkStart.Text = strSap.Replace(",", "")
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors TxtKngkStart_GotFocus. _kngkEndFlag stops TxtKngkEnd_TextChanged from sending focus
    ''' to CmbSyhziKbnStart while the commas are stripped.
    ''' </summary>
    Private Sub TxtKngkEnd_GotFocus(sender As Object, e As EventArgs) Handles TxtKngkEnd.GotFocus
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            If Equals(TxtKngkEnd.Text, "") Then
            Else
                _kngkEndFlag = True
                TxtKngkEnd.Text = TxtKngkEnd.Text.Replace(",", "")
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtKngkStart_LostFocus(sender As Object, e As EventArgs) Handles TxtKngkStart.LostFocus
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            If Equals(TxtKngkStart.Text, "") Then
            Else
                ' Convert.ToDecimal throws on non-numeric text. The Catch then logs the error and
                ' shows it, and the box keeps the raw text. On success the formatted string
                ' becomes the display text, which the next GotFocus strips again.
                TxtKngkStart.Text = Hitachi.Cocktail.NXpand.Util.NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", Convert.ToDecimal(TxtKngkStart.Text))
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtKngkStart_TextChanged(sender As Object, e As EventArgs) Handles TxtKngkStart.TextChanged
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Auto-advance: text of exactly 10 characters, such as ten typed digits, moves focus
            ' to TxtKngkEnd. The flag suppresses this once for the GotFocus comma strip. The test
            ' also runs on the LostFocus reformat, so a formatted value 10 characters long, such
            ' as "12,345,678", also moves focus here.
            If Not _kngkStartFlag AndAlso TxtKngkStart.Text.Length = 10 Then
                TxtKngkEnd.Focus()
            End If
            ' The flag is cleared on every change, so the suppression covers only one TextChanged.
            _kngkStartFlag = False
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtKngkEnd_LostFocus(sender As Object, e As EventArgs) Handles TxtKngkEnd.LostFocus
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            If Equals(TxtKngkEnd.Text, "") Then
            Else
                ' Same reformat as the start amount. A conversion failure leaves the typed text in
                ' place.
                TxtKngkEnd.Text = Hitachi.Cocktail.NXpand.Util.NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", Convert.ToDecimal(TxtKngkEnd.Text))
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtKngkEnd_TextChanged(sender As Object, e As EventArgs) Handles TxtKngkEnd.TextChanged
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Same rule as the start amount: 10 characters move focus on to CmbSyhziKbnStart
            ' unless _kngkEndFlag marks the GotFocus comma strip.
            If Not _kngkEndFlag AndAlso TxtKngkEnd.Text.Length = 10 Then

                CmbSyhziKbnStart.Focus()
            End If
            _kngkEndFlag = False
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtKkStartYear_TextChanged(sender As Object, e As EventArgs) Handles TxtKkStartYear.TextChanged
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' CovertNumeric turns non-numeric text into an empty string before
            ' DateTimeCommon.CovertYear sees it, so a letter typed into the year box is wiped
            ' rather than kept.
            TxtKkStartYear.Text = DateTimeCommon.CovertYear(CovertNumeric(TxtKkStartYear.Text))
            ' Only a full 4-character year triggers the end-date refill and the focus jump.
            ' AutoSetStartYMD also writes this box; the Focused test keeps such programmatic
            ' writes from moving focus.
            If TxtKkStartYear.Text.Length = 4 Then
                AutoSetEndYMD()
                If TxtKkStartYear.Focused Then
                    TxtKkStartMonth.Focus()
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Fills in the end date from the start date and the period bounds in _khnJhTbl when the two
    ''' typed dates straddle Kaikkknend_date in one of two ways. It is called from each start-date
    ''' TextChanged handler and does nothing when the start is incomplete, when either date fails
    ''' CheckDateExist, or during a refill already in progress.
    ''' </summary>
    Private Sub AutoSetEndYMD()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim dtmWk As New NichijouCommonPLayer
        Dim endDateStrAuto As String
        Dim startDateStrAuto As String
        Dim addYearTo As DateTime
        Try
            ' Writing the end boxes below raises their TextChanged handlers, which call
            ' AutoSetStartYMD. Both methods test this flag, so those nested calls return at once
            ' and the two refills cannot loop.
            If Me.autoSetRunning Then
                Return
            End If

            ' The start must look complete (4-character year, non-empty month and day), and both
            ' the start and the end must pass CheckDateExist. Otherwise the end boxes stay as
            ' typed.
            If TxtKkStartYear.Text.Length = 4 _
                AndAlso TxtKkStartMonth.Text.Length >= 1 _
                AndAlso TxtKkStartDay.Text.Length >= 1 Then
                If DateTimeUtils.CheckDateExist(TxtKkStartYear.Text, TxtKkStartMonth.Text, TxtKkStartDay.Text) = False Then
                    Exit Sub
                End If
                If DateTimeUtils.CheckDateExist(TxtKkEndYear.Text, TxtKkEndMonth.Text, TxtKkEndDay.Text) = False Then
                    Exit Sub
                End If
                Me.autoSetRunning = True
                ' Zero padding gives DateTime.Parse a fixed year/month/day string, for example a
                ' month of "3" becomes "03".
                startDateStrAuto = String.Format("{0}/{1}/{2}",
                                                     Me.TxtKkStartYear.Text.PadLeft(4, "0"c),
                                                     Me.TxtKkStartMonth.Text.PadLeft(2, "0"c),
                                                     Me.TxtKkStartDay.Text.PadLeft(2, "0"c))
                endDateStrAuto = String.Format("{0}/{1}/{2}",
                                                   Me.TxtKkEndYear.Text.PadLeft(4, "0"c),
                                                   Me.TxtKkEndMonth.Text.PadLeft(2, "0"c),
                                                   Me.TxtKkEndDay.Text.PadLeft(2, "0"c))

                ' addYearTo holds the add3Month bound of Kaikkknend_date and is the upper limit
                ' for the second case below.
                addYearTo = dtmWk.add3Month(_khnJhTbl.Kaikkknend_date.Value)
                ' Case one: the start lies between Kaiszndksete_date and Kaikkknend_date
                ' inclusive, and the end lies after Kaikkknend_date. The end is pulled back to
                ' Kaikkknend_date.
                If (DateTime.Parse(startDateStrAuto).CompareTo(_khnJhTbl.Kaiszndksete_date)) >= 0 _
                        AndAlso (DateTime.Parse(startDateStrAuto).CompareTo(_khnJhTbl.Kaikkknend_date)) <= 0 _
                        AndAlso (DateTime.Parse(endDateStrAuto).CompareTo(_khnJhTbl.Kaikkknend_date)) > 0 _
                     Then
                    ' Each write raises an end-box TextChanged handler. Those handlers normalise
                    ' the text, but their AutoSetStartYMD call returns because autoSetRunning is
                    ' set.
                    Me.TxtKkEndYear.Text = _khnJhTbl.Kaikkknend_date.Value.Year.ToString()

                    Me.TxtKkEndMonth.Text = _khnJhTbl.Kaikkknend_date.Value.Month.ToString()
                    ' Month and day are written as two digits, the same shape the focus-jump tests
                    ' in the month and day handlers look for.
                    Me.TxtKkEndMonth.Text = Me.TxtKkEndMonth.Text.PadLeft(2, "0"c)

                    Me.TxtKkEndDay.Text = _khnJhTbl.Kaikkknend_date.Value.Day.ToString()
                    Me.TxtKkEndDay.Text = Me.TxtKkEndDay.Text.PadLeft(2, "0"c)

                ElseIf (DateTime.Parse(startDateStrAuto).CompareTo(_khnJhTbl.Kaikkknend_date) > 0) _
                        AndAlso (DateTime.Parse(startDateStrAuto).CompareTo(addYearTo)) <= 0 _
                        AndAlso (DateTime.Parse(endDateStrAuto).CompareTo(_khnJhTbl.Kaikkknend_date)) <= 0 _
                     Then


                    ' Case two: the start lies after Kaikkknend_date but not after addYearTo, and
                    ' the end is on or before Kaikkknend_date, so the end comes before the start.
                    ' The end is moved to addYearTo. Any other combination leaves the end boxes
                    ' untouched.
                    Me.TxtKkEndYear.Text = addYearTo.Year.ToString()

                    Me.TxtKkEndMonth.Text = addYearTo.Month.ToString()
                    Me.TxtKkEndMonth.Text = Me.TxtKkEndMonth.Text.PadLeft(2, "0"c)

                    Me.TxtKkEndDay.Text = addYearTo.Day.ToString()
                    Me.TxtKkEndDay.Text = Me.TxtKkEndDay.Text.PadLeft(2, "0"c)
                End If

                ' Reset only after all box writes, so every nested TextChanged call above saw the
                ' flag set.
                Me.autoSetRunning = False
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtKkStartMonth_TextChanged(sender As Object, e As EventArgs) Handles TxtKkStartMonth.TextChanged
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            If Not Equals(TxtKkStartMonth.Text, "") Then
                ' CovertMonth runs only on non-empty text, so clearing the box leaves it empty.
                TxtKkStartMonth.Text = DateTimeCommon.CovertMonth(TxtKkStartMonth.Text)
            End If

            If TxtKkStartMonth.Text.Length > 0 Then
                ' Tried on every non-empty change; AutoSetEndYMD itself checks whether the start
                ' date is complete.
                AutoSetEndYMD()
            End If

            ' Two characters, such as "03", complete the month and move focus to the day. The
            ' Focused test ignores writes made by AutoSetStartYMD.
            If TxtKkStartMonth.Text.Length = 2 AndAlso TxtKkStartMonth.Focused Then
                TxtKkStartDay.Focus()
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtKkStartDay_TextChanged(sender As Object, e As EventArgs) Handles TxtKkStartDay.TextChanged
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            If Not Equals(TxtKkStartDay.Text, "") Then
                TxtKkStartDay.Text = DateTimeCommon.CovertDay(TxtKkStartDay.Text)
            End If

            If TxtKkStartDay.Text.Length > 0 Then
                AutoSetEndYMD()
            End If

            ' Completing the start day jumps to the end month box, not to TxtKkEndYear.
            If TxtKkStartDay.Text.Length = 2 AndAlso TxtKkStartDay.Focused Then
                TxtKkEndMonth.Focus()
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtKkEndYear_TextChanged(sender As Object, e As EventArgs) Handles TxtKkEndYear.TextChanged
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Same normalisation as the start year: non-numeric text reaches CovertYear as an
            ' empty string.
            TxtKkEndYear.Text = DateTimeCommon.CovertYear(CovertNumeric(TxtKkEndYear.Text))

            If TxtKkEndYear.Text.Length = 4 Then
                ' Mirrors the start year: a 4-character end year tries the start-date refill, and
                ' focus moves only when the user is typing in this box.
                AutoSetStartYMD()
                If TxtKkEndYear.Focused Then
                    TxtKkEndMonth.Focus()
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Mirror of AutoSetEndYMD: fills in the start date from the end date and the _khnJhTbl bounds.
    ''' It is called from each end-date TextChanged handler and shares autoSetRunning with
    ''' AutoSetEndYMD, so the start-box writes it makes do not start a refill back.
    ''' </summary>
    Private Sub AutoSetStartYMD()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim dtmWk As New NichijouCommonPLayer
        Dim addYearTo As DateTime
        Dim startDateStrAuto As String
        Dim endDateStrAuto As String
        Try
            If Me.autoSetRunning Then
                Return
            End If

            If TxtKkEndYear.Text.Length = 4 _
                AndAlso TxtKkEndMonth.Text.Length >= 1 _
                AndAlso TxtKkEndDay.Text.Length >= 1 Then
                If DateTimeUtils.CheckDateExist(TxtKkEndYear.Text, TxtKkEndMonth.Text, TxtKkEndDay.Text) = False Then
                    Exit Sub
                End If
                If DateTimeUtils.CheckDateExist(TxtKkStartYear.Text, TxtKkStartMonth.Text, TxtKkStartDay.Text) = False Then
                    Exit Sub
                End If
                Me.autoSetRunning = True
                endDateStrAuto = String.Format("{0}/{1}/{2}",
                                                   Me.TxtKkEndYear.Text.PadLeft(4, "0"c),
                                                   Me.TxtKkEndMonth.Text.PadLeft(2, "0"c),
                                                   Me.TxtKkEndDay.Text.PadLeft(2, "0"c))
                startDateStrAuto = String.Format("{0}/{1}/{2}",
                                                     Me.TxtKkStartYear.Text.PadLeft(4, "0"c),
                                                     Me.TxtKkStartMonth.Text.PadLeft(2, "0"c),
                                                     Me.TxtKkStartDay.Text.PadLeft(2, "0"c))
                ' Computed before the comparisons because the second case uses it as the end's
                ' upper limit.
                addYearTo = dtmWk.add3Month(_khnJhTbl.Kaikkknend_date.Value)
                ' Case one: the end lies between Kaiszndksete_date and Kaikkknend_date inclusive,
                ' and the start lies after Kaikkknend_date. The start is moved to
                ' Kaiszndksete_date.
                If (DateTime.Parse(endDateStrAuto).CompareTo(_khnJhTbl.Kaiszndksete_date)) >= 0 _
                        AndAlso (DateTime.Parse(endDateStrAuto).CompareTo(_khnJhTbl.Kaikkknend_date)) <= 0 _
                        AndAlso (DateTime.Parse(startDateStrAuto).CompareTo(_khnJhTbl.Kaikkknend_date)) > 0 _
                     Then
                    Me.TxtKkStartYear.Text = _khnJhTbl.Kaiszndksete_date.Value.Year.ToString()

                    Me.TxtKkStartMonth.Text = _khnJhTbl.Kaiszndksete_date.Value.Month.ToString()
                    Me.TxtKkStartMonth.Text = Me.TxtKkStartMonth.Text.PadLeft(2, "0"c)

                    Me.TxtKkStartDay.Text = _khnJhTbl.Kaiszndksete_date.Value.Day.ToString()
                    Me.TxtKkStartDay.Text = Me.TxtKkStartDay.Text.PadLeft(2, "0"c)

                ElseIf (DateTime.Parse(endDateStrAuto).CompareTo(_khnJhTbl.Kaikkknend_date) > 0) _
                        AndAlso (DateTime.Parse(endDateStrAuto).CompareTo(addYearTo)) <= 0 _
                        AndAlso (DateTime.Parse(startDateStrAuto).CompareTo(_khnJhTbl.Kaikkknend_date)) <= 0 _
                     Then
                    ' Case two: the end lies after Kaikkknend_date but not after the add3Month
                    ' bound, and the start is on or before Kaikkknend_date. The start is moved to
                    ' the day after Kaikkknend_date. AddDays rolls over month and year, so a
                    ' period end on the last day of December gives a start on 1 January of the
                    ' next year.
                    addYearTo = _khnJhTbl.Kaikkknend_date.Value.AddDays(1)
                    Me.TxtKkStartYear.Text = addYearTo.Year.ToString()

                    Me.TxtKkStartMonth.Text = addYearTo.Month.ToString()
                    Me.TxtKkStartMonth.Text = Me.TxtKkStartMonth.Text.PadLeft(2, "0"c)

                    Me.TxtKkStartDay.Text = addYearTo.Day.ToString()
                    Me.TxtKkStartDay.Text = Me.TxtKkStartDay.Text.PadLeft(2, "0"c)
                End If

                ' Reset after the start boxes are written, so their handlers' AutoSetEndYMD calls
                ' returned without acting.
                Me.autoSetRunning = False
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtKkEndMonth_TextChanged(sender As Object, e As EventArgs) Handles TxtKkEndMonth.TextChanged
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            If Not Equals(TxtKkEndMonth.Text, "") Then
                TxtKkEndMonth.Text = DateTimeCommon.CovertMonth(TxtKkEndMonth.Text)
            End If

            If TxtKkEndMonth.Text.Length > 0 Then
                ' Tried on every non-empty change; AutoSetStartYMD itself checks whether the end
                ' date is complete.
                AutoSetStartYMD()
            End If

            If TxtKkEndMonth.Text.Length = 2 AndAlso TxtKkEndMonth.Focused Then
                ' Two characters complete the end month and move focus to the end day, only while
                ' the user is typing in this box.
                TxtKkEndDay.Focus()
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtKkEndDay_TextChanged(sender As Object, e As EventArgs) Handles TxtKkEndDay.TextChanged
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            If Not Equals(TxtKkEndDay.Text, "") Then
                ' CovertDay runs only on non-empty text, so clearing the box leaves it empty.
                TxtKkEndDay.Text = DateTimeCommon.CovertDay(TxtKkEndDay.Text)
            End If

            If TxtKkEndDay.Text.Length > 0 Then
                AutoSetStartYMD()
            End If

            If TxtKkEndDay.Text.Length = 2 AndAlso TxtKkEndDay.Focused Then
                ' Completing the end day leaves the date group and moves focus to CmbKsSwkSelect.
                CmbKsSwkSelect.Focus()
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the text unchanged when VB's IsNumeric accepts it, and an empty string otherwise, so
    ''' "" and letters both give "". IsNumeric also accepts signs and decimal points, so "-1" or
    ''' "1.5" pass through unchanged. An exception here also yields "" instead of reaching the
    ''' form's error handler.
    ''' </summary>
    Private Function CovertNumeric(txt As String) As String
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            If Not IsNumeric(txt) Then
                Return ""
            End If
            Return txt
        Catch ex As Exception
            Return ""
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

End Class
End Namespace
