' Checks the edited rows of the TblSkjmtList grid before a register or delete action, and asks the
' user whether to save pending changes. CheckOnBtnTorokuSakujoKyotsu walks the rows from startNum
' to endNum and stops at the first failed check: it shows a message carrying the row's slip
' number, moves the current cell to the offending column, opens it for editing and returns False.
' It reads the lock mode and lock periods from BRASession and uses form state (_knjkmkList,
' _titleKmk, _hojokmkMode, _gmhjMode) loaded elsewhere. HenkoKakunin reads the update flag from
' the session and, when the user answers Yes, runs the Enter click handler.
Option Strict Off

Imports System.Text
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
Partial Public Class BG01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

#Region "変数"

    '起動済フラグ

#End Region

#Region "入力チェック処理(登録・削除)"
    '----------------------------------------------------------------------
    '機能：入力チェック処理(登録・削除)
    '
    '引数：なし
    '
    '戻値：チェック結果
    '　　　　True      ： 入力チェックOK
    '　　　　False     ： 入力チェックNG
    '
    '機能説明：入力値を確認する
    '
    '備考：
    '----------------------------------------------------------------------
    Private Function CheckOnBtnTorokuSakujoKyotsu(ByVal startNum As Integer, ByVal endNum As Integer, ByVal oneLineFlg As Boolean) As Boolean
        ' The method name is used only to tag the start and end log entries written in the Try and
        ' Finally blocks.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '一時変数
        Dim w_denpdate As DateTime

        '入力値取得変数
        Dim w_denpdateMonth As String
        Dim w_denpdateDay As String
        Dim w_denpdateYear As String
        Dim w_kshnNo As String
        Dim w_tkyo As String
        Dim w_krMn As String
        Dim w_ksMn As String
        '権限付与ｺｰﾄﾞ指定（1：指定）によるコントロールロック状態(2013/09/19)
        Dim sqlmodeNyryk As Integer
        Dim nyryklock As T009_nyryklock
        Dim khnjh As T000_khnjh
        Dim denpdate As StringBuilder = New StringBuilder()
        Dim row As GrapeCity.Win.MultiRow.Row

        Dim acyskmkList As List(Of T002_knjkmk)

        '初期化
        '一時変数
        w_denpdate = Nothing

        '入力値取得変数
        w_denpdateMonth = Nothing
        w_denpdateDay = Nothing
        w_denpdateYear = Nothing
        w_kshnNo = Nothing
        w_tkyo = Nothing
        w_krMn = Nothing
        w_ksMn = Nothing

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' The lock mode and lock periods are read once, before the loop, so every row is
            ' compared against the same session values.
            sqlmodeNyryk = DirectCast(BRASession.GetAttribute("NCJ.IF_NyryklockMode"), Integer)
            nyryklock = DirectCast(BRASession.GetAttribute("NCJ.IF_NyryklockTbl"), T009_nyryklock)
            '初年度マスタテーブル
            khnjh = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            ' One validator is shared by all rows and all three tax-code checks, and each check
            ' passes its own label and slip number.
            Dim zkvalidator As New ZeikubunComboBoxValidator("AZM041E")

            'チェック処理

            '建ごとのエラーメッセージを表示させるためにfor文再開始(2013/09/08)
            For gyoNo As Integer = startNum To endNum
                'チェック対象行を取得
                row = TblSkjmtList.Rows(gyoNo)

                '対象の建取得（エラーメッセージで使用）
                w_kshnNo = NXStringUtil.Trim(ConverNullToEmpty(row.Cells("TbcDenpNo").EditedFormattedValue))

                '選択行の内容をチェックする
                If oneLineFlg = True Then
                ElseIf DirectCast(row.Tag, MultiRowTagInfoSwkRow).IsChanged = False Then
                    ' In multi-row mode only rows whose tag reports a change are checked. When
                    ' oneLineFlg is True the tag is not read and every row in the range is
                    ' checked.
                    Continue For
                End If

                '伝票日付
                w_denpdateYear = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(gyoNo).Cells.Item("TbcDenpdateYear").EditedFormattedValue))
                'バリデーション 伝票日付年
                '未入力チェック　年
                If "".Equals(w_denpdateYear) Then
                    ' Each failure follows the same pattern: show the message, put the cursor on
                    ' the failing cell, start editing and return False, so later rows are never
                    ' examined.
                    BRAMsgBox.Show(Me, "AZM041E", "年", w_kshnNo)
                    TblSkjmtList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoNo, "TbcDenpdateYear")
                    TblSkjmtList.BeginEdit(False)
                    Return False
                End If

                'バリデーション 伝票日付月
                w_denpdateMonth = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(gyoNo).Cells.Item("TbcDenpdateMonth").EditedFormattedValue))
                '未入力チェック　月
                If "".Equals(w_denpdateMonth) Then
                    BRAMsgBox.Show(Me, "AZM041E", "月", w_kshnNo)
                    TblSkjmtList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoNo, "TbcDenpdateMonth")
                    TblSkjmtList.BeginEdit(False)
                    Return False
                End If
                'バリデーション 伝票日付日
                w_denpdateDay = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(gyoNo).Cells.Item("TbcDenpdateDay").EditedFormattedValue))
                '未入力チェック　日
                If "".Equals(w_denpdateDay) Then
                    BRAMsgBox.Show(Me, "AZM041E", "日", w_kshnNo)
                    TblSkjmtList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoNo, "TbcDenpdateDay")
                    TblSkjmtList.BeginEdit(False)
                    Return False
                End If
                '存在チェック
                If DateTimeUtils.CheckDateExist(
                                            w_denpdateYear,
                                            w_denpdateMonth,
                                            w_denpdateDay) = False Then
                    ' The date is checked as a whole only after year, month and day are each
                    ' present, and an invalid combination puts the cursor on the year cell.
                    BRAMsgBox.Show(Me, "AZM011E", "伝票日付年月日", w_kshnNo)
                    TblSkjmtList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoNo, "TbcDenpdateYear")
                    TblSkjmtList.BeginEdit(False)
                    Return False
                End If

                '科目コードを取得する
                Dim cgokmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(gyoNo).Cells("CmcKmkCd").EditedFormattedValue))
                '未入力チェック　科目コード
                If "".Equals(cgokmkCd) Then
                    BRAMsgBox.Show(Me, "AZM041E", "該当科目コード", w_kshnNo)
                    TblSkjmtList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoNo, "CmcKmkCd")
                    TblSkjmtList.BeginEdit(False)
                    Return False
                End If

                Dim chjkmkCd As String

                '科目補助コードを取得する
                chjkmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(gyoNo).Cells.Item("TbcHjKmkCd").EditedFormattedValue))
                '補助科目チェック
                If _nchjCmmn.CheckOnHKCd(Me, cgokmkCd, chjkmkCd, "補助科目コード", w_kshnNo) = False Then
                    ' No message box is shown here. The form and label are passed to CheckOnHKCd,
                    ' and on failure this code only moves the cursor.
                    TblSkjmtList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoNo, "TbcHjKmkCd")
                    TblSkjmtList.BeginEdit(False)
                    Return False
                End If

                '科目存在チェック
                If "".Equals(chjkmkCd) Then
                    ' With an empty sub-account code, any account-list entry with the same account
                    ' code counts as a match. For example, account "100" matches an entry
                    ' "100"/"01". With a sub code given, both codes must match.
                    acyskmkList = _knjkmkList.Where(Function(p) p.Kmk_cd = cgokmkCd).ToList
                Else
                    acyskmkList = _knjkmkList.Where(Function(p) p.Kmk_cd = cgokmkCd AndAlso p.Hj_kmk_cd = chjkmkCd).ToList
                End If

                If acyskmkList.Count = 0 Then
                    BRAMsgBox.Show(Me, "AZM043E", "該当科目コード", w_kshnNo)
                    TblSkjmtList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoNo, "CmcKmkCd")
                    TblSkjmtList.BeginEdit(False)
                    Return False
                End If

                '日付取得
                denpdate = New StringBuilder()
                denpdate.Append(w_denpdateYear)
                denpdate.Append("/")
                denpdate.Append(w_denpdateMonth)
                denpdate.Append("/")
                denpdate.Append(w_denpdateDay)
                ' The date is rebuilt as "year/month/day", for example "2024/4/1", and parsed.
                ' Because the existence check has already passed, this parse runs only on a date
                ' that was accepted there.
                w_denpdate = DateTime.Parse(denpdate.ToString)

                '税区分チェック
                Dim w_zeikubun = TryCast(TblSkjmtList.Rows(gyoNo).Cells("CmcZeiKbn").Value, DisplayItem(Of Common.ZeikubunCode))
                Dim w_zeikubunU As Common.ZeikubunCode
                ' An empty display item becomes Nothing, so the validator receives no tax code for
                ' this row.
                If w_zeikubun.IsEmpty Then
                    w_zeikubunU = Nothing
                Else
                    w_zeikubunU = w_zeikubun.Value
                End If
                '伝票No採番
                CellUpdateDenpyoNo()

                ' The row's main tax code is validated against the row's own account and
                ' sub-account codes on the slip date.
                If Not zkvalidator.ValidateInteractive(w_denpdate, cgokmkCd, chjkmkCd, w_zeikubunU, "税区分", w_kshnNo) Then
                    TblSkjmtList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoNo, "CmcZeiKbn")
                    TblSkjmtList.BeginEdit(False)
                    Return False
                End If

                w_krMn = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(gyoNo).Cells.Item("TbcKrktMoney").EditedFormattedValue)) '金額（借方）
                w_ksMn = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(gyoNo).Cells.Item("TbcKsktMoney").EditedFormattedValue)) '金額（貸方）
                '両方が未入力なら
                If "".Equals(w_krMn) OrElse CDec(w_krMn) = 0 Then
                    If "".Equals(w_ksMn) OrElse CDec(w_ksMn) = 0 Then
                        BRAMsgBox.Show(Me, "AZM040E", w_kshnNo)
                        TblSkjmtList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoNo, "TbcKrktMoney")
                        TblSkjmtList.BeginEdit(False)
                        Return False
                    End If
                End If

                '借方税区分チェック
                Dim w_KrktZkbn = TryCast(TblSkjmtList.Rows(gyoNo).Cells("CmcKrktZeiKbn").Value, DisplayItem(Of Common.ZeikubunCode))
                Dim w_KrktZkbnU As Common.ZeikubunCode
                If w_KrktZkbn.IsEmpty Then
                    w_KrktZkbnU = Nothing
                Else
                    w_KrktZkbnU = w_KrktZkbn.Value
                End If

                ' This reads the raw cell Value rather than the formatted text. The debit tax code
                ' is required only when this value is not blank, and it is validated against the
                ' form's title account, not the row's account.
                Dim w_KrktMn As String = DirectCast(TblSkjmtList.Rows(gyoNo).Cells("TbcKrktMoney").Value, String)
                CellUpdateDenpyoNo()

                '金額が入っている場合、必須のチェックを行う
                If (Not String.IsNullOrWhiteSpace(w_KrktMn) AndAlso Not zkvalidator.ValidateInteractive(w_denpdate, _titleKmk.Kmk_cd, _titleKmk.Hj_kmk_cd, w_KrktZkbnU, "借方税区分", w_kshnNo)) Then
                    TblSkjmtList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoNo, "CmcKrktZeiKbn")
                    TblSkjmtList.BeginEdit(False)
                    Return False
                End If

                '貸方税区分チェック
                Dim w_KsktZkbn = TryCast(TblSkjmtList.Rows(gyoNo).Cells("CmcKsktZeiKbn").Value, DisplayItem(Of Common.ZeikubunCode))
                Dim w_KsktZkbnU As Common.ZeikubunCode
                If w_KsktZkbn.IsEmpty Then
                    w_KsktZkbnU = Nothing
                Else
                    w_KsktZkbnU = w_KsktZkbn.Value
                End If

                ' The credit side mirrors the debit side: its tax code is checked only when the
                ' raw credit amount is non-blank, again against the title account.
                Dim w_KsktMn As String = DirectCast(TblSkjmtList.Rows(gyoNo).Cells("TbcKsktMoney").Value, String)
                '金額が入っている場合、必須のチェックを行う
                If (Not String.IsNullOrWhiteSpace(w_KsktMn) AndAlso Not zkvalidator.ValidateInteractive(w_denpdate, _titleKmk.Kmk_cd, _titleKmk.Hj_kmk_cd, w_KsktZkbnU, "貸方税区分", w_kshnNo)) Then
                    TblSkjmtList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoNo, "CmcKsktZeiKbn")
                    TblSkjmtList.BeginEdit(False)
                    Return False
                End If

                '日付取得
                denpdate = New StringBuilder()
                denpdate.Append(w_denpdateYear)
                denpdate.Append("/")
                denpdate.Append(w_denpdateMonth)
                denpdate.Append("/")
                denpdate.Append(w_denpdateDay)
                ' The date is rebuilt exactly as before, so the lock-period test uses the same
                ' value the tax validation used.
                w_denpdate = DateTime.Parse(denpdate.ToString)

                '1.データロック期間チェック
                '権限付与ｺｰﾄﾞ指定（1：指定）によるコントロールロック状態(2013/09/19)
                If sqlmodeNyryk = 1 Then
                    If (nyryklock.Kkn1str_date <= w_denpdate AndAlso w_denpdate <= nyryklock.Kkn1end_date) OrElse
                      (nyryklock.Kkn2str_date <= w_denpdate AndAlso w_denpdate <= nyryklock.Kkn2end_date) OrElse
                      (nyryklock.Kkn3str_date <= w_denpdate AndAlso w_denpdate <= nyryklock.Kkn3end_date) Then
                        BRAMsgBox.Show(Me, "AZM018E", w_kshnNo)
                        TblSkjmtList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoNo, "TbcDenpdateYear")
                        TblSkjmtList.BeginEdit(False)
                        Return False
                    End If
                End If

                ' The registration-only check sits inside the row loop, so in register mode it
                ' runs once for each checked row. If it fails, the method returns without moving
                ' the cursor here.
                If _gmhjMode = BRAConstantCommonDef.GmhjMode.Torok Then
                    '登録の場合

                    '2.0以外のデータが１つもない場合はエラー
                    If CheckOnBtnTorokuSakujoTorokuEdition() = False Then
                        Return False
                    End If
                End If

                '科目コードの取引名を取得
                w_tkyo = NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.Rows(gyoNo).Cells("TbcTkyMei").EditedFormattedValue))
                'バリデーション 取引名(特殊文字)
                If NXStringUtil.Contain(w_tkyo, 131072) = True Then
                    BRAMsgBox.Show(Me, "AZM042E", w_kshnNo)

                    'コードを返す
                    TblSkjmtList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoNo, "TbcTkyMei")
                    TblSkjmtList.BeginEdit(False)
                    Return False
                End If

                ' A row may not post to the form's own title account. When sub-accounts do not
                ' exist, only the account code with an empty sub code is compared. Otherwise both
                ' the account and sub-account codes must equal the title's to trigger the error.
                If _hojokmkMode = BRAConstantCommonDef.HojokmkMode.NotExist Then
                    If String.Equals(cgokmkCd, _titleKmk.Kmk_cd) AndAlso String.IsNullOrEmpty(chjkmkCd) Then
                        BRAMsgBox.Show(Me, "AZM044E", w_kshnNo)
                        'コードを返す
                        TblSkjmtList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoNo, "CmcKmkCd")
                        TblSkjmtList.BeginEdit(False)
                        Return False
                    End If
                Else
                    If String.Equals(cgokmkCd, _titleKmk.Kmk_cd) AndAlso String.Equals(chjkmkCd, _titleKmk.Hj_kmk_cd) Then
                        BRAMsgBox.Show(Me, "AZM044E", w_kshnNo)

                        'コードを返す
                        TblSkjmtList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoNo, "CmcKmkCd")
                        TblSkjmtList.BeginEdit(False)
                        Return False
                    End If

                End If
            Next

            ' The result is True when every checked row passes. It is also True when startNum is
            ' greater than endNum, because the loop body then never runs.
            Return True
        Catch
            ' Exceptions are rethrown unchanged. The Finally block still writes the end log entry,
            ' both on early Return False and on an exception.
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Function

    ''' <summary>
    ''' Asks whether to save changes and returns the user's answer. The session update flag is
    ''' stored in _koshinFlg first, so other code reading that field sees the current value.
    ''' </summary>
    Protected Function HenkoKakunin() As DialogResult
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim ret As DialogResult
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            _koshinFlg = DirectCast(BRASession.GetAttribute("NCJ.IF_KoshinFlg"), Boolean)

            ' When the update flag is False, no prompt is shown and ret keeps its default value,
            ' DialogResult.None, which is returned.
            If _koshinFlg = True Then

                '更新確認メッセージを表示する
                ret = BRAMsgBox.Show(Me, "AZM037I")
                If ret = DialogResult.Yes Then       '[はい]ボタン
                    ' [登録]→次画面：呼出し元
                    BG01Form_ClickBtnEnter(Nothing, Nothing)
                    _hasCanceled = False

                ElseIf ret = DialogResult.Cancel Then
                    ' Cancel also sets _gamenLoaded, unlike the other answers.
                    _hasCanceled = True
                    _gamenLoaded = True
                Else
                    ' Any other answer, such as No, clears the cancel flag without saving.
                    _hasCanceled = False

                End If
            End If
            Return ret

        Catch

            Throw

        Finally

            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Function

#End Region

End Class
End Namespace
