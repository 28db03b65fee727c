' Handles the start-date entry and opening-balance recalculation on the account grid TblKshznList.
' When both the month box TxtKasTs and day box TxtKasHi hold text and the pair differs from the
' last accepted value in _oldKaishiHi, callUpdateViewTs asks for confirmation. On Yes it may first
' run resetPLkmk, which totals the grid's entered balances, saves them through AC01Flayer and
' refreshes the session account list, then reloads the grid and snapshots its balances into
' _tagInfoSave. If the change is not accepted, both boxes are put back to the month and day stored
' in _oldKaishiHi. The setShoukei helpers write subtotals into the TbcZanko column, either from
' given sums or by adjusting a row looked up through _ht; key-press filters and select-all
' handlers support the two date boxes.
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util
Imports NXLogger.MsLog
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Common.Player.UserContorl
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player

    Partial Public Class AC01Form
        Inherits BRABaseForm

#Region "メンバー"

        ''' <summary>
        ''' Success marker for resetPLkmk: cleared when it starts and set only after the save and
        ''' the session refresh both complete, so callUpdateViewTs reloads the grid only after a
        ''' full recalculation.
        ''' </summary>
        Private _resetPLkmk_ok_flag As Boolean

#End Region

#Region "判断"

        ''' <summary>
        ''' UpDateTblKshznLiST
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub callUpdateViewTs()
            ' Does nothing while either date box is empty; otherwise it compares the entry with
            ' _oldKaishiHi and, at the end, reverts any part the user did not confirm.
            If Me.TxtKasHi.Text.Length <> 0 AndAlso Me.TxtKasTs.Text.Length <> 0 Then
                Dim KaishiHiCaptureFlag As Boolean = True
                ' The comparison key is month then day, each left-padded to two digits, so month
                ' "4" and day "1" give "0401"; an unchanged date skips both confirmation branches.
                If _oldKaishiHi.Equals(Me.TxtKasTs.Text.PadLeft(2, "0") & Me.TxtKasHi.Text.PadLeft(2, "0")) Then
                    KaishiHiCaptureFlag = False
                End If

                ' checkKisyuSameDate chooses between the ACM002I path, which recalculates and
                ' saves balances first, and the ACM003I path, which only reloads the grid.
                If KaishiHiCaptureFlag AndAlso Me.checkKisyuSameDate Then
                    Dim res As DialogResult = BRAMsgBox.Show(Me, "ACM002I")

                    If res = DialogResult.Yes Then

                        ' resetPLkmk reports failure through _resetPLkmk_ok_flag instead of
                        ' throwing. On failure the reload is skipped, _oldKaishiHi keeps the
                        ' previous date, and the checks at the end restore the boxes.
                        resetPLkmk()
                        If _resetPLkmk_ok_flag Then
                        '次月繰越額を月次開始繰越額に再表示する
                        Me.UpdateTblKshznList()

                        _first_load_flag = True
                        _presentGamenKisyuSameMode = True
                        _tagInfoSave = New List(Of Decimal)
                        Dim a As Decimal
                        ' Rebuilds _tagInfoSave in grid row order, one Decimal per row, from the
                        ' freshly reloaded TbcZanko values.
                        For i As Integer = 0 To Me.TblKshznList.Rows.Count - 1

                            ' A Nothing or empty cell is stored as 0, so the list always has
                            ' exactly as many entries as the grid has rows.
                            If Me.TblKshznList.Rows(i).Cells("TbcZanko").Value Is Nothing Or Equals(CType(Me.TblKshznList.Rows(i).Cells("TbcZanko").Value, String), "") Then
                                a = 0
                            Else
                                a = CType(Me.TblKshznList.Rows(i).Cells("TbcZanko").Value, Decimal)
                            End If

                            _tagInfoSave.Add(a)
                            ' These steps sit inside the row loop, so they repeat once per row.
                            ' When the grid has no rows they do not run, the table stays disabled,
                            ' and _oldKaishiHi is left unchanged, so the date is reverted below.
                            Me.TblKshznList.Enabled = True
                            Me.lblMask.Visible = False
                            _oldKaishiHi = Me.TxtKasTs.Text.PadLeft(2, "0") & Me.TxtKasHi.Text.PadLeft(2, "0")
                            Me.TblKshznList.Focus()

                        Next
                        End If

                    End If

                ElseIf KaishiHiCaptureFlag AndAlso Not Me.checkKisyuSameDate Then
                    ' In this branch no balances are recalculated or saved; the grid is reloaded
                    ' as soon as the user confirms.
                    Dim res As DialogResult = BRAMsgBox.Show(Me, "ACM003I")

                    If res = DialogResult.Yes Then
                        '次月繰越額を月次開始繰越額に再表示する
                        Me.UpdateTblKshznList()
                        _first_load_flag = True
                        _presentGamenKisyuSameMode = False
                        _tagInfoSave = New List(Of Decimal)
                        Dim a As Decimal
                        ' Builds the same one-entry-per-row snapshot as the first branch, with
                        ' empty cells counted as 0.
                        For i As Integer = 0 To Me.TblKshznList.Rows.Count - 1

                            If Me.TblKshznList.Rows(i).Cells("TbcZanko").Value Is Nothing Or Equals(CType(Me.TblKshznList.Rows(i).Cells("TbcZanko").Value, String), "") Then
                                a = 0
                            Else
                                a = CType(Me.TblKshznList.Rows(i).Cells("TbcZanko").Value, Decimal)
                            End If

                            _tagInfoSave.Add(a)

                        Next

                        ' Here the unlock, the _oldKaishiHi update and the focus run once, after
                        ' the loop, even when the grid has no rows.
                        Me.TblKshznList.Enabled = True
                        Me.lblMask.Visible = False
                        _oldKaishiHi = Me.TxtKasTs.Text.PadLeft(2, "0") & Me.TxtKasHi.Text.PadLeft(2, "0")
                        Me.TblKshznList.Focus()
                    End If

                End If
                ' Restores whichever part of the date was not accepted. For example, with
                ' _oldKaishiHi "0401" and the user entering month 5, a No answer leaves "04" ≠
                ' "05", so TxtKasTs goes back to "04" before DateTimeCommon.CovertMonth reformats
                ' it. After a Yes, _oldKaishiHi already matches and nothing changes.
                If Not Mid(_oldKaishiHi, 1, 2).Equals(Me.TxtKasTs.Text.PadLeft(2, "0")) Then
                    Me.TxtKasTs.Text = Mid(_oldKaishiHi, 1, 2)
                    Me.TxtKasTs.Text = DateTimeCommon.CovertMonth(Me.TxtKasTs.Text)
                End If
                If Not Mid(_oldKaishiHi, 3, 2).Equals(Me.TxtKasHi.Text.PadLeft(2, "0")) Then
                    Me.TxtKasHi.Text = Mid(_oldKaishiHi, 3, 2)
                    Me.TxtKasHi.Text = DateTimeCommon.CovertDay(Me.TxtKasHi.Text)
                End If

            End If
        End Sub

        ''' <summary>
        ''' 処理名:P/L科目例の再計算
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub resetPLkmk()
            ' Fsk_kbn 1 marks debit-side accounts and 2 credit-side accounts. Hj_kmk_umu_kbn
            ' values 2 and 3 select the rows that are collected and saved.
            Const FSK_KBN_KARI As Integer = 1
            Const FSK_KBN_KASI As Integer = 2
            Const HJ_KMK_UMU_KBN_P_L As Integer = 3
            Dim KiKrkt As Decimal
            Dim KiKskt As Decimal
            Dim ktcode As Integer

            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            ' Cleared before any work, so every early exit, whether an exception or the Return
            ' after a save failure, leaves the caller seeing failure.
            _resetPLkmk_ok_flag = False
            Try
                '自動計算処理は行カーソルを移動させないと動作しないため
                Me.BtnTrk.Focus()
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' Commits any cell still being edited so the TbcZanko values read below include
                ' the user's last keystrokes.
                TblKshznList.EndEdit()

                '処理に使用するフォーム項目を読み込む
                _if_T000_khnjh = Common.BRASession.GetAttribute("NCJ.IF_KhnjhTbl")


                Dim IF_T002_Knjkmk = New List(Of T002_knjkmk)

                Dim TagInfo_list As MultiRowTagInfo

                Dim if_T002_Knjkmk_old As New List(Of T002_knjkmk)

                Dim wk_T002_Knjkmk As New T002_knjkmk

                Dim listKaik_kmk_nyuryoku As New List(Of T002_knjkmk)
                Dim Kaik_kmk_nyuryoku As New T002_knjkmk

                ' Each row's Tag must be a MultiRowTagInfo. Its CurrentKmk gives the account
                ' master record, and list index i matches grid row i in every loop that follows.
                For i As Integer = 0 To Me.TblKshznList.Rows.Count - 1
                    TagInfo_list = Me.TblKshznList.Rows(i).Tag
                    IF_T002_Knjkmk.Add(TagInfo_list.CurrentKmk)
                Next

                ' Builds the user-entered balances with one record per row. The amount goes on the
                ' debit or credit side according to Fsk_kbn, after commas are removed from the
                ' formatted text. Blank cells become 0, and rows with any other Fsk_kbn keep both
                ' amounts at their defaults. Because every row adds a record, index j stays
                ' aligned with IF_T002_Knjkmk.
                For i As Integer = 0 To Me.TblKshznList.Rows.Count - 1

                    Kaik_kmk_nyuryoku = New T002_knjkmk

                    If (IF_T002_Knjkmk(i).Fsk_kbn = FSK_KBN_KARI) Then
                        If Me.TblKshznList.Rows(i).Cells("TbcZanko").Value Is Nothing OrElse Equals(Me.TblKshznList.Rows(i).Cells("TbcZanko").Value, "") Then
                            Kaik_kmk_nyuryoku.Krkt_kaiszndk_kngk = 0
                        Else
                            Kaik_kmk_nyuryoku.Krkt_kaiszndk_kngk = CDec(CStr(Me.TblKshznList.Rows(i).Cells("TbcZanko").Value).Replace(",", ""))
                        End If
                    ElseIf (IF_T002_Knjkmk(i).Fsk_kbn = FSK_KBN_KASI) Then
                        If Me.TblKshznList.Rows(i).Cells("TbcZanko").Value Is Nothing OrElse Equals(Me.TblKshznList.Rows(i).Cells("TbcZanko").Value, "") Then
                            Kaik_kmk_nyuryoku.Kskt_kaiszndk_kngk = 0
                        Else
                            Kaik_kmk_nyuryoku.Kskt_kaiszndk_kngk = CDec(CStr(Me.TblKshznList.Rows(i).Cells("TbcZanko").Value).Replace(",", ""))
                        End If
                    End If

                    listKaik_kmk_nyuryoku.Add(Kaik_kmk_nyuryoku)

                Next

                ' Copies each qualifying debit or credit account into a new record for saving.
                ' Entered amounts replace the side matching the account's Fsk_kbn, and the
                ' opposite side keeps its master value. KiKrkt and KiKskt accumulate the debit and
                ' credit totals.
                For j As Integer = 0 To Me.TblKshznList.Rows.Count - 1
                    '200P/L科目の集計
                    If (IF_T002_Knjkmk(j).Hj_kmk_umu_kbn = 2 Or IF_T002_Knjkmk(j).Hj_kmk_umu_kbn = HJ_KMK_UMU_KBN_P_L) Then
                        '200に遭遇した際の処理（借方タイプ②）
                        If (IF_T002_Knjkmk(j).Fsk_kbn = FSK_KBN_KARI) Then
                            wk_T002_Knjkmk = New T002_knjkmk
                            wk_T002_Knjkmk.Kmk_main_cd = IF_T002_Knjkmk(j).Kmk_main_cd
                            wk_T002_Knjkmk.Kmk_sub_cd = IF_T002_Knjkmk(j).Kmk_sub_cd
                            wk_T002_Knjkmk.Kmk_cd = IF_T002_Knjkmk(j).Kmk_cd
                            wk_T002_Knjkmk.Hj_kmk_cd = IF_T002_Knjkmk(j).Hj_kmk_cd
                            wk_T002_Knjkmk.Kmk_mei = IF_T002_Knjkmk(j).Kmk_mei
                            wk_T002_Knjkmk.Kurors_flg = IF_T002_Knjkmk(j).Kurors_flg
                            wk_T002_Knjkmk.Srvc_flg = IF_T002_Knjkmk(j).Srvc_flg
                            wk_T002_Knjkmk.Siz_flg = IF_T002_Knjkmk(j).Siz_flg
                            wk_T002_Knjkmk.Knchk_flg = IF_T002_Knjkmk(j).Knchk_flg
                            wk_T002_Knjkmk.Inshk_flg = IF_T002_Knjkmk(j).Inshk_flg
                            wk_T002_Knjkmk.Rbyo_flg = IF_T002_Knjkmk(j).Rbyo_flg
                            wk_T002_Knjkmk.Unso_flg = IF_T002_Knjkmk(j).Unso_flg
                            wk_T002_Knjkmk.Fdsnchnti_flg = IF_T002_Knjkmk(j).Fdsnchnti_flg
                            wk_T002_Knjkmk.Nogy_flg = IF_T002_Knjkmk(j).Nogy_flg
                            wk_T002_Knjkmk.Othe_flg = IF_T002_Knjkmk(j).Othe_flg
                            wk_T002_Knjkmk.Fsk_kbn = IF_T002_Knjkmk(j).Fsk_kbn

                            '科目コードが４００以降なのかそれ未満なのかで処理を分ける
                            If (IF_T002_Knjkmk(j).Kmk_cd >= "400" Or IF_T002_Knjkmk(j).Kmk_cd = "190" Or IF_T002_Knjkmk(j).Kmk_cd = "191" Or IF_T002_Knjkmk(j).Kmk_cd = "280") Then
                                wk_T002_Knjkmk.Krkt_kaiszndk_kngk = 0
                                wk_T002_Knjkmk.Kskt_kaiszndk_kngk = 0
                            Else
                                ' Only debit accounts that pass the code filter add to KiKrkt, the
                                ' debit total used for the balancing figure.
                                KiKrkt += listKaik_kmk_nyuryoku.Item(j).Krkt_kaiszndk_kngk
                                wk_T002_Knjkmk.Krkt_kaiszndk_kngk = listKaik_kmk_nyuryoku.Item(j).Krkt_kaiszndk_kngk
                                wk_T002_Knjkmk.Kskt_kaiszndk_kngk = IF_T002_Knjkmk(j).Kskt_kaiszndk_kngk
                            End If

                            wk_T002_Knjkmk.Hj_kmk_umu_kbn = IF_T002_Knjkmk(j).Hj_kmk_umu_kbn
                            wk_T002_Knjkmk.Shhz_kbn = IF_T002_Knjkmk(j).Shhz_kbn
                            wk_T002_Knjkmk.Kwd_roman_mei = IF_T002_Knjkmk(j).Kwd_roman_mei
                            wk_T002_Knjkmk.Kwd_kana_mei = IF_T002_Knjkmk(j).Kwd_kana_mei
                            wk_T002_Knjkmk.Wpold_cd = IF_T002_Knjkmk(j).Wpold_cd
                            wk_T002_Knjkmk.Hj_kbn = IF_T002_Knjkmk(j).Hj_kbn
                            wk_T002_Knjkmk.Systmmng_flg = IF_T002_Knjkmk(j).Systmmng_flg
                            wk_T002_Knjkmk.Fdsnchntikng_flg = IF_T002_Knjkmk(j).Fdsnchntikng_flg
                            wk_T002_Knjkmk.Nogykng_flg = IF_T002_Knjkmk(j).Nogykng_flg
                            wk_T002_Knjkmk.Szgenkaksn_flg = IF_T002_Knjkmk(j).Szgenkaksn_flg
                            wk_T002_Knjkmk.Knikz_flg = IF_T002_Knjkmk(j).Knikz_flg
                            wk_T002_Knjkmk.Use_cnt = IF_T002_Knjkmk(j).Use_cnt
                            wk_T002_Knjkmk.Kaiszndk_nyrk_flg = IF_T002_Knjkmk(j).Kaiszndk_nyrk_flg
                            wk_T002_Knjkmk.Kjbn_flg = IF_T002_Knjkmk(j).Kjbn_flg
                            wk_T002_Knjkmk.Sishksn_date = IF_T002_Knjkmk(j).Sishksn_date
                            wk_T002_Knjkmk.Sishksnusr_mei = IF_T002_Knjkmk(j).Sishksnusr_mei
                            wk_T002_Knjkmk.Modifiable_zei_kbn_flg = IF_T002_Knjkmk(j).Modifiable_zei_kbn_flg
                            if_T002_Knjkmk_old.Add(wk_T002_Knjkmk)
                        ElseIf (IF_T002_Knjkmk(j).Fsk_kbn = FSK_KBN_KASI) Then
                            wk_T002_Knjkmk = New T002_knjkmk
                            wk_T002_Knjkmk.Kmk_main_cd = IF_T002_Knjkmk(j).Kmk_main_cd
                            wk_T002_Knjkmk.Kmk_sub_cd = IF_T002_Knjkmk(j).Kmk_sub_cd
                            wk_T002_Knjkmk.Kmk_cd = IF_T002_Knjkmk(j).Kmk_cd
                            wk_T002_Knjkmk.Hj_kmk_cd = IF_T002_Knjkmk(j).Hj_kmk_cd
                            wk_T002_Knjkmk.Kmk_mei = IF_T002_Knjkmk(j).Kmk_mei
                            wk_T002_Knjkmk.Kurors_flg = IF_T002_Knjkmk(j).Kurors_flg
                            wk_T002_Knjkmk.Srvc_flg = IF_T002_Knjkmk(j).Srvc_flg
                            wk_T002_Knjkmk.Siz_flg = IF_T002_Knjkmk(j).Siz_flg
                            wk_T002_Knjkmk.Knchk_flg = IF_T002_Knjkmk(j).Knchk_flg
                            wk_T002_Knjkmk.Inshk_flg = IF_T002_Knjkmk(j).Inshk_flg
                            wk_T002_Knjkmk.Rbyo_flg = IF_T002_Knjkmk(j).Rbyo_flg
                            wk_T002_Knjkmk.Unso_flg = IF_T002_Knjkmk(j).Unso_flg
                            wk_T002_Knjkmk.Fdsnchnti_flg = IF_T002_Knjkmk(j).Fdsnchnti_flg
                            wk_T002_Knjkmk.Nogy_flg = IF_T002_Knjkmk(j).Nogy_flg
                            wk_T002_Knjkmk.Othe_flg = IF_T002_Knjkmk(j).Othe_flg
                            wk_T002_Knjkmk.Fsk_kbn = IF_T002_Knjkmk(j).Fsk_kbn

                            If (IF_T002_Knjkmk(j).Kmk_cd >= "400" Or IF_T002_Knjkmk(j).Kmk_cd = "190" Or IF_T002_Knjkmk(j).Kmk_cd = "191" Or IF_T002_Knjkmk(j).Kmk_cd = "280") Then
                                wk_T002_Knjkmk.Krkt_kaiszndk_kngk = 0
                                wk_T002_Knjkmk.Kskt_kaiszndk_kngk = 0
                            Else

                                '科目コードが[300	長短借棚卸資産]の場合処理を行わず、直接取得した値を設定する
                                If IF_T002_Knjkmk(j).Kmk_cd <> "300" Then
                                    KiKskt += listKaik_kmk_nyuryoku.Item(j).Kskt_kaiszndk_kngk
                                End If
                                wk_T002_Knjkmk.Krkt_kaiszndk_kngk = IF_T002_Knjkmk(j).Krkt_kaiszndk_kngk
                                wk_T002_Knjkmk.Kskt_kaiszndk_kngk = listKaik_kmk_nyuryoku.Item(j).Kskt_kaiszndk_kngk

                            End If

                            wk_T002_Knjkmk.Hj_kmk_umu_kbn = IF_T002_Knjkmk(j).Hj_kmk_umu_kbn
                            wk_T002_Knjkmk.Shhz_kbn = IF_T002_Knjkmk(j).Shhz_kbn
                            wk_T002_Knjkmk.Kwd_roman_mei = IF_T002_Knjkmk(j).Kwd_roman_mei
                            wk_T002_Knjkmk.Kwd_kana_mei = IF_T002_Knjkmk(j).Kwd_kana_mei
                            wk_T002_Knjkmk.Wpold_cd = IF_T002_Knjkmk(j).Wpold_cd
                            wk_T002_Knjkmk.Hj_kbn = IF_T002_Knjkmk(j).Hj_kbn
                            wk_T002_Knjkmk.Systmmng_flg = IF_T002_Knjkmk(j).Systmmng_flg
                            wk_T002_Knjkmk.Fdsnchntikng_flg = IF_T002_Knjkmk(j).Fdsnchntikng_flg
                            wk_T002_Knjkmk.Nogykng_flg = IF_T002_Knjkmk(j).Nogykng_flg
                            wk_T002_Knjkmk.Szgenkaksn_flg = IF_T002_Knjkmk(j).Szgenkaksn_flg
                            wk_T002_Knjkmk.Knikz_flg = IF_T002_Knjkmk(j).Knikz_flg
                            wk_T002_Knjkmk.Use_cnt = IF_T002_Knjkmk(j).Use_cnt
                            wk_T002_Knjkmk.Kaiszndk_nyrk_flg = IF_T002_Knjkmk(j).Kaiszndk_nyrk_flg
                            wk_T002_Knjkmk.Kjbn_flg = IF_T002_Knjkmk(j).Kjbn_flg
                            wk_T002_Knjkmk.Sishksn_date = IF_T002_Knjkmk(j).Sishksn_date
                            wk_T002_Knjkmk.Sishksnusr_mei = IF_T002_Knjkmk(j).Sishksnusr_mei

                            'ボタンによる集計速度向上の為の対応
                            If IF_T002_Knjkmk(j).Kmk_cd = "300" Then
                                ' Records the position in if_T002_Knjkmk_old where account 300 is
                                ' about to be added. After the loop, that record's credit amount
                                ' is overwritten with KiKrkt − KiKskt; for example, debits of
                                ' 1,000 and other credits of 700 give 300. If no qualifying 300
                                ' row exists, ktcode stays 0 and the first collected record
                                ' receives the difference. With no records at all, Item throws and
                                ' the outer Catch reports it.
                                ktcode = if_T002_Knjkmk_old.Count
                            End If
                            wk_T002_Knjkmk.Modifiable_zei_kbn_flg = IF_T002_Knjkmk(j).Modifiable_zei_kbn_flg
                            if_T002_Knjkmk_old.Add(wk_T002_Knjkmk)

                        End If
                    End If
                Next

                '借方合計貸方合計の差額を期首残額に設定
                if_T002_Knjkmk_old.Item(ktcode).Kskt_kaiszndk_kngk = (KiKrkt - KiKskt)

                '月次開始日付情報を作成
                Dim StKaisiHi As Date = Date.Parse(Mid(Trim(Me.LblKasNe.Text), 1, 4) & "/" & Me.TxtKasTs.Text & "/" & Me.TxtKasHi.Text)

                ' The start date is parsed above from the first four characters of LblKasNe plus
                ' the two boxes. An impossible date such as month 2 day 30 throws there, before
                ' anything is saved, and the outer Catch handles it.
                Try
                    '全件削除して再追加　
                    _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                    Dim ac01Flayer As New Flayer.AC01Flayer
                    ' Passes the rebuilt account records, the basic-info record from the session
                    ' and the parsed start date to the save call.
                    ac01Flayer.UpdateKaishizan(if_T002_Knjkmk_old, _if_T000_khnjh, StKaisiHi, False)
                Catch ex As BRAApplicationException
                    _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                    BRAExceptionHandler.Execute(Me, ex)
                    ' After the form is closed, the method returns without re-reading the
                    ' account list.
                    Me.Close()
                    ' Even after this Return, the outer Finally still writes its METHOD_END log.
                    ' _resetPLkmk_ok_flag stays False, so the caller neither reloads the grid nor
                    ' records the new date.
                    Return
                Finally
                    _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
                End Try

                '最新の科目リスト情報を取得し、セッションに格納
                Dim commonFLayer As NichijouCommonFLayer = New NichijouCommonFLayer
                ' Reloads the account list with the basic-info record's classification flags under
                ' the "AC01" key and stores it in the session, so later reads of
                ' "NCJ.IF_KnjkmkTbl" see the newly saved balances.
                Dim kamokuListT002 As List(Of T002_knjkmk) = commonFLayer.SearchKnjkmkList(_if_T000_khnjh.Gysh_kbn, _
                                                                                           _if_T000_khnjh.Fdsnchntikng_flg, _
                                                                                           _if_T000_khnjh.Nogykng_flg, _
                                                                                           _if_T000_khnjh.Szgenkaksn_flg, _
                                                                                           "AC01")
                Common.BRASession.SetAttribute("NCJ.IF_KnjkmkTbl", kamokuListT002)
                ' Reached only after the save and the session refresh both succeed.
                _resetPLkmk_ok_flag = True
            Catch ex As Exception
                'エラー
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                ' Any other failure, including a bad Tag, an unparseable amount or date, or a
                ' failing search, is logged and shown here. The flag stays False.
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' 集計欄自動計算
        ''' </summary>
        ''' <param name="temp_Kmk_main_cd">科目主コード</param>
        ''' <param name="temp_Kmk_main_cd_index">科目主コードの座標</param>
        ''' <param name="KsktSumForKamoku">貸方</param>
        ''' <param name="KrktSumForKamoku">借方</param>
        ''' <remarks></remarks>
        Private Sub setShoukei(ByVal temp_Kmk_main_cd As String, ByVal temp_Kmk_main_cd_index As Integer, ByVal KsktSumForKamoku As Decimal, ByVal KrktSumForKamoku As Decimal)
            Dim Zokinitem As Decimal
            ' Main codes 001 and 007 to 010 take debit minus credit; all others take credit minus
            ' debit. For example, credit 500 and debit 200 give 300 for code "002" but −300 for
            ' code "001".
            If temp_Kmk_main_cd = "001" Or temp_Kmk_main_cd = "007" Or temp_Kmk_main_cd = "008" _
            Or temp_Kmk_main_cd = "009" Or temp_Kmk_main_cd = "010" Then
                '資本・収益
                Zokinitem = KrktSumForKamoku - KsktSumForKamoku
            Else
                '上記以外
                Zokinitem = KsktSumForKamoku - KrktSumForKamoku
            End If
            ' The subtotal is written as formatted text rather than a number, which is why
            ' resetPLkmk strips commas before converting TbcZanko values.
            Me.TblKshznList.Rows(temp_Kmk_main_cd_index).Cells("TbcZanko").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+--,.\,.", Zokinitem)

        End Sub

        ''' <summary>
        ''' 集計欄自動計算
        ''' </summary>
        ''' <param name="p1">科目主コード</param>
        ''' <param name="p2">科目金額</param>
        ''' <remarks></remarks>
        Private Sub setShoukeiMinus(ByVal p1 As String, ByVal p2 As Decimal)
            Dim index As Integer
            Dim key As String = p1
            ' _ht maps an account main code to its grid row index, so p1 must be a key that was
            ' registered in _ht.
            index = CType(_ht(key), Integer)
            Dim zanko As Decimal = CType(Me.TblKshznList.Rows(index).Cells("TbcZanko").Value, Decimal)
            ' Subtracts the amount from the row's current TbcZanko value and writes the result
            ' back formatted; for example, 1,000 minus 250 gives 750.
            Dim sum As Decimal = zanko - p2
            Me.TblKshznList.Rows(index).Cells("TbcZanko").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+--,.\,.", sum)

        End Sub

        ''' <summary>
        ''' 集計欄自動計算
        ''' </summary>
        ''' <param name="p1">科目主コード</param>
        ''' <param name="p2">科目金額</param>
        ''' <remarks></remarks>
        Private Sub setShoukeiPlus(ByVal p1 As String, ByVal p2 As Decimal)
            Dim index As Integer
            Dim key As String = p1
            index = CType(_ht(key), Integer)
            Dim zanko As Decimal = CType(Me.TblKshznList.Rows(index).Cells("TbcZanko").Value, Decimal)
            ' The mirror of setShoukeiMinus: it adds the amount instead, so 1,000 plus 250 gives
            ' 1,250.
            Dim sum As Decimal = zanko + p2
            Me.TblKshznList.Rows(index).Cells("TbcZanko").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+--,.\,.", sum)

        End Sub

#End Region

#Region "イベント"

        Private Sub TxtKasTs_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtKasTs.KeyPress

            ' Setting Handled discards any character that TextBoxCommon rejects for a month box,
            ' so the keystroke never reaches the text.
            If Not TextBoxCommon.CanInputCharIntoMonthTextBox(TxtKasTs, e.KeyChar) Then
                e.Handled = True
            End If

        End Sub

        ''' <summary>
        ''' テキストがクリックされたときに、全選択します。
        ''' </summary>
        ''' <param name="sender">発生元</param>
        ''' <param name="e">イベントパラメータ</param>
        ''' <remarks></remarks>
        Private Sub TxtKasTsSelectAll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKasTs.Click, TxtKasTs.Enter

            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' Runs on both Click and Enter, so a click or a tab into the box selects the whole
                ' month and the next keystroke replaces it.
                Me.TxtKasTs.SelectAll()

            Catch ex As Exception
                'エラー
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub

        Private Sub TxtKasHi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtKasHi.KeyPress

            ' Filters keystrokes the same way as the month box, using the day-box rule from
            ' TextBoxCommon.
            If Not TextBoxCommon.CanInputCharIntoDayTextBox(TxtKasHi, e.KeyChar) Then
                e.Handled = True
            End If

        End Sub

        Private Sub TxtKasHiSelectAll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKasHi.Click, TxtKasHi.Enter

            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' Selects the whole day text on Click and Enter, so a new day value overwrites the
                ' old one instead of being appended to it.
                Me.TxtKasHi.SelectAll()

            Catch ex As Exception
                'エラー
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub

        Private Sub TblKshznList_CellEditedFormattedValueChanged(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellEditedFormattedValueChangedEventArgs) Handles TblKshznList.CellEditedFormattedValueChanged

        End Sub

#End Region

    End Class

End Namespace
