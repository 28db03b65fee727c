' Lets the user change the start month and day of an accounting period whose year is fixed, while
' the end date is always derived as one year minus one day later. On load the period record is
' read from the session and both dates are shown. Editing is locked when IH01FLayer reports
' journal rows for the stored period or any depreciable asset rows. The month and day Validated
' handlers normalize input, recompute the end date and decide whether confirm is enabled, which
' happens only when the start differs from the stored one. Confirm validates the start date,
' writes a new record through IH01FLayer, copies the new dates into the session object and closes
' the form.
Imports Cylelix.BRA.Common
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player
Public Class IH01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

    'ＬＯＧ出力クラス
    Private ReadOnly _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    '変数設定.
    Dim _khnjhTbl As T000_khnjh
    ''' <summary>
    ''' Set to 1 only while Load writes the initial day text. While it is 1 the day Validated
    ''' handler returns at once, so the loaded day is not normalized or rechecked during that step.
    ''' </summary>
    Dim _eventKbn As Integer

    Private Sub IH01From_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        '自分のメソッド名を取得
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try

            ' メソッド開始Log出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            ' The period record must already be in the session under this key. If the attribute is
            ' Nothing, the cast yields Nothing and the first member access throws, which the
            ' general catch below logs and reports.
            _khnjhTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            Dim cntFLayer As IH01FLayer = New IH01FLayer()
            ' Either count above zero locks the start fields below. The journal count is taken
            ' over the stored start and end dates; the asset count takes no range.
            Dim swkCnt As Integer = cntFLayer.SelectSwkCnt(Convert.ToDateTime(_khnjhTbl.Kaikkknstr_date), Convert.ToDateTime(_khnjhTbl.Kaikkknend_date))
            Dim gnkSsnCnt As Integer = cntFLayer.SelectGnkSsnCnt()

            ' The year is kept only as label text ending in 年. Every later step recovers it by
            ' cutting the text before that character, so the label must keep this form.
            LblKaikkknstrYear.Text = _khnjhTbl.Kaikkknstr_date.Value.Year.ToString & "年"
            TxtKaikkknstrMonth.Text = _khnjhTbl.Kaikkknstr_date.Value.Month.ToString
            ' Focus is set on the month before the day is filled. The flag is raised only around
            ' the day assignment.
            TxtKaikkknstrMonth.Focus()
            _eventKbn = 1
            TxtKaikkknstrDay.Text = _khnjhTbl.Kaikkknstr_date.Value.Day.ToString
            _eventKbn = 0

            ' Journal rows take precedence: if both counts are positive, only the journal message
            ' is shown. With neither count positive, the comment label is hidden and the start
            ' fields stay editable.
            If swkCnt > 0 Then
                TxtKaikkknstrMonth.Enabled = False
                TxtKaikkknstrDay.Enabled = False
                LblComment.Text = "※仕訳データが入力されているため、会計期間の変更は行えません"

            ElseIf gnkSsnCnt > 0 Then
                TxtKaikkknstrMonth.Enabled = False
                TxtKaikkknstrDay.Enabled = False
                LblComment.Text = "※減価償却資産データが入力されているため、" & vbCrLf & "　会計期間の変更は行えません"
            Else
                LblComment.Visible = False

            End If

            ' The end fields are display only. They are disabled here and in both handlers, which
            ' overwrite them from the start date.
            LblKaikkknendYear.Text = _khnjhTbl.Kaikkknend_date.Value.Year.ToString & "年"
            TxtKaikkknendMonth.Text = _khnjhTbl.Kaikkknend_date.Value.Month.ToString
            TxtKaikkknendMonth.Enabled = False
            TxtKaikkknendDay.Text = _khnjhTbl.Kaikkknend_date.Value.Day.ToString
            TxtKaikkknendDay.Enabled = False

            ' Confirm starts disabled and is turned on only by SetBtnEnterKasei, once the start
            ' month or day differs from the stored values.
            Me.BtnEnter.Enabled = False

        Catch ex As Global.Cylelix.BRA.Common.Common.BRASystemException
            ' FormのExceptionHandlerを実行
            BRAExceptionHandler.Execute(Me, ex)

        Catch ex As Exception
            ' Log

            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            ' FromのExceptionHandlerを実行
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub

