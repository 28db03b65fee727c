' Handles the back, confirm and cancel buttons of a step-by-step journal-entry menu, plus
' formatting of the amount box. The current step is held in _state. The back button reads _groupId
' at an index fixed for that step, and the value there decides which earlier step to return to;
' that step's list is redrawn and its remembered row reselected. Confirm builds one T001_swk
' record from row 0 of TblMenuNyryList and the entered date, increments a sequence counter on
' _khnjhTbl, passes both to BI02Flayer.UpdateMenuInput and resets the form to the date step, while
' cancel returns to the summary step. The amount box drops its thousands separators while focused
' and gets them back when focus leaves.
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
Partial Public Class BI02Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

    '「前へ戻る」ボタン押下
    Private Sub BtnMenuPrev_Click(sender As Object, e As EventArgs) Handles BtnMenuPrev.Click

        Dim funcNm As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' isZeiRitu starts True and is written to BtnZeikuritsu.Enabled after the branches, so the
        ' tax-rate button ends up enabled unless a branch clears it. Only a return from SUMMARY,
        ' or a return from KSKTZ_KBN to KRKTZ_KBN, clears it.
        Dim isZeiRitu As Boolean = True

        Try
            _logger.WriteInfoLog(funcNm, "METHOD_START", Nothing, Nothing)
            ' Each branch handles one current step and reads _groupId at an index fixed for it:
            ' SUMMARY reads 9, KSKTZ_KBN reads 8, MONEY reads 6, TRHK_DTL_HJKMK reads 5, TRHK_DTL
            ' reads 4 and TRHK_HJKMK reads 3. If the value matches none of the listed cases,
            ' _state stays as it was and only the tax-rate button is updated.
            If _state = NCJConst.NCJ_MENU_STATE.SUMMARY Then
                '税率ボタンのenabled制御(押下不可)
                isZeiRitu = False
                ' From SUMMARY, a value of 7 goes back to the amount step, 8 to the debit tax
                ' category list and 9 to the credit tax category list. The tax-rate button is
                ' disabled in all three cases.
                If _groupId(9) = 7 Then '金額
                    _state = NCJConst.NCJ_MENU_STATE.MONEY
                    UpdateGrpMoney(0)
                ElseIf _groupId(9) = 8 Then '借方税区分
                    _state = NCJConst.NCJ_MENU_STATE.KRKTZ_KBN
                    ' The code list is mapped into the grid before ShowTblKrktzKbnList(0) displays
                    ' it; the credit side below follows the same order.
                    _karikataZeikubunCode.MapToGcMultirow(TblKrktzKbnList)
                    ShowTblKrktzKbnList(0)
                ElseIf _groupId(9) = 9 Then '貸方税区分
                    _state = NCJConst.NCJ_MENU_STATE.KSKTZ_KBN
                    _kashikataZeikubunCode.MapToGcMultirow(TblKsktzKbnList)
                    ShowTblKsktzKbnList(0)
                End If
            ElseIf _state = NCJConst.NCJ_MENU_STATE.KSKTZ_KBN Then
                If _groupId(8) = 7 Then '金額
                    _state = NCJConst.NCJ_MENU_STATE.MONEY
                    UpdateGrpMoney(0)
                ElseIf _groupId(8) = 8 Then '借方税区分 この場合だけ税率不可
                    '税率ボタンのenabled制御(押下不可)
                    isZeiRitu = False
                    _state = NCJConst.NCJ_MENU_STATE.KRKTZ_KBN
                    _karikataZeikubunCode.MapToGcMultirow(TblKrktzKbnList)
                    ShowTblKrktzKbnList(0)
                End If
            ElseIf _state = NCJConst.NCJ_MENU_STATE.KRKTZ_KBN Then
                ' From the debit tax category step, the only way back is the amount step, with the
                ' tax-rate button left enabled.
                _state = NCJConst.NCJ_MENU_STATE.MONEY
                UpdateGrpMoney(0)
            ElseIf _state = NCJConst.NCJ_MENU_STATE.MONEY Then
                If _groupId(6) = 5 Then
                    _state = NCJConst.NCJ_MENU_STATE.TRHK_DTL
                    UpdateTblTrhkDtlList(0)
                    '出力するセルにフォーカスを設定する
                    TblTrhkDtlList.Rows(_trhkDtlIndex).Selected = True
                ElseIf _groupId(6) = 4 Then
                    _state = NCJConst.NCJ_MENU_STATE.TRHK_HJKMK
                    ' _krKbn(0) and _ksKbn(0) decide which side the sub-account list is built for,
                    ' with the debit side checked first. If neither is 1, the list is not
                    ' refreshed, but the remembered row is still selected.
                    If _krKbn(0) = 1 Then
                        UpdateTblTrhkHjKmkList(KariKataKbn.KARIKATA, 0)
                    ElseIf _ksKbn(0) = 1 Then
                        UpdateTblTrhkHjKmkList(KariKataKbn.KASHIKATA, 0)
                    End If
                    ' Reselects the row stored in _trhkHjkmkIndex so the earlier choice is shown
                    ' again.
                    TblTrhkHjKmkList.Rows(_trhkHjkmkIndex).Selected = True
                ElseIf _groupId(6) = 6 Then
                    '取引内容-補助科目
                    _state = NCJConst.NCJ_MENU_STATE.TRHK_DTL_HJKMK
                    If _krKbn(1) = 1 Then
                        UpdateTblTrhkDtlHjKmkList(KariKataKbn.KARIKATA, 0)
                    ElseIf _ksKbn(1) = 1 Then
                        UpdateTblTrhkDtlHjKmkList(KariKataKbn.KASHIKATA, 0)
                    End If
                    TblTrhkDtlHjKmkList.Rows(_trhkDtlHjkmkIndex).Selected = True
                ElseIf _groupId(6) = 7 Then
                    _state = NCJConst.NCJ_MENU_STATE.TRHK_NY
                    UpdateTblTrhkNyList(0)
                    TblTrhkNyList.Rows(_trhkNyIndex).Selected = True
                End If
            ElseIf _state = NCJConst.NCJ_MENU_STATE.TRHK_DTL_HJKMK Then
                If _groupId(5) = 4 Then
                    _state = NCJConst.NCJ_MENU_STATE.TRHK_HJKMK
                    If _krKbn(0) = 1 Then
                        UpdateTblTrhkHjKmkList(KariKataKbn.KARIKATA, 0)
                    ElseIf _ksKbn(0) = 1 Then
                        UpdateTblTrhkHjKmkList(KariKataKbn.KASHIKATA, 0)
                    End If
                    TblTrhkHjKmkList.Rows(_trhkHjkmkIndex).Selected = True
                ElseIf _groupId(5) = 5 Then
                    _state = NCJConst.NCJ_MENU_STATE.TRHK_DTL
                    UpdateTblTrhkDtlList(0)
                    ' Going back from the detail sub-account step to the detail list clears index
                    ' 1 of _krKbn and _ksKbn. It also blanks the debit and credit sub-account code
                    ' and name cells of the entry row, which BtnConfirmYes_Click later reads into
                    ' the record.
                    _krKbn(1) = 0
                    _ksKbn(1) = 0
                    TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkCd").Value = ""
                    TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkMei").Value = ""
                    TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkCd").Value = ""
                    TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkMei").Value = ""
                    '出力するセルにフォーカスを設定する
                    TblTrhkDtlList.Rows(_trhkDtlIndex).Selected = True
                End If
            ElseIf _state = NCJConst.NCJ_MENU_STATE.TRHK_DTL Then
                If _groupId(4) = 2 Then
                    _state = NCJConst.NCJ_MENU_STATE.TRHK_BR
                    UpdateTrhkBrList(0)
                    '出力するセルにフォーカスを設定する
                    TblTrhkBrList.Rows(_trhkBrIndex).Selected = True
                ElseIf _groupId(4) = 4 Then
                    '補助科目から
                    _state = NCJConst.NCJ_MENU_STATE.TRHK_HJKMK
                    If _krKbn(0) = 1 Then
                        UpdateTblTrhkHjKmkList(KariKataKbn.KARIKATA, 0)
                    ElseIf _ksKbn(0) = 1 Then
                        UpdateTblTrhkHjKmkList(KariKataKbn.KASHIKATA, 0)
                    End If

                    '出力するセルにフォーカスを設定する
                    TblTrhkHjKmkList.Rows(_trhkHjkmkIndex).Selected = True
                ElseIf _groupId(4) = 3 Then
                    _state = NCJConst.NCJ_MENU_STATE.TRHK_NY
                    UpdateTblTrhkNyList(0)
                    '出力するセルにフォーカスを設定する
                    TblTrhkNyList.Rows(_trhkNyIndex).Selected = True
                End If
            ElseIf _state = NCJConst.NCJ_MENU_STATE.TRHK_HJKMK Then
                If _groupId(3) = 3 Then
                    _state = NCJConst.NCJ_MENU_STATE.TRHK_NY
                    UpdateTblTrhkNyList(0)
                    ' Going back from the sub-account step to the transaction-content list clears
                    ' index 0 of the flags and blanks the same four cells.
                    _krKbn(0) = 0
                    _ksKbn(0) = 0
                    TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkCd").Value = ""
                    TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkMei").Value = ""
                    TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkCd").Value = ""
                    TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkMei").Value = ""
                    '出力するセルにフォーカスを設定する
                    TblTrhkNyList.Rows(_trhkNyIndex).Selected = True
                ElseIf _groupId(3) = 2 Then
                    _state = NCJConst.NCJ_MENU_STATE.TRHK_BR
                    UpdateTrhkBrList(0)
                    '出力するセルにフォーカスを設定する
                    TblTrhkBrList.Rows(_trhkBrIndex).Selected = True
                End If
            ElseIf _state = NCJConst.NCJ_MENU_STATE.TRHK_NY Then
                ' Leaving the transaction-content step sets _trhkNyNo and _trhkDtlNo to 0 before
                ' the transaction classification list is shown again.
                _trhkNyNo = 0
                _trhkDtlNo = 0
                _state = NCJConst.NCJ_MENU_STATE.TRHK_BR
                UpdateTrhkBrList(0)
                '出力するセルにフォーカスを設定する
                TblTrhkBrList.Rows(_trhkBrIndex).Selected = True
            ElseIf _state = NCJConst.NCJ_MENU_STATE.TRHK_BR Then
                ' From the first list step the form goes back to date entry: InitForm resets it,
                ' the menu groups are hidden and the date panel is shown. The back button is
                ' hidden because there is no earlier step, and _topGamenflg is set.
                _state = NCJConst.NCJ_MENU_STATE.TIME
                InitForm()
                PnlMenu.Visible = True
                PnlConfirm.Visible = False
                GrpMenu.Visible = False
                GrpMoney.Visible = False
                GrpSummary.Visible = False
                LblMenuBottom.Visible = False
                PnlDate.Visible = True
                LblMenuTop.Visible = False
                LblMenuMiddle.Visible = False
                BtnMenuPrev.Visible = False
                TxtMenuDay.Focus()
                _topGamenflg = True
            End If

            BtnZeikuritsu.Enabled = isZeiRitu

        Catch ex As Exception
            ' 例外が発生した時の処理
            _logger.WriteErrorLog(funcNm, ex, "ZZM499E", Nothing)
            ' Any exception is logged with code ZZM499E and passed to BRAExceptionHandler. The
            ' Finally block writes the end log in every case.
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(funcNm, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    '「確定」ボタンクリック(UC_日常日計登録)
    Private Sub BtnConfirmYes_Click(sender As Object, e As EventArgs) Handles BtnConfirmYes.Click

        Dim bi02FLayer As BI02Flayer
        Dim funcNm As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim commonPLayer As New NichijouCommonPLayer

        Dim chkEdition As New EditionCheck
        Try
            _logger.WriteInfoLog(funcNm, "METHOD_START", Nothing, Nothing)

            Dim denpDate As DateTime = New DateTime

            Dim denpNen As String = NXStringUtil.Trim(TxtMenuYear.Text)
            Dim denpTsuki As String = NXStringUtil.Trim(TxtMenuMonth.Text)
            Dim denpHi As String = NXStringUtil.Trim(TxtMenuDay.Text)
            ' FormatDate builds the voucher date from the trimmed year, month and day text boxes;
            ' every date check below uses this value.
            denpDate = FormatDate(denpNen, denpTsuki, denpHi)

            '試用版による最大登録可能件数
            If chkEdition.GetTrialEdition Then
                ' In the trial edition, registration stops with AZM006E once Dnpysiban_no plus
                ' Dnpysiban_jnd_no is above 101. For example, 60 + 42 = 102 is refused, while 60 +
                ' 41 = 101 still passes.
                If (_khnjhTbl.Dnpysiban_no + _khnjhTbl.Dnpysiban_jnd_no) > 101 Then
                    BRAMsgBox.Show(Me, "AZM006E")
                    Return
                End If
            End If

            '伝票日付順序番号の上限チェック
            If (denpDate >= _khnjhTbl.Kaiszndksete_date AndAlso
                denpDate <= _khnjhTbl.Kaikkknend_date AndAlso
                _khnjhTbl.Dnpysiban_no > 32734) OrElse
               (denpDate > _khnjhTbl.Kaikkknend_date AndAlso
                denpDate <= commonPLayer.add3Month(_khnjhTbl.Kaikkknend_date.Value) AndAlso
                _khnjhTbl.Dnpysiban_jnd_no > 32734) Then

                ' The limit check covers two windows. A date from Kaiszndksete_date up to
                ' Kaikkknend_date tests Dnpysiban_no, and a date after Kaikkknend_date up to
                ' add3Month of it tests Dnpysiban_jnd_no. A counter of 32734 passes and becomes
                ' 32735 below, after which the next attempt is refused here before anything is
                ' incremented or saved.
                BRAMsgBox.Show(Me, "AZM027E", (32734).ToString)
                Return
            End If

            '会計期始_日付 <= 伝票日付 <= 会計期末_日付 の場合、伝票日付_順序番号 + 1
            If denpDate >= _khnjhTbl.Kaikkknstr_date AndAlso
                denpDate <= _khnjhTbl.Kaikkknend_date Then

                ' Only Dnpysiban_no is incremented for a date inside the start and end of the
                ' period, and only Dnpysiban_jnd_no for a date after the end. A date before
                ' Kaikkknstr_date increments neither counter.
                _khnjhTbl.Dnpysiban_no = _khnjhTbl.Dnpysiban_no + 1
            End If

            '伝票日付 > 会計期末_日付 の場合、伝票日付_順序番号(通算) + 1
            If denpDate > _khnjhTbl.Kaikkknend_date Then
                _khnjhTbl.Dnpysiban_jnd_no = _khnjhTbl.Dnpysiban_jnd_no + 1
            End If

            '更新する伝票一時ワークパラメータ
            Dim swkArray As New List(Of T001_swk)
            Dim swk As New T001_swk

            '会計期始_日付 <= 伝票日付
            '伝票日付 <= 会計期末_日付
            If denpDate >= _khnjhTbl.Kaikkknstr_date AndAlso
                denpDate <= _khnjhTbl.Kaikkknend_date Then

                ' Kaik_nend is copied as is only for dates inside the period. Any other date,
                ' including one before the period start, gets Kaik_nend + 1.
                swk.Kaik_nend = _khnjhTbl.Kaik_nend
            Else
                swk.Kaik_nend = _khnjhTbl.Kaik_nend + 1
            End If

            '伝票一時ワーク.伝票番号_主
            swk.Dnpy_main_no = CInt(LblDnpyBng.Text.Remove(0, 5).Replace("軽", ""))
            '伝票一時ワーク.伝票番号_副
            swk.Dnpy_sub_no = 1
            '伝票一時ワーク.伝票日付
            swk.Denp_date = denpDate
            '伝票一時ワーク.借方勘定科目コード
            swk.Krkt_kmk_cd = CStr(TblMenuNyryList.Rows(0) _
                                                        .Cells("CmcKrktKmkCd").Value)
            '伝票一時ワーク.借方補助科目コード
            swk.Krkt_hj_kmk_cd = CStr(TblMenuNyryList.Rows(0) _
                                                        .Cells("LbcKrktHjKmkCd").Value)

            '伝票一時ワーク.借方勘定科目金額
            Dim krktVal = CStr(TblMenuNyryList.Rows(0) _
                                                        .Cells("LbcKrktMoney").Value).Replace(",", "")
            ' Amounts are read from the row as display text, with commas removed before CDec; for
            ' example, "1,200" becomes 1200.
            swk.Krkt_kmk_kngk = CDec(krktVal)
            '伝票一時ワーク.貸方勘定科目コード
            swk.Kskt_kmk_cd = CStr(TblMenuNyryList.Rows(0) _
                                                        .Cells("CmcKsktKmkCd").Value)
            '伝票一時ワーク.貸方補助科目コード
            swk.Kskt_hj_kmk_cd = CStr(TblMenuNyryList.Rows(0) _
                                                        .Cells("LbcKsktHjKmkCd").Value)

            '伝票一時ワーク.貸方勘定科目金額
            Dim ksktVal = CStr(TblMenuNyryList.Rows(0) _
                                                        .Cells("LbcKsktMoney").Value).Replace(",", "")

            ' The credit amount goes through the same comma removal, so the displayed value must
            ' parse as a number.
            swk.Kskt_kmk_kngk = CDec(ksktVal)
            '伝票一時ワーク.摘要名
            swk.Tky_mei = CStr(TblMenuNyryList.Rows(0) _
                                                        .Cells("LbcSummary").Value)

            '伝票一時ワーク.手入力区分
            swk.Fti_jh_kbn = 1


            ' The tax category cell is read with TryCast. If the cell holds no DisplayItem(Of
            ' ZeikubunCode), or holds an empty one, Krkt_z_kbn keeps its default.
            Dim karikataZei = TryCast(TblMenuNyryList.Rows(0).Cells("LbcKkrktZKbn").Value, DisplayItem(Of ZeikubunCode))
            '伝票一時ワーク.借方税区分
            If Not DisplayItemExtensions.IsEmpty(karikataZei) Then
                swk.Krkt_z_kbn = karikataZei.Value.IDNumber
            End If

            Dim kashikataZei = TryCast(TblMenuNyryList.Rows(0).Cells("LbcKsktZKbn").Value, DisplayItem(Of ZeikubunCode))
            '伝票一時ワーク.貸方税区分
            If Not DisplayItemExtensions.IsEmpty(kashikataZei) Then
                ' Same rule for the credit side: Kskt_z_kbn is set only from a non-empty item.
                swk.Kskt_z_kbn = kashikataZei.Value.IDNumber
            End If

            '伝票一時ワーク.出力した枚数 = 0
            swk.Shse_cnt = 0

            ' The list passed to the save call always holds this single record, with sub number 1.
            swkArray.Add(swk)

            bi02FLayer = New BI02Flayer
            ' UpdateMenuInput receives _knjkmkTbl, the _khnjhTbl whose counter was just
            ' incremented, and the record list.
            bi02FLayer.UpdateMenuInput(_knjkmkTbl, _khnjhTbl, swkArray)

            ' After saving, the form returns to date entry in the same way as the back button does
            ' from TRHK_BR, and BtnF4 is also disabled.
            _state = NCJConst.NCJ_MENU_STATE.TIME
            InitForm()
            PnlMenu.Visible = True
            PnlConfirm.Visible = False
            GrpMenu.Visible = False
            GrpMoney.Visible = False
            GrpSummary.Visible = False
            LblMenuBottom.Visible = False
            PnlDate.Visible = True
            LblMenuTop.Visible = False
            LblMenuMiddle.Visible = False
            BtnMenuPrev.Visible = False
            TxtMenuDay.Focus()
            BtnF4.Enabled = False

            ' _khnjhTbl, with its incremented counter, is stored in the session under
            ' "NCJ.IF_KhnjhTbl", so later readers of that key get the new count.
            BRASession.SetAttribute("NCJ.IF_KhnjhTbl", _khnjhTbl)
            _topGamenflg = True


        Catch ex As BRASystemException
            ' A BRASystemException goes to the handler without an error log entry, while other
            ' exceptions are logged with ZZM499E first. In both cases the form stays on the
            ' confirm panel.
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            ' 例外が発生した時の処理
            _logger.WriteErrorLog(funcNm, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(funcNm, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    '「やめる」ボタンクリック(UC_日常日計登録)
    Private Sub BtnConfirmNo_Click(sender As Object, e As EventArgs) Handles BtnConfirmNo.Click

        Dim funcNm As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(funcNm, "METHOD_START", Nothing, Nothing)

            ' Cancel returns to the summary step, redraws it with UpdateGrpSummary(0), puts back
            ' the saved _summary text and disables BtnF4.
            _state = NCJConst.NCJ_MENU_STATE.SUMMARY
            UpdateGrpSummary(0)
            TxtSummary.Text = _summary
            BtnF4.Enabled = False
        Catch ex As Exception
            ' 例外が発生した時の処理
            _logger.WriteErrorLog(funcNm, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(funcNm, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Returns txt unchanged when IsNumeric accepts it, and an empty string otherwise; for example,
    ''' "abc" gives "". An exception also yields an empty string, with no error log entry.
    ''' </summary>
    Private Function CovertNumeric(ByVal txt As String) As String
        Dim FuncName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(FuncName, "METHOD_START", Nothing, Nothing)

            If (Not IsNumeric(txt)) Then
                Return ""
            End If

            Return txt

        Catch ex As Exception
            Return ""
        Finally
            _logger.WriteInfoLog(FuncName, "METHOD_END", Nothing, Nothing)
        End Try

    End Function

    Private Sub TxtMoney_Enter(sender As Object, e As EventArgs) Handles TxtMoney.Enter
        ' Selecting all text on entry means typing replaces the whole amount rather than adding to
        ' it.
        Me.TxtMoney.SelectAll()
    End Sub

    '金額入力欄フォーカス ⇒[数値]へ編集
    Private Sub TxtMoney_GotFocus(sender As Object, e As EventArgs) Handles TxtMoney.GotFocus

        Dim funcNm As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(funcNm, "METHOD_START", Nothing, Nothing)

            '空値判定
            If NXStringUtil.Trim(TxtMoney.Text).Length = 0 Then
                ' Empty or whitespace-only text is left untouched, so an empty box stays empty.
                Exit Sub
            End If

            ' Commas are removed while editing, so "12,345" becomes "12345"; TxtMoney_LostFocus
            ' adds them back.
            TxtMoney.Text = TxtMoney.Text.Replace(",", "")

        Catch ex As Exception
            ' 例外が発生した時の処理
            _logger.WriteErrorLog(funcNm, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(funcNm, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    '金額入力欄ロストフォーカス ⇒[#,##0;-#,##0]へ編集
    Private Sub TxtMoney_LostFocus(sender As Object, e As EventArgs) Handles TxtMoney.LostFocus

        Dim funcNm As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(funcNm, "METHOD_START", Nothing, Nothing)

            '空値判定
            If NXStringUtil.Trim(TxtMoney.Text).Length = 0 Then
                ' An empty box is skipped here as well, because Convert.ToDecimal would throw on
                ' it.
                Exit Sub
            End If

            ' Convert.ToDecimal parses the text, and input that is not numeric throws into the
            ' handler below. NXNumberFormat then regroups the digits, so 12345 is shown as
            ' "12,345".
            TxtMoney.Text = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", Convert.ToDecimal(TxtMoney.Text))

        Catch ex As Exception
            ' 例外が発生した時の処理
            _logger.WriteErrorLog(funcNm, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(funcNm, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

End Class
End Namespace
