' Validates one journal line of the voucher entry grid and returns True only when every check
' passes. The line comes either from a row of TblFrkeDnpyNyryList or from a T001_swk record. Both
' sources are first flattened into the same local values (voucher date, debit and credit account
' code, auxiliary code, amount, tax category, memo), so one set of rules runs for both. The first
' line must have complete debit and credit sides. Later lines check only the sides that hold
' input, and allow a fully blank line only directly after _lastInputRow. For a grid row, a failure
' also moves the current cell to the offending column and opens it for editing.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.DisplayItemExtensions
Imports Cylelix.NX.Exception
Imports Cylelix.NX.Logging
Imports Cylelix.NX.Message
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.NX.StringUtil
Imports Cylelix.BRA.Common.Formatter
Imports Cylelix.NX.String.Normalize
Imports Cylelix.BRA.Nichijou.Common.Player

Namespace Player


Partial Public Class BA01Form
    Inherits BRABaseForm

#Region "チェック"

    ''' <summary>
    ''' グリッドのチェック処理
    ''' </summary>
    ''' <param name="gyoSu">グリッドの行数</param>
    ''' <param name="zeikubunValidator">税区分のバリデータ</param>
    ''' <param name="row">一覧の１行</param>
    ''' <param name="swk">T001_swk</param>
    ''' <returns>チェック結果( true: 正常  false: エラー)</returns>
    Private Function CheckOnGyo(ByVal gyoSu As Integer _
                                , ByVal zeikubunValidator As ZeikubunComboBoxValidator _
                                , Optional ByVal row As GrapeCity.Win.MultiRow.Row = Nothing _
                                , Optional ByVal swk As T001_swk = Nothing) As Boolean

        ' The name is captured once so that the start entry in the Try block and the end entry in
        ' the Finally block carry the same label.
        Dim logMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' A new helper is made for each call. CheckOnHKCd and the account predicates passed to
        ' Where below are instance members, so every lookup in one call goes through this same
        ' object.
        Dim commonClass As New NichijouCommonPLayer()

        ' This flag only decides whether a failure also moves the grid cursor and enters edit
        ' mode. A message box shown before each flag test still appears either way. The flag stays
        ' True for a grid row and is set False for a T001_swk record.
        Dim isMessage As Boolean = True
        Try
            _logger.WriteInfoLog(logMethodName, "METHOD_START", Nothing, Nothing)

            '伝票日付
            Dim denp_hiduke As Date

            '借方項目
            Dim strKR_kmk_cd As String ' 科目コード
            Dim strKR_hj_cd As String  ' 補助科目コード
            Dim s_kr_kmkcd As String ' 科目コード
            Dim KR_zkmcd As ZeikubunCode ' 税区分コード
            Dim s_kr_kin As String ' 金額
            ' Set True in the later-line branch once the debit side has had input and passed every
            ' check. Together with toujituKashikata it tells whether the line holds any entry at
            ' all.
            Dim toujituKarikata As Boolean '当日の借方ソフト判断

            '貸方項目
            Dim strKS_kmk_cd As String ' 科目コード
            Dim strKS_hj_cd As String  ' 補助科目コード
            Dim s_ks_kmkcd As String ' 科目コード
            Dim s_ks_kin As String ' 金額
            Dim KS_zkmcd As ZeikubunCode ' 税区分コード
            Dim toujituKashikata As Boolean '当日の貸方ソフト判断

            '適用
            Dim wk_tekiyo As String

            ' Holds the result of filtering _knjkmkTbl for the account just checked; an empty list
            ' raises AZM029E. It is reassigned for each side, so the credit lookup overwrites the
            ' debit result.
            Dim tableList As List(Of T002_knjkmk)

            ' A grid row takes precedence: when both row and swk are passed, swk is ignored.
            If Not row Is Nothing Then

                '伝票日付編集
                Dim dateBuilder As New System.Text.StringBuilder
                ' The date is assembled from the three header text boxes as year/month/day. CInt
                ' drops leading zeros, so a month typed as 07 becomes 7. CInt throws when a box is
                ' not numeric, and that exception leaves the method.
                With dateBuilder
                    .Append(CInt(TxtYear.Text))
                    .Append("/")
                    .Append(CInt(TxtMonth.Text))
                    .Append("/")
                    .Append(CInt(TxtDay.Text))
                End With
                ' Date.Parse reads the text under the current culture and throws for an impossible
                ' day, such as the 31st of a 30-day month.
                denp_hiduke = Date.Parse(dateBuilder.ToString())

                'グリッドの値
                strKR_kmk_cd = ConverNullToEmpty(row.Cells("CmcKarikataCode").EditedFormattedValue)
                strKR_hj_cd = ConverNullToEmpty(row.Cells("TbcKarikatahojokamokuCode").Value)
                ' This reads the raw Value of the same cell whose formatted text went into
                ' strKR_kmk_cd. The raw value is only tested for emptiness. The formatted text
                ' feeds the auxiliary code check, the account lookup and the tax category
                ' validator.
                s_kr_kmkcd = ConverNullToEmpty(row.Cells("CmcKarikataCode").Value)
                s_kr_kin = ConverNullToEmpty(row.Cells("TbcKarikataKingaku").Value)

                ' TryCast yields Nothing when the cell holds something other than a DisplayItem of
                ' ZeikubunCode. An empty item leaves KR_zkmcd as Nothing, which the later-line
                ' branch reads as no tax category entered.
                Dim karikatazeikbn As DisplayItem(Of ZeikubunCode) = TryCast(row.Cells("CmcKarikatazeikubun").Value, DisplayItem(Of ZeikubunCode))
                If karikatazeikbn.IsEmpty Then
                    KR_zkmcd = Nothing
                Else
                    KR_zkmcd = karikatazeikbn.Value
                End If

                strKS_kmk_cd = ConverNullToEmpty(row.Cells("CmcKashikataCode").EditedFormattedValue)
                strKS_hj_cd = ConverNullToEmpty(row.Cells("TbcKashikatahojokamokuCode").Value)
                s_ks_kmkcd = ConverNullToEmpty(row.Cells("CmcKashikataCode").Value)
                s_ks_kin = ConverNullToEmpty(row.Cells("TbcKashikataKingaku").Value)

                Dim kashikatazeikbn As DisplayItem(Of ZeikubunCode) = TryCast(row.Cells("CmcKashikatazeikubun").Value, DisplayItem(Of ZeikubunCode))
                If kashikatazeikbn.IsEmpty Then
                    KS_zkmcd = Nothing
                Else
                    KS_zkmcd = kashikatazeikbn.Value
                End If

                ' The memo is checked for surrogate characters on every line. On later lines it
                ' also decides whether an otherwise blank line is an error.
                wk_tekiyo = ConverNullToEmpty(row.Cells("TbcTekiyo").Value)

            ElseIf Not swk Is Nothing Then

                '伝票日付
                denp_hiduke = swk.Denp_date
                '借方項目
                strKR_kmk_cd = swk.Krkt_kmk_cd
                strKR_hj_cd = swk.Krkt_hj_kmk_cd
                s_kr_kmkcd = swk.Krkt_kmk_cd
                ' A missing amount becomes an empty string, so the same empty-or-zero amount test
                ' applies as for a blank grid cell.
                If swk.Krkt_kmk_kngk Is Nothing Then
                    s_kr_kin = ""
                Else
                    s_kr_kin = swk.Krkt_kmk_kngk.ToString()
                End If
                ' The stored tax category number is mapped back to a ZeikubunCode by scanning the
                ' available codes. The first code whose IDNumber matches wins; with no match,
                ' KR_zkmcd stays Nothing.
                KR_zkmcd = Nothing
                For Each kbndisp As ZeikubunCode In _available税区分CodeCollection
                    Dim id As Byte = kbndisp.IDNumber
                    ' The result is kept as Boolean? because, if Krkt_z_kbn holds Nothing, the
                    ' lifted comparison gives Nothing. The If then treats that as not matched, so
                    ' the scan continues.
                    Dim tf As Boolean? = swk.Krkt_z_kbn = id
                    If tf Then
                        KR_zkmcd = kbndisp
                        Exit For
                    End If
                Next

                '貸方
                strKS_kmk_cd = swk.Kskt_kmk_cd
                strKS_hj_cd = swk.Kskt_hj_kmk_cd
                s_ks_kmkcd = swk.Kskt_kmk_cd
                If swk.Kskt_kmk_kngk Is Nothing Then
                    s_ks_kin = ""
                Else
                    s_ks_kin = swk.Kskt_kmk_kngk.ToString()
                End If
                ' This is the same mapping as for the debit side, using Kskt_z_kbn.
                KS_zkmcd = Nothing
                For Each kbndisp As ZeikubunCode In _available税区分CodeCollection
                    Dim id As Byte = kbndisp.IDNumber
                    Dim tf As Boolean? = swk.Kskt_z_kbn = id
                    If tf Then
                        KS_zkmcd = kbndisp
                        Exit For
                    End If
                Next

                ' 適用 
                wk_tekiyo = swk.Tky_mei
                ' From here on, a failing record still shows any message box that precedes the
                ' flag test. It returns without touching the grid cursor or edit state.
                isMessage = False

            Else
                ' With neither a row nor a record there is nothing to check, so the line is
                ' reported as failing without any message.
                Return False
            End If

            '1行目
            If gyoSu = 1 Then
                '借方
                'チェック
                If s_kr_kmkcd = "" Then
                    ' On the first line both sides are mandatory. The checks run in a fixed order:
                    ' debit code, auxiliary code, account lookup, amount, tax category, then the
                    ' same for credit. The first failure ends the method.
                    BRAMsgBox.Show(Me, "AZM001E", "借方科目コード", gyoSu)
                    ' Each failure block follows the same pattern. The message is shown, a
                    ' record-based check returns here, and a grid-based check first selects the
                    ' offending cell. gyoSu counts from one while CellPosition takes a zero-based
                    ' row index, hence gyoSu - 1.
                    If Not isMessage Then
                        Return False
                    End If
                    '該当項目にカーソルを移動
                    TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoSu - 1, "CmcKarikataCode")
                    '再入力したいので 入力モードに遷移
                    TblFrkeDnpyNyryList.BeginEdit(False)
                    Return False

                ElseIf Not commonClass.CheckOnHKCd(Me, strKR_kmk_cd, strKR_hj_cd, "借方補助科目コード", gyoSu) Then
                    ' Unlike the empty-code case, no message box is shown in this method before
                    ' returning; CheckOnHKCd is given the form and the field label.
                    If Not isMessage Then
                        Return False
                    End If
                    '該当項目にカーソルを移動
                    TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoSu - 1, "TbcKarikatahojokamokuCode")
                    '再入力したいので 入力モードに遷移
                    TblFrkeDnpyNyryList.BeginEdit(False)
                    Return False

                Else
                    ' With no auxiliary code, the account is filtered with
                    ' IsKarikataKmkCodeEqual1; otherwise IsKarikanaKmkEqualByLike1 is used. Both
                    ' are instance methods of commonClass that receive only the table entry, so
                    ' the values they compare against are not passed here.
                    If "".Equals(strKR_hj_cd) Then
                        tableList = _knjkmkTbl.Where(AddressOf commonClass.IsKarikataKmkCodeEqual1).ToList()
                    Else
                        tableList = _knjkmkTbl.Where(AddressOf commonClass.IsKarikanaKmkEqualByLike1).ToList()
                    End If
                End If

                ' This is reached only after the Else branch above assigned tableList, because
                ' both earlier branches return.
                If tableList.Count = 0 Then
                    BRAMsgBox.Show(Me, "AZM029E", "借方科目コード", gyoSu)
                    If Not isMessage Then
                        Return False
                    End If
                    '該当項目にカーソルを移動
                    TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoSu - 1, "CmcKarikataCode")
                    '再入力したいので 入力モードに遷移
                    TblFrkeDnpyNyryList.BeginEdit(False)
                    Return False
                End If

                '金額
                If s_kr_kin = "" OrElse CDec(s_kr_kin) = 0 Then
                    ' An empty amount, or one equal to zero such as 0 or 0.00, fails with BAM020E.
                    ' OrElse keeps CDec from running on an empty string, and CDec throws for
                    ' non-numeric text.
                    BRAMsgBox.Show(Me, "BAM020E", gyoSu)
                    If Not isMessage Then
                        Return False
                    End If
                    '該当項目にカーソルを移動
                    TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoSu - 1, "TbcKarikataKingaku")
                    '再入力したいので 入力モードに遷移
                    TblFrkeDnpyNyryList.BeginEdit(False)
                    Return False
                End If

                '税区分
                If zeikubunValidator.ValidateInteractive(denp_hiduke, strKR_kmk_cd, strKR_hj_cd, KR_zkmcd, "借方税区分", gyoSu) = False Then
                    ' The validator gets the voucher date, the formatted account and auxiliary
                    ' codes and the chosen tax category. For a record, the tax category is Nothing
                    ' when no available code matched.
                    If Not isMessage Then
                        Return False
                    End If
                    TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoSu - 1, "CmcKarikatazeikubun")
                    TblFrkeDnpyNyryList.BeginEdit(False)
                    Return False
                End If

                '貸方
                'チェック
                If s_ks_kmkcd = "" Then
                    ' The credit side repeats the debit checks with the Kashikata cells and
                    ' labels.
                    BRAMsgBox.Show(Me, "AZM001E", "貸方科目コード", gyoSu)
                    If Not isMessage Then
                        Return False
                    End If
                    '該当項目にカーソルを移動
                    TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoSu - 1, "CmcKashikataCode")
                    '再入力したいので 入力モードに遷移
                    TblFrkeDnpyNyryList.BeginEdit(False)
                    Return False

                ElseIf Not commonClass.CheckOnHKCd(Me, strKS_kmk_cd, strKS_hj_cd, "貸方補助科目コード", gyoSu) Then
                    If Not isMessage Then
                        Return False
                    End If
                    '該当項目にカーソルを移動
                    TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoSu - 1, "TbcKashikatahojokamokuCode")
                    '再入力したいので 入力モードに遷移
                    TblFrkeDnpyNyryList.BeginEdit(False)
                    Return False

                Else

                    If "".Equals(strKS_hj_cd) Then
                        tableList = _knjkmkTbl.Where(AddressOf commonClass.IsKashikataKmkCodeEqual1).ToList()
                    Else
                        tableList = _knjkmkTbl.Where(AddressOf commonClass.IsKashikanaKmkEqualByLike1).ToList()
                    End If

                End If

                If tableList.Count = 0 Then
                    BRAMsgBox.Show(Me, "AZM029E", "貸方科目コード", gyoSu)
                    If Not isMessage Then
                        Return False
                    End If
                    TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoSu - 1, "CmcKashikataCode")
                    TblFrkeDnpyNyryList.BeginEdit(False)
                    Return False
                End If

                If s_ks_kin = "" OrElse CDec(s_ks_kin) = 0 Then
                    BRAMsgBox.Show(Me, "BAM020E", gyoSu)
                    If Not isMessage Then
                        Return False
                    End If
                    TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoSu - 1, "TbcKashikataKingaku")
                    TblFrkeDnpyNyryList.BeginEdit(False)
                    Return False
                End If

                If zeikubunValidator.ValidateInteractive(denp_hiduke, strKS_kmk_cd, strKS_hj_cd, KS_zkmcd, "貸方税区分", gyoSu) = False Then
                    If Not isMessage Then
                        Return False
                    End If
                    TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoSu - 1, "CmcKashikatazeikubun")
                    TblFrkeDnpyNyryList.BeginEdit(False)
                    Return False
                End If

                '２行目以降
            Else
                ' 当日の貸方税区分、借方税区分が入力されているかチェック
                toujituKarikata = False
                ' Both flags start False, and each becomes True only when its side had input and
                ' passed all of its checks.
                toujituKashikata = False

                '借方金額、借方項目がある場合
                If s_kr_kin <> "" OrElse KR_zkmcd IsNot Nothing _
                  OrElse s_kr_kmkcd <> "" OrElse strKR_hj_cd <> "" Then
                    '借方科目コード チェック
                    If s_kr_kmkcd = "" Then
                        ' On later lines a side is checked only when any of its four fields holds
                        ' something. A half-filled side, for example an amount with no account
                        ' code, fails with AZM001E, while an untouched side is skipped.
                        BRAMsgBox.Show(Me, "AZM001E", "借方科目コード", gyoSu)
                        If Not isMessage Then
                            Return False
                        End If
                        '該当項目にカーソルを移動
                        TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoSu - 1, "CmcKarikataCode")
                        '再入力したいので 入力モードに遷移
                        TblFrkeDnpyNyryList.BeginEdit(False)
                        Return False
                    Else
                        If Not commonClass.CheckOnHKCd(Me, strKR_kmk_cd, strKR_hj_cd, "借方補助科目コード", gyoSu) Then
                            If Not isMessage Then
                                Return False
                            End If
                            '該当項目にカーソルを移動
                            TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoSu - 1, "TbcKarikatahojokamokuCode")
                            '再入力したいので 入力モードに遷移
                            TblFrkeDnpyNyryList.BeginEdit(False)
                            Return False
                        Else
                            If "".Equals(strKR_hj_cd) Then
                                tableList = _knjkmkTbl.Where(AddressOf commonClass.IsKarikataKmkCodeEqual1).ToList()
                            Else
                                tableList = _knjkmkTbl.Where(AddressOf commonClass.IsKarikanaKmkEqualByLike1).ToList()
                            End If
                            If tableList.Count = 0 Then
                                BRAMsgBox.Show(Me, "AZM029E", "借方科目コード", gyoSu)
                                If Not isMessage Then
                                    Return False
                                End If
                                '該当項目にカーソルを移動
                                TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoSu - 1, "CmcKarikataCode")
                                '再入力したいので 入力モードに遷移
                                TblFrkeDnpyNyryList.BeginEdit(False)
                                Return False
                            End If
                        End If
                    End If

                    ' 借方金額チェック
                    If s_kr_kin = "" OrElse CDec(s_kr_kin) = 0 Then
                        BRAMsgBox.Show(Me, "BAM020E", gyoSu)
                        If Not isMessage Then
                            Return False
                        End If
                        '該当項目にカーソルを移動
                        TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoSu - 1, "TbcKarikataKingaku")
                        '再入力したいので 入力モードに遷移
                        TblFrkeDnpyNyryList.BeginEdit(False)
                        Return False
                    End If

                    ' The tax category is validated even when it is Nothing, so a side with only
                    ' an account code and amount is left to the validator to accept or reject.
                    If zeikubunValidator.ValidateInteractive(denp_hiduke, strKR_kmk_cd, strKR_hj_cd, KR_zkmcd, "借方税区分", gyoSu) = False Then
                        If Not isMessage Then
                            Return False
                        End If
                        TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoSu - 1, "CmcKarikatazeikubun")
                        TblFrkeDnpyNyryList.BeginEdit(False)
                        Return False
                    End If

                    toujituKarikata = True

                End If

                '貸方金額、貸方項目がある場合
                If s_ks_kin <> "" OrElse KS_zkmcd IsNot Nothing _
                  OrElse s_ks_kmkcd <> "" OrElse strKS_hj_cd <> "" Then

                    '貸方科目コード チェック
                    If s_ks_kmkcd = "" Then
                        ' The credit side of a later line is checked independently of the debit
                        ' side, so a line may carry only a debit entry or only a credit entry.
                        BRAMsgBox.Show(Me, "AZM001E", "貸方科目コード", gyoSu)
                        If Not isMessage Then
                            Return False
                        End If
                        '該当項目にカーソルを移動
                        TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoSu - 1, "CmcKashikataCode")
                        '再入力したいので 入力モードに遷移
                        TblFrkeDnpyNyryList.BeginEdit(False)
                        Return False
                    Else
                        If Not commonClass.CheckOnHKCd(Me, strKS_kmk_cd, strKS_hj_cd, "貸方補助科目コード", gyoSu) Then
                            If Not isMessage Then
                                Return False
                            End If
                            '該当項目にカーソルを移動
                            TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoSu - 1, "TbcKashikatahojokamokuCode")
                            '再入力したいので 入力モードに遷移
                            TblFrkeDnpyNyryList.BeginEdit(False)
                            Return False
                        Else
                            If "".Equals(strKS_hj_cd) Then
                                tableList = _knjkmkTbl.Where(AddressOf commonClass.IsKashikataKmkCodeEqual1).ToList()
                            Else
                                tableList = _knjkmkTbl.Where(AddressOf commonClass.IsKashikanaKmkEqualByLike1).ToList()
                            End If
                            If tableList.Count = 0 Then
                                BRAMsgBox.Show(Me, "AZM029E", "貸方科目コード", gyoSu)
                                If Not isMessage Then
                                    Return False
                                End If
                                TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoSu - 1, "CmcKashikataCode")
                                TblFrkeDnpyNyryList.BeginEdit(False)
                                Return False
                            End If
                        End If
                    End If

                    If s_ks_kin = "" OrElse CDec(s_ks_kin) = 0 Then
                        BRAMsgBox.Show(Me, "BAM020E", gyoSu)
                        If Not isMessage Then
                            Return False
                        End If
                        TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoSu - 1, "TbcKashikataKingaku")
                        TblFrkeDnpyNyryList.BeginEdit(False)
                        Return False
                    End If

                    If zeikubunValidator.ValidateInteractive(denp_hiduke, strKS_kmk_cd, strKS_hj_cd, KS_zkmcd, "貸方税区分", gyoSu) = False Then
                        If Not isMessage Then
                            Return False
                        End If
                        TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoSu - 1, "CmcKashikatazeikubun")
                        TblFrkeDnpyNyryList.BeginEdit(False)
                        Return False
                    End If

                    toujituKashikata = True

                End If

                '共通チェック
                '摘要
                ' 当日の借方・貸方が存在しない場合
                If toujituKarikata = False AndAlso toujituKashikata = False Then
                    ' With both sides empty, a memo on its own is reported as a missing debit
                    ' account code, and the cursor goes to the debit code cell.
                    If wk_tekiyo <> "" Then
                        BRAMsgBox.Show(Me, "AZM001E", "借方科目コード", gyoSu)
                        If Not isMessage Then
                            Return False
                        End If
                        '該当項目にカーソルを移動
                        TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoSu - 1, "CmcKarikataCode")
                        '再入力したいので 入力モードに遷移
                        TblFrkeDnpyNyryList.BeginEdit(False)
                        Return False

                    ElseIf gyoSu <> _lastInputRow + 1 Then
                        BRAMsgBox.Show(Me, "BAM021E")
                        If Not isMessage Then
                            Return False
                        End If
                        TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoSu - 1, "CmcKarikataCode")
                        TblFrkeDnpyNyryList.BeginEdit(False)
                        Return False
                    End If
                End If

            End If

            ' This check applies to every line, including the first. A memo that IsStringSurrogate
            ' flags fails with AZM023E and selects the memo cell; otherwise execution falls
            ' through to success.
            If Not commonClass.IsStringSurrogate(wk_tekiyo) Then
            Else
                BRAMsgBox.Show(Me, "AZM023E", gyoSu)
                If Not isMessage Then
                    Return False
                End If
                TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(gyoSu - 1, "TbcTekiyo")
                TblFrkeDnpyNyryList.BeginEdit(False)
                Return False
            End If

            ' This is reached only when no check returned early.
            Return True

        Catch
            ' Exceptions, such as a failed date or amount conversion, are rethrown unchanged, and
            ' the Finally block still writes the end log entry.
            Throw
        Finally
            _logger.WriteInfoLog(logMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Function

#End Region

End Class
End Namespace