#Region "ボタン宣言"
    ''' <summary>
    ''' 確定ボタンクリック時処理.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnEnter_Click(sender As Object, e As EventArgs) Handles BtnEnter.Click

        'メソッド名取得.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            ' メソッド開始ログ 
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            Me.Cursor = Cursors.WaitCursor

            ' Moving focus off a text box raises its Validated handler first. The typed month or
            ' day is therefore normalized, and the end date recomputed, before the checks and the
            ' save read them.
            Me.BtnEnter.Focus()

            ' On any failed check the form stays open, and the cursor is reset after the If.
            If CheckOnBtnEnterClick() Then
                Dim flayer As IH01FLayer = New IH01FLayer()

                ' The new record carries only the two dates and the user id into UpdateKhnjh; its
                ' other members keep their defaults.
                Dim khnjhTbl As New T000_khnjh()


                ' The year comes from the label text, not from _khnjhTbl. An end year that rolled
                ' over in the end-date calculation is therefore kept.
                Dim kHkNendStr As String = LblKaikkknstrYear.Text.Substring(0, LblKaikkknstrYear.Text.IndexOf("年"))
                khnjhTbl.Kaikkknstr_date = FormatDate(kHkNendStr, TxtKaikkknstrMonth.Text, TxtKaikkknstrDay.Text)

                Dim kHkNendEnd As String = LblKaikkknendYear.Text.Substring(0, LblKaikkknendYear.Text.IndexOf("年"))
                khnjhTbl.Kaikkknend_date = FormatDate(kHkNendEnd, TxtKaikkknendMonth.Text, TxtKaikkknendDay.Text)

                khnjhTbl.Sishksnusr_mei = UserInfo.UserId

                ' 会計期間データの更新
                flayer.UpdateKhnjh(khnjhTbl)
                ' Only these three members are copied into the loaded record. It is then stored
                ' back under the same session key, so later readers of that key see the new
                ' period.
                _khnjhTbl.Kaikkknstr_date = khnjhTbl.Kaikkknstr_date
                _khnjhTbl.Kaikkknend_date = khnjhTbl.Kaikkknend_date
                _khnjhTbl.Sishksnusr_mei = khnjhTbl.Sishksnusr_mei

                BRASession.SetAttribute("NCJ.IF_KhnjhTbl", _khnjhTbl)

                Me.Cursor = Cursors.Default

                Me.Close()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Global.Cylelix.BRA.Common.Common.BRASystemException
            ' Each catch resets the cursor because the reset on the success path is skipped when
            ' an exception escapes.
            Me.Cursor = Cursors.Default
            ' FormのExceptionHandlerを実行
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Log
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' FromのExceptionHandlerを実行
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub


    ''' <summary>
    ''' 戻るボタンクリック時処理.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnEsc_Click(sender As Object, e As EventArgs) Handles BtnEsc.Click

        'メソッド名取得.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            ' メソッド開始ログ 
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Closes without saving; neither the session record nor the database is touched.
            Me.Close()

        Catch ex As Exception
            ' Log
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' FromのExceptionHandlerを実行
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub
#End Region

