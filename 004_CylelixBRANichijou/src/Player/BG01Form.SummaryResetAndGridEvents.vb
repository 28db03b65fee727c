' Handlers for the BG01 form's F8, F3, resize and grid events. F8 turns the selected row of
' TblSkjmtList into a T004_tkyjr record and inserts it. Before that, CheckOnBtnTekiyoSetteiClick
' rejects an unknown account code, a code that repeats the title account, or an entry already
' stored under "BG01". Both methods read the same grid row and share _titleKmk and _knjkmkList,
' and they place codes on the debit (Krkt) and credit (Kskt) sides by the same rules, so the check
' compares the same slots the insert will write. F3 clears the load and error flags, runs the
' change confirmation, resets session values and reruns BG01Form_Load.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player
Partial Public Class BG01Form
    Inherits BRABusinessBaseForm

    ''' <summary>
    ''' Only the Yes answer to the confirmation and a successful insert reach the data layer; every
    ''' other path returns early with nothing written. Exceptions are caught here, including those
    ''' rethrown by the check.
    ''' </summary>
    Private Sub BG01Form_ClickBtnF8(sender As Object, e As EventArgs) Handles Me.ClickBtnF8
        Dim msName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            '　メソッドスタートログ
            _logger.WriteInfoLog(msName, "METHOD_START", Nothing, Nothing)

            '　行が選択されていなければ抜ける
            If String.IsNullOrEmpty(ConverNullToEmpty(TblSkjmtList.SelectedRows(0).Cells("TbcTkyMei").EditedFormattedValue())) Then
                ' A row whose TbcTkyMei is empty is ignored silently, with no message. The cell is
                ' read through SelectedRows(0), so a selected row must exist.
                Return
            End If

            ' The duplicate and account checks run before the confirmation box, so the user is
            ' never asked to confirm an entry that will then be rejected. The check shows its own
            ' message and moves focus before it returns False.
            If CheckOnBtnTekiyoSetteiClick() = False Then
                Return
            End If

            '　確認メッセージを表示
            If BRAMsgBox.Show(Me, "AZM036I") <> DialogResult.Yes Then
                Return
            End If

            '　文字間違い登録チェック
            If _nchjCmmn.IsStringSurrogate(ConverNullToEmpty(TblSkjmtList.SelectedRows(0).Cells("TbcTkyMei").EditedFormattedValue())) Then
                ' The surrogate check runs after confirmation, so a name with surrogate characters
                ' is only refused once the user has answered Yes.
                BRAMsgBox.Show(Me, "AZM022E")    '文字が間違っています
                Return
            End If

            'データ設定
            Dim tkyjrTbl As New T004_tkyjr
            Dim kahiKmkCd As String = ""
            Dim kahiHjKmkCd As String = ""

            ' The name is stored trimmed, while the account codes below come from CurrentRow. The
            ' code assumes the selected row and the current row are the same row.
            tkyjrTbl.Tky_mei = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.SelectedRows(0).Cells("TbcTkyMei").EditedFormattedValue()))
            kahiKmkCd = ConverNullToEmpty(TblSkjmtList.CurrentRow.Cells("CmcKmkCd").EditedFormattedValue())
            kahiHjKmkCd = ConverNullToEmpty(TblSkjmtList.CurrentRow.Cells("TbcHjKmkCd").EditedFormattedValue())

            ' The amount columns are read without thousands separators, so "1,200" becomes 1200. A
            ' positive debit amount puts the title account on the debit side and the row's account
            ' on the credit side. A positive credit amount swaps them.
            If _nchjCmmn.ConverNullEmptyToZero(ConverNullToEmpty(TblSkjmtList.CurrentRow.Cells("TbcKrktMoney").Value()).Replace(",", "")) > 0 Then
                tkyjrTbl.Krkt_kmk_cd = _titleKmk.Kmk_cd
                tkyjrTbl.Krkt_hj_kmk_cd = _titleKmk.Hj_kmk_cd
                tkyjrTbl.Kskt_kmk_cd = kahiKmkCd
                tkyjrTbl.Kskt_hj_kmk_cd = kahiHjKmkCd
            ElseIf _nchjCmmn.ConverNullEmptyToZero(ConverNullToEmpty(TblSkjmtList.CurrentRow.Cells("TbcKsktMoney").Value()).Replace(",", "")) > 0 Then
                tkyjrTbl.Krkt_kmk_cd = kahiKmkCd
                tkyjrTbl.Krkt_hj_kmk_cd = kahiHjKmkCd
                tkyjrTbl.Kskt_kmk_cd = _titleKmk.Kmk_cd
                tkyjrTbl.Kskt_hj_kmk_cd = _titleKmk.Hj_kmk_cd
            Else
                ' When neither amount is positive, all four codes start as three spaces, the
                ' marker this form uses for an unset code. The account master can then fill them
                ' in below.
                tkyjrTbl.Krkt_kmk_cd = "   "
                tkyjrTbl.Krkt_hj_kmk_cd = "   "
                tkyjrTbl.Kskt_kmk_cd = "   "
                tkyjrTbl.Kskt_hj_kmk_cd = "   "

                ' With no account code on the row, the record keeps the blank codes on both sides.
                If String.IsNullOrWhiteSpace(kahiKmkCd) Then

                Else
                    Dim chkKmkList As List(Of T002_knjkmk)
                    ' The sub-code filter is added only when the title account has a sub-code.
                    ' When it is blank, the match is on the account code alone.
                    If String.IsNullOrWhiteSpace(_titleKmk.Hj_kmk_cd) Then
                        chkKmkList = _knjkmkList.Where(Function(r) r.Kmk_cd.Equals(kahiKmkCd)).ToList()
                    Else
                        chkKmkList = _knjkmkList.Where(Function(r) r.Kmk_cd.Equals(kahiKmkCd) AndAlso r.Hj_kmk_cd.Equals(kahiHjKmkCd)).ToList()
                    End If
                    ' Only the first matching master entry counts. Fsk_kbn 1 puts the row's
                    ' account on the debit side, and Fsk_kbn 2 puts it on the credit side. Any
                    ' other value, or no match, leaves all four codes as three spaces.
                    If chkKmkList.Count > 0 Then
                        If chkKmkList(0).Fsk_kbn = 1 Then
                            tkyjrTbl.Krkt_kmk_cd = kahiKmkCd
                            tkyjrTbl.Krkt_hj_kmk_cd = kahiHjKmkCd
                            tkyjrTbl.Kskt_kmk_cd = _titleKmk.Kmk_cd
                            tkyjrTbl.Kskt_hj_kmk_cd = _titleKmk.Hj_kmk_cd
                        ElseIf chkKmkList(0).Fsk_kbn = 2 Then
                            tkyjrTbl.Krkt_kmk_cd = _titleKmk.Kmk_cd
                            tkyjrTbl.Krkt_hj_kmk_cd = _titleKmk.Hj_kmk_cd
                            tkyjrTbl.Kskt_kmk_cd = kahiKmkCd
                            tkyjrTbl.Kskt_hj_kmk_cd = kahiHjKmkCd
                        End If
                    End If
                End If
            End If

            tkyjrTbl.Sishksnusr_mei = UserInfo.UserId

            Dim ncjCmnFL As New NichijouCommonFLayer
            ' The "BG01" key is the same one CheckOnBtnTekiyoSetteiClick passes to GetTkyjr, so
            ' the duplicate check reads the entries this insert adds to.
            ncjCmnFL.InsertTkyjr("BG01", tkyjrTbl)

        Catch ex As BRASystemException
            ' BRASystemException goes straight to the handler without an error log. Any other
            ' exception is logged with ZZM499E first.
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(msName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            '　メソッドエンドログ
            _logger.WriteInfoLog(msName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 摘要設定ボタン押下時チェック
    ''' </summary>
    ''' <returns>True:チェックOK, False:チェックNG</returns>
    ''' <remarks></remarks>
    Private Function CheckOnBtnTekiyoSetteiClick() As Boolean
        ' Returns False after showing the message for the first failed rule. Account validation
        ' comes first, then the title-account conflict, then the duplicate search.
        Dim msName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' The four check codes start as three spaces, meaning unset. The filters further down
        ' treat three spaces and an empty string alike.
        Dim kmk_cd_chk As String = "   "
        Dim hjkmk_cd_chk As String = "   "
        Dim krkt_kmk_cd_chk As String = "   "
        Dim krkt_hj_kmk_cd_chk As String = "   "

        Dim kahiKmkCd As String = ""
        Dim kahiHjKmkCd As String = ""
        Dim denpNo As String = ""

        Try
            '　メソッドスタートログ
            _logger.WriteInfoLog(msName, "METHOD_START", Nothing, Nothing)

            ' Loads every stored entry for "BG01" and filters it in memory.
            Dim ncjCmnFL As New NichijouCommonFLayer
            '摘要一覧のデータを取得
            Dim kkn_tkyjrList As List(Of T004_tkyjr) = ncjCmnFL.GetTkyjr("BG01")

            '科目コード
            kahiKmkCd = ConverNullToEmpty(TblSkjmtList.CurrentRow.Cells("CmcKmkCd").EditedFormattedValue())
            '補助科目コード
            kahiHjKmkCd = ConverNullToEmpty(TblSkjmtList.CurrentRow.Cells("TbcHjKmkCd").EditedFormattedValue())
            '伝票No.
            denpNo = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.CurrentRow.Cells("TbcDenpNo").EditedFormattedValue()))

            '科目コードが入力されている場合、T002_knjkmk(科目マスタ)から科目コードを取得
            If Not "".Equals(kahiKmkCd) Then
                ' Runs only when the row has an account code. The sub-code is added to the match
                ' only when the row has one.
                Dim chkKmkList As List(Of T002_knjkmk)
                '(1) 画面.補助科目コード ＝ 空
                If "".Equals(kahiHjKmkCd) Then
                    chkKmkList = _knjkmkList.Where(Function(x) x.Kmk_cd.Equals(kahiKmkCd)).ToList()
                Else
                    chkKmkList = _knjkmkList.Where(Function(x) x.Kmk_cd.Equals(kahiKmkCd) And x.Hj_kmk_cd.Equals(kahiHjKmkCd)).ToList()
                End If
                ' No master entry means the code is invalid. The message names the slip number,
                ' then the cursor goes back to the account cell in edit mode so the user can
                ' correct it.
                If chkKmkList.Count = 0 Then
                    BRAMsgBox.Show(Me, "AZM043E", "該当科目コード", denpNo)
                    TblSkjmtList.CurrentCellPosition = New CellPosition(TblSkjmtList.CurrentRow.Index, "CmcKmkCd")
                    TblSkjmtList.BeginEdit(False)
                    Return False
                End If

                ' When _hojokmkMode is 0, only the title account with an empty sub-code is
                ' refused. In any other mode, the row is refused when both the account code and
                ' the sub-code equal the title's.
                If _hojokmkMode = 0 Then
                    'イ) 科目コード = 画面タイトルの科目コード
                    '　かつ　補助科目コード　=　空　の場合
                    '⇒科目コードに既に存在する科目コードと同じ事を伝える、メッセージＩＤ「AZM044E」のアラームを表示
                    If String.Equals(kahiKmkCd, _titleKmk.Kmk_cd) AndAlso String.IsNullOrEmpty(kahiHjKmkCd) Then
                        BRAMsgBox.Show(Me, "AZM044E", denpNo)
                        TblSkjmtList.CurrentCellPosition = New CellPosition(TblSkjmtList.CurrentRow.Index, "CmcKmkCd")
                        TblSkjmtList.BeginEdit(False)
                        Return False
                    End If
                ElseIf String.Equals(kahiKmkCd, _titleKmk.Kmk_cd) AndAlso String.Equals(kahiHjKmkCd, _titleKmk.Hj_kmk_cd) Then
                    'ロ) 科目コード = 画面タイトルの科目コード
                    '　かつ　補助科目コード　＝　画面タイトルの補助科目コード　の場合
                    BRAMsgBox.Show(Me, "AZM044E", denpNo)
                    TblSkjmtList.CurrentCellPosition = New CellPosition(TblSkjmtList.CurrentRow.Index, "CmcKmkCd")
                    TblSkjmtList.BeginEdit(False)
                    Return False
                End If
            End If

            '　画面.借方金額がゼロより大きい時
            If _nchjCmmn.ConverNullEmptyToZero(ConverNullToEmpty(TblSkjmtList.CurrentRow.Cells("TbcKrktMoney").Value()).Replace(",", "")) > 0 Then
                ' This side assignment repeats the F8 logic exactly, so each filter below compares
                ' the field that the insert would fill.
                krkt_kmk_cd_chk = _titleKmk.Kmk_cd
                krkt_hj_kmk_cd_chk = _titleKmk.Hj_kmk_cd
                kmk_cd_chk = kahiKmkCd
                hjkmk_cd_chk = kahiHjKmkCd
            ElseIf _nchjCmmn.ConverNullEmptyToZero(ConverNullToEmpty(TblSkjmtList.CurrentRow.Cells("TbcKsktMoney").Value()).Replace(",", "")) > 0 Then
                krkt_kmk_cd_chk = kahiKmkCd
                krkt_hj_kmk_cd_chk = kahiHjKmkCd
                kmk_cd_chk = _titleKmk.Kmk_cd
                hjkmk_cd_chk = _titleKmk.Hj_kmk_cd
            Else
                ' Neither amount is positive, so the sides come from the master's Fsk_kbn, as in
                ' F8. If no rule applies, all four stay three spaces.
                krkt_kmk_cd_chk = "   "
                krkt_hj_kmk_cd_chk = "   "
                kmk_cd_chk = "   "
                hjkmk_cd_chk = "   "

                If String.IsNullOrWhiteSpace(kahiKmkCd) Then

                Else
                    Dim chkKmkList As List(Of T002_knjkmk)
                    If String.IsNullOrWhiteSpace(_titleKmk.Hj_kmk_cd) Then
                        chkKmkList = _knjkmkList.Where(Function(x) x.Kmk_cd.Equals(kahiKmkCd)).ToList()
                    Else
                        chkKmkList = _knjkmkList.Where(Function(x) x.Kmk_cd.Equals(kahiKmkCd) AndAlso x.Hj_kmk_cd.Equals(kahiHjKmkCd)).ToList()
                    End If
                    If chkKmkList.Count > 0 Then
                        If chkKmkList(0).Fsk_kbn = 1 Then
                            krkt_kmk_cd_chk = kahiKmkCd
                            krkt_hj_kmk_cd_chk = kahiHjKmkCd
                            kmk_cd_chk = _titleKmk.Kmk_cd
                            hjkmk_cd_chk = _titleKmk.Hj_kmk_cd
                        ElseIf chkKmkList(0).Fsk_kbn = 2 Then
                            krkt_kmk_cd_chk = _titleKmk.Kmk_cd
                            krkt_hj_kmk_cd_chk = _titleKmk.Hj_kmk_cd
                            kmk_cd_chk = kahiKmkCd
                            hjkmk_cd_chk = kahiHjKmkCd
                        End If
                    End If
                End If
            End If

            Dim tkyday As String

            '選択行の摘要名で摘要一覧を絞り込む
            tkyday = ConverNullToEmpty(TblSkjmtList.SelectedRows(0).Cells("TbcTkyMei").EditedFormattedValue())
            ' The trimmed description must match exactly, including case.
            Dim kahiList As List(Of T004_tkyjr) = kkn_tkyjrList.Where(Function(x) x.Tkydt_kkn_mei.Equals(tkyday)).ToList()

            ' Each of the four filters works the same way. A set code must match exactly, and an
            ' unset code (three spaces or "") keeps only entries whose field is also three spaces
            ' or "". For example, debit "100" with a blank credit side keeps entries with
            ' Krkt_kmk_cd "100" and an empty Kskt_kmk_cd.
            If ("   ".Equals(krkt_kmk_cd_chk) = False AndAlso "".Equals(krkt_kmk_cd_chk) = False) Then
                Dim hokang_kahiList As List(Of T004_tkyjr) = kahiList.Where(Function(x) x.Krkt_kmk_cd.Equals(krkt_kmk_cd_chk)).ToList()
                kahiList = hokang_kahiList
            Else
                Dim hokang_kahiList As List(Of T004_tkyjr) = kahiList.Where(Function(x) "   ".Equals(x.Krkt_kmk_cd) OrElse "".Equals(x.Krkt_kmk_cd)).ToList()
                kahiList = hokang_kahiList
            End If
            ' Narrows the list by the debit sub-code, using the same set-or-blank rule.
            If ("   ".Equals(krkt_hj_kmk_cd_chk) = False AndAlso "".Equals(krkt_hj_kmk_cd_chk) = False) Then
                Dim hokang_kahiList As List(Of T004_tkyjr) = kahiList.Where(Function(x) x.Krkt_hj_kmk_cd.Equals(krkt_hj_kmk_cd_chk)).ToList()
                kahiList = hokang_kahiList
            Else
                Dim hokang_kahiList As List(Of T004_tkyjr) = kahiList.Where(Function(x) "   ".Equals(x.Krkt_hj_kmk_cd) OrElse "".Equals(x.Krkt_hj_kmk_cd)).ToList()
                kahiList = hokang_kahiList
            End If
            ' Narrows the list by the credit account code.
            If ("   ".Equals(kmk_cd_chk) = False AndAlso "".Equals(kmk_cd_chk) = False) Then
                Dim hokang_kahiList As List(Of T004_tkyjr) = kahiList.Where(Function(x) x.Kskt_kmk_cd.Equals(kmk_cd_chk)).ToList()
                kahiList = hokang_kahiList
            Else
                Dim hokang_kahiList As List(Of T004_tkyjr) = kahiList.Where(Function(x) "   ".Equals(x.Kskt_kmk_cd) OrElse "".Equals(x.Kskt_kmk_cd)).ToList()
                kahiList = hokang_kahiList
            End If
            ' Narrows the list by the credit sub-code. After this, any entry left matches on the
            ' name and on all four codes.
            If ("   ".Equals(hjkmk_cd_chk) = False AndAlso "".Equals(hjkmk_cd_chk) = False) Then
                Dim hokang_kahiList As List(Of T004_tkyjr) = kahiList.Where(Function(x) x.Kskt_hj_kmk_cd.Equals(hjkmk_cd_chk)).ToList()
                kahiList = hokang_kahiList
            Else
                Dim hokang_kahiList As List(Of T004_tkyjr) = kahiList.Where(Function(x) "   ".Equals(x.Kskt_hj_kmk_cd) OrElse "".Equals(x.Kskt_hj_kmk_cd)).ToList()
                kahiList = hokang_kahiList
            End If

            '摘要一覧データ数>0ならば
            If kahiList.Count > 0 Then
                'アラームを表示
                'エラーメッセージ"AZM014W" -- この入力内容は既に登録されています。
                BRAMsgBox.Show(Me, "AZM014W")
                ' A matching entry already exists, so F8 stops after this warning.
                Return False
            End If
            Return True

        Catch ex As Exception
            ' Rethrows so the F8 handler logs and shows the error; the Finally block still writes
            ' the end log.
            Throw
        Finally
            '　メソッドエンドログ
            _logger.WriteInfoLog(msName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Returns in design mode before any logging or grid work is done.
    ''' </summary>
    Private Sub BG01Form_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        '　デザインモード時はスルー
        If IsInDesignMode() = True Then
            Return
        End If

        '　メソッド名を取得する
        Dim msName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            '　メソッドスタートログ
            _logger.WriteInfoLog(msName, "METHOD_START", Nothing, Nothing)

            '　マルチレイアウトの位置と大きさを再調整
            BRACommonPlayer.ResizeMultiRow(TblSkjmtList)

            '　選択されていたセル位置にスクロール
            If (TblSkjmtList.SelectedCells.Count > 0) Then
                ' After the resize, the first selected cell is scrolled to the top-left of the
                ' view and edit mode restarts, so the user's place is kept.
                TblSkjmtList.FirstDisplayedCellPosition = New CellPosition(TblSkjmtList.SelectedCells(0).RowIndex, TblSkjmtList.SelectedCells(0).CellIndex)
                TblSkjmtList.BeginEdit(True)
            End If

        Catch ex As Exception
            '　上記以外のエラー
            '　ログ出力
            _logger.WriteErrorLog(msName, ex, "ZZM499E", Nothing)
            '　例外表示
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            '　メソッドエンドログ
            _logger.WriteInfoLog(msName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the screen and reloads it, but only if the change confirmation is neither cancelled
    ''' nor failed.
    ''' </summary>
    Private Sub BG01Form_ClickBtnF3(sender As Object, e As EventArgs) Handles Me.ClickBtnF3
        '　Log用
        Dim msName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            '　メソッドスタートログ
            _logger.WriteInfoLog(msName, "METHOD_START", Nothing, Nothing)

            ' These flags are cleared before HenkoKakunin, so the confirmation and the reload both
            ' start from a fresh state.
            TblSkjmtList.Focus()
            _preSelectDenpNo = ""
            _hasError = False
            _gamenLoaded = False
            _F11KensakuFlg = False

            '　変更確認処理
            Call HenkoKakunin()
            ' The cancel flag is cleared here so that the next F3 press is not blocked by it.
            If _hasCanceled = True Then
                _hasCanceled = False
                Return
            End If
            If _hasError Then
                Return
            End If

            '　期間開始日付と期間終了日付のセット
            BRASession.SetAttribute("NCJ.IF_SetKknStrDate", DateTime.Parse(_khnjhTbl.Kaiszndksete_date.ToString()))
            BRASession.SetAttribute("NCJ.IF_SetKknEndDate", DateTime.Parse(_khnjhTbl.Kaikkknend_date.ToString()))
            '　セッション変数を初期化
            BRASession.RemoveAttribute("NCJ.IF_SkjmtHenshumotoFlg")
            BRASession.RemoveAttribute("NCJ.IF_F11_KENSAKU_FLG")
            BRASession.RemoveAttribute("NCJ.IF_SelKsnSriswk")
            BRASession.SetAttribute("NCJ.IF_ShokiHyoji", False)   'BG01での初期表示時に0件取得しないため

            ' The reload is done by calling the Load handler directly, with Nothing for sender and
            ' args.
            Call BG01Form_Load(Nothing, Nothing)


        Catch ex As Exception
            '　上記以外のエラー
            '　ログ出力
            _logger.WriteErrorLog(msName, ex, "ZZM499E", Nothing)
            '　例外表示
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            '　メソッドエンドログ
            _logger.WriteInfoLog(msName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Any mouse press hides the row-edit popup and ends its continuous-paste state before the
    ''' click is handled.
    ''' </summary>
    Private Sub TblSkjmtList_CellMouseDown(sender As Object, e As GrapeCity.Win.MultiRow.CellMouseEventArgs) Handles TblSkjmtList.CellMouseDown
        '　Log用
        Dim msName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            '　メソッドスタートログ
            _logger.WriteInfoLog(msName, "METHOD_START", Nothing, Nothing)

            'ポップアップを非表示にする
            RowEdit.Visible = False
            RowEdit.RenzokuHaritukeKbn = False

            TblSkjmtList.Focus()
            ' A right click makes the clicked cell current, so the context menu acts on that row.
            ' Rows whose section is not selectable are left unchanged.
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                '行内のセルだった場合
                If e.Scope = GrapeCity.Win.MultiRow.CellScope.Row _
                    AndAlso DirectCast(TblSkjmtList.Rows(e.SectionIndex), GrapeCity.Win.MultiRow.Section).Selectable = True Then
                    ' A click on the row header is redirected to cell index 1, so the current cell
                    ' is never the header itself.
                    If TblSkjmtList.Template.Row.Cells(e.CellIndex).GetType() = GetType(GrapeCity.Win.MultiRow.RowHeaderCell) Then
                        TblSkjmtList.CurrentCellPosition = New CellPosition(e.Scope, e.RowIndex, 1)
                    Else
                        TblSkjmtList.CurrentCellPosition = New CellPosition(e.Scope, e.RowIndex, e.CellIndex)
                    End If
                End If
            Else
                '左クリック
                TblSkjmtList.BeginEdit(True)
            End If

        Catch ex As Exception
            '　上記以外のエラー
            '　ログ出力
            _logger.WriteErrorLog(msName, ex, "ZZM499E", Nothing)
            '　例外表示
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            '　メソッドエンドログ
            _logger.WriteInfoLog(msName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Each time the grid gets focus, edit mode restarts and the context menu is rebuilt from the
    ''' current RowEdit option and enabled lists.
    ''' </summary>
    Private Sub TblSkjmtList_GotFocus(sender As Object, e As EventArgs) Handles TblSkjmtList.GotFocus
        Dim msName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        '　メソッドスタートログ
        _logger.WriteInfoLog(msName, "METHOD_START", Nothing, Nothing)
        TblSkjmtList.BeginEdit(True)
        ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, RowEdit.RowEditOptionsList, RowEdit.RowEditEnabledList, False)
        '　メソッドエンドログ
        _logger.WriteInfoLog(msName, "METHOD_END", Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Only writes the start and end log; scrolling has no other effect.
    ''' </summary>
    Private Sub TblSkjmtList_Scroll(sender As Object, e As ScrollEventArgs) Handles TblSkjmtList.Scroll
        Dim msName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        '　メソッドスタートログ
        _logger.WriteInfoLog(msName, "METHOD_START", Nothing, Nothing)

        '　メソッドエンドログ
        _logger.WriteInfoLog(msName, "METHOD_END", Nothing, Nothing)
    End Sub

End Class
End Namespace
