' Lets the user choose a start and end date for a period, plus a code from a combo box, and passes
' the result back through BRASession. Load reads the earlier period, a flag that hides the combo
' box, and a T000_khnjh row from session keys, then fills six year/month/day text boxes. Each
' box's TextChanged handler normalises its text, moves focus on, and calls AutoSetEndYMD or
' AutoSetStartYMD. Those two routines pull the opposite end of the period so it fits around
' Kaikkknend_date, and the shared autoSetRunning flag stops them from triggering each other.
' BtnEnter validates the period and writes it back to session, while BtnEsc removes the keys and
' closes.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player
''' <summary>[FK01]期間選択</summary>
''' <remarks></remarks>
Public Class FK01Form
    Inherits BRABaseForm

    Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name)    'ログ

    Private _cdTbl As New T006_cd
    ''' <summary>
    ''' Period read from session at load. The confirmed period is written back from the text boxes,
    ''' not from these fields.
    ''' </summary>
    Private _setKknStrDate As DateTime
    Private _setKknEndDate As DateTime
    ''' <summary>
    ''' A value of 1 hides the code combo box and stops BtnEnter from storing a selection; any other
    ''' value shows it.
    ''' </summary>
    Private _gymKbn As Integer

    ''' <summary>
    ''' Supplies the bounds the whole form works with: Kaiszndksete_date as the earliest allowed
    ''' date, Kaikkknend_date as the point the auto-set logic splits periods at, and add3Month of
    ''' Kaikkknend_date as the latest allowed date.
    ''' </summary>
    Private _khnjhTbl As New T000_khnjh

    ''' <summary>
    ''' Set while AutoSetEndYMD or AutoSetStartYMD is writing text boxes. Those writes raise
    ''' TextChanged on the other side's boxes, and those handlers call the other auto-set routine;
    ''' with the flag set, that call returns at once instead of rewriting the boxes that were just
    ''' edited.
    ''' </summary>
    Private autoSetRunning As Boolean = False

    ''' <summary>期間選択ロード処理</summary>
    ''' <param name="sender">イベントの送り元</param>
    ''' <param name="e">イベントデータを格納しているクラス</param>
    ''' <remarks></remarks>
    Private Sub FK01From_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim methodName = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)


            'セッションスコープからCdTblを取得 
            Dim nCdTbl As List(Of T006_cd) = BRASession.GetAttribute("NCJ.IF_CdTbl")
            ' 前画面の選択期間をセッションから取得する
            _setKknStrDate = DirectCast(BRASession.GetAttribute("NCJ.IF_SetKknStrDate"), DateTime)
            _setKknEndDate = DirectCast(BRASession.GetAttribute("NCJ.IF_SetKknEndDate"), DateTime)

            'ジム区分
            _gymKbn = DirectCast(BRASession.GetAttribute("NCJ.NCJ_IF_GymKbn"), Integer)

            ' 決算では決算開始日とか使うのでここでとる
            _khnjhTbl = BRASession.GetAttribute("NCJ.IF_KhnjhTbl")

            '-----------------------------------------------------------------------
            'データを移す
            '-----------------------------------------------------------------------
            Dim workK As List(Of T006_cd)
            ' Keeps only code rows of kind 006, ordered by Hj_jun_no, for the combo box. The order
            ' matters because a stored selection is turned back into a position in this list.
            workK = nCdTbl.Where(Function(k) k.Code_kbn = "006").OrderBy(Function(k) k.Hj_jun_no).Select(Function(k) k).ToList()
            'コードデータテーブルのセット
            TxtSntuKknStrY.Text = _setKknStrDate.Year.ToString
            TxtSntuKknStrY.Focus()
            TxtSntuKknStrM.Text = _setKknStrDate.Month.ToString
            TxtSntuKknStrD.Text = _setKknStrDate.Day.ToString

            TxtSntuKknEndY.Text = _setKknEndDate.Year.ToString
            TxtSntuKknEndM.Text = _setKknEndDate.Month.ToString
            TxtSntuKknEndD.Text = _setKknEndDate.Day.ToString

            ' ジム処理追加
            If _gymKbn = 1 Then
                ' With the combo box hidden, BtnEnter skips reading it, so workK is never bound or
                ' indexed in this branch.
                CmbKsnSriswk.Visible = False
                LblKsnSriswk.Visible = False
            Else
                CmbKsnSriswk.DisplayMember = "Out_cd"
                CmbKsnSriswk.ValueMember = "In_cd"
                ' DataSource is set after DisplayMember and ValueMember, so the bound list shows
                ' Out_cd and yields In_cd as SelectedValue.
                CmbKsnSriswk.DataSource = workK

                If BRASession.GetAttribute("NCJ.IF_SelKsnSriswk") Is Nothing Then
                    ' With no stored selection, the first code row is chosen. An empty workK makes
                    ' workK(0) throw, and the catch below logs and reports that.
                    CmbKsnSriswk.SelectedValue = workK(0).In_cd
                Else
                    'セッションから取得する
                    Dim idx As Integer = CInt(BRASession.GetAttribute("NCJ.IF_SelKsnSriswk")) - 1
                    ' The stored value is the integer form of a previously chosen In_cd, used here
                    ' as a 1-based position. For example, a stored 2 gives idx 1 and selects
                    ' workK(1), while zero or below falls back to the first row.
                    If idx < 0 Then
                        CmbKsnSriswk.SelectedValue = workK(0).In_cd
                    Else
                        CmbKsnSriswk.SelectedValue = workK(idx).In_cd
                    End If
                End If

            End If


            ' Focus is requested again after the combo box is bound, leaving the start year box as
            ' the focused control.
            TxtSntuKknStrY.Focus()
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>期間選択確定ボタンクリック処理</summary>
    ''' <param name="sender">イベントの送り元</param>
    ''' <param name="e">イベントデータを格納しているクラス</param>
    ''' <remarks></remarks>
    Private Sub BtnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnter.Click
        Dim methodName = System.Reflection.MethodBase.GetCurrentMethod.Name
        ' Stays 0 when the combo box is hidden, and it is only stored when _gymKbn is not 1.
        Dim selKsnSriswk As Integer = 0
        Dim common As New NichijouCommonPLayer

        Dim stdkknEndKJP As DateTime

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Every early exit below resets the cursor itself, because the Finally block only
            ' logs.
            Me.Cursor = Cursors.WaitCursor

            ' Moving focus to the button first takes it away from whichever date box was being
            ' edited before validation starts.
            BtnEnter.Focus()
            '======================================================================================================================
            '選択期間の開始年月日より下記６項目をチェック下記
            '(1) いずれの項目においてもデータとして未入力の場合は、メッセージ番号AZM000Eを出力し、利用者に入力を促す。
            Dim strY As String
            Dim endY As String
            ' Checks run in screen order, start year, month and day and then the end parts. They
            ' stop at the first empty box and focus it.
            If (NXStringUtil.Trim(TxtSntuKknStrY.Text).Equals("")) Then
                BRAMsgBox.Show(Me, "AZM000E", "選択期間の開始年")
                TxtSntuKknStrY.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If
            If (NXStringUtil.Trim(TxtSntuKknStrM.Text).Equals("")) Then
                BRAMsgBox.Show(Me, "AZM000E", "選択期間の開始月")
                TxtSntuKknStrM.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If
            If (NXStringUtil.Trim(TxtSntuKknStrD.Text).Equals("")) Then
                BRAMsgBox.Show(Me, "AZM000E", "選択期間の開始日")
                TxtSntuKknStrD.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If

            If (NXStringUtil.Trim(TxtSntuKknEndY.Text).Equals("")) Then
                BRAMsgBox.Show(Me, "AZM000E", "選択期間の終了年")
                TxtSntuKknEndY.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If
            If (NXStringUtil.Trim(TxtSntuKknEndM.Text).Equals("")) Then
                BRAMsgBox.Show(Me, "AZM000E", "選択期間の終了月")
                TxtSntuKknEndM.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If
            If (NXStringUtil.Trim(TxtSntuKknEndD.Text).Equals("")) Then
                BRAMsgBox.Show(Me, "AZM000E", "選択期間の終了日")
                TxtSntuKknEndD.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If
            '(3) 選択期間の開始、終了がそれぞれ有効な日付でない場合は、メッセージ番号AZM010Eを出力し、利用者に入力を促す。
            If (DateTimeUtils.CheckDateExist(TxtSntuKknStrY.Text, TxtSntuKknStrM.Text, TxtSntuKknStrD.Text) = False) Then
                BRAMsgBox.Show(Me, "AZM010E", "選択期間の開始年月日")
                TxtSntuKknStrY.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If
            If (DateTimeUtils.CheckDateExist(TxtSntuKknEndY.Text, TxtSntuKknEndM.Text, TxtSntuKknEndD.Text) = False) Then
                BRAMsgBox.Show(Me, "AZM010E", "選択期間の終了年月日")
                TxtSntuKknEndY.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If
            'Sep 26 db change
            strY = String.Format("{0}/{1}/{2}", TxtSntuKknStrY.Text.PadLeft(4, "0"c), TxtSntuKknStrM.Text.PadLeft(2, "0"c), TxtSntuKknStrD.Text.PadLeft(2, "0"c))
            endY = String.Format("{0}/{1}/{2}", TxtSntuKknEndY.Text.PadLeft(4, "0"c), TxtSntuKknEndM.Text.PadLeft(2, "0"c), TxtSntuKknEndD.Text.PadLeft(2, "0"c))

            ' Upper bound for both ends of the period, used alongside Kaiszndksete_date as the
            ' lower bound.
            stdkknEndKJP = common.add3Month(_khnjhTbl.Kaikkknend_date.Value)
            ' 年月日範囲チェック
            If DateTime.Parse(strY).CompareTo(_khnjhTbl.Kaiszndksete_date) < 0 = True _
                OrElse DateTime.Parse(strY).CompareTo(stdkknEndKJP) > 0 = True _
                OrElse DateTime.Parse(endY).CompareTo(_khnjhTbl.Kaiszndksete_date) < 0 = True _
                OrElse DateTime.Parse(endY).CompareTo(stdkknEndKJP) > 0 = True Then
                ' Reached when either end lies before Kaiszndksete_date or after the add3Month
                ' bound. The message names no field, and focus goes back to the start year.
                BRAMsgBox.Show(Me, "AZM017E")
                TxtSntuKknStrY.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If

            ' データのチェックは終わり

            ' 開始日時>終了日時対応
            If DateTime.Parse(strY).CompareTo(DateTime.Parse(endY)) > 0 = True Then
                ' A start later than the end is accepted by collapsing the period to the single
                ' start day. These writes raise the end boxes' TextChanged and can run
                ' AutoSetStartYMD, but the session values below come from strY and endY, not from
                ' the boxes.
                TxtSntuKknEndY.Text = TxtSntuKknStrY.Text
                TxtSntuKknEndM.Text = TxtSntuKknStrM.Text
                TxtSntuKknEndD.Text = TxtSntuKknStrD.Text
                endY = strY
            End If

            '入力内容(日付)をセッションに設定する。
            BRASession.SetAttribute("NCJ.IF_SetKknStrDate", DateTime.Parse(strY))
            BRASession.SetAttribute("NCJ.IF_SetKknEndDate", DateTime.Parse(endY))
            If _gymKbn <> 1 Then
                ' SelectedValue is the In_cd of the chosen row. Load later turns its integer form
                ' back into a list position by subtracting 1.
                selKsnSriswk = Integer.Parse(CStr(CmbKsnSriswk.SelectedValue))
                BRASession.SetAttribute("NCJ.IF_SelKsnSriswk", selKsnSriswk)
            End If

            ' Only the flag key is removed on confirm; the period and selection keys stay in
            ' session.
            BRASession.RemoveAttribute("NCJ.NCJ_IF_GymKbn")
            Me.Cursor = Cursors.Default
            Me.Close()

        Catch ex As Exception
            ' Resets the cursor on failure, because the Finally block does not.
            Me.Cursor = Cursors.Default
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub


    ''' <summary>選択期間(開始)年入力時の処理</summary>
    ''' <param name="sender">イベントの送り元</param>
    ''' <param name="e">イベントデータを格納しているクラス</param>
    ''' <remarks></remarks>
    Private Sub TxtSntuKknStrY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSntuKknStrY.TextChanged
        Dim methodName = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            'yy->yyyy
            TxtSntuKknStrY.Text = DateTimeCommon.CovertYear(TxtSntuKknStrY.Text.ToString())
            ' The end date is only reconsidered once the year has four characters, and
            ' AutoSetEndYMD checks that length again itself.
            If (TxtSntuKknStrY.Text.Length = 4) Then
                AutoSetEndYMD()
                ' Focus moves on only when the user is typing in this box, so writes from Load or
                ' the auto-set routines do not move focus.
                If (TxtSntuKknStrY.Focused = True) Then
                    TxtSntuKknStrM.Focus()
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
    ''' Adjusts the end date boxes after the start date changes, so the period does not straddle
    ''' Kaikkknend_date. It acts only when the start has a four-character year and non-empty month
    ''' and day, and both start and end form existing dates; otherwise it leaves the boxes as typed.
    ''' </summary>
    Private Sub AutoSetEndYMD()
        Dim stdkknEndKJP As DateTime
        Dim methodName = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim common As New NichijouCommonPLayer
        Dim strY As String
        Dim endY As String
        Try
            ' Returns when AutoSetStartYMD is partway through its writes, so the start-box changes
            ' it makes do not bounce back into this routine.
            If (autoSetRunning = True) Then
                Exit Sub
            End If
            If (TxtSntuKknStrY.Text.Length = 4) AndAlso (TxtSntuKknStrM.Text.Length >= 1) AndAlso (TxtSntuKknStrD.Text.Length >= 1) Then
                ' 月日の入力チェック
                If (DateTimeUtils.CheckDateExist(TxtSntuKknStrY.Text, TxtSntuKknStrM.Text, TxtSntuKknStrD.Text) = False) Then
                    Exit Sub
                End If
                ' 月日の入力チェック
                If (DateTimeUtils.CheckDateExist(TxtSntuKknEndY.Text, TxtSntuKknEndM.Text, TxtSntuKknEndD.Text) = False) Then
                    Exit Sub
                End If
                ' Every exit above happens before this line, so none of them leaves the flag set.
                ' From here on, the flag is cleared at Phase2 or in the catch below.
                autoSetRunning = True
                'Sep 26 db change
                strY = String.Format("{0}/{1}/{2}", TxtSntuKknStrY.Text.PadLeft(4, "0"c), TxtSntuKknStrM.Text.PadLeft(2, "0"c), TxtSntuKknStrD.Text.PadLeft(2, "0"c))
                endY = String.Format("{0}/{1}/{2}", TxtSntuKknEndY.Text.PadLeft(4, "0"c), TxtSntuKknEndM.Text.PadLeft(2, "0"c), TxtSntuKknEndD.Text.PadLeft(2, "0"c))

                stdkknEndKJP = common.add3Month(_khnjhTbl.Kaikkknend_date.Value)
                ' First case: the start lies from Kaiszndksete_date up to Kaikkknend_date. If the
                ' end is past Kaikkknend_date, it is pulled back to Kaikkknend_date, keeping the
                ' whole period on or before it.
                If DateTime.Parse(strY).CompareTo(_khnjhTbl.Kaiszndksete_date) >= 0 Then        '[2014/5/28変更]
                    ' フロント IF 期首残高データわりつけのケース
                    ' 開始と終了をとりあえずジムの期末に設定する
                    If DateTime.Parse(strY).CompareTo(_khnjhTbl.Kaikkknend_date) <= 0 Then
                        If DateTime.Parse(endY).CompareTo(_khnjhTbl.Kaikkknend_date) > 0 Then
                            ' Each of these writes raises the end boxes' TextChanged, whose call
                            ' into AutoSetStartYMD returns at once because the flag is set. Month
                            ' and day are written once as is and once zero-padded.
                            TxtSntuKknEndY.Text = _khnjhTbl.Kaikkknend_date.Value.Year.ToString
                            TxtSntuKknEndM.Text = _khnjhTbl.Kaikkknend_date.Value.Month.ToString
                            TxtSntuKknEndM.Text = TxtSntuKknEndM.Text.PadLeft(2, "0"c)
                            TxtSntuKknEndD.Text = _khnjhTbl.Kaikkknend_date.Value.Day.ToString
                            TxtSntuKknEndD.Text = TxtSntuKknEndD.Text.PadLeft(2, "0"c)
                            GoTo Phase2
                        End If
                    End If
                End If

                'チェック項目  20110531
                If DateTime.Parse(strY).CompareTo(_khnjhTbl.Kaikkknend_date) > 0 Then
                    If DateTime.Parse(strY).CompareTo(stdkknEndKJP) <= 0 Then
                        ' 期首残高データの開始と終了がジムの期末をまたぐケース
                        If DateTime.Parse(endY).CompareTo(_khnjhTbl.Kaikkknend_date) <= 0 Then
                            TxtSntuKknEndY.Text = stdkknEndKJP.Year.ToString
                            TxtSntuKknEndM.Text = stdkknEndKJP.Month.ToString
                            TxtSntuKknEndM.Text = TxtSntuKknEndM.Text.PadLeft(2, "0"c)
                            ' DaysInMonth gives the last day of the bound's month, for example 30
                            ' for month 6, or 28 or 29 for month 2 depending on the year.
                            TxtSntuKknEndD.Text = DateTime.DaysInMonth(stdkknEndKJP.Year, stdkknEndKJP.Month).ToString
                            TxtSntuKknEndD.Text = TxtSntuKknEndD.Text.PadLeft(2, "0"c)
                        End If
                        ' Whether or not the end moved, nothing further runs. A start outside both
                        ' ranges falls through to Phase2 with no change.
                        GoTo Phase2
                    End If
                End If