#Region "内部処理"

    ' ***重要***
    ' BtnEnterボタンをユーザがクリック(Click)した場合の独自チェック処理
    Private Function CheckOnBtnEnterClick() As Boolean
        'メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' A blank month or day gets a required-field message naming the field, and focus moves
            ' there. The year needs no check because it is fixed label text.
            If NXStringUtil.Trim(TxtKaikkknstrMonth.Text).Equals("") Then
                BRAMsgBox.Show(Me, "AZM000E", "会計期間の開始月")
                TxtKaikkknstrMonth.Focus()
                CheckOnBtnEnterClick = False
                Exit Function
            End If

            If NXStringUtil.Trim(TxtKaikkknstrDay.Text).Equals("") Then
                BRAMsgBox.Show(Me, "AZM000E", "会計期間の開始日")
                TxtKaikkknstrDay.Focus()
                CheckOnBtnEnterClick = False
                Exit Function
            End If

            Dim kaike As String = LblKaikkknstrYear.Text.Substring(0, LblKaikkknstrYear.Text.IndexOf("年"))
            ' An impossible date returns False here without a message or a focus change in this
            ' method.
            If Not (DateTimeUtils.CheckDateExist(kaike, TxtKaikkknstrMonth.Text, TxtKaikkknstrDay.Text)) Then
                Return False
            End If

            ' Unlike the existence check above, the parse uses trimmed parts.
            Dim retDate As Date = FormatDate(NXStringUtil.Trim(kaike), NXStringUtil.Trim(TxtKaikkknstrMonth.Text), NXStringUtil.Trim(TxtKaikkknstrDay.Text))
            Dim str As String = Convert.ToDateTime(_khnjhTbl.Kaiszndksete_date).ToString("yyyy/MM/dd")

            ' The start may not be later than the record's Kaiszndksete_date; an equal date
            ' passes. For example, if that date is day 31 of month 3, a start of day 1 of month 4
            ' in the same year is refused. The message receives that date as yyyy/MM/dd.
            If (retDate > Convert.ToDateTime(_khnjhTbl.Kaiszndksete_date)) Then
                BRAMsgBox.Show(Me, "IHM000E", str)
                TxtKaikkknstrMonth.Focus()
                CheckOnBtnEnterClick = False
                Exit Function
            End If

            CheckOnBtnEnterClick = True

        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' チェック処理.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckOnChange() As Boolean
        'メソッド名取得.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            ' メソッド開始Log出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim kaike As String = LblKaikkknstrYear.Text.Substring(0, LblKaikkknstrYear.Text.IndexOf("年"))
            ' Both Validated handlers call this before the end date is derived. Unlike
            ' CheckOnBtnEnterClick, it shows its own invalid-date message and sends focus to the
            ' day box.
            If Not (DateTimeUtils.CheckDateExist(kaike, TxtKaikkknstrMonth.Text, TxtKaikkknstrDay.Text)) Then
                BRAMsgBox.Show(Me, "AZM010E", "会計期間の年月日")
                TxtKaikkknstrDay.Focus()
                Return False
            End If

            Return True

        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' 内部処理 BRAのみ.
    ''' </summary>
    ''' <param name="year"></param>
    ''' <param name="month"></param>
    ''' <param name="day"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function FormatDate(ByVal year As String, ByVal month As String, ByVal day As String) As Date
        'メソッド名取得.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            ' メソッド開始Log出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Date.Parse reads the joined year/month/day text by the current culture's date rules.
            ' A parse failure raises FormatException, which goes back to the calling handler's
            ' catch and is reported there.
            Dim vRetFormatDate As Date = Date.Parse(String.Format("{0}/{1}/{2}", year, month, day))
            Return vRetFormatDate

        Catch ex As FormatException
            Throw ex

        Finally
            ' メソッド終了Log出力
            Call _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function


#End Region

