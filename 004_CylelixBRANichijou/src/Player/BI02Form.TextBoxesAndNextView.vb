' These are the event handlers and helpers for the menu-style journal entry screen. The date,
' amount and summary boxes clean up what is typed, move focus forward once a box is full, and keep
' the voucher-number label in step with the entered date. The Shown handler sets the starting
' layout, with only the date panel visible and focus in the day box. ShowNextView fills row 0 of
' TblMenuNyryList and moves _state to money entry. CheckOnBtnJireiSetteiClick validates that row
' against the template list held in the session. The handlers share _focus, _state, _krKbn/_ksKbn
' and _khnjhTbl, and most of them log START/END and route any exception to BRAExceptionHandler.
Imports System.Reflection
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Common.NCJConst
Imports Cylelix.BRA.Nichijou.Common.DateTimeCommon

Namespace Player
Partial Public Class BI02Form
    Inherits BRABusinessBaseForm

    ''' <summary>
    ''' 金額項目 変更された場合
    ''' </summary>
    Private Sub TxtMoney_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtMoney.TextChanged
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' Assigning a text that differs from the current one raises TextChanged again, so this
            ' handler runs a second time on the converted value. Because any exception is caught
            ' here, logged as ZZM499E and handed to BRAExceptionHandler, bad input does not escape
            ' the event.
            Me.TxtMoney.Text = CovertNumeric(Me.TxtMoney.Text)

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' 金額項目のキーアップ。値入力後、自動的に次の項目へ移動
    ''' </summary>
    Private Sub TxtMoney_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtMoney.KeyUp
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' KeyUp fires for every released key, arrows and Shift included, so once the box is
            ' full any key release moves on. SendKeys queues a Tab, so the target is the next
            ' control in tab order, not a named control.
            If Me.TxtMoney.Text.Length >= Me.TxtMoney.MaxLength Then
                SendKeys.Send("{TAB}")
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 個別項目の表示設定
    ''' </summary>
    Private Sub SetDnpyBng()

        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name
        ' Only add3Month is used from this object, to get the upper bound of the next-year window
        ' below.
        Dim depcn As New NichijouCommonPLayer

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            Dim menuDate As Date = Nothing
            Dim nyukinDateDay As String
            Dim nyukinDateMonth As String
            Dim nyukinDateYear As String

            nyukinDateYear = NXStringUtil.Trim(Me.TxtMenuYear.Text)
            nyukinDateMonth = NXStringUtil.Trim(Me.TxtMenuMonth.Text)
            nyukinDateDay = NXStringUtil.Trim(Me.TxtMenuDay.Text)
            '入力チェックがNGの場合は何もしない(メニュー通常画面の場合のみ)
            If "".Equals(nyukinDateYear) OrElse "".Equals(nyukinDateMonth) OrElse "".Equals(nyukinDateDay) _
            OrElse Not DateTimeUtils.CheckDateExist(nyukinDateYear, nyukinDateMonth, nyukinDateDay) Then
                Return
            End If

            menuDate = FormatDate(nyukinDateYear, nyukinDateMonth, nyukinDateDay)
            Dim kariKataKigyoZei As String = ""
            ' The reduced-rate marker is added only when the Tndshhiz_flg flag is on. The debit
            ' tax code is checked first and the credit code only if the debit one is not reduced,
            ' so the prefix is at most one "軽".
            If (Me._khnjhTbl.Tndshhiz_flg = True) Then
                '借方軽減判定：日商判定フラグがONの場合
                If Not IsNothing(Me._karikataZeikubunCode) AndAlso ZeikubunCode.Check軽減(Me._karikataZeikubunCode.SelectedRow.Code.IDNumber) Then
                    kariKataKigyoZei = "軽"
                    '貸方軽減判定：日商判定フラグがONの場合
                ElseIf Not IsNothing(Me._kashikataZeikubunCode) AndAlso ZeikubunCode.Check軽減(Me._kashikataZeikubunCode.SelectedRow.Code.IDNumber) Then
                    kariKataKigyoZei = "軽"
                End If
            End If

            ' Both ends of the period are inclusive. With serial Dnpysiban_no 123 and a reduced
            ' debit code, a date inside the period gives "伝票番号：軽123".
            If menuDate >= Me._khnjhTbl.Kaiszndksete_date AndAlso menuDate <= Me._khnjhTbl.Kaikkknend_date Then
                Me.LblDnpyBng.Text = "伝票番号：" & kariKataKigyoZei & Me._khnjhTbl.Dnpysiban_no
            ElseIf menuDate > Me._khnjhTbl.Kaikkknend_date Then
                ' Dates after the period end, up to and including add3Month of that end, show the
                ' next-year serial Dnpysiban_jnd_no. Dates before the period start, or past this
                ' window, leave the label unchanged.
                If menuDate <= depcn.add3Month(Me._khnjhTbl.Kaikkknend_date.Value) Then
                    Me.LblDnpyBng.Text = "伝票番号：" & kariKataKigyoZei & Me._khnjhTbl.Dnpysiban_jnd_no
                End If
            End If

        Catch ex As Exception
            ' Exceptions are passed to the caller, and the year/month/day TextChanged handlers log
            ' them and show them through BRAExceptionHandler.
            Throw ex
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 年テキストのフォーカス取得時、内容を全選択する。
    ''' </summary>
    Private Sub TxtMenuYear_Enter(sender As System.Object, e As System.EventArgs) Handles TxtMenuYear.Enter
        ' Selecting all lets a new entry replace the old one instead of appending to it. This
        ' matters because reaching MaxLength moves focus on.
        Me.TxtMenuYear.SelectAll()
    End Sub

    ''' <summary>
    ''' 年テキストの値が変更された時
    ''' </summary>
    Private Sub TxtMenuYear_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtMenuYear.TextChanged
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' The conversion runs before SetDnpyBng so the label is built from the normalised
            ' year. Since the assignment can re-raise TextChanged, SetDnpyBng may run twice for
            ' one keystroke.
            TxtMenuYear.Text = DateTimeCommon.CovertYear(TxtMenuYear.Text)

            SetDnpyBng()

            ' Focus advances only when the length equals MaxLength exactly. The month box below
            ' uses >=.
            If TxtMenuYear.Text.Length = TxtMenuYear.MaxLength Then
                TxtMenuMonth.Focus()
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 月テキストのフォーカス取得時、内容を全選択する。
    ''' </summary>
    Private Sub TxtMenuMonth_Enter(sender As System.Object, e As System.EventArgs) Handles TxtMenuMonth.Enter
        Me.TxtMenuMonth.SelectAll()
    End Sub

    ''' <summary>
    ''' 月テキストの値が変更された時
    ''' </summary>
    Private Sub TxtMenuMonth_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtMenuMonth.TextChanged
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            TxtMenuMonth.Text = DateTimeCommon.CovertMonth(TxtMenuMonth.Text)

            SetDnpyBng()

            ' A full month moves focus to the day box, completing the chain year → month → day →
            ' Next button.
            If TxtMenuMonth.Text.Length >= TxtMenuMonth.MaxLength Then
                TxtMenuDay.Focus()
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 日テキストのフォーカス取得時、内容を全選択する。
    ''' </summary>
    Private Sub TxtMenuDay_Enter(sender As System.Object, e As System.EventArgs) Handles TxtMenuDay.Enter
        Me.TxtMenuDay.SelectAll()
    End Sub

    ''' <summary>
    ''' 日テキストの値が変更された時
    ''' </summary>
    Private Sub TxtMenuDay_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtMenuDay.TextChanged
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            TxtMenuDay.Text = DateTimeCommon.CovertDay(TxtMenuDay.Text)

            SetDnpyBng()

            ' A complete day moves focus to BtnMenuNext. Enter in the day box also reaches
            ' BtnMenuNext_Click through the shared KeyDown handler.
            If TxtMenuDay.Text.Length = TxtMenuDay.MaxLength Then
                BtnMenuNext.Focus()
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtSummary_Enter(sender As System.Object, e As System.EventArgs) Handles TxtSummary.Enter
        Me.TxtSummary.SelectAll()
    End Sub

    ''' <summary>
    ''' F9 is enabled whenever the summary box has focus. F8 is enabled only if the summary holds
    ''' non-blank text, so spaces alone leave it off.
    ''' </summary>
    Private Sub TxtSummary_GotFocus(sender As Object, e As EventArgs) Handles TxtSummary.GotFocus

        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            BtnF9.Enabled = True
            If NXStringUtil.Trim(Me.TxtSummary.Text) <> "" Then
                Me.BtnF8.Enabled = True
            Else
                Me.BtnF8.Enabled = False
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    Private Sub TxtSummary_LostFocus(sender As Object, e As EventArgs) Handles TxtSummary.LostFocus

        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            ' Together with GotFocus, this keeps F8 and F9 usable only while the summary box has
            ' focus.
            BtnF9.Enabled = False
            Me.BtnF8.Enabled = False

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 摘要の値が変更された時
    ''' </summary>
    Private Sub TxtSummary_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtSummary.TextChanged
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            ' F8 follows the trimmed content on every edit, matching the rule used in GotFocus.
            If Not NXStringUtil.Trim(TxtSummary.Text) = "" Then
                Me.BtnF8.Enabled = True
            Else
                Me.BtnF8.Enabled = False
            End If
            ' A summary of MaxLength characters that are all spaces does not move focus, because
            ' the trimmed text must be non-empty.
            If Me.TxtSummary.Text.Length = TxtSummary.MaxLength AndAlso Not "".Equals(NXStringUtil.Trim(Me.TxtSummary.Text)) Then
                BtnMenuNext.Focus()
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 表示時イベント 
    ''' </summary>
    Private Sub BI02Form_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown

        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' The MultiRow is resized before the panels are positioned, once the form has its
            ' shown size.
            BRACommonPlayer.ResizeMultiRow(TblMenuNyryList)

            Dim screenWidth As Integer
            screenWidth = Me.Size.Width

            ' The division gives a Double that is converted to Integer with round-half-to-even. A
            ' width of 1025 and a panel of 600 give 212.5, which becomes x = 212. Both panels are
            ' placed at y = 185.
            Me.PnlMenu.Location = New Point((screenWidth - Me.PnlMenu.Size.Width) / 2, 185)
            Me.PnlConfirm.Location = New Point((Me.Size.Width - Me.PnlConfirm.Size.Width) / 2, 185)

            '初期表示の設定
            Me.Dock = DockStyle.Fill
            ' At start, only the menu panel and its date entry are shown. The confirm panel, the
            ' menu/money/summary groups, the top/middle/bottom labels and the Prev button stay
            ' hidden until later steps reveal them.
            Me.PnlMenu.Visible = True
            Me.PnlConfirm.Visible = False
            Me.GrpMenu.Visible = False
            Me.GrpMoney.Visible = False
            Me.GrpSummary.Visible = False

            Me.LblMenuBottom.Visible = False

            Me.PnlDate.Visible = True
            Me.LblMenuTop.Visible = False
            Me.LblMenuMiddle.Visible = False

            Me.BtnMenuPrev.Visible = False

            ' Focus starts in the day box, so the day is usually entered first. The year and month
            ' boxes are reached by moving focus to them.
            Me.TxtMenuDay.Focus()

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 「借方科目」、「貸方科目」に該当科目が選択されているか、確認する。
    ''' </summary>
    Private Function CheckSelectedKamoku(ByVal trhkNyList As List(Of T005_mnnyryk)) As Boolean

        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name
        ' Assigning to the function name sets the default result, so the function returns True
        ' when neither branch rejects the code.
        CheckSelectedKamoku = True

        ' Because of ElseIf, the credit code is checked only when the debit side does not report
        ' 1. Only the first entry of the list is inspected, and the list must not be empty when a
        ' branch applies.
        If CheckKmkSame(trhkNyList, 1) = 1 Then
            If Not CheckKmkCd(trhkNyList(0).Krkt_kmk_cd) Then
                BRAMsgBox.Show(Me, "BIM002E", "該当科目")
                Return False
            End If
        ElseIf CheckKmkSame(trhkNyList, 2) = 1 Then
            If Not CheckKmkCd(trhkNyList(0).Kskt_kmk_cd) Then
                BRAMsgBox.Show(Me, "BIM002E", "該当科目")
                Return False
            End If
        End If
    End Function

    ''' <summary>
    '''   次の画面の表示を行う。
    ''' </summary>
    Private Sub ShowNextView(ByVal trhkNyList As List(Of T005_mnnyryk))
        ' Only row 0 of TblMenuNyryList is filled, with the debit and credit codes from the first
        ' list entry.
        Me.TblMenuNyryList.Rows(0).Cells("CmcKrktKmkCd").Value = trhkNyList(0).Krkt_kmk_cd

        ' When GetKmkMei returns Nothing, the name cell gets an empty string instead of being left
        ' without a value.
        If GetKmkMei(trhkNyList(0).Krkt_kmk_cd) Is Nothing Then
            Me.TblMenuNyryList.Rows(0).Cells("LbcKrktKmkMei").Value = ""
        Else
            Me.TblMenuNyryList.Rows(0).Cells("LbcKrktKmkMei").Value = GetKmkMei(trhkNyList(0).Krkt_kmk_cd)
        End If

        Me.TblMenuNyryList.Rows(0).Cells("CmcKsktKmkCd").Value = trhkNyList(0).Kskt_kmk_cd

        If GetKmkMei(trhkNyList(0).Kskt_kmk_cd) Is Nothing Then
            Me.TblMenuNyryList.Rows(0).Cells("LbcKsktKmkMei").Value = ""
        Else
            Me.TblMenuNyryList.Rows(0).Cells("LbcKsktKmkMei").Value = GetKmkMei(trhkNyList(0).Kskt_kmk_cd)
        End If

        ' If the debit account has sub-accounts (GetHjKmkUmuKbn = 1), the sub-account list is
        ' prepared for side 1. _krKbn/_ksKbn record that the debit side is the one being handled.
        If CheckKmkSame(trhkNyList, 1) = 1 Then
            If GetHjKmkUmuKbn(trhkNyList(0).Krkt_kmk_cd) = 1 Then
                _state = NCJ_MENU_STATE.TRHK_HJKMK
                _krKbn(0) = 1
                _ksKbn(0) = 0
                UpdateTblTrhkHjKmkList(1, 2)
            End If
        End If

        ' This check runs even when the debit branch above ran. If both sides qualify, the
        ' credit-side flags set here are the ones that remain.
        If CheckKmkSame(trhkNyList, 2) = 1 Then
            If GetHjKmkUmuKbn(trhkNyList(0).Kskt_kmk_cd) = 1 Then
                _state = NCJ_MENU_STATE.TRHK_HJKMK
                _ksKbn(0) = 1
                _krKbn(0) = 0
                UpdateTblTrhkHjKmkList(2, 2)
            End If
        End If

        ' This runs after any sub-account update above, so on every path the method leaves _state
        ' at MONEY and shows the money group.
        _state = NCJ_MENU_STATE.MONEY
        UpdateGrpMoney(7)
    End Sub
    ''' <summary>
    ''' MultiRow「取引入力一覧」クリック時
    ''' </summary>
    Private Sub TblMenuNyryList_Click(sender As Object, e As EventArgs) Handles TblMenuNyryList.Click
        ' A click on the list sends focus back to whichever input is visible, in the order amount,
        ' then summary, then date.
        If TxtMoney.Visible = True Then
            TxtMoney.Focus()
        ElseIf TxtSummary.Visible = True Then
            TxtSummary.Focus()
        ElseIf TxtMenuYear.Visible = True Then
            ' _focus holds the date box that last lost focus, so the user returns to the part they
            ' were editing. Before any of them has been left, the day box is used.
            If _focus Is Nothing Then
                TxtMenuDay.Focus()
            Else
                _focus.Focus()
            End If

        End If
    End Sub
    ''' <summary>
    ''' 年テキストからフォーカスが離れた時
    ''' </summary>
    Private Sub TxtMenuYear_Leave(sender As Object, e As EventArgs) Handles TxtMenuYear.Leave
        ' The three Leave handlers keep _focus pointing at the last date box left, for use by
        ' TblMenuNyryList_Click.
        _focus = TxtMenuYear
    End Sub
    ''' <summary>
    ''' 月テキストからフォーカスが離れた時
    ''' </summary>
    Private Sub TxtMenuMonth_Leave(sender As Object, e As EventArgs) Handles TxtMenuMonth.Leave
        _focus = TxtMenuMonth
    End Sub
    ''' <summary>
    ''' 日テキストからフォーカスが離れた時
    ''' </summary>
    Private Sub TxtMenuDay_Leave(sender As Object, e As EventArgs) Handles TxtMenuDay.Leave
        _focus = TxtMenuDay
    End Sub
    ''' <summary>
    ''' MultiRow「取引入力一覧」でキーを押した時
    ''' </summary>
    Private Sub TblTrhkBrList_KeyDown(sender As Object, e As KeyEventArgs) Handles _
    TblMenuNyryList.KeyDown, TxtMoney.KeyDown, _
    TxtMenuDay.KeyDown, TxtSummary.KeyDown, _
    TblTrhkDtlHjKmkList.KeyDown, TblTrhkNyList.KeyDown, TblKrktzKbnList.KeyDown, TblKsktzKbnList.KeyDown, _
    TblTrhkHjKmkList.KeyDown, TblTrhkDtlList.KeyDown, TblTrhkBrList.KeyDown
        ' In every listed control, Enter acts like the Next button. The year and month boxes are
        ' not in the Handles list, so Enter there is not routed here.
        If e.KeyCode = Keys.Enter Then
            BtnMenuNext_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' エラーチェック
    ''' </summary>
    Private Function CheckOnBtnJireiSetteiClick() As Boolean
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name
        Dim depcn As New NichijouCommonPLayer

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            Dim swkjrTblList As List(Of T003_swkjr)
            ' The template list is read from the session under the key "NCJ.NCJ_IF_SwkjrTbl", and
            ' each filter below narrows it step by step.
            swkjrTblList = BRASession.GetAttribute("NCJ.NCJ_IF_SwkjrTbl")
            Dim krktKmkCd As String
            Dim krktHjKmkCd As String
            Dim ksktHjKmkCd As String
            Dim ksktKmkCd As String
            Dim krktZeiKbn As ZeikubunCode
            Dim ksktZeiKbn As ZeikubunCode
            Dim summary As String

            krktKmkCd = NXStringUtil.Trim(Me.TblMenuNyryList.Rows(0).Cells("CmcKrktKmkCd").Value)
            krktHjKmkCd = NXStringUtil.Trim(Me.TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkCd").Value)
            ksktHjKmkCd = NXStringUtil.Trim(Me.TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkCd").Value)
            ksktKmkCd = NXStringUtil.Trim(Me.TblMenuNyryList.Rows(0).Cells("CmcKsktKmkCd").Value)

            ' A missing debit or missing credit account gives the same message, AZM007E.
            If "".Equals(krktKmkCd) Then
                BRAMsgBox.Show(Me, "AZM007E")
                Return False

            ElseIf "".Equals(ksktKmkCd) Then
                BRAMsgBox.Show(Me, "AZM007E")
                Return False

            End If

            ' Identical accounts are rejected only if the sub-accounts also match. The same
            ' account with different sub-accounts passes.
            If krktKmkCd.Equals(ksktKmkCd) AndAlso krktHjKmkCd.Equals(ksktHjKmkCd) Then
                'エラーアラート出力(AZM031E) 借方・貸方の勘定科目及び補助科目が同一です
                BRAMsgBox.Show(Me, "AZM031E", "")
                Return False
            End If
            ' An empty DisplayItem means no tax classification was chosen, and the later tax
            ' filters then look for templates with a missing tax code.
            Dim KRkzKbn = TryCast(Me.TblMenuNyryList.Rows(0).Cells("LbcKkrktZKbn").Value, DisplayItem(Of ZeikubunCode))
            If KRkzKbn.IsEmpty Then
                krktZeiKbn = Nothing
            Else
                krktZeiKbn = KRkzKbn.Value
            End If

            Dim KSkzKbn = TryCast(Me.TblMenuNyryList.Rows(0).Cells("LbcKsktZKbn").Value, DisplayItem(Of ZeikubunCode))
            If KSkzKbn.IsEmpty Then
                ksktZeiKbn = Nothing
            Else
                ksktZeiKbn = KSkzKbn.Value
            End If

            ' The cell's edited display text is used, so a value being typed counts as well.
            summary = ConverNullToEmpty(Me.TblMenuNyryList.Rows(0).Cells("LbcSummary").EditedFormattedValue)
            Dim strittTbl2 As List(Of T003_swkjr)

            ' Only the entered debit code is matched, but against all four account columns. A
            ' template whose credit column holds that code also passes. The credit code is used
            ' only in the checks above.
            strittTbl2 = (From T3Rec In swkjrTblList
                           Where T3Rec.Krkt_kmk_cd.Equals(krktKmkCd) OrElse T3Rec.Ksit_kmk_cd.Equals(krktKmkCd) _
               OrElse T3Rec.Kskt_kmk_cd.Equals(krktKmkCd) OrElse T3Rec.Ssit_kmk_cd.Equals(krktKmkCd)).ToList()

            ' With a debit tax code, a template passes if any of its four tax columns equals it.
            ' Without one, a template passes if any of those columns is Nothing.
            If Not krktZeiKbn Is Nothing Then
                strittTbl2 = (From T3Rec In strittTbl2
                              Where krktZeiKbn.Equals(T3Rec.Krkt_zeikbn_cd) OrElse krktZeiKbn.Equals(T3Rec.Ksit_zeikbn_cd) _
               OrElse krktZeiKbn.Equals(T3Rec.Kskt_zeikbn_cd) OrElse krktZeiKbn.Equals(T3Rec.Ssit_zeikbn_cd)).ToList()
            Else
                strittTbl2 = (From T3Rec In strittTbl2
                              Where T3Rec.Krkt_zeikbn_cd Is Nothing _
                                OrElse T3Rec.Ksit_zeikbn_cd Is Nothing _
                                OrElse T3Rec.Kskt_zeikbn_cd Is Nothing _
                                OrElse T3Rec.Ssit_zeikbn_cd Is Nothing).ToList()
            End If
            ' The debit sub-account may appear on either side of the template, so the side is not
            ' checked.
            If Not "".Equals(krktHjKmkCd) Then
                strittTbl2 = (From T3Rec In strittTbl2
                              Where T3Rec.Krkt_hjkmk_cd.Equals(krktHjKmkCd) OrElse T3Rec.Kskt_hjkmk_cd.Equals(krktHjKmkCd)).ToList()
            Else
                ' An empty sub-account matches templates whose debit or credit sub-account is blank
                ' (three spaces, as the code columns hand it back).
                strittTbl2 = (From T3Rec In strittTbl2
                              Where Trim(T3Rec.Krkt_hjkmk_cd).Equals("") OrElse Trim(T3Rec.Kskt_hjkmk_cd).Equals("")).ToList()
            End If
            ' The summary must match Tkyk exactly, and a blank summary matches only templates with
            ' an empty Tkyk.
            If Not "".Equals(summary) Then
                strittTbl2 = (From T3Rec In strittTbl2
                              Where T3Rec.Tkyk.Equals(summary)).ToList()
            Else
                strittTbl2 = (From T3Rec In strittTbl2
                              Where T3Rec.Tkyk.Equals("")).ToList()
            End If

            ' The credit sub-account is matched the same way as the debit one, against either side
            ' of the template.
            If Not "".Equals(ksktHjKmkCd) Then
                strittTbl2 = (From T3Rec In strittTbl2
                              Where T3Rec.Krkt_hjkmk_cd.Equals(ksktHjKmkCd) OrElse T3Rec.Kskt_hjkmk_cd.Equals(ksktHjKmkCd)).ToList()
            Else
                strittTbl2 = (From T3Rec In strittTbl2
                              Where Trim(T3Rec.Krkt_hjkmk_cd).Equals("") OrElse Trim(T3Rec.Kskt_hjkmk_cd).Equals("")).ToList()
            End If
            ' The credit tax code is compared only with the Krkt and Kskt tax columns, not with
            ' all four.
            If Not ksktZeiKbn Is Nothing Then
                strittTbl2 = (From T3Rec In strittTbl2
                              Where ksktZeiKbn.Equals(T3Rec.Krkt_zeikbn_cd) OrElse ksktZeiKbn.Equals(T3Rec.Kskt_zeikbn_cd)).ToList()
            Else
                strittTbl2 = (From T3Rec In strittTbl2
                              Where T3Rec.Krkt_zeikbn_cd Is Nothing OrElse T3Rec.Kskt_zeikbn_cd Is Nothing).ToList()
            End If

            ' Any template left after every filter means an equivalent one already exists. The
            ' warning AZM008W is shown and registration is refused.
            If strittTbl2.Count > 0 Then
                'エラーアラート出力(AZM008W) 仕訳データには仕訳T３から仕訳を作成されます。
                BRAMsgBox.Show(Me, "AZM008W")
                Return False
            End If

            Return True

        Catch ex As Exception
            ' Exceptions are passed on to the caller unchanged, after the Finally block writes the
            ' END log.
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)

        End Try
    End Function
End Class
End Namespace
