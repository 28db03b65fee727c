' Edits an input-lock record that holds a lock flag and up to three periods, each with a start and
' end date split across year, month and day text boxes. On load the form takes a T000_khnjh object
' from the session and a T009_nyryklock record from II01FLayer, fills the eighteen boxes, and
' enables them only when the stored lock flag is set. Each box's Validated handler normalizes its
' text, moves focus along a fixed chain, and recomputes whether BtnEnter is enabled by comparing
' the boxes with the loaded record. BtnEnter_Click runs CheckOnBtnEnterClick, builds the record to
' save, passes both objects to UpdateNyryklockKhnjh, writes the T000_khnjh object back to the
' session and closes. BtnEsc_Click offers the same save path before closing, and _nyryklockTbl and
' _khnjhTbl are the shared state the handlers read after II01Form_Load has set them.
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player
''' <summary>
''' Form for the lock flag and three date periods. Every date is entered as three separate text
''' boxes, and most of the logic below treats each year/month/day group as a unit that is either
''' fully empty or fully filled.
''' </summary>
Public Class II01Form
    ''' <summary>
    ''' Logger tagged with the declaring type's name, which is resolved once when the field
    ''' initializer runs. Every method in this form writes METHOD_START and METHOD_END entries
    ''' through it, and several handlers also log unexpected exceptions with the ZZM499E code before
    ''' passing them to BRAExceptionHandler.
    ''' </summary>
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name)
    ''' <summary>
    ''' Set in II01Form_Load from the session key "NCJ.IF_KhnjhTbl". CheckOnBtnEnterClick reads
    ''' Kaiszndksete_date and Kaikkknend_date from it as the bounds for every period. BtnEnter_Click
    ''' changes its Krkszm_flg and Sishksnusr_mei, saves it together with the lock record, and
    ''' stores it back under the same session key.
    ''' </summary>
    Private _khnjhTbl As T000_khnjh
    ''' <summary>
    ''' Lock record as read in II01Form_Load. SetBtnEnterKasei compares the boxes with its dates to
    ''' decide whether anything changed, its Nyryklock_flg decides BtnEnter when the check box is
    ''' cleared, and when unlocking, BtnEnter_Click clears this field's own flag and saves it as the
    ''' record to store.
    ''' </summary>
    Private _nyryklockTbl As T009_nyryklock

    ''' <summary>
    ''' Loads both records and puts every control in its starting state. The order matters: the
    ''' CheckedChanged handler is detached before Checked is set and reattached only at the end, so
    ''' setting the initial value does not run the enable/disable logic or SetBtnEnterKasei1, and
    ''' BtnEnter stays disabled until the user changes something.
    ''' </summary>
    Private Sub II01Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' The Handles clause has already subscribed the handler; removing it here and adding
            ' it once at the end leaves exactly one subscription. Without this removal, setting
            ' Checked below could raise CheckedChanged during load, and the later AddHandler would
            ' make the handler run twice per toggle.
            RemoveHandler ChkInputLock.CheckedChanged, AddressOf ChkInputLock_CheckedChanged

            ' DirectCast requires the session value to be a T000_khnjh or Nothing; any other type
            ' throws InvalidCastException, which the general Catch logs and reports.
            _khnjhTbl = DirectCast(BRASession.GetAttribute( _
                "NCJ.IF_KhnjhTbl"), T000_khnjh)

            ' The lock record comes from the data layer on every load rather than from the
            ' session, so the boxes always start from what II01FLayer returns.
            Dim flayer As New II01FLayer
            _nyryklockTbl = flayer.SearchNyryklockList

            ' When the stored flag is set the check box is ticked and the date boxes keep whatever
            ' enabled state they already have. Otherwise every box is disabled, so dates can only
            ' be edited while the lock is on.
            If _nyryklockTbl.Nyryklock_flg = True Then
                Me.ChkInputLock.Checked = True
            Else
                Me.ChkInputLock.Checked = False

                ' Only the date boxes are disabled; the check box itself stays usable so the user
                ' can turn the lock on, which re-enables them through ChkInputLock_CheckedChanged.
                Me.TxtKkn1StrYear.Enabled = False
                Me.TxtKkn1StrMonth.Enabled = False
                Me.TxtKkn1StrDay.Enabled = False
                Me.TxtKkn1EndYear.Enabled = False
                Me.TxtKkn1EndMonth.Enabled = False
                Me.TxtKkn1EndDay.Enabled = False

                Me.TxtKkn2StrYear.Enabled = False
                Me.TxtKkn2StrMonth.Enabled = False
                Me.TxtKkn2StrDay.Enabled = False
                Me.TxtKkn2StrDay.Enabled = False
                Me.TxtKkn2EndYear.Enabled = False
                Me.TxtKkn2EndMonth.Enabled = False
                Me.TxtKkn2EndDay.Enabled = False

                Me.TxtKkn3StrYear.Enabled = False
                Me.TxtKkn3StrMonth.Enabled = False
                Me.TxtKkn3StrDay.Enabled = False
                Me.TxtKkn3StrDay.Enabled = False
                Me.TxtKkn3EndYear.Enabled = False
                Me.TxtKkn3EndMonth.Enabled = False
                Me.TxtKkn3EndDay.Enabled = False
            End If

            'set value for Kikan1
            If Not _nyryklockTbl.Kkn1str_date.HasValue Then
                ' A missing date shows as three empty boxes. Empty boxes count as "not entered"
                ' both in CheckOnBtnEnterClick and when BtnEnter_Click builds the record to save.
                Me.TxtKkn1StrYear.Text = ""
                Me.TxtKkn1StrMonth.Text = ""
                Me.TxtKkn1StrDay.Text = ""
            Else
                ' Parts are written with plain ToString, so a month of 4 shows as "4" and not
                ' "04". SetBtnEnterKasei rebuilds exactly these strings to tell whether the user
                ' has changed anything.
                Me.TxtKkn1StrYear.Text = _nyryklockTbl.Kkn1str_date.Value.Year.ToString()
                Me.TxtKkn1StrMonth.Text = _nyryklockTbl.Kkn1str_date.Value.Month.ToString()
                Me.TxtKkn1StrDay.Text = _nyryklockTbl.Kkn1str_date.Value.Day.ToString()
            End If

            ' End dates follow the same rule as start dates: no value gives three empty boxes, a
            ' value gives its year, month and day as unpadded numbers.
            If Not _nyryklockTbl.Kkn1end_date.HasValue Then
                Me.TxtKkn1EndYear.Text = ""
                Me.TxtKkn1EndMonth.Text = ""
                Me.TxtKkn1EndDay.Text = ""
            Else
                Me.TxtKkn1EndYear.Text = _nyryklockTbl.Kkn1end_date.Value.Year.ToString()
                Me.TxtKkn1EndMonth.Text = _nyryklockTbl.Kkn1end_date.Value.Month.ToString()
                Me.TxtKkn1EndDay.Text = _nyryklockTbl.Kkn1end_date.Value.Day.ToString()
            End If

            'set value for Kikan2
            If Not _nyryklockTbl.Kkn2str_date.HasValue Then
                Me.TxtKkn2StrYear.Text = ""
                Me.TxtKkn2StrMonth.Text = ""
                Me.TxtKkn2StrDay.Text = ""
            Else
                ' Period 2 start is filled the same way as period 1; each of the six dates is
                ' handled on its own, so one period can be empty while another is set.
                Me.TxtKkn2StrYear.Text = _nyryklockTbl.Kkn2str_date.Value.Year.ToString()
                Me.TxtKkn2StrMonth.Text = _nyryklockTbl.Kkn2str_date.Value.Month.ToString()
                Me.TxtKkn2StrDay.Text = _nyryklockTbl.Kkn2str_date.Value.Day.ToString()
            End If

            If Not _nyryklockTbl.Kkn2end_date.HasValue Then
                Me.TxtKkn2EndYear.Text = ""
                Me.TxtKkn2EndMonth.Text = ""
                Me.TxtKkn2EndDay.Text = ""
            Else
                ' Period 2 end, filled independently of its start; the loaded record may hold a
                ' start without an end, and the form shows it as stored.
                Me.TxtKkn2EndYear.Text = _nyryklockTbl.Kkn2end_date.Value.Year.ToString()
                Me.TxtKkn2EndMonth.Text = _nyryklockTbl.Kkn2end_date.Value.Month.ToString()
                Me.TxtKkn2EndDay.Text = _nyryklockTbl.Kkn2end_date.Value.Day.ToString()
            End If

            'set value for Kikan3
            If Not _nyryklockTbl.Kkn3str_date.HasValue Then
                Me.TxtKkn3StrYear.Text = ""
                Me.TxtKkn3StrMonth.Text = ""
                Me.TxtKkn3StrDay.Text = ""
            Else
                ' Period 3 start, same mapping of Nothing to empty boxes and of a value to
                ' unpadded year, month and day strings.
                Me.TxtKkn3StrYear.Text = _nyryklockTbl.Kkn3str_date.Value.Year.ToString()
                Me.TxtKkn3StrMonth.Text = _nyryklockTbl.Kkn3str_date.Value.Month.ToString()
                Me.TxtKkn3StrDay.Text = _nyryklockTbl.Kkn3str_date.Value.Day.ToString()
            End If

            If Not _nyryklockTbl.Kkn3end_date.HasValue Then
                Me.TxtKkn3EndYear.Text = ""
                Me.TxtKkn3EndMonth.Text = ""
                Me.TxtKkn3EndDay.Text = ""
            Else
                ' Period 3 end, the last of the six dates loaded into the boxes.
                Me.TxtKkn3EndYear.Text = _nyryklockTbl.Kkn3end_date.Value.Year.ToString()
                Me.TxtKkn3EndMonth.Text = _nyryklockTbl.Kkn3end_date.Value.Month.ToString()
                Me.TxtKkn3EndDay.Text = _nyryklockTbl.Kkn3end_date.Value.Day.ToString()
            End If

            ' Nothing has been edited yet, so there is nothing to save. The Validated handlers and
            ' ChkInputLock_CheckedChanged enable the button later when the input differs.
            Me.BtnEnter.Enabled = False

            ' A disabled control cannot take focus, so this only places the cursor in the first
            ' box when the lock is on.
            Me.TxtKkn1StrYear.Focus()

            ' Reattached only after every control is set, completing the detach at the top of this
            ' method.
            AddHandler ChkInputLock.CheckedChanged, AddressOf ChkInputLock_CheckedChanged
        Catch ex As BRASystemException
            ' BRASystemException goes straight to the shared handler; only other exceptions are
            ' logged here with ZZM499E first.
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on each toggle of ChkInputLock once II01Form_Load has reattached it. Checking enables
    ''' all eighteen boxes and sets BtnEnter from whether any box has text. Clearing disables them
    ''' and enables BtnEnter only if the loaded record was locked, because removing a stored lock is
    ''' a change worth saving, while clearing a lock that was never stored returns to the loaded
    ''' state.
    ''' </summary>
    Private Sub ChkInputLock_CheckedChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles ChkInputLock.CheckedChanged

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            If Me.ChkInputLock.Checked = True Then

                ' Decides BtnEnter from raw text lengths only, without comparing with the loaded
                ' record, so turning the lock on with any text present, even the loaded dates,
                ' lets the user save.
                SetBtnEnterKasei1()

                Me.TxtKkn1StrYear.Enabled = True
                Me.TxtKkn1StrMonth.Enabled = True
                Me.TxtKkn1StrDay.Enabled = True
                Me.TxtKkn1EndYear.Enabled = True
                Me.TxtKkn1EndMonth.Enabled = True
                Me.TxtKkn1EndDay.Enabled = True

                Me.TxtKkn2StrYear.Enabled = True
                Me.TxtKkn2StrMonth.Enabled = True
                Me.TxtKkn2StrDay.Enabled = True
                Me.TxtKkn2EndYear.Enabled = True
                Me.TxtKkn2EndMonth.Enabled = True
                Me.TxtKkn2EndDay.Enabled = True

                Me.TxtKkn3StrYear.Enabled = True
                Me.TxtKkn3StrMonth.Enabled = True
                Me.TxtKkn3StrDay.Enabled = True
                Me.TxtKkn3EndYear.Enabled = True
                Me.TxtKkn3EndMonth.Enabled = True
                Me.TxtKkn3EndDay.Enabled = True

                ' Focus is set after enabling, because a disabled box cannot take focus.
                Me.TxtKkn1StrYear.Focus()
            Else
                ' The boxes keep their text when disabled; BtnEnter_Click ignores them while the
                ' check box is cleared and resaves the loaded dates instead.
                Me.TxtKkn1StrYear.Enabled = False
                Me.TxtKkn1StrMonth.Enabled = False
                Me.TxtKkn1StrDay.Enabled = False
                Me.TxtKkn1EndYear.Enabled = False
                Me.TxtKkn1EndMonth.Enabled = False
                Me.TxtKkn1EndDay.Enabled = False

                Me.TxtKkn2StrYear.Enabled = False
                Me.TxtKkn2StrMonth.Enabled = False
                Me.TxtKkn2StrDay.Enabled = False
                Me.TxtKkn2EndYear.Enabled = False
                Me.TxtKkn2EndMonth.Enabled = False
                Me.TxtKkn2EndDay.Enabled = False

                Me.TxtKkn3StrYear.Enabled = False
                Me.TxtKkn3StrMonth.Enabled = False
                Me.TxtKkn3StrDay.Enabled = False
                Me.TxtKkn3EndYear.Enabled = False
                Me.TxtKkn3EndMonth.Enabled = False
                Me.TxtKkn3EndDay.Enabled = False

                ' Example: loaded flag True and the user clears the box, so BtnEnter is enabled
                ' and a save stores the unlock; loaded flag False and the user checks then clears
                ' the box, so BtnEnter is disabled because nothing differs from the stored state.
                If _nyryklockTbl.Nyryklock_flg = False Then
                    Me.BtnEnter.Enabled = False
                Else
                    Me.BtnEnter.Enabled = True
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
    ''' Saves the form: validates, builds the lock record to store, adjusts the T000_khnjh flag,
    ''' calls UpdateNyryklockKhnjh with both objects, refreshes the session copy and closes. On any
    ''' failure the form stays open and the lock flag on _nyryklockTbl is put back, so the rest of
    ''' the form still reasons from the stored state.
    ''' </summary>
    Private Sub BtnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnter.Click

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        ' Result of CheckOnBtnEnterClick; False ends the click with nothing saved.
        Dim check As Boolean
        ' unlocking and prevLockFlg let the Catch blocks undo the flag change made on
        ' _nyryklockTbl. They stay False when the lock box is checked, so nothing is restored on
        ' that path.
        Dim unlocking As Boolean
        Dim prevLockFlg As Boolean

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' The wait cursor is reset on every exit path: after failed validation, after a
            ' successful save, and in both Catch blocks.
            Me.Cursor = Cursors.WaitCursor
            ' Moving focus off the active text box raises its Validated handler, which normalizes
            ' the text and updates BtnEnter before CheckOnBtnEnterClick reads the boxes. Without
            ' this the last box typed in could be validated in its raw form.
            Me.BtnEnter.Focus() '【FOCUS CHANGE】

            '【VALIDATION】
            check = CheckOnBtnEnterClick()
            ' On failure CheckOnBtnEnterClick has already shown the message and focused the box to
            ' correct, so only the cursor needs resetting here. The Finally block still logs
            ' METHOD_END.
            If check = False _
            Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            '【VALIDATION】

            Dim nyryklockTbl As New T009_nyryklock
            ' A locked save starts from a new record, so a date whose three boxes are not all
            ' filled is left unset in it rather than keeping the loaded value.
            If Me.ChkInputLock.Checked = True Then
                nyryklockTbl.Nyryklock_flg = True

                'set for Kikan1
                If Not NXStringUtil.Trim(Me.TxtKkn1StrYear.Text).Equals("") Then
                    ' A date is stored only when all three trimmed parts are non-empty. Validation
                    ' has already rejected partly filled groups and dates that CheckDateExist
                    ' refused, so FormatDate receives complete parts here.
                    If Not NXStringUtil.Trim(Me.TxtKkn1StrMonth.Text).Equals("") Then
                        If Not NXStringUtil.Trim(Me.TxtKkn1StrDay.Text).Equals("") Then
                            nyryklockTbl.Kkn1str_date = FormatDate(NXStringUtil.Trim(Me.TxtKkn1StrYear.Text), NXStringUtil.Trim(Me.TxtKkn1StrMonth.Text), NXStringUtil.Trim(Me.TxtKkn1StrDay.Text))
                        End If
                    End If
                End If

                ' Period 1 end, built under the same all-three-parts rule as the start.
                If Not NXStringUtil.Trim(Me.TxtKkn1EndYear.Text).Equals("") Then
                    If Not NXStringUtil.Trim(Me.TxtKkn1EndMonth.Text).Equals("") Then
                        If Not NXStringUtil.Trim(Me.TxtKkn1EndDay.Text).Equals("") Then
                            nyryklockTbl.Kkn1end_date = FormatDate(NXStringUtil.Trim(Me.TxtKkn1EndYear.Text), NXStringUtil.Trim(Me.TxtKkn1EndMonth.Text), NXStringUtil.Trim(Me.TxtKkn1EndDay.Text))
                        End If
                    End If
                End If

                'set for Kikan2
                If Not NXStringUtil.Trim(Me.TxtKkn2StrYear.Text).Equals("") Then
                    ' Period 2 start; each of the six dates is built independently, so any subset
                    ' can be stored.
                    If Not NXStringUtil.Trim(Me.TxtKkn2StrMonth.Text).Equals("") Then
                        If Not NXStringUtil.Trim(Me.TxtKkn2StrDay.Text).Equals("") Then
                            nyryklockTbl.Kkn2str_date = FormatDate(NXStringUtil.Trim(Me.TxtKkn2StrYear.Text), NXStringUtil.Trim(Me.TxtKkn2StrMonth.Text), NXStringUtil.Trim(Me.TxtKkn2StrDay.Text))
                        End If
                    End If
                End If

                ' Period 2 end, same rule as the other dates.
                If Not NXStringUtil.Trim(Me.TxtKkn2EndYear.Text).Equals("") Then
                    If Not NXStringUtil.Trim(Me.TxtKkn2EndMonth.Text).Equals("") Then
                        If Not NXStringUtil.Trim(Me.TxtKkn2EndDay.Text).Equals("") Then
                            nyryklockTbl.Kkn2end_date = FormatDate(NXStringUtil.Trim(Me.TxtKkn2EndYear.Text), NXStringUtil.Trim(Me.TxtKkn2EndMonth.Text), NXStringUtil.Trim(Me.TxtKkn2EndDay.Text))
                        End If
                    End If
                End If

                'set for Kikan3
                If Not NXStringUtil.Trim(Me.TxtKkn3StrYear.Text).Equals("") Then
                    ' Period 3 start, same rule as the other dates.
                    If Not NXStringUtil.Trim(Me.TxtKkn3StrMonth.Text).Equals("") Then
                        If Not NXStringUtil.Trim(Me.TxtKkn3StrDay.Text).Equals("") Then
                            nyryklockTbl.Kkn3str_date = FormatDate(NXStringUtil.Trim(Me.TxtKkn3StrYear.Text), NXStringUtil.Trim(Me.TxtKkn3StrMonth.Text), NXStringUtil.Trim(Me.TxtKkn3StrDay.Text))
                        End If
                    End If
                End If

                ' Period 3 end, the last date copied from the boxes into the new record.
                If Not NXStringUtil.Trim(Me.TxtKkn3EndYear.Text).Equals("") Then
                    If Not NXStringUtil.Trim(Me.TxtKkn3EndMonth.Text).Equals("") Then
                        If Not NXStringUtil.Trim(Me.TxtKkn3EndDay.Text).Equals("") Then
                            nyryklockTbl.Kkn3end_date = FormatDate(NXStringUtil.Trim(Me.TxtKkn3EndYear.Text), NXStringUtil.Trim(Me.TxtKkn3EndMonth.Text), NXStringUtil.Trim(Me.TxtKkn3EndDay.Text))
                        End If
                    End If
                End If

                ' The current user id is written on whichever lock record is saved and, below, on
                ' the T000_khnjh object.
                nyryklockTbl.Sishksnusr_mei = UserInfo.UserId
            Else
                ' Unlocking resaves the loaded record with only its flag and user changed, so the
                ' stored dates stay as they were and whatever is in the disabled boxes is ignored.
                ' The field's own flag is cleared before it is used as the record to save, so its
                ' previous value is kept for the Catch blocks.
                prevLockFlg = _nyryklockTbl.Nyryklock_flg
                unlocking = True
                _nyryklockTbl.Nyryklock_flg = False
                _nyryklockTbl.Sishksnusr_mei = UserInfo.UserId
                nyryklockTbl = _nyryklockTbl
            End If

            ' Krkszm_flg ends True only when it was already True and the lock box is checked; a
            ' missing or False value, or clearing the lock, stores False. Examples: True and
            ' checked stays True, True and cleared becomes False, Nothing and checked becomes
            ' False.
            If _khnjhTbl.Krkszm_flg.HasValue AndAlso CBool(_khnjhTbl.Krkszm_flg) = True Then
                If Me.ChkInputLock.Checked = False Then
                    _khnjhTbl.Krkszm_flg = False
                Else
                    _khnjhTbl.Krkszm_flg = True
                End If
            Else
                _khnjhTbl.Krkszm_flg = False
            End If

            ' Set on every save, whichever branch built the lock record.
            _khnjhTbl.Sishksnusr_mei = UserInfo.UserId

            Dim flayer As New II01FLayer
            ' Both records go to one data-layer call. If it throws, the session update and Close
            ' below are skipped and control passes to the Catch blocks.
            flayer.UpdateNyryklockKhnjh(nyryklockTbl, _khnjhTbl)

            'Update value for SESSION_ATTRIBUTE_KHNJH
            BRASession.SetAttribute("NCJ.IF_KhnjhTbl", _khnjhTbl)

            Me.Cursor = Cursors.Default
            ' Closing happens only after the update and the session write succeed.
            Me.Close()

        Catch ex As BRASystemException
            ' Puts back the flag cleared on the unlock path, so ChkInputLock_CheckedChanged and
            ' SetBtnEnterKasei keep treating the record as it was loaded while the form stays open
            ' for another try.
            If unlocking Then _nyryklockTbl.Nyryklock_flg = prevLockFlg
            Me.Cursor = Cursors.Default
            ' BRASystemException is reported without logging here; other exceptions are logged
            ' with ZZM499E first.
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            ' Same restore for exceptions of any other type.
            If unlocking Then _nyryklockTbl.Nyryklock_flg = prevLockFlg
            Me.Cursor = Cursors.Default
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the form may be saved; otherwise shows one message, focuses the box to
    ''' correct, and returns False. With the lock box cleared nothing is checked, and all-empty
    ''' input passes. Otherwise each period in turn must have complete start and end groups that
    ''' appear together; then every entered date must pass CheckDateExist; then every period must be
    ''' in order and inside the T000_khnjh bounds. The first failure stops the checks.
    ''' </summary>
    Private Function CheckOnBtnEnterClick() As Boolean
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        ' Used only for add3Month in the range checks at the end.
        Dim nichijouPLayer As New NichijouCommonPLayer

        ' Parsed start and end of the period being range-checked; reused for all three periods.
        Dim dtmTmpStr As DateTime
        Dim dtmTmpEnd As DateTime

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Clearing the lock needs no date checks, because the dates saved in that case come
            ' from the loaded record, not from the boxes.
            If Me.ChkInputLock.Checked Then

                'check value
                If NXStringUtil.Trim(Me.TxtKkn1StrYear.Text).Equals("") _
                    AndAlso NXStringUtil.Trim(Me.TxtKkn1StrMonth.Text).Equals("") _
                    AndAlso NXStringUtil.Trim(Me.TxtKkn1StrDay.Text).Equals("") _
                    AndAlso NXStringUtil.Trim(Me.TxtKkn1EndYear.Text).Equals("") _
                    AndAlso NXStringUtil.Trim(Me.TxtKkn1EndMonth.Text).Equals("") _
                    AndAlso NXStringUtil.Trim(Me.TxtKkn1EndDay.Text).Equals("") _
                    AndAlso NXStringUtil.Trim(Me.TxtKkn2StrYear.Text).Equals("") _
                    AndAlso NXStringUtil.Trim(Me.TxtKkn2StrMonth.Text).Equals("") _
                    AndAlso NXStringUtil.Trim(Me.TxtKkn2StrDay.Text).Equals("") _
                    AndAlso NXStringUtil.Trim(Me.TxtKkn2EndYear.Text).Equals("") _
                    AndAlso NXStringUtil.Trim(Me.TxtKkn2EndMonth.Text).Equals("") _
                    AndAlso NXStringUtil.Trim(Me.TxtKkn2EndDay.Text).Equals("") _
                    AndAlso NXStringUtil.Trim(Me.TxtKkn3StrYear.Text).Equals("") _
                    AndAlso NXStringUtil.Trim(Me.TxtKkn3StrMonth.Text).Equals("") _
                    AndAlso NXStringUtil.Trim(Me.TxtKkn3StrDay.Text).Equals("") _
                    AndAlso NXStringUtil.Trim(Me.TxtKkn3EndYear.Text).Equals("") _
                    AndAlso NXStringUtil.Trim(Me.TxtKkn3EndMonth.Text).Equals("") _
                    AndAlso NXStringUtil.Trim(Me.TxtKkn3EndDay.Text).Equals("") Then

                    ' Assigning the function name does not return; execution falls through to the
                    ' Return True at the end, which gives the same result.
                    CheckOnBtnEnterClick = True
                Else
                    ' A start group must be all empty or all filled. Mixed input shows IIM003E and
                    ' focuses the first empty part in year, month, day order; for example, year
                    ' and day filled with month empty focuses the month box.
                    If NXStringUtil.Trim(Me.TxtKkn1StrYear.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn1StrMonth.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn1StrDay.Text).Equals("") Then
                        'do nothing 
                    ElseIf NXStringUtil.Trim(Me.TxtKkn1StrYear.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn1StrMonth.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn1StrDay.Text).Equals("") = False Then
                        'do nothing 
                    Else
                        BRAMsgBox.Show(Me, "IIM003E")
                        If NXStringUtil.Trim(Me.TxtKkn1StrYear.Text).Equals("") Then
                            Me.TxtKkn1StrYear.Focus()
                        ElseIf NXStringUtil.Trim(Me.TxtKkn1StrMonth.Text).Equals("") Then
                            Me.TxtKkn1StrMonth.Focus()
                        Else
                            Me.TxtKkn1StrDay.Focus()
                        End If
                        Return False
                    End If

                    ' A complete start with a fully empty end is rejected with AZM000E and the
                    ' period 1 end label. An end that is only partly filled is left to the next
                    ' check, which reports it with its own message.
                    If NXStringUtil.Trim(Me.TxtKkn1StrYear.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn1StrMonth.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn1StrDay.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn1EndYear.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn1EndMonth.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn1EndDay.Text).Equals("") Then
                        BRAMsgBox.Show(Me, "AZM000E", "期間１の終了年月日")
                        Me.TxtKkn1EndYear.Focus()
                        Return False
                    End If

                    ' The end group follows the same all-or-nothing rule as the start, reported
                    ' with IIM004E and focusing the first empty part.
                    If NXStringUtil.Trim(Me.TxtKkn1EndYear.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn1EndMonth.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn1EndDay.Text).Equals("") Then
                        'do nothing 
                    Else
                        If NXStringUtil.Trim(Me.TxtKkn1EndYear.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn1EndMonth.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn1EndDay.Text).Equals("") = False Then
                            'do nothing 
                        Else
                            BRAMsgBox.Show(Me, "IIM004E")
                            If NXStringUtil.Trim(Me.TxtKkn1EndYear.Text).Equals("") Then
                                Me.TxtKkn1EndYear.Focus()
                            ElseIf NXStringUtil.Trim(Me.TxtKkn1EndMonth.Text).Equals("") Then
                                Me.TxtKkn1EndMonth.Focus()
                            Else
                                Me.TxtKkn1EndDay.Focus()
                            End If
                            Return False
                        End If
                    End If

                    ' A complete end with an empty start is rejected with AZM000E and the period 1
                    ' start label. After these four checks period 1 is either fully empty or has
                    ' both dates complete.
                    If NXStringUtil.Trim(Me.TxtKkn1EndYear.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn1EndMonth.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn1EndDay.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn1StrYear.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn1StrMonth.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn1StrDay.Text).Equals("") Then
                        BRAMsgBox.Show(Me, "AZM000E", "期間１の開始年月日")
                        Me.TxtKkn1StrYear.Focus()
                        Return False
                    End If

                    ' Period 2 repeats the same four checks in the same order, with IIM005E and
                    ' IIM006E for partial groups and its own labels for a missing start or end.
                    If NXStringUtil.Trim(Me.TxtKkn2StrYear.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2StrMonth.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2StrDay.Text).Equals("") Then
                        'do nothing 
                    ElseIf NXStringUtil.Trim(Me.TxtKkn2StrYear.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2StrMonth.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2StrDay.Text).Equals("") = False Then
                        'do nothing 
                    Else
                        BRAMsgBox.Show(Me, "IIM005E")
                        If NXStringUtil.Trim(Me.TxtKkn2StrYear.Text).Equals("") Then
                            Me.TxtKkn2StrYear.Focus()
                        ElseIf NXStringUtil.Trim(Me.TxtKkn2StrMonth.Text).Equals("") Then
                            Me.TxtKkn2StrMonth.Focus()
                        Else
                            Me.TxtKkn2StrDay.Focus()
                        End If
                        Return False
                    End If

                    ' Period 2 start present but end entirely missing.
                    If NXStringUtil.Trim(Me.TxtKkn2StrYear.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2StrMonth.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2StrDay.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2EndYear.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2EndMonth.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2EndDay.Text).Equals("") Then
                        BRAMsgBox.Show(Me, "AZM000E", "期間２の終了年月日")
                        Me.TxtKkn2EndYear.Focus()
                        Return False
                    End If


                    ' Period 2 end group completeness, IIM006E on mixed input.
                    If NXStringUtil.Trim(Me.TxtKkn2EndYear.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2EndMonth.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2EndDay.Text).Equals("") Then
                        'do nothing 
                    Else
                        If NXStringUtil.Trim(Me.TxtKkn2EndYear.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2EndMonth.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2EndDay.Text).Equals("") = False Then
                            'do nothing 
                        Else
                            BRAMsgBox.Show(Me, "IIM006E")
                            If NXStringUtil.Trim(Me.TxtKkn2EndYear.Text).Equals("") Then
                                Me.TxtKkn2EndYear.Focus()
                            ElseIf NXStringUtil.Trim(Me.TxtKkn2EndMonth.Text).Equals("") Then
                                Me.TxtKkn2EndMonth.Focus()
                            Else
                                Me.TxtKkn2EndDay.Focus()
                            End If
                            Return False
                        End If
                    End If

                    ' Period 2 end present but start entirely missing.
                    If NXStringUtil.Trim(Me.TxtKkn2EndYear.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2EndMonth.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2EndDay.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2StrYear.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2StrMonth.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2StrDay.Text).Equals("") Then
                        BRAMsgBox.Show(Me, "AZM000E", "期間２の開始年月日")
                        Me.TxtKkn2StrYear.Focus()
                        Return False
                    End If

                    ' Period 3 repeats the four checks with IIM007E and IIM008E. Periods are
                    ' checked one at a time, and nothing here compares one period with another.
                    If NXStringUtil.Trim(Me.TxtKkn3StrYear.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3StrMonth.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3StrDay.Text).Equals("") Then
                        'do nothing 
                    ElseIf NXStringUtil.Trim(Me.TxtKkn3StrYear.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3StrMonth.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3StrDay.Text).Equals("") = False Then
                        'do nothing 
                    Else
                        BRAMsgBox.Show(Me, "IIM007E")
                        If NXStringUtil.Trim(Me.TxtKkn3StrYear.Text).Equals("") Then
                            Me.TxtKkn3StrYear.Focus()
                        ElseIf NXStringUtil.Trim(Me.TxtKkn3StrMonth.Text).Equals("") Then
                            Me.TxtKkn3StrMonth.Focus()
                        Else
                            Me.TxtKkn3StrDay.Focus()
                        End If
                        Return False
                    End If

                    ' Period 3 start present but end entirely missing.
                    If NXStringUtil.Trim(Me.TxtKkn3StrYear.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3StrMonth.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3StrDay.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3EndYear.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3EndMonth.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3EndDay.Text).Equals("") Then
                        BRAMsgBox.Show(Me, "AZM000E", "期間３の終了年月日")
                        Me.TxtKkn3EndYear.Focus()
                        Return False
                    End If

                    ' Period 3 end group completeness, IIM008E on mixed input.
                    If NXStringUtil.Trim(Me.TxtKkn3EndYear.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3EndMonth.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3EndDay.Text).Equals("") Then
                        'do nothing 
                    Else
                        If NXStringUtil.Trim(Me.TxtKkn3EndYear.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3EndMonth.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3EndDay.Text).Equals("") = False Then
                            'do nothing 
                        Else
                            BRAMsgBox.Show(Me, "IIM008E")
                            'set focus
                            If NXStringUtil.Trim(Me.TxtKkn3EndYear.Text).Equals("") Then
                                Me.TxtKkn3EndYear.Focus()
                            ElseIf NXStringUtil.Trim(Me.TxtKkn3EndMonth.Text).Equals("") Then
                                Me.TxtKkn3EndMonth.Focus()
                            Else
                                Me.TxtKkn3EndDay.Focus()
                            End If
                            Return False
                        End If

                    End If

                    ' Period 3 end present but start entirely missing; after this check every
                    ' period is either empty or fully entered.
                    If NXStringUtil.Trim(Me.TxtKkn3EndYear.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3EndMonth.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3EndDay.Text).Equals("") = False _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3StrYear.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3StrMonth.Text).Equals("") _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3StrDay.Text).Equals("") Then

                        BRAMsgBox.Show(Me, "AZM000E", "期間３の開始年月日")
                        Me.TxtKkn3StrYear.Focus()
                        Return False

                    End If

                    If NXStringUtil.Trim(Me.TxtKkn1StrYear.Text) = "" _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn1StrMonth.Text) = "" _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn1StrDay.Text) = "" _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn1EndYear.Text) = "" _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn1EndMonth.Text) = "" _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn1EndDay.Text) = "" _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2StrYear.Text) = "" _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2StrMonth.Text) = "" _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2StrDay.Text) = "" _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2EndYear.Text) = "" _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2EndMonth.Text) = "" _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn2EndDay.Text) = "" _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3StrYear.Text) = "" _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3StrMonth.Text) = "" _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3StrDay.Text) = "" _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3EndYear.Text) = "" _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3EndMonth.Text) = "" _
                        AndAlso NXStringUtil.Trim(Me.TxtKkn3EndDay.Text) = "" Then

                        BRAMsgBox.Show(Me, "IIM000E")
                        Me.TxtKkn1StrYear.Focus()
                        Return False

                    End If


                    ' The nested tests let only complete groups through, which after the checks
                    ' above means each entered date. When CheckDateExist returns False, AZM010E is
                    ' shown with that date's label and the year box of that date is focused. The
                    ' order is period 1 start, period 1 end, then periods 2 and 3.
                    If NXStringUtil.Trim(Me.TxtKkn1StrYear.Text).Equals("") = False Then
                        If NXStringUtil.Trim(Me.TxtKkn1StrMonth.Text).Equals("") = False Then
                            If NXStringUtil.Trim(Me.TxtKkn1StrDay.Text).Equals("") = False Then
                                If Not DateTimeUtils.CheckDateExist(Me.TxtKkn1StrYear.Text, _
                                    Me.TxtKkn1StrMonth.Text, Me.TxtKkn1StrDay.Text) Then

                                    BRAMsgBox.Show(Me, "AZM010E", "期間１の開始年月日")
                                    Me.TxtKkn1StrYear.Focus()
                                    Return False
                                End If
                            End If
                        End If
                    End If


                    ' Existence check for the period 1 end date.
                    If NXStringUtil.Trim(Me.TxtKkn1EndYear.Text).Equals("") = False Then
                        If NXStringUtil.Trim(Me.TxtKkn1EndMonth.Text).Equals("") = False Then
                            If NXStringUtil.Trim(Me.TxtKkn1EndDay.Text).Equals("") = False Then
                                If Not DateTimeUtils.CheckDateExist(Me.TxtKkn1EndYear.Text, _
                                    Me.TxtKkn1EndMonth.Text, Me.TxtKkn1EndDay.Text) Then

                                    BRAMsgBox.Show(Me, "AZM010E", "期間１の終了年月日")
                                    Me.TxtKkn1EndYear.Focus()
                                    Return False
                                End If
                            End If
                        End If
                    End If


                    ' Existence check for the period 2 start date.
                    If NXStringUtil.Trim(Me.TxtKkn2StrYear.Text).Equals("") = False Then
                        If NXStringUtil.Trim(Me.TxtKkn2StrMonth.Text).Equals("") = False Then
                            If NXStringUtil.Trim(Me.TxtKkn2StrDay.Text).Equals("") = False Then
                                If Not DateTimeUtils.CheckDateExist(Me.TxtKkn2StrYear.Text, _
                                    Me.TxtKkn2StrMonth.Text, Me.TxtKkn2StrDay.Text) Then

                                    BRAMsgBox.Show(Me, "AZM010E", "期間２の開始年月日")
                                    Me.TxtKkn2StrYear.Focus()
                                    Return False
                                End If
                            End If
                        End If
                    End If


                    ' Existence check for the period 2 end date.
                    If NXStringUtil.Trim(Me.TxtKkn2EndYear.Text).Equals("") = False Then
                        If NXStringUtil.Trim(Me.TxtKkn2EndMonth.Text).Equals("") = False Then
                            If NXStringUtil.Trim(Me.TxtKkn2EndDay.Text).Equals("") = False Then
                                If Not DateTimeUtils.CheckDateExist(Me.TxtKkn2EndYear.Text, _
                                Me.TxtKkn2EndMonth.Text, Me.TxtKkn2EndDay.Text) Then

                                    BRAMsgBox.Show(Me, "AZM010E", "期間２の終了年月日")
                                    Me.TxtKkn2EndYear.Focus()
                                    Return False
                                End If
                            End If
                        End If
                    End If


                    ' Existence check for the period 3 start date.
                    If NXStringUtil.Trim(Me.TxtKkn3StrYear.Text).Equals("") = False Then
                        If NXStringUtil.Trim(Me.TxtKkn3StrMonth.Text).Equals("") = False Then
                            If NXStringUtil.Trim(Me.TxtKkn3StrDay.Text).Equals("") = False Then
                                If Not DateTimeUtils.CheckDateExist(Me.TxtKkn3StrYear.Text, _
                                    Me.TxtKkn3StrMonth.Text, Me.TxtKkn3StrDay.Text) Then

                                    BRAMsgBox.Show(Me, "AZM010E", "期間３の開始年月日")
                                    Me.TxtKkn3StrYear.Focus()
                                    Return False
                                End If
                            End If
                        End If
                    End If


                    ' Existence check for the period 3 end date, the last of the six.
                    If NXStringUtil.Trim(Me.TxtKkn3EndYear.Text).Equals("") = False Then
                        If NXStringUtil.Trim(Me.TxtKkn3EndMonth.Text).Equals("") = False Then
                            If NXStringUtil.Trim(Me.TxtKkn3EndDay.Text).Equals("") = False Then
                                If Not DateTimeUtils.CheckDateExist(Me.TxtKkn3EndYear.Text, _
                                    Me.TxtKkn3EndMonth.Text, Me.TxtKkn3EndDay.Text) Then
                                    BRAMsgBox.Show(Me, "AZM010E", "期間３の終了年月日")
                                    Me.TxtKkn3EndYear.Focus()
                                    Return False
                                End If
                            End If
                        End If
                    End If


                    'Check time is correct
                    'Kikan 1
                    If NXStringUtil.Trim(Me.TxtKkn1StrYear.Text).Equals("") = False Then
                        ' Runs only when both groups of the period are filled, that is when the
                        ' period is entered. Both dates are parsed with FormatDate; a start after
                        ' the end gives IIM001E. The test is strict, so a one-day period with
                        ' equal start and end passes.
                        If NXStringUtil.Trim(Me.TxtKkn1StrMonth.Text).Equals("") = False Then
                            If NXStringUtil.Trim(Me.TxtKkn1StrDay.Text).Equals("") = False Then
                                If NXStringUtil.Trim(Me.TxtKkn1EndYear.Text).Equals("") = False Then
                                    If NXStringUtil.Trim(Me.TxtKkn1EndMonth.Text).Equals("") = False Then
                                        If NXStringUtil.Trim(Me.TxtKkn1EndDay.Text).Equals("") = False Then
                                            dtmTmpStr = FormatDate(NXStringUtil.Trim(Me.TxtKkn1StrYear.Text), NXStringUtil.Trim(Me.TxtKkn1StrMonth.Text), NXStringUtil.Trim(Me.TxtKkn1StrDay.Text))
                                            dtmTmpEnd = FormatDate(NXStringUtil.Trim(Me.TxtKkn1EndYear.Text), NXStringUtil.Trim(Me.TxtKkn1EndMonth.Text), NXStringUtil.Trim(Me.TxtKkn1EndDay.Text))
                                            If dtmTmpStr > dtmTmpEnd Then
                                                BRAMsgBox.Show(Me, "IIM001E", "期間１")
                                                Me.TxtKkn1StrYear.Focus()
                                                Return False
                                            End If

                                            ' The start may not fall before Kaiszndksete_date,
                                            ' converted with Convert.ToDateTime, and the end may
                                            ' not pass add3Month of Kaikkknend_date; either breach
                                            ' gives IIM002E with the period label.
                                            ' Kaikkknend_date.Value throws
                                            ' InvalidOperationException when it has no value, and
                                            ' the Catch below rethrows that to the caller.
                                            If dtmTmpStr < Convert.ToDateTime(_khnjhTbl.Kaiszndksete_date) _
                                                OrElse dtmTmpEnd > nichijouPLayer.add3Month(_khnjhTbl.Kaikkknend_date.Value) Then
                                                BRAMsgBox.Show(Me, "IIM002E", "期間１")
                                                Me.TxtKkn1StrYear.Focus()
                                                Return False
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                    'Kikan 2
                    If NXStringUtil.Trim(Me.TxtKkn2StrYear.Text).Equals("") = False Then
                        ' Period 2 range checks, identical to period 1 and using the same bounds
                        ' from _khnjhTbl.
                        If NXStringUtil.Trim(Me.TxtKkn2StrMonth.Text).Equals("") = False Then
                            If NXStringUtil.Trim(Me.TxtKkn2StrDay.Text).Equals("") = False Then
                                If NXStringUtil.Trim(Me.TxtKkn2EndYear.Text).Equals("") = False Then
                                    If NXStringUtil.Trim(Me.TxtKkn2EndMonth.Text).Equals("") = False Then
                                        If NXStringUtil.Trim(Me.TxtKkn2EndDay.Text).Equals("") = False Then
                                            dtmTmpStr = FormatDate(NXStringUtil.Trim(Me.TxtKkn2StrYear.Text), NXStringUtil.Trim(Me.TxtKkn2StrMonth.Text), NXStringUtil.Trim(Me.TxtKkn2StrDay.Text))
                                            dtmTmpEnd = FormatDate(NXStringUtil.Trim(Me.TxtKkn2EndYear.Text), NXStringUtil.Trim(Me.TxtKkn2EndMonth.Text), NXStringUtil.Trim(Me.TxtKkn2EndDay.Text))
                                            If dtmTmpStr > dtmTmpEnd Then
                                                BRAMsgBox.Show(Me, "IIM001E", "期間２")
                                                Me.TxtKkn2StrYear.Focus()
                                                Return False
                                            End If

                                            If dtmTmpStr < Convert.ToDateTime(_khnjhTbl.Kaiszndksete_date) _
                                                OrElse dtmTmpEnd > nichijouPLayer.add3Month(_khnjhTbl.Kaikkknend_date.Value) Then
                                                BRAMsgBox.Show(Me, "IIM002E", "期間２")
                                                Me.TxtKkn2StrYear.Focus()
                                                Return False
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                    'Kikan 3
                    If NXStringUtil.Trim(Me.TxtKkn3StrYear.Text).Equals("") = False Then
                        ' Period 3 range checks, identical to the other periods.
                        If NXStringUtil.Trim(Me.TxtKkn3StrMonth.Text).Equals("") = False Then
                            If NXStringUtil.Trim(Me.TxtKkn3StrDay.Text).Equals("") = False Then
                                If NXStringUtil.Trim(Me.TxtKkn3EndYear.Text).Equals("") = False Then
                                    If NXStringUtil.Trim(Me.TxtKkn3EndMonth.Text).Equals("") = False Then
                                        If NXStringUtil.Trim(Me.TxtKkn3EndDay.Text).Equals("") = False Then
                                            dtmTmpStr = FormatDate(NXStringUtil.Trim(Me.TxtKkn3StrYear.Text), NXStringUtil.Trim(Me.TxtKkn3StrMonth.Text), NXStringUtil.Trim(Me.TxtKkn3StrDay.Text))
                                            dtmTmpEnd = FormatDate(NXStringUtil.Trim(Me.TxtKkn3EndYear.Text), NXStringUtil.Trim(Me.TxtKkn3EndMonth.Text), NXStringUtil.Trim(Me.TxtKkn3EndDay.Text))
                                            If dtmTmpStr > dtmTmpEnd Then
                                                BRAMsgBox.Show(Me, "IIM001E", "期間３")
                                                Me.TxtKkn3StrYear.Focus()
                                                Return False
                                            End If

                                            If dtmTmpStr < Convert.ToDateTime(_khnjhTbl.Kaiszndksete_date) _
                                                OrElse dtmTmpEnd > nichijouPLayer.add3Month(_khnjhTbl.Kaikkknend_date.Value) Then
                                                BRAMsgBox.Show(Me, "IIM002E", "期間３")
                                                Me.TxtKkn3StrYear.Focus()
                                                Return False
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

            End If
            ' Reached with the lock box cleared, with every box empty, or after every check has
            ' passed.
            Return True
        Catch ex As Exception
            ' Throw without an operand rethrows the same exception and keeps its stack trace.
            ' BtnEnter_Click and BtnEsc_Click both catch it and report it.
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Joins the three parts with slashes in year/month/day order and parses the result with
    ''' Date.Parse, which uses the current culture; the result has no time part. Callers pass
    ''' trimmed parts that validation has already checked.
    ''' </summary>
    Private Function FormatDate(ByVal year As String, ByVal month As String, _
                                ByVal day As String) As Date
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Dim date1 As Date
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Text that Date.Parse cannot read raises FormatException, which the Catch passes to
            ' the caller.
            date1 = Date.Parse(String.Format("{0}/{1}/{2}", year, month, day))
            Return date1
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Closes the form, first offering to save when BtnEnter is enabled. On Yes the input is
    ''' validated here and, if valid, BtnEnter_Click validates again, saves and closes the form
    ''' itself; if invalid, the form stays open with the validation message shown. Any other answer,
    ''' or a disabled BtnEnter, closes without saving.
    ''' </summary>
    Private Sub BtnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEsc.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Dim result As DialogResult
        Dim check As Boolean

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' BtnEnter being enabled is what triggers the save prompt; when it is disabled the
            ' form closes straight away.
            If BtnEnter.Enabled Then
                result = BRAMsgBox.Show(Me, "AZM002I")
                If result = Windows.Forms.DialogResult.Yes Then

                    '【VALIDATION】
                    check = CheckOnBtnEnterClick()
                    If check = True _
                    Then
                        ' Called directly with Nothing for sender and arguments, which it does not
                        ' read. It closes the form on success, so this method exits instead of
                        ' reaching its own Close.
                        BtnEnter_Click(Nothing, Nothing)
                        Exit Sub
                    Else
                        ' Failed validation has already shown its message and focused a box; the
                        ' form stays open.
                        Exit Sub
                    End If
                    '【VALIDATION】

                End If
            End If
            Me.Close()

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    '【VALIDATION】
    Private Sub SetBtnEnterKasei1()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim nichujouPLayer As New NichijouCommonPLayer

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Used when the lock box is checked: BtnEnter is enabled if any of the eighteen boxes
            ' holds text of any length, spaces included, because raw Length is tested without
            ' trimming. Unlike SetBtnEnterKasei it does not compare with the loaded record.
            ' Exceptions are rethrown to ChkInputLock_CheckedChanged, which logs them.
            If Me.TxtKkn1StrYear.Text.Length = 0 And _
                Me.TxtKkn1StrMonth.Text.Length = 0 And _
                Me.TxtKkn1StrDay.Text.Length = 0 And _
                    Me.TxtKkn1EndYear.Text.Length = 0 And _
                    Me.TxtKkn1EndMonth.Text.Length = 0 And _
                    Me.TxtKkn1EndDay.Text.Length = 0 And _
                    Me.TxtKkn2StrYear.Text.Length = 0 And _
                    Me.TxtKkn2StrMonth.Text.Length = 0 And _
                    Me.TxtKkn2StrDay.Text.Length = 0 And _
                    Me.TxtKkn2EndYear.Text.Length = 0 And _
                    Me.TxtKkn2EndMonth.Text.Length = 0 And _
                    Me.TxtKkn2EndDay.Text.Length = 0 And _
                    Me.TxtKkn3StrYear.Text.Length = 0 And _
                    Me.TxtKkn3StrMonth.Text.Length = 0 And _
                    Me.TxtKkn3StrDay.Text.Length = 0 And _
                    Me.TxtKkn3EndYear.Text.Length = 0 And _
                    Me.TxtKkn3EndMonth.Text.Length = 0 And _
                    Me.TxtKkn3EndDay.Text.Length = 0 Then

                Me.BtnEnter.Enabled = False

            Else
                Me.BtnEnter.Enabled = True
            End If

        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    '【VALIDATION】

    Private Sub SetBtnEnterKasei()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim nichujouPLayer As New NichijouCommonPLayer

        Dim KikanYSt1 As String
        Dim KikanMSt1 As String
        Dim KikanDSt1 As String
        Dim KikanYEnd1 As String
        Dim KikanMEnd1 As String
        Dim KikanDEnd1 As String

        Dim KikanYSt2 As String
        Dim KikanMSt2 As String
        Dim KikanDSt2 As String
        Dim KikanYEnd2 As String
        Dim KikanMEnd2 As String
        Dim KikanDEnd2 As String

        Dim KikanYSt3 As String
        Dim KikanMSt3 As String
        Dim KikanDSt3 As String
        Dim KikanYEnd3 As String
        Dim KikanMEnd3 As String
        Dim KikanDEnd3 As String

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Recomputes BtnEnter after each box's Validated handler. All boxes empty disables it.
            ' Otherwise, when both the loaded flag and the check box are on, the boxes are
            ' compared with the loaded dates and the button is disabled if nothing differs. In
            ' every other case, for example a record loaded as unlocked with the lock just turned
            ' on, any text enables it.
            If Me.TxtKkn1StrYear.Text.Length = 0 And _
                    Me.TxtKkn1StrMonth.Text.Length = 0 And _
                    Me.TxtKkn1StrDay.Text.Length = 0 And _
                    Me.TxtKkn1EndYear.Text.Length = 0 And _
                    Me.TxtKkn1EndMonth.Text.Length = 0 And _
                    Me.TxtKkn1EndDay.Text.Length = 0 And _
                    Me.TxtKkn2StrYear.Text.Length = 0 And _
                    Me.TxtKkn2StrMonth.Text.Length = 0 And _
                    Me.TxtKkn2StrDay.Text.Length = 0 And _
                    Me.TxtKkn2EndYear.Text.Length = 0 And _
                    Me.TxtKkn2EndMonth.Text.Length = 0 And _
                    Me.TxtKkn2EndDay.Text.Length = 0 And _
                    Me.TxtKkn3StrYear.Text.Length = 0 And _
                    Me.TxtKkn3StrMonth.Text.Length = 0 And _
                    Me.TxtKkn3StrDay.Text.Length = 0 And _
                    Me.TxtKkn3EndYear.Text.Length = 0 And _
                    Me.TxtKkn3EndMonth.Text.Length = 0 And _
                    Me.TxtKkn3EndDay.Text.Length = 0 _
                    Then

                Me.BtnEnter.Enabled = False

            Else
                ' Only a record that was already locked and is still locked can be unchanged, so
                ' only then is the comparison needed.
                If _nyryklockTbl.Nyryklock_flg = True And Me.ChkInputLock.Checked = True Then

                    ' Absent dates map to empty strings, matching how II01Form_Load displays them,
                    ' so a period that was empty and is still empty compares equal.
                    KikanYSt1 = ""
                    KikanMSt1 = ""
                    KikanDSt1 = ""

                    KikanYEnd1 = ""
                    KikanMEnd1 = ""
                    KikanDEnd1 = ""

                    KikanYSt2 = ""
                    KikanMSt2 = ""
                    KikanDSt2 = ""

                    KikanYEnd2 = ""
                    KikanMEnd2 = ""
                    KikanDEnd2 = ""

                    KikanYSt3 = ""
                    KikanMSt3 = ""
                    KikanDSt3 = ""

                    KikanYEnd3 = ""
                    KikanMEnd3 = ""
                    KikanDEnd3 = ""

                    ' The parts are built with the same ToString calls as II01Form_Load, so boxes
                    ' the user has not touched match these strings exactly.
                    If _nyryklockTbl.Kkn1str_date.HasValue = True Then
                        KikanYSt1 = _nyryklockTbl.Kkn1str_date.Value.Year.ToString()
                        KikanMSt1 = _nyryklockTbl.Kkn1str_date.Value.Month.ToString()
                        KikanDSt1 = _nyryklockTbl.Kkn1str_date.Value.Day.ToString()
                    End If

                    If _nyryklockTbl.Kkn1end_date.HasValue = True Then
                        KikanYEnd1 = _nyryklockTbl.Kkn1end_date.Value.Year.ToString()
                        KikanMEnd1 = _nyryklockTbl.Kkn1end_date.Value.Month.ToString()
                        KikanDEnd1 = _nyryklockTbl.Kkn1end_date.Value.Day.ToString()
                    End If

                    If _nyryklockTbl.Kkn2str_date.HasValue = True Then
                        KikanYSt2 = _nyryklockTbl.Kkn2str_date.Value.Year.ToString()
                        KikanMSt2 = _nyryklockTbl.Kkn2str_date.Value.Month.ToString()
                        KikanDSt2 = _nyryklockTbl.Kkn2str_date.Value.Day.ToString()
                    End If

                    If _nyryklockTbl.Kkn2end_date.HasValue = True Then
                        KikanYEnd2 = _nyryklockTbl.Kkn2end_date.Value.Year.ToString()
                        KikanMEnd2 = _nyryklockTbl.Kkn2end_date.Value.Month.ToString()
                        KikanDEnd2 = _nyryklockTbl.Kkn2end_date.Value.Day.ToString()
                    End If

                    If _nyryklockTbl.Kkn3str_date.HasValue = True Then
                        KikanYSt3 = _nyryklockTbl.Kkn3str_date.Value.Year.ToString()
                        KikanMSt3 = _nyryklockTbl.Kkn3str_date.Value.Month.ToString()
                        KikanDSt3 = _nyryklockTbl.Kkn3str_date.Value.Day.ToString()
                    End If

                    If _nyryklockTbl.Kkn3end_date.HasValue = True Then
                        KikanYEnd3 = _nyryklockTbl.Kkn3end_date.Value.Year.ToString()
                        KikanMEnd3 = _nyryklockTbl.Kkn3end_date.Value.Month.ToString()
                        KikanDEnd3 = _nyryklockTbl.Kkn3end_date.Value.Day.ToString()
                    End If

                    ' String.Equals compares exact text, case-sensitive. A single differing box,
                    ' such as a day "1" retyped as "2", makes the whole test False and leaves the
                    ' button enabled. And evaluates all eighteen comparisons.
                    If String.Equals(Me.TxtKkn1StrYear.Text, KikanYSt1) _
                        And String.Equals(Me.TxtKkn1StrMonth.Text, KikanMSt1) _
                        And String.Equals(Me.TxtKkn1StrDay.Text, KikanDSt1) _
                        And String.Equals(Me.TxtKkn1EndYear.Text, KikanYEnd1) _
                        And String.Equals(Me.TxtKkn1EndMonth.Text, KikanMEnd1) _
                        And String.Equals(Me.TxtKkn1EndDay.Text, KikanDEnd1) _
                        And String.Equals(Me.TxtKkn2StrYear.Text, KikanYSt2) _
                        And String.Equals(Me.TxtKkn2StrMonth.Text, KikanMSt2) _
                        And String.Equals(Me.TxtKkn2StrDay.Text, KikanDSt2) _
                        And String.Equals(Me.TxtKkn2EndYear.Text, KikanYEnd2) _
                        And String.Equals(Me.TxtKkn2EndMonth.Text, KikanMEnd2) _
                        And String.Equals(Me.TxtKkn2EndDay.Text, KikanDEnd2) _
                        And String.Equals(Me.TxtKkn3StrYear.Text, KikanYSt3) _
                        And String.Equals(Me.TxtKkn3StrMonth.Text, KikanMSt3) _
                        And String.Equals(Me.TxtKkn3StrDay.Text, KikanDSt3) _
                        And String.Equals(Me.TxtKkn3EndYear.Text, KikanYEnd3) _
                        And String.Equals(Me.TxtKkn3EndMonth.Text, KikanMEnd3) _
                        And String.Equals(Me.TxtKkn3EndDay.Text, KikanDEnd3) Then

                        ' Exit Sub skips the enabling line below, keeping the button off while the
                        ' input matches the stored record.
                        Me.BtnEnter.Enabled = False
                        Exit Sub
                    End If

                End If

                ' Reached for any non-empty input that differs from the record, or whenever the
                ' lock was not both stored and checked.
                Me.BtnEnter.Enabled = True
            End If

        Catch ex As Exception
            ' Exceptions are rethrown to the Validated handler that called this method.
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Handles Validated, so it runs when focus leaves the period 1 start year box, including when
    ''' BtnEnter_Click moves focus to the button. CovertYear normalizes the text; a four-character
    ''' result moves focus to the month box; SetBtnEnterKasei then updates BtnEnter from the new
    ''' text.
    ''' </summary>
    Private Sub TxtKkn1StrYear_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKkn1StrYear.Validated

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Assigning Text raises TextChanged, not Validated, so this handler does not run again
            ' because of its own change.
            Me.TxtKkn1StrYear.Text = DateTimeCommon.CovertYear(Me.TxtKkn1StrYear.Text.ToString)

            If Me.TxtKkn1StrYear.Text.Length = 4 Then
                Me.TxtKkn1StrMonth.Focus()
            End If
            SetBtnEnterKasei()
        Catch ex As Exception
            ' Exceptions leave the event handler through Throw ex rather than through
            ' BRAExceptionHandler; the other Validated handlers below do the same.
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Period 1 start month: CovertMonth normalizes it, a two-character result moves focus to the
    ''' day box, then BtnEnter is recomputed.
    ''' </summary>
    Private Sub TxtKkn1StrMonth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKkn1StrMonth.Validated

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Me.TxtKkn1StrMonth.Text = DateTimeCommon.CovertMonth(Me.TxtKkn1StrMonth.Text.ToString)
            If Me.TxtKkn1StrMonth.Text.Length = 2 Then
                Me.TxtKkn1StrDay.Focus()
            End If
            SetBtnEnterKasei()
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Period 1 start day: CovertDay normalizes it, and a two-character result moves focus on to
    ''' the period 1 end year box.
    ''' </summary>
    Private Sub TxtKkn1StrDay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKkn1StrDay.Validated

        Dim methodNamme As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodNamme, "METHOD_START", Nothing, Nothing)

            Me.TxtKkn1StrDay.Text = DateTimeCommon.CovertDay(Me.TxtKkn1StrDay.Text.ToString)
            If Me.TxtKkn1StrDay.Text.Length = 2 Then
                Me.TxtKkn1EndYear.Focus()
            End If
            SetBtnEnterKasei()
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodNamme, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Period 1 end year: CovertYear normalizes it, and a four-character result moves focus to the
    ''' end month box.
    ''' </summary>
    Private Sub TxtKkn1EndYear_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKkn1EndYear.Validated

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Me.TxtKkn1EndYear.Text = DateTimeCommon.CovertYear(Me.TxtKkn1EndYear.Text.ToString)
            If Me.TxtKkn1EndYear.Text.Length = 4 Then
                Me.TxtKkn1EndMonth.Focus()
            End If
            SetBtnEnterKasei()
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Period 1 end month: normalized by CovertMonth, and two characters move focus to the end day
    ''' box.
    ''' </summary>
    Private Sub TxtKkn1EndMonth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKkn1EndMonth.Validated

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Me.TxtKkn1EndMonth.Text = DateTimeCommon.CovertMonth(Me.TxtKkn1EndMonth.Text.ToString)
            If Me.TxtKkn1EndMonth.Text.Length = 2 Then
                Me.TxtKkn1EndDay.Focus()
            End If
            SetBtnEnterKasei()
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Period 1 end day: normalized by CovertDay, and two characters move focus to the period 2
    ''' start year, crossing into the next period.
    ''' </summary>
    Private Sub TxtKkn1EndDay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKkn1EndDay.Validated

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Me.TxtKkn1EndDay.Text = DateTimeCommon.CovertDay(Me.TxtKkn1EndDay.Text.ToString)
            If Me.TxtKkn1EndDay.Text.Length = 2 Then
                Me.TxtKkn2StrYear.Focus()
            End If
            SetBtnEnterKasei()
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Period 2 start year: same normalization and four-character advance as the period 1 year
    ''' boxes.
    ''' </summary>
    Private Sub TxtKkn2StrYear_TextChanged_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKkn2StrYear.Validated

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Me.TxtKkn2StrYear.Text = DateTimeCommon.CovertYear(Me.TxtKkn2StrYear.Text.ToString)
            If Me.TxtKkn2StrYear.Text.Length = 4 Then
                Me.TxtKkn2StrMonth.Focus()
            End If
            SetBtnEnterKasei()
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Period 2 start month: two characters advance to the period 2 start day.
    ''' </summary>
    Private Sub TxtKkn2StrMonth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKkn2StrMonth.Validated

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Me.TxtKkn2StrMonth.Text = DateTimeCommon.CovertMonth(Me.TxtKkn2StrMonth.Text.ToString)
            If Me.TxtKkn2StrMonth.Text.Length = 2 Then
                Me.TxtKkn2StrDay.Focus()
            End If
            SetBtnEnterKasei()
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Period 2 start day: two characters advance to the period 2 end year.
    ''' </summary>
    Private Sub TxtKkn2StrDay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKkn2StrDay.Validated

        Dim methodNamme As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodNamme, "METHOD_START", Nothing, Nothing)

            Me.TxtKkn2StrDay.Text = DateTimeCommon.CovertDay(Me.TxtKkn2StrDay.Text.ToString)
            If Me.TxtKkn2StrDay.Text.Length = 2 Then
                Me.TxtKkn2EndYear.Focus()
            End If
            SetBtnEnterKasei()
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodNamme, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Period 2 end year: four characters advance to the period 2 end month.
    ''' </summary>
    Private Sub TxtKkn2EndYear_TextChanged_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKkn2EndYear.Validated

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Me.TxtKkn2EndYear.Text = DateTimeCommon.CovertYear(Me.TxtKkn2EndYear.Text.ToString)
            If Me.TxtKkn2EndYear.Text.Length = 4 Then
                Me.TxtKkn2EndMonth.Focus()
            End If
            SetBtnEnterKasei()
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Period 2 end month: two characters advance to the period 2 end day.
    ''' </summary>
    Private Sub TxtKkn2EndMonth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKkn2EndMonth.Validated

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Me.TxtKkn2EndMonth.Text = DateTimeCommon.CovertMonth(Me.TxtKkn2EndMonth.Text.ToString)
            If Me.TxtKkn2EndMonth.Text.Length = 2 Then
                Me.TxtKkn2EndDay.Focus()
            End If
            SetBtnEnterKasei()
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Period 2 end day: two characters advance to the period 3 start year, crossing into the last
    ''' period.
    ''' </summary>
    Private Sub TxtKkn2EndDay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKkn2EndDay.Validated

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Me.TxtKkn2EndDay.Text = DateTimeCommon.CovertDay(Me.TxtKkn2EndDay.Text.ToString)
            If Me.TxtKkn2EndDay.Text.Length = 2 Then
                Me.TxtKkn3StrYear.Focus()
            End If
            SetBtnEnterKasei()
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Period 3 start year: four characters advance to the period 3 start month.
    ''' </summary>
    Private Sub TxtKkn3StrYear_TextChanged_3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKkn3StrYear.Validated

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Me.TxtKkn3StrYear.Text = DateTimeCommon.CovertYear(Me.TxtKkn3StrYear.Text.ToString)
            If Me.TxtKkn3StrYear.Text.Length = 4 Then
                Me.TxtKkn3StrMonth.Focus()
            End If
            SetBtnEnterKasei()
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Period 3 start month: two characters advance to the period 3 start day.
    ''' </summary>
    Private Sub TxtKkn3StrMonth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKkn3StrMonth.Validated

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Me.TxtKkn3StrMonth.Text = DateTimeCommon.CovertMonth(Me.TxtKkn3StrMonth.Text.ToString)
            If Me.TxtKkn3StrMonth.Text.Length = 2 Then
                Me.TxtKkn3StrDay.Focus()
            End If
            SetBtnEnterKasei()
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Period 3 start day: two characters advance to the period 3 end year.
    ''' </summary>
    Private Sub TxtKkn3StrDay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKkn3StrDay.Validated

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Me.TxtKkn3StrDay.Text = DateTimeCommon.CovertDay(Me.TxtKkn3StrDay.Text.ToString)
            If Me.TxtKkn3StrDay.Text.Length = 2 Then
                Me.TxtKkn3EndYear.Focus()
            End If
            SetBtnEnterKasei()
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Period 3 end year: four characters advance to the period 3 end month.
    ''' </summary>
    Private Sub TxtKkn3EndYear_TextChanged_3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKkn3EndYear.Validated

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Me.TxtKkn3EndYear.Text = DateTimeCommon.CovertYear(Me.TxtKkn3EndYear.Text.ToString)
            If Me.TxtKkn3EndYear.Text.Length = 4 Then
                Me.TxtKkn3EndMonth.Focus()
            End If
            SetBtnEnterKasei()
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Period 3 end month: two characters advance to the period 3 end day.
    ''' </summary>
    Private Sub TxtKkn3EndMonth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKkn3EndMonth.Validated

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Me.TxtKkn3EndMonth.Text = DateTimeCommon.CovertMonth(Me.TxtKkn3EndMonth.Text.ToString)
            If Me.TxtKkn3EndMonth.Text.Length = 2 Then
                Me.TxtKkn3EndDay.Focus()
            End If
            SetBtnEnterKasei()
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Period 3 end day, the last box in the chain: CovertDay normalizes it and BtnEnter is
    ''' recomputed as in the other handlers.
    ''' </summary>
    Private Sub TxtKkn3EndDay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKkn3EndDay.Validated

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Me.TxtKkn3EndDay.Text = DateTimeCommon.CovertDay(Me.TxtKkn3EndDay.Text.ToString)
            If Me.TxtKkn3EndDay.Text.Length = 2 Then
                ' A two-character day hands focus to BtnEnter, ending the focus chain.
                Me.BtnEnter.Focus()
            End If
            SetBtnEnterKasei()
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Selects the whole text of the focused box when any date box is clicked or gains focus, so
    ''' typing replaces the value instead of inserting into it. It acts on ActiveControl rather than
    ''' the sender, and does nothing when the active control is not a TextBox.
    ''' </summary>
    Private Sub TxtDateSelectAll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TxtKkn1StrYear.Click, TxtKkn1StrYear.GotFocus, _
                TxtKkn1StrMonth.Click, TxtKkn1StrMonth.GotFocus, _
                TxtKkn1StrDay.Click, TxtKkn1StrDay.GotFocus, _
                TxtKkn1EndYear.Click, TxtKkn1EndYear.GotFocus, _
                TxtKkn1EndMonth.Click, TxtKkn1EndMonth.GotFocus, _
                TxtKkn1EndDay.Click, TxtKkn1EndDay.GotFocus, _
                TxtKkn2StrYear.Click, TxtKkn2StrYear.GotFocus, _
                TxtKkn2StrMonth.Click, TxtKkn2StrMonth.GotFocus, _
                TxtKkn2StrDay.Click, TxtKkn2StrDay.GotFocus, _
                TxtKkn2EndYear.Click, TxtKkn2EndYear.GotFocus, _
                TxtKkn2EndMonth.Click, TxtKkn2EndMonth.GotFocus, _
                TxtKkn2EndDay.Click, TxtKkn2EndDay.GotFocus, _
                TxtKkn3StrYear.Click, TxtKkn3StrYear.GotFocus, _
                TxtKkn3StrMonth.Click, TxtKkn3StrMonth.GotFocus, _
                TxtKkn3StrDay.Click, TxtKkn3StrDay.GotFocus, _
                TxtKkn3EndYear.Click, TxtKkn3EndYear.GotFocus, _
                TxtKkn3EndMonth.Click, TxtKkn3EndMonth.GotFocus, _
                TxtKkn3EndDay.Click, TxtKkn3EndDay.GotFocus

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            If TypeOf Me.ActiveControl Is TextBox Then
                ' The TypeOf test above guarantees the TryCast result is not Nothing.
                TryCast(Me.ActiveControl, TextBox).SelectAll()
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' Errors here are logged and reported through BRAExceptionHandler instead of being
            ' rethrown, unlike the Validated handlers.
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
End Class
End Namespace
