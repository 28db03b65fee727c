Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Hitachi.Cocktail.NXpand.Util
Imports GrapeCity.Win.MultiRow

Namespace Player

    ''' <summary>
    ''' 日計表Playerクラス（総勘定元帳・補助元帳・出納帳の明細表示）
    ''' </summary>
    Partial Public Class NichijouCommonPLayer

        ''' <summary>空白の科目コード</summary>
        Private Const KMK_CD_BLANK As String = "   "
        ''' <summary>相手科目が複数ある時の科目名</summary>
        Private Const KMK_MEI_SHOKUCHI As String = "諸口"
        ''' <summary>期首（繰越）残高行の行区分</summary>
        Private Const ROW_KBN_ZNDK As Integer = 0

        ''' <summary>
        ''' 元帳（BG01／BC01）の明細を表示する。
        ''' 期首（繰越）残高の行、タイトル科目の仕訳の行（差引残高つき）、月計表示の時は各月の月計行を作り、
        ''' 伝票数・期間合計を skjmtData に返す。
        ''' </summary>
        ''' <param name="targetForm">元帳画面</param>
        ''' <param name="skjmtData">伝票数（DnpyNo）・合計名（Tky）・借方／貸方合計（KrktKngk／KsktKngk）を返す</param>
        ''' <param name="sorted税区分CodeIte">利用可能な税区分</param>
        Public Sub ShowBCBGMutiRow(ByVal targetForm As BG01Form, ByVal skjmtData As SkjmtData,
                                   ByVal sorted税区分CodeIte As IEnumerable(Of ZeikubunCode))
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                Dim multiRow As GcMultiRow = targetForm.TblSkjmtList
                ' Only the entry list falls back to an empty list. The account table, title
                ' account, basic info and start date are used as they come, so they must already
                ' be in the session.
                Dim skjmtList As List(Of T001_swk) = If(CType(BRASession.GetAttribute("NCJ.IF_SkjmtList"), List(Of T001_swk)), New List(Of T001_swk))
                Dim knjkmkTbl As List(Of T002_knjkmk) = CType(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))
                Dim titleKmk As T002_knjkmk = CType(BRASession.GetAttribute("NCJ.IF_TitleKmk"), T002_knjkmk)
                Dim hojoKmkMode As Integer = CInt(BRASession.GetAttribute("NCJ.IF_HojoKmkMode"))
                Dim khnjhTbl As T000_khnjh = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
                Dim setKknStrDate As Date = CDate(BRASession.GetAttribute("NCJ.IF_SetKknStrDate"))
                ' 月計は日付順で「表示する」の時だけ
                Dim gekkeiHyoji As Boolean = CInt(BRASession.GetAttribute("NCJ.IF_GekkeihyojiFlg")) = 0 AndAlso
                                             CInt(BRASession.GetAttribute("NCJ.IF_GamenHyojiJun")) = 0
                ' The combo list is built once and passed into every journal row.
                Dim knjkmkMstList As List(Of KnjkmkMst) = InitKamokuCdCmb()

                ' Clearing first means a repeated call rebuilds the grid instead of appending to
                ' it.
                multiRow.Rows.Clear()

                '期首（繰越）残高
                Dim sshkzndk As Decimal = GetKaishiZndk(titleKmk, hojoKmkMode)
                ' A display start later than the balance-setting date labels the first row 前期繰越; a
                ' start on or before that date labels it 開始残高.
                Dim zndkMei As String = If(setKknStrDate > khnjhTbl.Kaiszndksete_date.Value, "前期繰越", "開始残高")
                ' The opening row fills only the balance column. Its debit and credit are Nothing,
                ' so they show blank.
                AddGoukeiRow(multiRow, ROW_KBN_ZNDK, zndkMei, Nothing, Nothing, sshkzndk)

                Dim krktTotal As Decimal = 0
                Dim ksktTotal As Decimal = 0
                Dim krktMonth As Decimal = 0
                Dim ksktMonth As Decimal = 0
                Dim month As Date? = Nothing
                Dim dnpyNoList As New List(Of Integer)

                ' Rows follow the list order. A month subtotal is added whenever the month changes
                ' between consecutive shown entries, so only a date-ordered list gives one
                ' subtotal per month. For example, January, February, January gives three.
                For Each swk As T001_swk In skjmtList
                    Dim rowData As SkjmtData = CreateSkjmtData(swk, titleKmk, hojoKmkMode, skjmtList, knjkmkTbl)
                    ' Dropped rows add nothing to the totals, the month sums or the voucher count.
                    If rowData Is Nothing Then
                        Continue For
                    End If

                    ' Each entry is keyed by the first day of its month, so any two dates in the
                    ' same month compare equal.
                    Dim swkMonth As New Date(swk.Denp_date.Year, swk.Denp_date.Month, 1)
                    ' Example: entries dated 1/5, 1/20 and 2/3. Before the 2/3 row, "1月計" is added
                    ' with January's sums, and the month sums restart at zero. The label uses only
                    ' the month number, so the same month in two years reads alike.
                    If gekkeiHyoji AndAlso month.HasValue AndAlso month.Value <> swkMonth Then
                        AddGoukeiRow(multiRow, CommonConst.Group_Goukei_ROW_FLG, month.Value.Month.ToString() & "月計", krktMonth, ksktMonth, Nothing)
                        krktMonth = 0
                        ksktMonth = 0
                    End If
                    month = swkMonth

                    Dim rowInd As Integer = multiRow.Rows.Add()
                    ' Fills the new row from the entry, passing the opening balance along.
                    HenshuFromSwkToRow(targetForm, rowInd, sshkzndk, swk, rowData, knjkmkMstList, sorted税区分CodeIte)
                    ' This relies on the previous call having left a MultiRowTagInfoSwkRow as the
                    ' row tag; DirectCast throws otherwise. The voucher number that is displayed
                    ' is copied into it.
                    DirectCast(multiRow.Rows(rowInd).Tag, MultiRowTagInfoSwkRow).DenpNo = ConverNullToEmpty(multiRow.GetValue(rowInd, "TbcDenpNo"))

                    ' CreateSkjmtData sets only one amount side per row, and the unset side counts
                    ' as zero.
                    krktMonth += ConverNullEmptyToZero(rowData.KrktKngk)
                    ksktMonth += ConverNullEmptyToZero(rowData.KsktKngk)
                    krktTotal += ConverNullEmptyToZero(rowData.KrktKngk)
                    ksktTotal += ConverNullEmptyToZero(rowData.KsktKngk)
                    ' Vouchers are counted once per main number, so a compound voucher with
                    ' several rows counts as one. The fiscal year is not part of the key.
                    If Not dnpyNoList.Contains(swk.Dnpy_main_no) Then
                        dnpyNoList.Add(swk.Dnpy_main_no)
                    End If
                Next
                ' The last month's subtotal is added after the loop. It is skipped when no entry
                ' was shown, because month is still Nothing.
                If gekkeiHyoji AndAlso month.HasValue Then
                    AddGoukeiRow(multiRow, CommonConst.Group_Goukei_ROW_FLG, month.Value.Month.ToString() & "月計", krktMonth, ksktMonth, Nothing)
                End If

                ' The results go back into the caller's object as strings. The totals exclude the
                ' opening balance.
                skjmtData.DnpyNo = dnpyNoList.Count.ToString()
                skjmtData.Tky = "期間合計"
                skjmtData.KrktKngk = krktTotal.ToString()
                skjmtData.KsktKngk = ksktTotal.ToString()
            Catch ex As Exception
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' 残高行・月計行（入力不可の行）を追加する
        ''' </summary>
        Private Sub AddGoukeiRow(ByVal multiRow As GcMultiRow, ByVal rowKbn As Integer, ByVal tkyMei As String,
                                 ByVal krkt As Decimal?, ByVal kskt As Decimal?, ByVal zndk As Decimal?)
            Dim rowInd As Integer = multiRow.Rows.Add()
            ' Nothing shows as a blank cell, while zero is formatted as a number.
            Dim format As Func(Of Decimal?, String) =
                Function(value) If(value.HasValue, NXNumberFormat.Format("-###,###,###,###,##0", "+--,.\,.", value.Value), "")
            multiRow.SetValue(rowInd, "TbcTkyMei", tkyMei)
            multiRow.SetValue(rowInd, "TbcKrktMoney", format(krkt))
            multiRow.SetValue(rowInd, "TbcKsktMoney", format(kskt))
            multiRow.SetValue(rowInd, "LbcSshkZndk", format(zndk))
            ' Summary rows have no tax-category cell shown.
            multiRow(rowInd, "TbcTkyKbMei").Visible = False

            Dim tag As New MultiRowTagInfoSwkRow
            ' RowKbn marks the row as a balance or subtotal row, not a journal row.
            tag.RowKbn = rowKbn
            tag.IsChanged = False
            multiRow.Rows(rowInd).Tag = tag
            ' The row is read-only, cannot be selected and starts unselected, so it cannot be
            ' edited or picked.
            multiRow.Rows(rowInd).ReadOnly = True
            multiRow.Rows(rowInd).Selectable = False
            multiRow.Rows(rowInd).Selected = False
        End Sub

        ''' <summary>
        ''' 科目の表示開始時点の差引残高（期首残高＋表示期間より前の仕訳 NCJ.IF_SwkTbl_BeforeKian）
        ''' </summary>
        ''' <param name="titleKmk">タイトルの科目</param>
        ''' <param name="hojoKmkMode">補助科目考慮有無(0:科目とその補助科目の合計, 1:補助科目)</param>
        ''' <returns>貸借区分1の科目は借方－貸方、それ以外は貸方－借方</returns>
        Public Function GetKaishiZndk(ByVal titleKmk As T002_knjkmk, ByVal hojoKmkMode As Integer) As Decimal
            Dim krkt As Decimal = 0
            Dim kskt As Decimal = 0
            ' Mode 0 adds up the opening balances of the account and all of its sub-accounts. Any
            ' other mode uses only the row with the title's exact sub-account code. A missing
            ' amount counts as 0.
            For Each k As T002_knjkmk In GetKaishiZndkKmkList(titleKmk, hojoKmkMode)
                krkt += If(k.Krkt_kaiszndk_kngk, 0D)
                kskt += If(k.Kskt_kaiszndk_kngk, 0D)
            Next

            ' Entries before the display period are added side by side when the attribute exists.
            ' An entry whose debit and credit are both the title account counts on both sides.
            Dim beforeList As List(Of T001_swk) = CType(BRASession.GetAttribute("NCJ.IF_SwkTbl_BeforeKian"), List(Of T001_swk))
            If beforeList IsNot Nothing Then
                For Each swk As T001_swk In beforeList
                    If IsTitleSide(titleKmk, hojoKmkMode, swk.Krkt_kmk_cd, swk.Krkt_hj_kmk_cd) Then
                        krkt += If(swk.Krkt_kmk_kngk, 0D)
                    End If
                    If IsTitleSide(titleKmk, hojoKmkMode, swk.Kskt_kmk_cd, swk.Kskt_hj_kmk_cd) Then
                        kskt += If(swk.Kskt_kmk_kngk, 0D)
                    End If
                Next
            End If

            ' Example: opening debit 100,000, prior debit 20,000 and prior credit 5,000 give
            ' 115,000 when Fsk_kbn is 1, and −115,000 otherwise.
            If titleKmk.Fsk_kbn = 1 Then
                Return krkt - kskt
            End If
            Return kskt - krkt
        End Function

        ''' <summary>
        ''' 期首残高を持つ科目行（補助科目考慮なしの時は科目とその補助科目）
        ''' </summary>
        Public Function GetKaishiZndkKmkList(ByVal titleKmk As T002_knjkmk, ByVal hojoKmkMode As Integer) As List(Of T002_knjkmk)
            Dim knjkmkTbl As List(Of T002_knjkmk) = If(CType(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk)), New List(Of T002_knjkmk))
            ' The filter uses the same rule as IsTitleSide, which keeps the opening balance and
            ' the entries consistent. String.Equals is ordinal, so the padding of the codes
            ' matters.
            Return knjkmkTbl.Where(Function(k) String.Equals(k.Kmk_cd, titleKmk.Kmk_cd) AndAlso
                                               (hojoKmkMode = 0 OrElse String.Equals(k.Hj_kmk_cd, titleKmk.Hj_kmk_cd))).ToList()
        End Function

        ''' <summary>
        ''' 仕訳の片側（科目・補助科目）がタイトル科目か
        ''' </summary>
        Private Function IsTitleSide(ByVal titleKmk As T002_knjkmk, ByVal hojoKmkMode As Integer,
                                     ByVal kmkCd As String, ByVal hjKmkCd As String) As Boolean
            Return String.Equals(kmkCd, titleKmk.Kmk_cd) AndAlso
                   (hojoKmkMode = 0 OrElse String.Equals(hjKmkCd, titleKmk.Hj_kmk_cd))
        End Function

        ''' <summary>
        ''' 元帳の1行分（タイトル科目から見た相手科目・借方／貸方金額・税区分）を仕訳から作る
        ''' </summary>
        ''' <param name="swk">仕訳</param>
        ''' <param name="titleKmk">タイトルの科目</param>
        ''' <param name="hojoKmkMode">補助科目考慮有無</param>
        ''' <param name="skjmtList">タイトル科目の仕訳（複合仕訳は伝票の全行を含むことがある）</param>
        ''' <param name="knjkmkTbl">勘定科目</param>
        ''' <returns>行データ。複合仕訳の相手行を表示する時のタイトル科目の行は Nothing（表示しない）。</returns>
        Public Function CreateSkjmtData(ByVal swk As T001_swk, ByVal titleKmk As T002_knjkmk, ByVal hojoKmkMode As Integer,
                                        ByVal skjmtList As List(Of T001_swk), ByVal knjkmkTbl As List(Of T002_knjkmk)) As SkjmtData
            ' Each side is tested separately; an entry can match on the debit side, the credit
            ' side, both or neither.
            Dim titleKrkt As Boolean = IsTitleSide(titleKmk, hojoKmkMode, swk.Krkt_kmk_cd, swk.Krkt_hj_kmk_cd)
            Dim titleKskt As Boolean = IsTitleSide(titleKmk, hojoKmkMode, swk.Kskt_kmk_cd, swk.Kskt_hj_kmk_cd)
            ' A blank opposite code on the title side marks one line of a compound voucher.
            Dim aiteBlank As Boolean = (titleKrkt AndAlso IsBlank(swk.Kskt_kmk_cd)) OrElse
                                       (Not titleKrkt AndAlso titleKskt AndAlso IsBlank(swk.Krkt_kmk_cd))

            ' 複合仕訳の伝票の相手行が一覧にある時は、相手行を表示してタイトル科目の行は表示しない
            If aiteBlank AndAlso skjmtList.Any(Function(s) s.Dnpy_main_no = swk.Dnpy_main_no AndAlso
                                                            Nullable.Equals(s.Kaik_nend, swk.Kaik_nend) AndAlso
                                                            Not IsTitleSide(titleKmk, hojoKmkMode, s.Krkt_kmk_cd, s.Krkt_hj_kmk_cd) AndAlso
                                                            Not IsTitleSide(titleKmk, hojoKmkMode, s.Kskt_kmk_cd, s.Kskt_hj_kmk_cd)) Then
                Return Nothing
            End If

            Dim data As New SkjmtData
            data.Year = swk.Denp_date.Year.ToString()
            data.Month = swk.Denp_date.Month.ToString()
            data.Day = swk.Denp_date.Day.ToString()
            data.DnpyNo = swk.Dnpy_main_no.ToString()

            ' タイトル科目が借方：相手は貸方側（相手行なら、その行の貸方科目）
            Dim krktSide As Boolean
            If titleKrkt Then
                krktSide = True
            ElseIf titleKskt Then
                krktSide = False
            Else
                krktSide = Not IsBlank(swk.Kskt_kmk_cd)
            End If

            Dim aiteKmkCd As String
            Dim aiteHjKmkCd As String
            Dim kngk As Decimal?
            If krktSide Then
                aiteKmkCd = swk.Kskt_kmk_cd
                aiteHjKmkCd = swk.Kskt_hj_kmk_cd
                data.ZKbn = swk.Kskt_z_kbn
                If titleKrkt Then
                    ' The title-side tax code is kept only when the title is on this side. On
                    ' counterpart lines it stays unset, and the display name comes from that unset
                    ' value.
                    data.KrktZKbn = swk.Krkt_z_kbn
                    kngk = swk.Krkt_kmk_kngk
                Else
                    kngk = swk.Kskt_kmk_kngk
                End If
                ' A missing amount shows as 0.
                data.KrktKngk = If(kngk, 0D).ToString()
                data.KrktZeiKbn = DisplayFullNameOf(data.KrktZKbn)
            Else
                aiteKmkCd = swk.Krkt_kmk_cd
                aiteHjKmkCd = swk.Krkt_hj_kmk_cd
                data.ZKbn = swk.Krkt_z_kbn
                If titleKskt Then
                    data.KsktZKbn = swk.Kskt_z_kbn
                    kngk = swk.Kskt_kmk_kngk
                Else
                    kngk = swk.Krkt_kmk_kngk
                End If
                data.KsktKngk = If(kngk, 0D).ToString()
                data.KsktZeiKbn = DisplayFullNameOf(data.KsktZKbn)
            End If
            ' ZKbn is the counterpart side's tax code, and its number is shown when the code is
            ' recognised.
            Dim aiteZeikbn As ZeikubunCode = CreateZeikubun(data.ZKbn)
            If aiteZeikbn IsNot Nothing Then
                data.SkjmtZeiKbn = aiteZeikbn.DisplayedNumber
            End If

            '相手科目
            If IsBlank(aiteKmkCd) Then
                data.KmkCode = ""
                data.HojoKmkCode = ""
                data.KmkName = KMK_MEI_SHOKUCHI
                data.HojoKmkName = ""
            Else
                data.KmkCode = aiteKmkCd
                ' The account name comes from the parent row, the one with a blank sub-account
                ' code. It is Nothing when no such row exists.
                data.KmkName = (From k In knjkmkTbl Where k.Kmk_cd = aiteKmkCd AndAlso IsBlank(k.Hj_kmk_cd) Select k.Kmk_mei).FirstOrDefault()
                If IsBlank(aiteHjKmkCd) Then
                    data.HojoKmkCode = ""
                    data.HojoKmkName = ""
                Else
                    data.HojoKmkCode = aiteHjKmkCd
                    data.HojoKmkName = (From k In knjkmkTbl Where k.Kmk_cd = aiteKmkCd AndAlso k.Hj_kmk_cd = aiteHjKmkCd Select k.Kmk_mei).FirstOrDefault()
                End If
            End If
            Return data
        End Function

        ''' <summary>空白（未入力）の科目コードか</summary>
        Private Shared Function IsBlank(ByVal kmkCd As String) As Boolean
            ' Nothing, an empty string and whitespace such as the three-space code all count as
            ' blank.
            Return String.IsNullOrWhiteSpace(kmkCd)
        End Function

        ''' <summary>税区分コードの税区分。Nothing・不明なコードは Nothing。</summary>
        Private Shared Function CreateZeikubun(ByVal zKbn As Byte?) As ZeikubunCode
            ' Only an ArgumentException becomes Nothing; any other exception propagates.
            Try
                Return ZeikubunCode.Create(zKbn)
            Catch ex As ArgumentException
                Return Nothing
            End Try
        End Function

        ''' <summary>税区分の表示名（「3：課税10%」の形）。ない時は空。</summary>
        Private Shared Function DisplayFullNameOf(ByVal zKbn As Byte?) As String
            Dim code As ZeikubunCode = CreateZeikubun(zKbn)
            Return If(code Is Nothing, "", code.DisplayFullName)
        End Function

    End Class

End Namespace