#Region "イベント"

    ''' <summary>
    ''' TxtKaikkknstrMonthの変更.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub TxtKaikkknstrMonth_TextChanged(sender As Object, e As EventArgs) Handles TxtKaikkknstrMonth.Validated
        'メソッド名取得.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            ' メソッド開始Log出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' The month box is replaced with its normalized text before any test below.
            TxtKaikkknstrMonth.Text = DateTimeCommon.CovertMonth(TxtKaikkknstrMonth.Text.ToString)
            If Not TxtKaikkknstrMonth.Text.ToString.Equals(String.Empty) Then
                ' The day is normalized only for this emptiness test. Its box keeps the typed text
                ' until its own handler runs.
                If Not DateTimeCommon.CovertDay(TxtKaikkknstrDay.Text.ToString).Equals(String.Empty) Then
                    If CheckOnChange() Then
                        Dim kaike As String = LblKaikkknstrYear.Text.Substring(0, LblKaikkknstrYear.Text.IndexOf("年"))
                        Dim retDate As Date = FormatDate(kaike, TxtKaikkknstrMonth.Text.ToString, TxtKaikkknstrDay.Text.ToString)
                        ' The end date is one year minus one day after the start. A start of month
                        ' 4, day 1 gives month 3, day 31 of the next year. A start of month 2, day
                        ' 29 in a leap year becomes day 28 after AddMonths clamps the day, and day
                        ' 27 after the subtraction.
                        Dim dateAddMonth As Date = retDate.AddMonths(12).AddDays(-1)
                        ' The year label follows the result, so any start after month 1, day 1
                        ' moves the end into the following year.
                        LblKaikkknendYear.Text = dateAddMonth.Year.ToString & "年"
                        TxtKaikkknendMonth.Text = dateAddMonth.Month.ToString
                        TxtKaikkknendMonth.Enabled = False
                        TxtKaikkknendDay.Text = dateAddMonth.Day.ToString
                        TxtKaikkknendDay.Enabled = False
                    End If
                End If
            End If
            ' A two-character month counts as complete, so focus advances to the day box, valid or
            ' not.
            If TxtKaikkknstrMonth.Text.Length = 2 Then
                TxtKaikkknstrDay.Focus()
            End If
            ' Runs on every path, including incomplete or invalid dates, so the button always
            ' reflects the current text.
            SetBtnEnterKasei()

        Catch ex As Exception
            ' Log
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' FromのExceptionHandlerを実行
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッド終了Log出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' TxtKaikkknstrDayの変更.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub TxtKaikkknstrDay_TextChanged(sender As Object, e As EventArgs) Handles TxtKaikkknstrDay.Validated
        'メソッド名取得.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            ' メソッド開始Log出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' While Load sets the initial day, this handler skips all work; Finally still writes
            ' the end log.
            If _eventKbn = 1 Then
                Exit Sub
            End If
            TxtKaikkknstrDay.Text = DateTimeCommon.CovertDay(TxtKaikkknstrDay.Text.ToString)
            ' The month is tested in normalized form but not written back here; the month handler
            ' does that.
            If Not DateTimeCommon.CovertMonth(TxtKaikkknstrMonth.Text.ToString).Equals(String.Empty) Then
                If Not TxtKaikkknstrDay.Text.ToString.Equals(String.Empty) Then
                    If CheckOnChange() Then

                        Dim kaike As String = LblKaikkknstrYear.Text.Substring(0, LblKaikkknstrYear.Text.IndexOf("年"))
                        Dim retDate As Date = FormatDate(kaike, TxtKaikkknstrMonth.Text.ToString, TxtKaikkknstrDay.Text.ToString)
                        Dim dateAddMonth As Date = retDate.AddMonths(12).AddDays(-1)
                        LblKaikkknendYear.Text = dateAddMonth.Year.ToString & "年"
                        TxtKaikkknendMonth.Text = dateAddMonth.Month.ToString
                        TxtKaikkknendMonth.Enabled = False
                        TxtKaikkknendDay.Text = dateAddMonth.Day.ToString
                        TxtKaikkknendDay.Enabled = False
                        ' Focus jumps to confirm only on this valid path, and only when the day is
                        ' two characters long.
                        If TxtKaikkknstrDay.Text.Length = 2 Then
                            BtnEnter.Focus()
                        End If
                    End If
                End If
            End If
            SetBtnEnterKasei()

        Catch ex As Exception
            ' Log
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' FromのExceptionHandlerを実行
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッド終了Log出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 確定ボタン使用制御.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetBtnEnterKasei()
        'メソッド名取得.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim ncjcmnplayr As New NichijouCommonPLayer()

        Try
            'メソッド開始LOG出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' Confirm is disabled only when both boxes are empty. If just one box is empty, the
            ' comparison below sees a difference and enables confirm.
            If (TxtKaikkknstrMonth.Text.Length = 0 And TxtKaikkknstrDay.Text.Length = 0) Then
                Me.BtnEnter.Enabled = False
            Else
                If _khnjhTbl.Kaikkknstr_date.HasValue = True Then
                    Dim kaikkknstrMonth As String = _khnjhTbl.Kaikkknstr_date.Value.Month.ToString
                    Dim kaikkknstrDay As String = _khnjhTbl.Kaikkknstr_date.Value.Day.ToString
                    ' The box text is compared with the stored month and day written without
                    ' leading zeros. A box showing 04 against a stored month of 4 therefore counts
                    ' as a change and enables confirm.
                    If (TxtKaikkknstrMonth.Text = kaikkknstrMonth And TxtKaikkknstrDay.Text = kaikkknstrDay) Then
                        Me.BtnEnter.Enabled = False
                    Else
                        Me.BtnEnter.Enabled = True
                    End If
                Else
                    ' With no stored start, any non-empty entry enables confirm.
                    Me.BtnEnter.Enabled = True
                End If
            End If

        Catch ex As Exception
            Throw ex
        Finally
            'メソッド終了LOG出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    'テキスト内容全選択制御
    Private Sub TxtDateSelectAll(sender As Object, e As EventArgs) Handles TxtKaikkknstrMonth.Click, TxtKaikkknstrDay.Click, TxtKaikkknendMonth.Click, TxtKaikkknendDay.Click, _
                                                                                TxtKaikkknstrMonth.GotFocus, TxtKaikkknstrDay.GotFocus, TxtKaikkknendMonth.GotFocus, TxtKaikkknendDay.GotFocus
        'メソッド名取得.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            'メソッド開始LOG出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            'テキスト全選択制御
            If TypeOf (Me.ActiveControl) Is TextBox Then
                ' Acts on ActiveControl rather than sender. On Click the mouse has already placed
                ' the caret, and selecting again replaces that with a full selection.
                TryCast(Me.ActiveControl, TextBox).SelectAll()
            End If

        Catch ex As Exception
            'LOG出力
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'メソッド終了LOG出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub


#End Region

End Class
End Namespace
