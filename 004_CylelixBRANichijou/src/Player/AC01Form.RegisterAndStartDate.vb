' Registers opening balances and a start date on the form. The register button handler validates
' the start month and day. It then reads each grid row's balance cell and collects copies of the
' accounts whose entered balance differs from the saved value. It passes them, the session's
' header record and the start date to AC01Flayer.UpdateKaishizan, reloads the account list into
' the session and reruns the form load. The month and day text boxes drop non-numeric input, shift
' the year label when the date falls outside the header's period and move focus on after two
' characters. They also set _edit_Flag, which CheckonBtnMenuClick reads. The Leave handlers
' normalize the text and call the view updates behind guard flags.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Player


Namespace Player
Partial Public Class AC01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

    ''' <summary>
    ''' クリックイベント
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベント発生時の情報を保持するEventArgs オブジェクト</param>
    ''' <remarks></remarks>
    Private Sub BtnTrk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnTrk.Click

        'ログ出力
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' Any exception other than a BRAApplicationException from the update lands in the outer
        ' Catch, where it is logged and shown, and the form stays open; the Finally always
        ' restores the cursor.
        Try
            ' Moving focus to the button first commits pending text box input, which fires the
            ' month or day Leave handlers, before any value is read below.
            BtnTrk.Focus()                  '文字列の確定

            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Ending the grid edit commits a cell still being typed in, so the TbcZanko values
            ' read below are the typed ones.
            TblKshznList.EndEdit()
            Me.Cursor = Cursors.WaitCursor
            '入力エラーがあった場合、処理を中止する。

            If CheckonBtnTrkClick() = False Then
                ' Exit Sub inside the Try still runs the outer Finally, so the cursor is reset and
                ' METHOD_END is logged; the check has already shown its message.
                Exit Sub
            End If

            ' The header record from the session feeds both the update call and the account list
            ' reload further down.
            _if_T000_khnjh = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            Dim alt_kmk As New List(Of T002_knjkmk)
            '更新後勘定科目リストを作成
            Dim kskt_zndk_kngk_List As List(Of T002_knjkmk) = New List(Of T002_knjkmk)()
            Dim bf_kmk As New T002_knjkmk
            '更新前開始時点科目の作成
            Dim upBefor_alt_kmk As New List(Of T002_knjkmk)
            '残高前期繰越データ作成
            Dim zenki_kaiszndk_kngk As T002_knjkmk = New T002_knjkmk()

            '変更後勘定科目リストの更新前リストを代入
            For i = 0 To TblKshznList.Rows.Count - 1
                ' Each row's Tag is cast to MultiRowTagInfo, so alt_kmk(i) lines up with grid row
                ' i; both later loops rely on this index alignment.
                Dim tagInfo As MultiRowTagInfo = CType(TblKshznList.Rows(i).Tag, MultiRowTagInfo)
                alt_kmk.Add(tagInfo.CurrentKmk)
            Next

            ' Exactly one balance entry is added per row, in row order, so kskt_zndk_kngk_List(i)
            ' also matches row i; a row whose Fsk_kbn is neither constant still gets an entry with
            ' no balance assigned.
            For i = 0 To TblKshznList.Rows.Count - 1
                zenki_kaiszndk_kngk = New T002_knjkmk

                ''繰越データ登録用
                If alt_kmk(i).Fsk_kbn = C_FSK_KBN_KARIKATA Then

                    ' An empty cell counts as a zero debit balance.
                    If Object.Equals(TblKshznList.Rows(i).Cells("TbcZanko").Value, "") Then
                        zenki_kaiszndk_kngk.Krkt_kaiszndk_kngk = 0
                    Else
                        ' Commas are stripped before CDec, so a cell showing "1,234,000" becomes
                        ' 1234000.
                        zenki_kaiszndk_kngk.Krkt_kaiszndk_kngk = CDec(CType(TblKshznList.Rows(i).Cells("TbcZanko").Value, String).Replace(",", ""))
                    End If
                Else
                    If alt_kmk(i).Fsk_kbn = C_FSK_KBN_KASHIKATA Then
                        If Object.Equals(TblKshznList.Rows(i).Cells("TbcZanko").Value, "") Then
                            zenki_kaiszndk_kngk.Kskt_kaiszndk_kngk = 0
                        Else
                            zenki_kaiszndk_kngk.Kskt_kaiszndk_kngk = CDec(CType(TblKshznList.Rows(i).Cells("TbcZanko").Value, String).Replace(",", ""))
                        End If
                    End If
                End If
                kskt_zndk_kngk_List.Add(zenki_kaiszndk_kngk)
            Next
            ' Only rows with Hj_kmk_umu_kbn 2 or 3 are considered. A row is queued for update only
            ' when its entered balance differs from _tagInfoSave at the same index; with a saved
            ' 50000, "50,000" is skipped and "60,000" is queued.
            For i = 0 To TblKshznList.Rows.Count - 1
                '開始時点データ登録用
                If alt_kmk(i).Hj_kmk_umu_kbn = 2 Or alt_kmk(i).Hj_kmk_umu_kbn = 3 Then
                    If alt_kmk(i).Fsk_kbn = C_FSK_KBN_KARIKATA Then
                        If _tagInfoSave(i) <> kskt_zndk_kngk_List(i).Krkt_kaiszndk_kngk Then
                            '変更後の開始時点データ作成
                            bf_kmk = New T002_knjkmk
                            bf_kmk.Kmk_main_cd = alt_kmk(i).Kmk_main_cd
                            bf_kmk.Kmk_sub_cd = alt_kmk(i).Kmk_sub_cd
                            bf_kmk.Kmk_cd = alt_kmk(i).Kmk_cd
                            bf_kmk.Hj_kmk_cd = alt_kmk(i).Hj_kmk_cd
                            bf_kmk.Kmk_mei = alt_kmk(i).Kmk_mei
                            bf_kmk.Kurors_flg = alt_kmk(i).Kurors_flg
                            bf_kmk.Srvc_flg = alt_kmk(i).Srvc_flg
                            bf_kmk.Siz_flg = alt_kmk(i).Siz_flg
                            bf_kmk.Knchk_flg = alt_kmk(i).Knchk_flg
                            bf_kmk.Inshk_flg = alt_kmk(i).Inshk_flg
                            bf_kmk.Rbyo_flg = alt_kmk(i).Rbyo_flg
                            bf_kmk.Unso_flg = alt_kmk(i).Unso_flg
                            bf_kmk.Fdsnchnti_flg = alt_kmk(i).Fdsnchnti_flg
                            bf_kmk.Nogy_flg = alt_kmk(i).Nogy_flg
                            bf_kmk.Othe_flg = alt_kmk(i).Othe_flg
                            bf_kmk.Fsk_kbn = alt_kmk(i).Fsk_kbn
                            bf_kmk.Krkt_kaiszndk_kngk = kskt_zndk_kngk_List(i).Krkt_kaiszndk_kngk
                            bf_kmk.Kskt_kaiszndk_kngk = alt_kmk(i).Kskt_kaiszndk_kngk
                            bf_kmk.Hj_kmk_umu_kbn = alt_kmk(i).Hj_kmk_umu_kbn
                            bf_kmk.Shhz_kbn = alt_kmk(i).Shhz_kbn
                            bf_kmk.Kwd_roman_mei = alt_kmk(i).Kwd_roman_mei
                            bf_kmk.Kwd_kana_mei = alt_kmk(i).Kwd_kana_mei
                            bf_kmk.Wpold_cd = alt_kmk(i).Wpold_cd
                            bf_kmk.Hj_kbn = alt_kmk(i).Hj_kbn
                            bf_kmk.Systmmng_flg = alt_kmk(i).Systmmng_flg
                            bf_kmk.Fdsnchntikng_flg = alt_kmk(i).Fdsnchntikng_flg
                            bf_kmk.Nogykng_flg = alt_kmk(i).Nogykng_flg
                            bf_kmk.Szgenkaksn_flg = alt_kmk(i).Szgenkaksn_flg
                            bf_kmk.Knikz_flg = alt_kmk(i).Knikz_flg
                            bf_kmk.Use_cnt = alt_kmk(i).Use_cnt
                            bf_kmk.Kaiszndk_nyrk_flg = alt_kmk(i).Kaiszndk_nyrk_flg
                            bf_kmk.Kjbn_flg = alt_kmk(i).Kjbn_flg
                            bf_kmk.Sishksn_date = alt_kmk(i).Sishksn_date
                            bf_kmk.Sishksnusr_mei = alt_kmk(i).Sishksnusr_mei
                            bf_kmk.Modifiable_zei_kbn_flg = alt_kmk(i).Modifiable_zei_kbn_flg
                            upBefor_alt_kmk.Add(bf_kmk)
                        End If
                    Else
                        If alt_kmk(i).Fsk_kbn = C_FSK_KBN_KASHIKATA Then
                            If _tagInfoSave(i) <> kskt_zndk_kngk_List(i).Kskt_kaiszndk_kngk Then
                                '変更後の開始時点データ作成
                                bf_kmk = New T002_knjkmk
                                bf_kmk.Kmk_main_cd = alt_kmk(i).Kmk_main_cd
                                bf_kmk.Kmk_sub_cd = alt_kmk(i).Kmk_sub_cd
                                bf_kmk.Kmk_cd = alt_kmk(i).Kmk_cd
                                bf_kmk.Hj_kmk_cd = alt_kmk(i).Hj_kmk_cd
                                bf_kmk.Kmk_mei = alt_kmk(i).Kmk_mei
                                bf_kmk.Kurors_flg = alt_kmk(i).Kurors_flg
                                bf_kmk.Srvc_flg = alt_kmk(i).Srvc_flg
                                bf_kmk.Siz_flg = alt_kmk(i).Siz_flg
                                bf_kmk.Knchk_flg = alt_kmk(i).Knchk_flg
                                bf_kmk.Inshk_flg = alt_kmk(i).Inshk_flg
                                bf_kmk.Rbyo_flg = alt_kmk(i).Rbyo_flg
                                bf_kmk.Unso_flg = alt_kmk(i).Unso_flg
                                bf_kmk.Fdsnchnti_flg = alt_kmk(i).Fdsnchnti_flg
                                bf_kmk.Nogy_flg = alt_kmk(i).Nogy_flg
                                bf_kmk.Othe_flg = alt_kmk(i).Othe_flg
                                bf_kmk.Fsk_kbn = alt_kmk(i).Fsk_kbn
                                bf_kmk.Krkt_kaiszndk_kngk = alt_kmk(i).Krkt_kaiszndk_kngk
                                bf_kmk.Kskt_kaiszndk_kngk = kskt_zndk_kngk_List(i).Kskt_kaiszndk_kngk
                                bf_kmk.Hj_kmk_umu_kbn = alt_kmk(i).Hj_kmk_umu_kbn
                                bf_kmk.Shhz_kbn = alt_kmk(i).Shhz_kbn
                                bf_kmk.Kwd_roman_mei = alt_kmk(i).Kwd_roman_mei
                                bf_kmk.Kwd_kana_mei = alt_kmk(i).Kwd_kana_mei
                                bf_kmk.Wpold_cd = alt_kmk(i).Wpold_cd
                                bf_kmk.Hj_kbn = alt_kmk(i).Hj_kbn
                                bf_kmk.Systmmng_flg = alt_kmk(i).Systmmng_flg
                                bf_kmk.Fdsnchntikng_flg = alt_kmk(i).Fdsnchntikng_flg
                                bf_kmk.Nogykng_flg = alt_kmk(i).Nogykng_flg
                                bf_kmk.Szgenkaksn_flg = alt_kmk(i).Szgenkaksn_flg
                                bf_kmk.Knikz_flg = alt_kmk(i).Knikz_flg
                                bf_kmk.Use_cnt = alt_kmk(i).Use_cnt
                                bf_kmk.Kaiszndk_nyrk_flg = alt_kmk(i).Kaiszndk_nyrk_flg
                                bf_kmk.Kjbn_flg = alt_kmk(i).Kjbn_flg
                                bf_kmk.Sishksn_date = alt_kmk(i).Sishksn_date
                                bf_kmk.Sishksnusr_mei = alt_kmk(i).Sishksnusr_mei
                                bf_kmk.Modifiable_zei_kbn_flg = alt_kmk(i).Modifiable_zei_kbn_flg
                                upBefor_alt_kmk.Add(bf_kmk)
                            End If
                        End If
                    End If
                End If
            Next
            Dim d As Date

            ' The year is the first four characters of the trimmed year label, already validated
            ' with month and day by CheckonBtnTrkClick; label "2023年", month "04" and day "01"
            ' give "2023/04/01", parsed with the current culture.
            d = Date.Parse(Mid(Trim(LblKasNe.Text), 1, 4) & "/" & TxtKasTs.Text & "/" & TxtKasHi.Text)

            ' In this inner Try, an application exception from the update closes the form and
            ' leaves; any other exception passes to the outer Catch. Both Finally blocks run, so
            ' METHOD_END is logged twice.
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                Dim kaishizanFlayer As AC01Flayer = New AC01Flayer()
                ' Only the changed rows are passed, and the list is passed even when it is empty.
                kaishizanFlayer.UpdateKaishizan(upBefor_alt_kmk, _if_T000_khnjh, d, True)
            Catch ex As BRAApplicationException
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
                Me.Close()
                Exit Sub
            Finally
                Me.Cursor = Cursors.Default
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try

            Dim knjkmkini As NichijouCommonFLayer = New NichijouCommonFLayer()

            Dim knjkmkinilist As List(Of T002_knjkmk)
            ' The account list is read again using the header's flags and "AC01" and stored in the
            ' session, replacing the earlier list.
            knjkmkinilist = knjkmkini.SearchKnjkmkList(_if_T000_khnjh.Gysh_kbn, _if_T000_khnjh.Fdsnchntikng_flg, _if_T000_khnjh.Nogykng_flg, _if_T000_khnjh.Szgenkaksn_flg, "AC01")

            BRASession.SetAttribute("NCJ.IF_KnjkmkTbl", knjkmkinilist)

            '結果の表示
            If LblKasiKokei.Text = LblKariKokei.Text Then
            Else
                ' A warning is shown when the credit and debit total labels differ, but the update
                ' has already been saved by then.
                BRAMsgBox.Show(Me, "ACM000W")
            End If
            ' The form is reloaded to redisplay the data before _edit_Flag is cleared. If the
            ' reload sets the month or day text, their TextChanged handlers set the flag again, so
            ' clearing it must come after.
            AC01Form_Load(Nothing, Nothing)
            _edit_Flag = False

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me.Cursor = Cursors.Default
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub


#Region " [入力チェック]クリックイベント時 "

    ''' <summary>
    ''' [入力チェック]クリックイベント時のチェック
    ''' </summary>
    ''' <returns>True:チェックOKの場合, False:チェックNGの場合</returns>
    ''' <remarks></remarks>
    Private Function CheckonBtnTrkClick() As Boolean

        'ログ出力
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' The checks run in order: empty month, then empty day, then a date that does not exist.
        ' The first failure shows its message, focuses the field and returns False. The bare
        ' rethrow exists only so the Finally logs METHOD_END.
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            '開始日が未入力
            If String.Equals(Me.TxtKasTs.Text, "") Then
                BRAMsgBox.Show(Me, "AZM000E", "開始日")
                TxtKasTs.Focus()
                Return False
            End If

            If String.Equals(Me.TxtKasHi.Text, "") Then
                BRAMsgBox.Show(Me, "AZM000E", "開始日")
                TxtKasHi.Focus()
                Return False
            End If

            ' The year comes from the first four characters of the trimmed year label, the same
            ' slice used when the date is parsed in BtnTrk_Click.
            If DateTimeUtils.CheckDateExist(Mid(Trim(Me.LblKasNe.Text), 1, 4), Me.TxtKasTs.Text, Me.TxtKasHi.Text) = True Then

            Else
                BRAMsgBox.Show(Me, "AZM010E", "開始日")
                TxtKasTs.Focus()
                Return False
            End If

            Return True

        Catch
            Throw

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Function
#End Region