Phase2:
                autoSetRunning = False
            Else
            End If
        Catch ex As Exception
            ' Clears the flag before reporting, so a failed parse does not make every later
            ' auto-set call return at once.
            autoSetRunning = False
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub


    ''' <summary>選択期間(開始)月入力時の処理</summary>
    ''' <param name="sender">イベントの送り元</param>
    ''' <param name="e">イベントデータを格納しているクラス</param>
    ''' <remarks></remarks>
    Private Sub TxtSntuKknStrM_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSntuKknStrM.TextChanged
        Dim methodName = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            'M->MM
            TxtSntuKknStrM.Text = DateTimeCommon.CovertMonth(TxtSntuKknStrM.Text.ToString())
            ' Unlike the year box, any non-empty month triggers AutoSetEndYMD, where the
            ' four-character year check still decides whether anything happens.
            If (TxtSntuKknStrM.Text.Length > 0) Then
                AutoSetEndYMD()
            End If
            ' Focus moves to the day box only at two characters, so a single character leaves
            ' focus here.
            If (TxtSntuKknStrM.Text.Length = 2) Then
                If (TxtSntuKknStrM.Focused = True) Then
                    TxtSntuKknStrD.Focus()
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ' ''' <summary>選択期間(開始)日入力時の処理</summary>
    ' ''' <param name="sender">イベントの送り元</param>
    ' ''' <param name="e">イベントデータを格納しているクラス</param>
    ' ''' <remarks></remarks>
    Private Sub TxtSntuKknStrD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSntuKknStrD.TextChanged
        Dim methodName = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' D->DD
            TxtSntuKknStrD.Text = DateTimeCommon.CovertDay(TxtSntuKknStrD.Text.ToString())
            If (TxtSntuKknStrD.Text.Length > 0) Then
                AutoSetEndYMD()
            End If
            ' A two-character day sends focus on to the end year box, continuing left-to-right
            ' entry.
            If (TxtSntuKknStrD.Text.Length = 2) Then
                If (TxtSntuKknStrD.Focused = True) Then
                    TxtSntuKknEndY.Focus()
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub


    ' ''' <summary>選択期間(終了)年入力時の処理</summary>
    ' ''' <param name="sender">イベントの送り元</param>
    ' ''' <param name="e">イベントデータを格納しているクラス</param>
    ' ''' <remarks></remarks>
    Private Sub TxtSntuKknEndY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSntuKknEndY.TextChanged
        Dim methodName = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            'FY->FYY
            TxtSntuKknEndY.Text = DateTimeCommon.CovertYear(TxtSntuKknEndY.Text.ToString())
            ' The end side mirrors the start side: a four-character end year hands off to
            ' AutoSetStartYMD.
            If (TxtSntuKknEndY.Text.Length = 4) Then
                AutoSetStartYMD()
                If (TxtSntuKknEndY.Focused = True) Then
                    TxtSntuKknEndM.Focus()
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
    ''' Mirror of AutoSetEndYMD for edits to the end date; it moves the start date boxes so the
    ''' period falls on one side of Kaikkknend_date. The same preconditions apply with the roles
    ''' swapped, and the same autoSetRunning flag is set before any write and cleared at Phase2 or
    ''' in the catch.
    ''' </summary>
    Private Sub AutoSetStartYMD()
        Dim stdkknEndKJP As DateTime
        Dim methodName = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim common As New NichijouCommonPLayer
        Dim strY As String
        Dim endY As String
        Try
            ' Returns when AutoSetEndYMD is partway through its writes, which is the usual way its
            ' end-box changes reach this routine.
            If (autoSetRunning = True) Then
                Exit Sub
            End If
            If (TxtSntuKknEndY.Text.Length = 4) AndAlso (TxtSntuKknEndM.Text.Length >= 1) AndAlso (TxtSntuKknEndD.Text.Length >= 1) Then
                ' 月日の入力チェック
                If (DateTimeUtils.CheckDateExist(TxtSntuKknEndY.Text, TxtSntuKknEndM.Text, TxtSntuKknEndD.Text) = False) Then
                    Exit Sub
                End If
                ' 月日の入力チェック
                If (DateTimeUtils.CheckDateExist(TxtSntuKknStrY.Text, TxtSntuKknStrM.Text, TxtSntuKknStrD.Text) = False) Then
                    Exit Sub
                End If
                autoSetRunning = True
                'Sep 26 db change
                endY = String.Format("{0}/{1}/{2}", TxtSntuKknEndY.Text.PadLeft(4, "0"c), TxtSntuKknEndM.Text.PadLeft(2, "0"c), TxtSntuKknEndD.Text.PadLeft(2, "0"c))
                strY = String.Format("{0}/{1}/{2}", TxtSntuKknStrY.Text.PadLeft(4, "0"c), TxtSntuKknStrM.Text.PadLeft(2, "0"c), TxtSntuKknStrD.Text.PadLeft(2, "0"c))
                stdkknEndKJP = common.add3Month(_khnjhTbl.Kaikkknend_date.Value)



                ' First case: the end lies from Kaiszndksete_date up to Kaikkknend_date while the
                ' start is after Kaikkknend_date. The start jumps back to Kaiszndksete_date, not
                ' to a date near the end.
                If DateTime.Parse(endY).CompareTo(_khnjhTbl.Kaiszndksete_date) >= 0 Then        '[2014/5/28変更]
                    ' フロント IF 期首残高データわりつけのケース

                    ' 開始と終了をとりあえずジムの期末に設定する
                    If DateTime.Parse(endY).CompareTo(_khnjhTbl.Kaikkknend_date) <= 0 Then
                        If DateTime.Parse(strY).CompareTo(_khnjhTbl.Kaikkknend_date) > 0 Then
                            TxtSntuKknStrY.Text = _khnjhTbl.Kaiszndksete_date.Value.Year.ToString
                            TxtSntuKknStrM.Text = _khnjhTbl.Kaiszndksete_date.Value.Month.ToString
                            TxtSntuKknStrM.Text = TxtSntuKknStrM.Text.PadLeft(2, "0"c)
                            TxtSntuKknStrD.Text = _khnjhTbl.Kaiszndksete_date.Value.Day.ToString
                            TxtSntuKknStrD.Text = TxtSntuKknStrD.Text.PadLeft(2, "0"c)
                            GoTo Phase2
                        End If
                    End If
                End If

                ' Second case: the end lies after Kaikkknend_date up to the add3Month bound while
                ' the start is on or before Kaikkknend_date. The start moves forward past
                ' Kaikkknend_date.
                If DateTime.Parse(endY).CompareTo(_khnjhTbl.Kaikkknend_date) > 0 Then
                    If DateTime.Parse(endY).CompareTo(stdkknEndKJP) <= 0 Then
                        '' 期首残高データの開始と終了がジムの期末をまたぐケース
                        If DateTime.Parse(strY).CompareTo(_khnjhTbl.Kaikkknend_date) <= 0 Then
                            ' The bound variable is reused to hold the day after Kaikkknend_date.
                            ' AddDays rolls over month and year, so day 31 of month 12 becomes
                            ' month 01, day 01 of the following year.
                            stdkknEndKJP = _khnjhTbl.Kaikkknend_date.Value.AddDays(1)
                            TxtSntuKknStrY.Text = stdkknEndKJP.Year.ToString
                            TxtSntuKknStrM.Text = stdkknEndKJP.Month.ToString
                            TxtSntuKknStrM.Text = TxtSntuKknStrM.Text.PadLeft(2, "0"c)
                            TxtSntuKknStrD.Text = stdkknEndKJP.Day.ToString
                            TxtSntuKknStrD.Text = TxtSntuKknStrD.Text.PadLeft(2, "0"c)
                        End If
                        GoTo Phase2
                    End If
                End If
Phase2:
                ' Clears the flag for every path that reached the writes.
                autoSetRunning = False
            Else
            End If
        Catch ex As Exception
            ' Clears the flag before reporting, so one failure does not block later auto-set
            ' calls.
            autoSetRunning = False
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ' ''' <summary>選択期間(終了)月入力時の処理</summary>
    ' ''' <param name="sender">イベントの送り元</param>
    ' ''' <param name="e">イベントデータを格納しているクラス</param>
    ' ''' <remarks></remarks>
    Private Sub TxtSntuKknEndM_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSntuKknEndM.TextChanged
        Dim methodName = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            'M->MM
            TxtSntuKknEndM.Text = DateTimeCommon.CovertMonth(TxtSntuKknEndM.Text.ToString())
            ' Any non-empty month triggers AutoSetStartYMD, which still requires a four-character
            ' end year.
            If (TxtSntuKknEndM.Text.Length > 0) Then
                AutoSetStartYMD()
            End If
            If (TxtSntuKknEndM.Text.Length = 2) Then
                If (TxtSntuKknEndM.Focused = True) Then
                    TxtSntuKknEndD.Focus()
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ' ''' <summary>選択期間(終了)日入力時の処理</summary>
    ' ''' <param name="sender">イベントの送り元</param>
    ' ''' <param name="e">イベントデータを格納しているクラス</param>
    ' ''' <remarks></remarks>
    Private Sub TxtSntuKknEndD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSntuKknEndD.TextChanged
        Dim methodName = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            'D->DD
            TxtSntuKknEndD.Text = DateTimeCommon.CovertDay(TxtSntuKknEndD.Text.ToString())
            If (TxtSntuKknEndD.Text.Length > 0) Then
                AutoSetStartYMD()
            End If
            If (TxtSntuKknEndD.Text.Length = 2) Then
                If (TxtSntuKknEndD.Focused = True) Then
                    ' Focus goes to the combo box. When _gymKbn is 1 the combo box is hidden and
                    ' cannot take focus.
                    CmbKsnSriswk.Focus()
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>期間選択ESCボタンクリック処理</summary>
    ''' <param name="sender">イベントの送り元</param>
    ''' <param name="e">イベントデータを格納しているクラス</param>
    ''' <remarks></remarks>
    Private Sub BtnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEsc.Click
        Dim methodName = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            'セッションから削除
            BRASession.RemoveAttribute("NCJ.NCJ_IF_GymKbn")
            ' Removing the period keys, along with the flag and selection keys, leaves no
            ' confirmed dates in session, which is how this exit differs from BtnEnter's.
            BRASession.RemoveAttribute("NCJ.IF_SetKknStrDate")
            BRASession.RemoveAttribute("NCJ.IF_SetKknEndDate")
            BRASession.RemoveAttribute("NCJ.IF_SelKsnSriswk")


            Me.Close()
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>期間選択日テキスト全選択</summary>
    ''' <param name="sender">イベントの送り元</param>
    ''' <param name="e">イベントデータを格納しているクラス</param>
    ''' <remarks></remarks>
    Private Sub TxtDateSelectAll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TxtSntuKknStrD.Click, TxtSntuKknStrD.GotFocus, TxtSntuKknStrM.Click, TxtSntuKknStrM.GotFocus, _
        TxtSntuKknStrY.Click, TxtSntuKknStrY.GotFocus, TxtSntuKknEndD.Click, TxtSntuKknEndD.GotFocus, TxtSntuKknEndM.Click, _
        TxtSntuKknEndM.GotFocus, TxtSntuKknEndY.Click, TxtSntuKknEndY.GotFocus
        Dim methodName = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Works on ActiveControl rather than sender. One handler serves Click and GotFocus of
            ' all six date boxes, so clicking or tabbing into a box selects its whole text and
            ' typing replaces it.
            If (TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox) Then
                TryCast(Me.ActiveControl, TextBox).SelectAll()
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

End Class
End Namespace
