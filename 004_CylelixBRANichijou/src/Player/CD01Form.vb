' Collects a start date, an end date and an on/off choice, then hands them back to the caller
' through BRASession. Load reads the caller's context from session keys. It fills the six
' date-part boxes either from the two dates in khnjhTbl or from the fixed-layout stkk string, and
' it sets the window title. Each box normalizes its own text through DateTimeCommon, and leaving
' the end-month box fills in that month's last day. Confirm validates the input with
' CheckOnBtnConfirmClick, using khnjhTbl's dates as limits, then writes NCJ.IF_StkTermFrom,
' NCJ.IF_StkTermTo and NCJ.IF_HjkmkStrk to the session and closes. Close removes the context keys
' instead, so Load must run before either button.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Player
Imports System.Text
Imports Hitachi.Cocktail.NXpand.Util
Imports Hitachi.Cocktail.NXpand.Validation
Imports Hitachi.Cocktail.NXpand.Base
Imports Cylelix.BRA.Common.Player.UserContorl
Namespace Player
''' <summary>
''' All of this form's input comes from BRASession at load and goes back to BRASession on confirm,
''' so the caller reads the results from the session after the form closes.
''' </summary>
Public Class CD01Form
    Inherits BRABaseForm


    ''' <summary>
    ''' The logger is tagged with the declaring type's name through reflection, so every entry
    ''' carries "CD01Form" without the name being typed in.
    ''' </summary>
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    ''' <summary>遷移先画面ID</summary>
    Private seniSakiGamenId As String
    ''' <summary>画面ID</summary>
    Private gamenId As String

    ''' <summary>
    ''' Load reads this string by fixed positions: the start date is at characters 0–7 and the end
    ''' date at 9–16. It must be at least 17 characters long whenever the caller is not HA01.
    ''' </summary>
    Private stkk As String
    ''' <summary>
    ''' Carried into and out of the session; it stays False on a fresh form when the session holds
    ''' no value for it.
    ''' </summary>
    Private hjkmkStrk As Boolean
    ''' <summary>
    ''' Load replaces this instance with the session's object. CheckOnBtnConfirmClick then uses its
    ''' two dates as the inclusive lower and upper limits of the period.
    ''' </summary>
    Private khnjhTbl As New T000_khnjh

    'メインFormのインスタンスを保存する変数
    Private _sMdiParent As Form


    ''' <summary>
    ''' ロードイベント
    ''' </summary>
    ''' <param name="sender">呼び元</param>
    ''' <param name="e">イベント引数</param>
    Private Sub CD01Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'ログを初期化します。
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        ' Any failure while filling the form is logged with ZZM499E and shown through
        ' BRAExceptionHandler, and the remaining boxes stay as they were. Examples are a
        ' wrong-typed session value, a nullable date without a value, or a stkk string that is too
        ' short.
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            'フォーム項目初期化
            seniSakiGamenId = DirectCast(BRASession.GetAttribute("NCJ.IF_SenisakiGameId"), String)
            ' gamenId decides where the period comes from; for HA01, seniSakiGamenId decides the
            ' title.
            gamenId = DirectCast(BRASession.GetAttribute("NCJ.IF_GamenID"), String) '画面ID取得
            stkk = DirectCast(BRASession.GetAttribute("NCJ.IF_StkTerm"), String)
            ' The value is read only when the key is present; otherwise hjkmkStrk keeps its
            ' current value.
            If Not BRASession.GetAttribute("NCJ.IF_HjkmkStrk") Is Nothing Then
                hjkmkStrk = DirectCast(BRASession.GetAttribute("NCJ.IF_HjkmkStrk"), Boolean)
            End If
            ' A session value of another type makes DirectCast throw, which is handled by the
            ' Catch below.
            khnjhTbl = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            ' The HA01 path takes its title from seniSakiGamenId and its period from khnjhTbl's
            ' two dates, and it always checks the checkbox.
            If "HA01".Equals(gamenId) Then

                If "CD02".Equals(seniSakiGamenId) Then
                    '消費税等区分計算書
                    Me.Text = "消費税等区分計算書"
                Else
                    '損益計算書
                    Me.Text = "損益計算書"
                End If

                ' Month.ToString and Day.ToString give no leading zero. Each assignment also fires
                ' that box's TextChanged handler, so the value passes through the DateTimeCommon
                ' converters.
                TxtStkkkFromYear.Text = khnjhTbl.Kaiszndksete_date.Value.Year.ToString() '集計期間年(From)
                TxtStkkkFromMonth.Text = khnjhTbl.Kaiszndksete_date.Value.Month.ToString() '集計期間月(From)
                TxtStkkkFromDay.Text = khnjhTbl.Kaiszndksete_date.Value.Day.ToString() '集計期間日(From)

                TxtStkkkToYear.Text = khnjhTbl.Kaikkknend_date.Value.Year.ToString() '集計期間年(To)
                TxtStkkkToMonth.Text = khnjhTbl.Kaikkknend_date.Value.Month.ToString() '集計期間月(To)
                TxtStkkkToDay.Text = khnjhTbl.Kaikkknend_date.Value.Day.ToString() '集計期間日(To)

                ChkHjkmkSyuturyoku.Checked = True

            Else
                ' Any other caller takes its title from gamenId itself, parses the period out of
                ' stkk, and restores the checkbox from hjkmkStrk.
                If "CD02".Equals(gamenId) Then
                    '消費税等区分計算書
                    Me.Text = "消費税等区分計算書"
                Else
                    '損益計算書
                    Me.Text = "損益計算書"
                End If

                ' Characters 0–3 are the start year, 4–5 the month and 6–7 the day. Character 8 is
                ' never read, and the end date uses 9–12, 13–14 and 15–16 the same way.
                TxtStkkkFromYear.Text = stkk.Substring(0, 4) '集計期間年(From)
                ' CInt drops a leading zero, so "07" shows as "7", matching the HA01 path; the
                ' year is copied unchanged.
                TxtStkkkFromMonth.Text = CInt(stkk.Substring(4, 2)).ToString() '集計期間月(From)
                TxtStkkkFromDay.Text = CInt(stkk.Substring(6, 2)).ToString() '集計期間日(From)

                TxtStkkkToYear.Text = stkk.Substring(9, 4) '集計期間年(To)
                TxtStkkkToMonth.Text = CInt(stkk.Substring(13, 2)).ToString() '集計期間月(To)
                TxtStkkkToDay.Text = CInt(stkk.Substring(15, 2)).ToString() '集計期間日(To)

                If hjkmkStrk = True Then
                    ChkHjkmkSyuturyoku.Checked = True '補助科目出力チェック
                Else
                    ChkHjkmkSyuturyoku.Checked = False '補助科目出力チェックOFF
                End If
            End If

        Catch ex As Exception
            ' エラーログを出力します。
            Me._logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            ' 画面エラー表示処理を行います。
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッド終了ログを出力します。
            Me._logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 確定ボタンクリック時の処理です。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConfirm.Click

        'ログを初期化します。
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        ' Stays False unless CheckOnBtnConfirmClick succeeds.
        Dim blnCheckOK As Boolean

        ' Exceptions rethrown by the validation and any Date.Parse failure both land in this
        ' Catch, which restores the cursor before logging.
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            'カーソル制御
            Me.Cursor = Cursors.WaitCursor

            '入力チェック
            blnCheckOK = CheckOnBtnConfirmClick()

            ' On failure the check has already shown its message and focused the offending box.
            ' The cursor is reset here because Exit Sub skips the later reset, while Finally still
            ' logs METHOD_END.
            If blnCheckOK Then

            Else

                'カーソル制御
                Me.Cursor = Cursors.Default

                Exit Sub
            End If


            '集計期間(from)
            Dim stkkkFrom As New StringBuilder
            ' Builds "year/month/day" from the box text, which Date.Parse reads using the current
            ' culture's rules. Validation has already confirmed that this date exists.
            stkkkFrom.Append(TxtStkkkFromYear.Text)
            stkkkFrom.Append("/")
            stkkkFrom.Append(TxtStkkkFromMonth.Text)
            stkkkFrom.Append("/")
            stkkkFrom.Append(TxtStkkkFromDay.Text)

            'BRASessionに値を設定
            BRASession.SetAttribute("NCJ.IF_StkTermFrom", Date.Parse(stkkkFrom.ToString()))

            '集計期間(to)
            Dim stkkkTo As New StringBuilder
            stkkkTo.Append(TxtStkkkToYear.Text)
            stkkkTo.Append("/")
            stkkkTo.Append(TxtStkkkToMonth.Text)
            stkkkTo.Append("/")
            stkkkTo.Append(TxtStkkkToDay.Text)

            'BRASessionに値を設定
            BRASession.SetAttribute("NCJ.IF_StkTermTo", Date.Parse(stkkkTo.ToString()))

            ' The checkbox state is copied into the field so the session receives a plain Boolean,
            ' the same form Load reads back.
            If ChkHjkmkSyuturyoku.Checked = True Then
                '補助科目出力チェックON
                hjkmkStrk = True
            Else
                '補助科目出力リストチェックOFF
                hjkmkStrk = False
            End If

            'BRASessionに値を設定
            BRASession.SetAttribute("NCJ.IF_HjkmkStrk", hjkmkStrk)


            'カーソル制御
            Me.Cursor = Cursors.Default

            '画面を閉じる
            Me.Close()

            ' Only the HA01 path assigns DialogResult, and it sets OK for either value of
            ' seniSakiGamenId.
            If "HA01".Equals(gamenId) Then

                If "CD02".Equals(seniSakiGamenId) Then
                    Me.DialogResult = DialogResult.OK
                Else
                    Me.DialogResult = DialogResult.OK
                End If

            End If

        Catch ex As Exception
            'カーソル制御
            Me.Cursor = Cursors.Default
            ' エラーログを出力します。
            Me._logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            ' 画面エラー表示処理を行う
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッド終了ログを出力します。
            Me._logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the two context keys from the session but leaves the period and checkbox keys
    ''' untouched, then returns DialogResult.No.
    ''' </summary>
    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        'ログを初期化します。
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            BRASession.RemoveAttribute("NCJ.IF_SenisakiGameId")
            BRASession.RemoveAttribute("NCJ.IF_GamenID")

            ' DialogResult is assigned before Close so the caller receives No.
            Me.DialogResult = DialogResult.No
            Me.Close()
        Catch ex As Exception
            ' エラーログを出力します。
            Me._logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            ' 画面エラー表示処理を行う
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッド終了ログを出力します。
            Me._logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Each of the six part boxes reformats its own text on every change through the matching
    ''' DateTimeCommon converter for year, month or day. When the converted text differs, the
    ''' assignment raises TextChanged again for the same box.
    ''' </summary>
    Private Sub TxtStkkkFromYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtStkkkFromYear.TextChanged

        'ログを初期化します。
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            TxtStkkkFromYear.Text = DateTimeCommon.CovertYear(TxtStkkkFromYear.Text.ToString())
        Catch ex As Exception
            ' エラーログを出力します。
            Me._logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            ' 画面エラー表示処理を行う
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッド終了ログを出力します。
            Me._logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the year handler, using CovertMonth for the start month.
    ''' </summary>
    Private Sub TxtStkkkFromMonth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtStkkkFromMonth.TextChanged
        'ログを初期化します。
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            TxtStkkkFromMonth.Text = DateTimeCommon.CovertMonth(TxtStkkkFromMonth.Text.ToString())
        Catch ex As Exception
            ' エラーログを出力します。
            Me._logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            ' 画面エラー表示処理を行う
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッド終了ログを出力します。
            Me._logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, using CovertDay for the start day.
    ''' </summary>
    Private Sub TxtStkkkFromDay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtStkkkFromDay.TextChanged
        'ログを初期化します。
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            TxtStkkkFromDay.Text = DateTimeCommon.CovertDay(TxtStkkkFromDay.Text.ToString())
        Catch ex As Exception
            ' エラーログを出力します。
            Me._logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            ' 画面エラー表示処理を行う
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッド終了ログを出力します。
            Me._logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, using CovertYear for the end year.
    ''' </summary>
    Private Sub TxtStkkkToYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtStkkkToYear.TextChanged
        'ログを初期化します。
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            TxtStkkkToYear.Text = DateTimeCommon.CovertYear(TxtStkkkToYear.Text.ToString())
        Catch ex As Exception
            ' エラーログを出力します。
            Me._logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            ' 画面エラー表示処理を行う
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッド終了ログを出力します。
            Me._logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' When the end-month box loses focus, this fills the end day with that month's last day, so
    ''' the end date needs only a year and a month. For example, month 2 gives 29 in a leap year and
    ''' 28 otherwise, and month 4 gives 30.
    ''' </summary>
    Private Sub TxtStkkkToMonth_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtStkkkToMonth.LostFocus
        'ログを初期化します。
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            ' Returns without touching the day box when either box is empty or holds non-numeric
            ' text.
            If IsNumeric(TxtStkkkToYear.Text) AndAlso IsNumeric(TxtStkkkToMonth.Text) = True Then

            Else
                Exit Sub
            End If

            ' A numeric month outside 1–12 or a year outside 1–9999 makes DaysInMonth throw; the
            ' Catch then logs it and shows an error.
            Dim daysInMonth As Integer = Date.DaysInMonth(CInt(TxtStkkkToYear.Text), CInt(TxtStkkkToMonth.Text))
            ' Writing the day fires TxtStkkkToDay_TextChanged, so the value also passes through
            ' CovertDay.
            TxtStkkkToDay.Text = CStr(daysInMonth)
        Catch ex As Exception
            ' エラーログを出力します。
            Me._logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            ' 画面エラー表示処理を行う
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッド終了ログを出力します。
            Me._logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, using CovertMonth for the end month.
    ''' </summary>
    Private Sub TxtStkkkToMonth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtStkkkToMonth.TextChanged
        'ログを初期化します。
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            TxtStkkkToMonth.Text = DateTimeCommon.CovertMonth(TxtStkkkToMonth.Text.ToString())
        Catch ex As Exception
            ' エラーログを出力します。
            Me._logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            ' 画面エラー表示処理を行う
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッド終了ログを出力します。
            Me._logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, using CovertDay for the end day.
    ''' </summary>
    Private Sub TxtStkkkToDay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtStkkkToDay.TextChanged
        'ログを初期化します。
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            TxtStkkkToDay.Text = DateTimeCommon.CovertDay(TxtStkkkToDay.Text.ToString())
        Catch ex As Exception
            ' エラーログを出力します。
            Me._logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            ' 画面エラー表示処理を行う
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッド終了ログを出力します。
            Me._logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 確定ボタンクリック時のチェックを行います
    ''' </summary>
    ''' <returns>チェックＯＫの場合True</returns>
    ''' <remarks></remarks>
    Private Function CheckOnBtnConfirmClick() As Boolean

        'ログを初期化します。
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        ' Checks run in a fixed order and stop at the first failure: empty parts in screen order,
        ' date existence, the lower limit, the upper limit, then start versus end. Each failure
        ' shows one message, focuses one box and returns False.
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)


            '入力チェック
            Dim zero As Char = "0"c

            ' All six boxes use the same message, AZM000E, so only the focused box shows which
            ' part is empty. Text made only of spaces counts as empty because it is trimmed first.
            If "".Equals(NXStringUtil.Trim(TxtStkkkFromYear.Text)) Then
                '入力チェックエラー
                BRAMsgBox.Show(Me, "AZM000E", New String() {"集計期間年月日"})
                TxtStkkkFromYear.Focus()
                Return False
            End If

            If "".Equals(NXStringUtil.Trim(TxtStkkkFromMonth.Text)) Then
                '入力チェックエラー
                BRAMsgBox.Show(Me, "AZM000E", New String() {"集計期間年月日"})
                TxtStkkkFromMonth.Focus()
                Return False
            End If

            If "".Equals(NXStringUtil.Trim(TxtStkkkFromDay.Text)) Then
                '入力チェックエラー
                BRAMsgBox.Show(Me, "AZM000E", New String() {"集計期間年月日"})
                TxtStkkkFromDay.Focus()
                Return False
            End If

            If "".Equals(NXStringUtil.Trim(TxtStkkkToYear.Text)) Then
                '入力チェックエラー
                BRAMsgBox.Show(Me, "AZM000E", New String() {"集計期間年月日"})
                TxtStkkkToYear.Focus()
                Return False
            End If

            If "".Equals(NXStringUtil.Trim(TxtStkkkToMonth.Text)) Then
                '入力チェックエラー
                BRAMsgBox.Show(Me, "AZM000E", New String() {"集計期間年月日"})
                TxtStkkkToMonth.Focus()
                Return False
            End If

            If "".Equals(NXStringUtil.Trim(TxtStkkkToDay.Text)) Then
                '入力チェックエラー
                BRAMsgBox.Show(Me, "AZM000E", New String() {"集計期間年月日"})
                TxtStkkkToDay.Focus()
                Return False
            End If

            ' The existence checks run before the comparisons below, which call CInt on the
            ' combined text.
            If Not DateTimeUtils.CheckDateExist(TxtStkkkFromYear.Text, TxtStkkkFromMonth.Text, TxtStkkkFromDay.Text) Then
                BRAMsgBox.Show(Me, "AZM010E", New String() {"集計期間年月日"})
                TxtStkkkFromYear.Focus()
                Return False
            End If

            If Not DateTimeUtils.CheckDateExist(TxtStkkkToYear.Text, TxtStkkkToMonth.Text, TxtStkkkToDay.Text) Then
                BRAMsgBox.Show(Me, "AZM010E", New String() {"集計期間年月日"})
                TxtStkkkToYear.Focus()
                Return False
            End If

            '集計期間(from)
            Dim stkkkFrom As New StringBuilder
            ' Joins year, month and day into one number, with month and day zero-padded to two
            ' digits so numeric order matches calendar order. Without padding, month 3 day 7 would
            ' add two digits instead of four and compare wrongly against a month like 12. Eight
            ' digits stay within Integer range.
            stkkkFrom.Append(NXStringUtil.Trim(TxtStkkkFromYear.Text))
            stkkkFrom.Append(NXStringUtil.Trim(TxtStkkkFromMonth.Text).PadLeft(2, zero))
            stkkkFrom.Append(NXStringUtil.Trim(TxtStkkkFromDay.Text).PadLeft(2, zero))

            '集計期間(to)
            Dim stkkkTo As New StringBuilder
            stkkkTo.Append(NXStringUtil.Trim(TxtStkkkToYear.Text))
            stkkkTo.Append(NXStringUtil.Trim(TxtStkkkToMonth.Text).PadLeft(2, zero))
            stkkkTo.Append(NXStringUtil.Trim(TxtStkkkToDay.Text).PadLeft(2, zero))


            ' The limit is built from Kaiszndksete_date with the same padding. An equal start
            ' passes, and an earlier start shows AZM017E with no arguments.
            If CInt(stkkkFrom.ToString()) < CInt(khnjhTbl.Kaiszndksete_date.Value.Year.ToString() + khnjhTbl.Kaiszndksete_date.Value.Month.ToString().PadLeft(2, zero) + khnjhTbl.Kaiszndksete_date.Value.Day.ToString().PadLeft(2, zero)) Then
                BRAMsgBox.Show(Me, "AZM017E", New String() {})
                TxtStkkkFromYear.Focus()
                Return False
            End If

            ' The end may not be later than Kaikkknend_date; an equal end passes, and focus goes
            ' to the end year.
            If CInt(stkkkTo.ToString()) > CInt(khnjhTbl.Kaikkknend_date.Value.Year.ToString() + khnjhTbl.Kaikkknend_date.Value.Month.ToString().PadLeft(2, zero) + khnjhTbl.Kaikkknend_date.Value.Day.ToString().PadLeft(2, zero)) Then
                BRAMsgBox.Show(Me, "AZM017E", New String() {})
                TxtStkkkToYear.Focus()
                Return False
            End If

            ' A start equal to the end passes; only a start after the end is rejected, with
            ' AZM016E.
            If CInt(stkkkFrom.ToString()) > CInt(stkkkTo.ToString()) Then
                '大小関係チェックエラー
                BRAMsgBox.Show(Me, "AZM016E", New String() {"集計期間"})
                TxtStkkkFromYear.Focus()
                Return False
            End If

            ' Reached only when every check above has passed.
            Return True

        Catch ex As Exception
            ' The exception is rethrown unchanged so BtnConfirm_Click's Catch logs and displays
            ' it, while Finally here still writes METHOD_END.
            Throw
        Finally
            ' メソッド終了ログを出力します。
            Me._logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' コンストラクタです
    ''' </summary>
    Public Sub New(ByRef MdiParent As Form)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        _sMdiParent = MdiParent

    End Sub

    ''' <summary>
    ''' A single handler covers both Click and GotFocus on all six period boxes, selecting the whole
    ''' text so that typing replaces it.
    ''' </summary>
    Private Sub TxtDateSelectAll(sender As Object, e As EventArgs) Handles TxtStkkkFromYear.Click,
                                                       TxtStkkkFromMonth.Click,
                                                       TxtStkkkFromDay.Click,
                                                       TxtStkkkToYear.Click,
                                                       TxtStkkkToMonth.Click,
                                                       TxtStkkkToDay.Click,
                                                       TxtStkkkFromYear.GotFocus,
                                                       TxtStkkkFromMonth.GotFocus,
                                                       TxtStkkkFromDay.GotFocus,
                                                       TxtStkkkToYear.GotFocus,
                                                       TxtStkkkToMonth.GotFocus,
                                                       TxtStkkkToDay.GotFocus


        'ログを初期化します。
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            ' Acts on ActiveControl rather than sender, and the TypeOf guard skips the selection
            ' when the focused control is not a TextBox.
            If TypeOf Me.ActiveControl Is TextBox Then
                TryCast(Me.ActiveControl, TextBox).SelectAll()
            End If

        Catch ex As Exception
            ' エラーログを出力します。
            Me._logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            ' 画面エラー表示処理を行う
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッド終了ログを出力します。
            Me._logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub
End Class
End Namespace
