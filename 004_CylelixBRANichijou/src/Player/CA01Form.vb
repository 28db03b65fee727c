' Collects a totalling date (year, month and, in day mode, a day) and a sub-account output flag,
' and passes them to other screens through BRASession attributes. On load the form reads a kind
' code, a screen ID, the previous term, the flag and a T000_khnjh record from the session, then
' sets the title, the day-field layout and the starting values. When the screen ID is "HA01" the
' layout follows the kind code and the defaults come from the record; otherwise the screen ID
' itself drives the layout and the saved term and flag are restored. Confirm runs
' CheckOnBtnKakuteiClick, writes the date and flag back to the session and closes the form, while
' Close removes the kind and screen ID attributes and returns DialogResult.No. TextChanged
' handlers normalise each date box, and leaving the month box fills the day box with that month's
' last day.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports System.Text
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
''' <summary>
''' 「集計期間入力ホーム」の画面モジュールです。
''' </summary>
''' <remarks></remarks>
Partial Public Class CA01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm
#Region "クラス変数宣言"
    ''' <summary>BRaLoggerクラス</summary>
    Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    ''' <summary>集計種区分</summary>
    Private stkKbn As String
    ''' <summary>画面ID</summary>
    Private gamenId As String
    ''' <summary>集計期間</summary>
    ''' <remarks></remarks>
    Private stkk As DateTime
    ''' <summary>補助科目出力</summary>
    ''' <remarks></remarks>
    Private hjkmkStrk As Boolean
    ''' <summary>T000_khnjhレコード</summary>
    Private khnjhTbl As New T000_khnjh
    ''' <summary>MDIの親フォーム</summary>
    Private sMdiParent As Form
#End Region

#Region "デフォルトコンストラクタ"
    ''' <summary>
    ''' デフォルトコンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        '' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

#End Region

#Region "画面ロードイベント"
    ''' <summary>
    ''' 画面ロードイベント
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub CA01From_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Every handler here takes its own name by reflection so that the METHOD_START and
        ' METHOD_END log lines pair up under one name.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            Me._logger.WriteInfoLog(methodName, "METHOD_START")

            '集計種区分を取得
            stkKbn = BRASession.GetAttribute("NCJ.IF_StkKbn")

            '画面IDを取得
            gamenId = BRASession.GetAttribute("NCJ.IF_GamenID")

            '集計期間を取得
            If Not (BRASession.GetAttribute("NCJ.IF_StkTerm") Is Nothing) Then
                ' The term is assigned only when the session holds one; otherwise stkk keeps the
                ' default DateTime, so the non-HA01 path would show year 1, month 1, day 1.
                stkk = BRASession.GetAttribute("NCJ.IF_StkTerm")
            End If

            '補助科目出力を取得
            If Not (BRASession.GetAttribute("NCJ.IF_HjkmkStrk") Is Nothing) Then
                ' If the attribute is absent the field stays False, which leaves the checkbox
                ' unchecked in the non-HA01 path.
                hjkmkStrk = BRASession.GetAttribute("NCJ.IF_HjkmkStrk")
            End If

            '決算用管理情報を取得
            khnjhTbl = BRASession.GetAttribute("NCJ.IF_KhnjhTbl")

            ' On the HA01 path, stkKbn picks the layout and the defaults come from khnjhTbl. If
            ' the session held no record, khnjhTbl is Nothing, the property access throws and
            ' control goes to the Catch block.
            If "HA01".Equals(gamenId) Then

                'タイトルを設定
                If "CA02".Equals(stkKbn) Then
                    ' Only "CA02" and "CC02" get their own titles; any other code, including
                    ' Nothing (Equals returns False), gets the third title.
                    Me.Text = "合計残高試算表"
                ElseIf "CC02".Equals(stkKbn) Then
                    Me.Text = "月別合計残高試算表"
                Else
                    Me.Text = "貸借対照表"
                End If

                '末現在項目の制御
                If "CC02".Equals(stkKbn) Then
                    'ラベル：末現在
                    Me.LblSegz.Visible = True
                    '文字列：現在
                    Me.LblGz.Visible = False
                    '日カットオフ
                    Me.TxtSykeTermD.Visible = False
                Else
                    'ラベル：末現在
                    Me.LblSegz.Visible = False
                    '文字列：現在
                    Me.LblGz.Visible = True
                    '日カットオフ
                    Me.TxtSykeTermD.Visible = True
                End If

                ' Year and month are written without zero padding, so month 3 shows as "3". Each
                ' assignment raises that box's TextChanged handler, which runs the text through
                ' the conversion helper.
                Me.TxtSykeTermY.Text = khnjhTbl.Kaikkknend_date.Value.Year.ToString
                Me.TxtSykeTermM.Text = khnjhTbl.Kaikkknend_date.Value.Month.ToString

                ' In CC02 mode the day box is blanked and disabled. Confirm and the check function
                ' test Enabled, not Visible, to choose month-only mode.
                If "CC02".Equals(stkKbn) Then
                    Me.TxtSykeTermD.Text = ""
                    Me.TxtSykeTermD.Enabled = False
                Else
                    Me.TxtSykeTermD.Text = khnjhTbl.Kaikkknend_date.Value.Day.ToString
                End If
                ' The HA01 path always starts with the checkbox ticked, whatever flag the session
                ' holds.
                Me.ChkHjkmkStrk.Checked = True


            Else

                'タイトルを設定
                If "CA02".Equals(gamenId) Then
                    ' On this path the screen ID itself, not stkKbn, is compared with "CA02" and
                    ' "CC02" to choose the title and layout.
                    Me.Text = "合計残高試算表"
                ElseIf "CC02".Equals(gamenId) Then
                    Me.Text = "月別合計残高試算表"
                Else
                    Me.Text = "貸借対照表"
                End If

                '末現在項目の制御
                If "CC02".Equals(gamenId) Then
                    'ラベル：末現在
                    Me.LblSegz.Visible = True
                    '文字列：現在
                    Me.LblGz.Visible = False
                    '日カットオフ
                    Me.TxtSykeTermD.Visible = False
                Else
                    'ラベル：末現在
                    Me.LblSegz.Visible = False
                    '文字列：現在
                    Me.LblGz.Visible = True
                    '日カットオフ
                    Me.TxtSykeTermD.Visible = True
                End If

                ' These values come from the term saved by an earlier Confirm and read into stkk
                ' during load.
                Me.TxtSykeTermY.Text = stkk.Year.ToString
                ' Passing the month through CInt and back gives the same unpadded digits as
                ' Month.ToString; for example, 3 becomes "3".
                Me.TxtSykeTermM.Text = CInt(stkk.Month.ToString()).ToString
                ' Same rule as the HA01 path: CC02 uses month-only mode with the day box disabled.
                If "CC02".Equals(gamenId) Then
                    Me.TxtSykeTermD.Text = ""
                    Me.TxtSykeTermD.Enabled = False
                Else
                    Me.TxtSykeTermD.Text = CInt(stkk.Day.ToString()).ToString
                End If


                ' The checkbox mirrors the session flag, which is False when the flag was never
                ' stored.
                If hjkmkStrk Then
                    Me.ChkHjkmkStrk.Checked = True
                Else
                    Me.ChkHjkmkStrk.Checked = False
                End If
            End If
            '初期フォーカス設定
            Me.TxtSykeTermY.Focus()

        Catch expt As Exception
            ' Errors are logged under code ZZM499E and handed to BRAExceptionHandler with this
            ' form as the owner. The other event handlers share this pattern.
            Me._logger.WriteErrorLog(methodName, expt, "ZZM499E")
            BRAExceptionHandler.Execute(Me, expt)
        Finally
            ' The Finally block writes METHOD_END on every exit, including after an exception.
            Me._logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub
#End Region

#Region "確定ボタンクリックイベント"
    ''' <summary>
    ''' 確定ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub BtnKakutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKakutei.Click

        ' Holds the result of CheckOnBtnKakuteiClick; only True lets the values reach the session.
        Dim returnchk As Boolean
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' The wait cursor is never reset in Finally, so each exit path below restores it itself.
        Try
            Me._logger.WriteInfoLog(methodName, "METHOD_START")

            'wait Cursor
            Me.Cursor = Cursors.WaitCursor

            'データチェック
            returnchk = CheckOnBtnKakuteiClick()

            ' OK以外の場合
            If returnchk = True Then
            Else
                '通常カーソル表示
                Me.Cursor = Cursors.Default
                ' The cursor is restored before this early exit; the failed check has already
                ' shown its message and moved the focus.
                Exit Sub
            End If


            '集計期間を設定する
            Dim stkDate As New StringBuilder
            ' Builds a "year/month/day" string from the raw box text, so unpadded parts such as
            ' "3" are kept as typed.
            stkDate.Append(Me.TxtSykeTermY.Text)
            stkDate.Append("/")
            stkDate.Append(Me.TxtSykeTermM.Text)
            '集計集計期間（日）の場合
            If TxtSykeTermD.Enabled Then
                ' In day mode the typed day is used as entered.
                stkDate.Append("/")
                stkDate.Append(Me.TxtSykeTermD.Text)
                '集計集計期間（月）の場合
            Else
                ' In month mode the month's last day is used instead; February of a leap year
                ' gives "29". The String arguments are converted implicitly to Integer for
                ' DaysInMonth.
                stkDate.Append("/")
                stkDate.Append(Date.DaysInMonth(Me.TxtSykeTermY.Text, Me.TxtSykeTermM.Text).ToString)
            End If
            ' Date.Parse reads the string with the current culture. The DateTime stored here is
            ' what the load handler reads back into stkk.
            BRASession.SetAttribute("NCJ.IF_StkTerm", Date.Parse(stkDate.ToString))

            If Me.ChkHjkmkStrk.Checked Then
                hjkmkStrk = True
            Else
                hjkmkStrk = False
            End If
            ' The flag is stored so that the next load of this form, or another screen, can read
            ' it.
            BRASession.SetAttribute("NCJ.IF_HjkmkStrk", hjkmkStrk)


            ' Close runs before DialogResult is assigned below.
            Me.Close()

            '各画面で表示処理をする
            If "HA01".Equals(gamenId) Then
                ' OK is assigned only for screen HA01 with kind CA02, CC02 or CF01; this method
                ' sets no result for any other combination.
                If "CA02".Equals(stkKbn) Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                ElseIf "CC02".Equals(stkKbn) Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                ElseIf "CF01".Equals(stkKbn) Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If

            End If

            'normal Cursor
            Me.Cursor = Cursors.Default

        Catch expt As Exception
            ' The cursor is reset here as well, because an exception skips the reset at the end of
            ' the Try block.
            Me.Cursor = Cursors.Default
            Me._logger.WriteErrorLog(methodName, expt, "ZZM499E")
            BRAExceptionHandler.Execute(Me, expt)
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub
#End Region

#Region "閉じるボタンクリックイベント"
    ''' <summary>
    ''' 閉じるボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            Me._logger.WriteInfoLog(methodName, "METHOD_START")

            ' Only the kind code and screen ID are removed; the term, flag and record attributes
            ' stay in the session.
            BRASession.RemoveAttribute("NCJ.IF_StkKbn")
            BRASession.RemoveAttribute("NCJ.IF_GamenID")

            ' No tells the caller that the dialog was closed without confirming.
            Me.DialogResult = Windows.Forms.DialogResult.No
            Me.Close()

        Catch expt As Exception
            Me._logger.WriteErrorLog(methodName, expt, "ZZM499E")
            BRAExceptionHandler.Execute(Me, expt)
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub
#End Region

#Region "テキストボックスのSelectAll"
    ''' <summary>
    ''' テキストボックスのSelectAll
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub TxtDateSelectAll(ByVal sender As Object, ByVal e As EventArgs) Handles TxtSykeTermY.GotFocus, TxtSykeTermM.GotFocus, TxtSykeTermD.GotFocus, _
                                                                                       TxtSykeTermY.Click, TxtSykeTermM.Click, TxtSykeTermD.Click

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            Me._logger.WriteInfoLog(methodName, "METHOD_START")

            ' The method selects the text of ActiveControl, not of sender, so whichever TextBox
            ' holds the focus when GotFocus or Click fires gets its text selected.
            If TypeOf Me.ActiveControl Is TextBox Then
                TryCast(Me.ActiveControl, TextBox).SelectAll()
            End If

        Catch expt As Exception
            Me._logger.WriteErrorLog(methodName, expt, "ZZM499E")
            BRAExceptionHandler.Execute(Me, expt)
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

#End Region

#Region "テキストボックスTextChangedイベント"
    ''' <summary>
    ''' テキストボックスTextChangedイベント
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub TxtSykeTermY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSykeTermY.TextChanged
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            Me._logger.WriteInfoLog(methodName, "METHOD_START")

            ' Assigning Text inside its own TextChanged handler raises the event again when the
            ' helper returns a different string. The loop stops once the helper returns the text
            ' unchanged.
            Me.TxtSykeTermY.Text = Cylelix.BRA.Nichijou.Common.DateTimeCommon.CovertYear(TxtSykeTermY.Text.ToString)

        Catch expt As Exception
            Me._logger.WriteErrorLog(methodName, expt, "ZZM499E")
            BRAExceptionHandler.Execute(Me, expt)
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub
    ''' <summary>
    ''' テキストボックスTextChangedイベント
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub TxtSykeTermM_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSykeTermM.TextChanged
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            Me._logger.WriteInfoLog(methodName, "METHOD_START")

            ' Same pattern for the month box, using CovertMonth.
            Me.TxtSykeTermM.Text = Cylelix.BRA.Nichijou.Common.DateTimeCommon.CovertMonth(TxtSykeTermM.Text.ToString)

        Catch expt As Exception
            Me._logger.WriteErrorLog(methodName, expt, "ZZM499E")
            BRAExceptionHandler.Execute(Me, expt)
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub
    ''' <summary>
    ''' テキストボックスTextChangedイベント
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub TxtSykeTermD_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSykeTermD.TextChanged
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            Me._logger.WriteInfoLog(methodName, "METHOD_START")

            ' Same pattern for the day box, using CovertDay. This handler also fires when the
            ' month box's LostFocus writes the last day.
            Me.TxtSykeTermD.Text = Cylelix.BRA.Nichijou.Common.DateTimeCommon.CovertDay(TxtSykeTermD.Text.ToString)

        Catch expt As Exception
            Me._logger.WriteErrorLog(methodName, expt, "ZZM499E")
            BRAExceptionHandler.Execute(Me, expt)
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

#End Region

#Region "確定ボタンチェック処理"

    ''' <summary>
    ''' 	確定ボタンチェック処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function CheckOnBtnKakuteiClick() As Boolean
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            Me._logger.WriteInfoLog(methodName, "METHOD_START")

            ' Month and day are padded with this character so that the concatenated digits form
            ' comparable YYYYMM or YYYYMMDD integers.
            Dim strZero As Char = "0"c
            Dim StkTerm As StringBuilder
            Dim StkTermD As String

            '集計期間（年）未入力チェック
            If "".Equals(Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(TxtSykeTermY.Text)) Then
                ' メッセージを表示してメソッドから戻る
                BRAMsgBox.Show(Me, "AZM000E", New String() {"集計期間年月日"})
                ' フォーカスを設定
                TxtSykeTermY.Focus()
                ' Each empty check shows AZM000E, focuses the box at fault and returns False; the
                ' first failing box stops the checks.
                Return False
            End If
            '集計期間（月）未入力チェック
            If "".Equals(Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(TxtSykeTermM.Text)) Then
                ' メッセージを表示してメソッドから戻る
                BRAMsgBox.Show(Me, "AZM000E", New String() {"集計期間年月日"})
                ' フォーカスを設定
                TxtSykeTermM.Focus()
                Return False
            End If
            '集計期間（日付）未入力チェック
            If TxtSykeTermD.Enabled Then
                ' The day is required only in day mode, where the box is enabled.
                If "".Equals(Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(TxtSykeTermD.Text)) Then
                    ' メッセージを表示してメソッドから戻る
                    BRAMsgBox.Show(Me, "AZM000E", New String() {"集計期間年月日"})
                    ' フォーカスを設定
                    TxtSykeTermD.Focus()
                    Return False
                End If
            End If

            If Not TxtSykeTermD.Enabled Then
                ' In month mode day "1" is substituted, so the existence check tests only the year
                ' and month.
                StkTermD = "1"
            Else
                StkTermD = TxtSykeTermD.Text
            End If

            '任意年月の存在チェック
            If Not DateTimeUtils.CheckDateExist(TxtSykeTermY.Text, TxtSykeTermM.Text, StkTermD) Then
                ' メッセージを表示してメソッドから戻る
                BRAMsgBox.Show(Me, "AZM010E", New String() {"集計期間年月日"})
                ' フォーカスを設定
                TxtSykeTermY.Focus()
                Return False
            End If

            ' Built from the trimmed year and the zero-padded month; month "3" becomes "03", which
            ' gives a six-digit YYYYMM string.
            StkTerm = New StringBuilder()
            StkTerm.Append(Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(TxtSykeTermY.Text))
            StkTerm.Append(Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(TxtSykeTermM.Text).PadLeft(2, strZero))
            ' Month mode accepts YYYYMM between the Kaiszndksete_date and Kaikkknend_date months,
            ' both ends included. Both bounds are padded the same way, so numeric order matches
            ' calendar order.
            If Not TxtSykeTermD.Enabled Then

                '集計期間チェック
                If Not (CInt(StkTerm.ToString) >= CInt(khnjhTbl.Kaiszndksete_date.Value.Year.ToString + khnjhTbl.Kaiszndksete_date.Value.Month.ToString.PadLeft(2, strZero)) AndAlso CInt(StkTerm.ToString) <= CInt(khnjhTbl.Kaikkknend_date.Value.Year.ToString + khnjhTbl.Kaikkknend_date.Value.Month.ToString.PadLeft(2, strZero))) Then
                    ' メッセージを表示してメソッドから戻る
                    BRAMsgBox.Show(Me, "AZM017E")
                    ' フォーカスを設定
                    TxtSykeTermY.Focus()
                    ' A term outside the range shows AZM017E and moves the focus to the year box.
                    Return False
                End If
            Else
                ' Day mode appends the padded day to form YYYYMMDD, which is compared with the
                ' full bound dates. Eight digits still fit in an Integer.
                StkTerm.Append(Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(TxtSykeTermD.Text).PadLeft(2, strZero))

                '集計期間チェック
                If Not (CInt(StkTerm.ToString) >= CInt(khnjhTbl.Kaiszndksete_date.Value.Year.ToString + khnjhTbl.Kaiszndksete_date.Value.Month.ToString.PadLeft(2, strZero) + khnjhTbl.Kaiszndksete_date.Value.Day.ToString.PadLeft(2, strZero)) AndAlso CInt(StkTerm.ToString) <= CInt(khnjhTbl.Kaikkknend_date.Value.Year.ToString + khnjhTbl.Kaikkknend_date.Value.Month.ToString.PadLeft(2, strZero) + khnjhTbl.Kaikkknend_date.Value.Day.ToString.PadLeft(2, strZero))) Then
                    ' メッセージを表示してメソッドから戻る
                    BRAMsgBox.Show(Me, "AZM017E")
                    ' フォーカスを設定
                    TxtSykeTermY.Focus()
                    Return False
                End If
            End If


            ' True is reached only after every emptiness, existence and range check has passed.
            Return True

        Catch
            ' The exception is rethrown without logging, so the Catch in BtnKakutei_Click logs it
            ' and restores the cursor.
            Throw

        Finally
            ' METHOD_END is written here even when the function returns False early or rethrows.
            Me._logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function

#End Region

#Region "デフォルトコンストラクタ(MDI用)"
    ''' <summary>
    ''' デフォルトコンストラクタ(MDI用)
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByRef MdiParent As Form)
        '' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.sMdiParent = MdiParent
    End Sub

#End Region

#Region "テキストボックスLostFocusイベント"
    ''' <summary>
    ''' テキストボックスLostFocusイベント
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub TxtSykeTermM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSykeTermM.LostFocus
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            ' When the year and month are numeric, leaving the month box overwrites the day box
            ' with that month's day count, for example 30 for month 4. A month outside 1–12 makes
            ' DaysInMonth throw, and the Catch block below handles it.
            Me._logger.WriteInfoLog(methodName, "METHOD_START")

            ' 年月が数字ではない場合　終了
            If Not IsNumeric(Me.TxtSykeTermY.Text) OrElse Not IsNumeric(Me.TxtSykeTermM.Text) Then
                ' 何もせず終わる
                Return
            End If

            'その月の日数を取得
            Dim dayCount As Integer = Date.DaysInMonth(Me.TxtSykeTermY.Text, Me.TxtSykeTermM.Text)

            '設定
            Me.TxtSykeTermD.Text = dayCount

        Catch expt As Exception
            ' Non-numeric input has already returned quietly above; only exceptions, such as an
            ' out-of-range month, reach this log.
            Me._logger.WriteErrorLog(methodName, expt, "ZZM499E")
            BRAExceptionHandler.Execute(Me, expt)
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub
#End Region

End Class
End Namespace