#Region " [メニューへ戻る]ボタン押下時 "
    ''' <summary>
    ''' [メニューへ戻る]ボタン押下時のチェック
    ''' </summary>
    ''' <returns>True:チェックOKの場合, False:チェックNGの場合</returns>
    ''' <remarks></remarks>
    Private Function CheckonBtnMenuClick() As Boolean

        'ログ出力
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Returns False while edits are unsaved; the month and day TextChanged handlers set
        ' _edit_Flag and a successful register clears it.
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            '編集している場合
            If _edit_Flag = True Then
                Return False
            End If

            Return True

        Catch
            Throw

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Function
#End Region

#Region "月入力チェック"
    ''' <summary>
    ''' 文字列が入力された場合、'月'を付ける
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TxtKasTs_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKasTs.Leave

        '月入力可制御
        TxtKasTs.Text = DateTimeCommon.CovertMonth(TxtKasTs.Text)
        ' The flag is cleared while callUpdateViewTs runs, so a Leave raised during it does not
        ' call it again; it is set back afterwards.
        If _TxtKasTs_Leave_flag Then
            _TxtKasTs_Leave_flag = False
            Me.callUpdateViewTs()
            _TxtKasTs_Leave_flag = True
        End If

    End Sub
#End Region

    ''' <summary>
    ''' 月TEXTCHange
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TxtKasTs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKasTs.TextChanged

        'ログ出力
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' This local shadows the form's _if_T000_khnjh field, so the header is read fresh from
            ' the session on every change and the field is left untouched.
            Dim _if_T000_khnjh As T000_khnjh
            _if_T000_khnjh = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            '直接入力制御
            If TextBoxCommon.IsNumeric(TxtKasTs.Text) = False Then
                ' Clearing the text raises TextChanged again, and the nested call sees an empty
                ' month.
                TxtKasTs.Text = ""
            End If

            '開始日が入力された場合
            If Not DateTimeCommon.CovertYear(Mid(LblKasNe.Text, 1, 4)) Is "" And Not DateTimeCommon.CovertMonth(TxtKasTs.Text) Is "" And Not DateTimeCommon.CovertDay(TxtKasHi.Text) Is "" Then
                If DateTimeUtils.CheckDateExist(Mid(Trim(Me.LblKasNe.Text), 1, 4), Me.TxtKasTs.Text, Me.TxtKasHi.Text) = True Then

                    Dim kasiDate As Date
                    kasiDate = Date.Parse(DateTimeCommon.CovertYear(Mid(Trim(LblKasNe.Text), 1, 4)) & "/" & DateTimeCommon.CovertMonth(TxtKasTs.Text) & "/" & DateTimeCommon.CovertDay(TxtKasHi.Text))

                    ' The date is compared with the header period. After the start and also after
                    ' the end, the year label goes down by one; before the start, it goes up by
                    ' one; equal, nothing changes. With a period of 2023/04/01 to 2024/03/31,
                    ' label "2023年" and 03/31, the date 2023/03/31 is before the start, so the
                    ' label becomes "2024年".
                    If _if_T000_khnjh.Kaikkknstr_date < kasiDate Then

                        '選択した会計年度より後の日付が入力された場合
                        If _if_T000_khnjh.Kaikkknend_date < kasiDate Then
                            ' The first four label characters go through CDbl and are rewritten
                            ' with the 年 suffix, for example "2024年" becomes "2023年".
                            Dim nendo As String = CStr((CDbl(Mid(Trim(LblKasNe.Text), 1, 4))) - 1) & "年"
                            LblKasNe.Text = nendo
                        End If

                    ElseIf _if_T000_khnjh.Kaikkknstr_date = kasiDate Then

                    Else

                        Dim nendo As String = CStr((CDbl(Mid(Trim(LblKasNe.Text), 1, 4))) + 1) & "年"
                        LblKasNe.Text = nendo

                    End If
                End If
            End If

            '文字数が全部入力されたら
            If TxtKasTs.Text.Length = 2 Then
                '月にカーソルがある場合
                If TxtKasTs.Focused = True Then
                    ' Once two characters are typed while the month box has focus, focus moves to
                    ' the next control; the Focused check keeps text set by code from moving
                    ' focus.
                    Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                End If
            End If

            '編集フラグをON
            _edit_Flag = True

            ' Any change to the month enables the register button and marks the form as edited.
            BtnTrk.Enabled = True


        Catch
            Throw

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

#Region "txtKasHi_Leave"
    ''' <summary>
    ''' The day is normalized through CovertDay, then callUpdateViewHi runs under the same re-entry
    ''' guard as the month.
    ''' </summary>
    Private Sub TxtKasHi_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKasHi.Leave

        '日入力可制御
        TxtKasHi.Text = DateTimeCommon.CovertDay(TxtKasHi.Text)
        If _TxtKasHi_Leave_flag Then
            _TxtKasHi_Leave_flag = False
            Me.callUpdateViewHi()
            _TxtKasHi_Leave_flag = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' 日にちTextChanged
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TxtKasHi_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKasHi.TextChanged

        'ログ出力
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' 直接入力制御
            If TextBoxCommon.IsNumeric(TxtKasHi.Text) = False Then
                ' Clearing the day raises this handler again with an empty day.
                TxtKasHi.Text = ""
            End If

            '開始月TextBox_TextChangedを呼び出し
            TxtKasTs_TextChanged(sender, e)

            '文字数が全部入力されたら
            If TxtKasHi.Text.Length = 2 Then

                '日にちにカーソルがある場合
                If TxtKasHi.Focused = True Then
                    ' Before this, the month handler is called so that a day change also reruns
                    ' the year label check; it sets _edit_Flag too. Focus then moves on after two
                    ' digits, but only while the day box has focus.
                    Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                End If

            End If

            '編集フラグをON
            _edit_Flag = True

            ' As with the month, editing the day enables the register button.
            BtnTrk.Enabled = True


        Catch
            Throw

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub
End Class
End Namespace
