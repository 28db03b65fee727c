Imports System.Reflection
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
    ''' <summary>
    '''  総勘定元帳／補助元帳の分割クラス（行と仕訳の相互編集・残高・印刷明細）
    ''' </summary>
    Partial Public Class BG01Form
        Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

#Region "定数"
        ''' <summary>画面の定義値</summary>
        Private NotInheritable Class FormDefine
            ''' <summary>月計表示のコード区分（表示する／表示しない）</summary>
            Public Const CmbKeigen As String = "015"
        End Class

        ''' <summary>仕訳の付帯情報区分</summary>
        Private Enum ShiwakeKbn
            ''' <summary>振替伝票（単一）</summary>
            Tanitsu = 1
            ''' <summary>振替伝票（複合）</summary>
            Fukugo = 2
            ''' <summary>決算整理仕訳（単一）：伝票番号に「*」</summary>
            Keigen_zeiritsu_Uwanose = 3
            ''' <summary>決算整理仕訳（複合）：伝票番号に「*」</summary>
            Keigen_zeiritsu_Shitanose = 4
        End Enum

        ''' <summary>ログ・業務区分の定数</summary>
        Friend NotInheritable Class LogConstBRA
            ''' <summary>業務区分：元帳（期間選択の呼出元）</summary>
            Public Const GYM_KBN_02 As Integer = 2
            ''' <summary>付帯情報区分：元帳から登録した単一仕訳</summary>
            Public Const TORIKESHIFLG_YES As Integer = 1
            ''' <summary>訂正回数の初期値</summary>
            Public Const INT_0 As Integer = 0
        End Class

        ''' <summary>勘定科目の区分：初期値（未設定）</summary>
        Private Const KNJO_KMK_KBN_SHOKI As String = ""

        ''' <summary>空白の科目コード</summary>
        Private Const KMK_CD_BLANK As String = "   "
#End Region

#Region "科目の判定"
        ''' <summary>
        ''' 選択中の科目（タイトル科目）と同じ科目か（科目一覧に表示中の科目か）
        ''' </summary>
        ''' <param name="knjkmk">勘定科目</param>
        Private Function isKnjkmk選択科目一覧表示あり(ByVal knjkmk As T002_knjkmk) As Boolean
            ' Returns False when no heading account is set. Otherwise all four codes must match
            ' exactly, so Nothing on one side and "" on the other count as different.
            If _titleKmk Is Nothing Then
                Return False
            End If
            Return String.Equals(knjkmk.Kmk_main_cd, _titleKmk.Kmk_main_cd) _
                AndAlso String.Equals(knjkmk.Kmk_sub_cd, _titleKmk.Kmk_sub_cd) _
                AndAlso String.Equals(knjkmk.Kmk_cd, _titleKmk.Kmk_cd) _
                AndAlso String.Equals(knjkmk.Hj_kmk_cd, _titleKmk.Hj_kmk_cd)
        End Function

        ''' <summary>
        ''' 科目（補助科目モードでない時は補助科目も含む）に期首残高があるか
        ''' </summary>
        ''' <param name="titleKmk">タイトルの科目</param>
        Private Function checkMainKmkKzndk(ByVal titleKmk As T002_knjkmk) As Boolean
            ' True when at least one entry from GetKaishiZndkKmkList has a non-zero debit or
            ' credit opening balance. A missing amount counts as zero, and an empty list gives
            ' False.
            Return _nchjCmmn.GetKaishiZndkKmkList(titleKmk, _hojokmkMode).Any(
                Function(k) (k.Krkt_kaiszndk_kngk.HasValue AndAlso k.Krkt_kaiszndk_kngk.Value <> 0) OrElse
                            (k.Kskt_kaiszndk_kngk.HasValue AndAlso k.Kskt_kaiszndk_kngk.Value <> 0))
        End Function
#End Region

#Region "差引残高"
        ''' <summary>
        ''' 表示期間の開始時点の差引残高（期首残高＋期間前の仕訳）
        ''' </summary>
        ''' <param name="titleKmk">タイトルの科目</param>
        ''' <returns>借方科目（貸借区分1）は借方－貸方、貸方科目は貸方－借方</returns>
        Private Function setSshkzndk(ByVal titleKmk As T002_knjkmk) As Decimal
            ' Passes the sub-account mode through with the account. CreateMeisaiData calls this
            ' three times for the same account: once for the opening row and twice for the grand
            ' total.
            Return _nchjCmmn.GetKaishiZndk(titleKmk, _hojokmkMode)
        End Function

        ''' <summary>
        ''' 仕訳の片側（科目・補助科目）がタイトル科目か
        ''' </summary>
        Private Function IsTitleSide(ByVal titleKmk As T002_knjkmk, ByVal kmkCd As String, ByVal hjKmkCd As String) As Boolean
            ' The account code must always match. In sub-account mode 0 the sub-account is
            ' ignored, so a side with the same account but any sub-account still counts as the
            ' heading side.
            If Not String.Equals(kmkCd, titleKmk.Kmk_cd) Then
                Return False
            End If
            Return _hojokmkMode = 0 OrElse String.Equals(hjKmkCd, titleKmk.Hj_kmk_cd)
        End Function
#End Region

#Region "行から仕訳への編集"
        ''' <summary>
        ''' 明細行の入力内容を仕訳に編集する（タイトル科目と相手科目の単一仕訳）
        ''' </summary>
        ''' <param name="currentRow">編集対象行</param>
        ''' <param name="swk">編集先の仕訳（元の仕訳の番号・区分を引き継ぐ）</param>
        Private Sub HenshuFromRowToSwkCommon(ByVal currentRow As Row, ByRef swk As T001_swk)
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' The cast throws if the row is not a Section, and the Catch below rethrows it to
                ' the caller.
                Dim row As Section = CType(currentRow, Section)
                Dim motoSwk As T001_swk = Nothing
                ' The original entry is taken only from a MultiRowTagInfoSwkRow tag. Any other tag
                ' leaves motoSwk as Nothing, and nothing is carried over.
                If TypeOf row.Tag Is MultiRowTagInfoSwkRow Then
                    motoSwk = CType(row.Tag, MultiRowTagInfoSwkRow).Swk
                End If

                ' 元の仕訳の番号・区分を引き継ぐ
                Dim motoTitleKrkt As Boolean = False
                Dim motoTitleHjCd As String = Nothing
                ' The joined codes are empty only when both sides have no account code. Such an
                ' entry is treated like no original entry, and swk keeps its own numbers.
                If motoSwk IsNot Nothing AndAlso Not String.IsNullOrEmpty(motoSwk.Krkt_kmk_cd & motoSwk.Kskt_kmk_cd) Then
                    swk.Kaik_nend = motoSwk.Kaik_nend
                    swk.Dnpy_main_no = motoSwk.Dnpy_main_no
                    swk.Dnpy_sub_no = motoSwk.Dnpy_sub_no
                    swk.Fti_jh_kbn = motoSwk.Fti_jh_kbn
                    swk.Shse_cnt = motoSwk.Shse_cnt
                    ' This records which side of the original entry held the heading account, so
                    ' that side's sub-account can be reused in mode 0.
                    motoTitleKrkt = IsTitleSide(_titleKmk, motoSwk.Krkt_kmk_cd, motoSwk.Krkt_hj_kmk_cd)
                    motoTitleHjCd = If(motoTitleKrkt, motoSwk.Krkt_hj_kmk_cd, motoSwk.Kskt_hj_kmk_cd)
                End If

                '伝票日付（年は下2桁）
                Dim year As String = NXStringUtil.Trim(ConverNullToEmpty(row.Cells("TbcDenpdateYear").EditedFormattedValue))
                Dim month As String = NXStringUtil.Trim(ConverNullToEmpty(row.Cells("TbcDenpdateMonth").EditedFormattedValue))
                Dim day As String = NXStringUtil.Trim(ConverNullToEmpty(row.Cells("TbcDenpdateDay").EditedFormattedValue))
                ' A year of up to two digits takes its century from the fiscal start date. For
                ' example, a start date in 2023 gives century 20, so "5" becomes "2005".
                If year.Length <= 2 Then
                    year = (CInt(_khnjhTbl.Kaikkknstr_date.Value.Year) \ 100).ToString() & year.PadLeft(2, "0"c)
                End If
                ' CInt and New Date throw on a blank or non-numeric part or an impossible date
                ' such as month 13. The exception reaches the caller.
                swk.Denp_date = New Date(CInt(year), CInt(month), CInt(day))

                '相手科目
                Dim aiteKmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(row.Cells("CmcKmkCd").Value))
                ' Empty counterpart codes are stored as the three-space blank code, not as an
                ' empty string.
                If aiteKmkCd.Length = 0 Then
                    aiteKmkCd = KMK_CD_BLANK
                End If
                Dim aiteHjKmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(row.Cells("TbcHjKmkCd").Value))
                If aiteHjKmkCd.Length = 0 Then
                    aiteHjKmkCd = KMK_CD_BLANK
                End If

                'タイトル科目の補助科目
                Dim titleHjKmkCd As String = _titleKmk.Hj_kmk_cd
                ' In mode 0 the heading side keeps the original entry's sub-account, or the blank
                ' code when there was none. In other modes it is the heading account's own
                ' sub-account.
                If _hojokmkMode = 0 Then
                    titleHjKmkCd = If(String.IsNullOrEmpty(motoTitleHjCd), KMK_CD_BLANK, motoTitleHjCd)
                End If

                '金額（借方欄に入力があればタイトル科目は借方）
                Dim krktKngk As Decimal = _nchjCmmn.ConverNullEmptyToZero(ConverNullToEmpty(row.Cells("TbcKrktMoney").EditedFormattedValue).Replace(",", ""))
                Dim ksktKngk As Decimal = _nchjCmmn.ConverNullEmptyToZero(ConverNullToEmpty(row.Cells("TbcKsktMoney").EditedFormattedValue).Replace(",", ""))

                ' TryCast gives Nothing for any other cell value, and ItemValue then returns
                ' Nothing instead of throwing.
                Dim aiteZeiKbn As Byte? = TryCast(row.Cells("CmcZeiKbn").Value, DisplayItem(Of ZeikubunCode)).ItemValue
                ' A non-zero debit cell puts the heading account on the debit side and ignores the
                ' credit cell. Otherwise the heading account goes on the credit side with the
                ' credit amount, even when that is 0. Both sides always get the same amount, so
                ' the entry balances.
                If krktKngk <> 0 Then
                    swk.Krkt_kmk_cd = _titleKmk.Kmk_cd
                    swk.Krkt_hj_kmk_cd = titleHjKmkCd
                    ' The heading side's tax category comes from the heading-side combo. The
                    ' counterpart side uses CmcZeiKbn.
                    swk.Krkt_z_kbn = TryCast(row.Cells("CmcKrktZeiKbn").Value, DisplayItem(Of ZeikubunCode)).ItemValue
                    swk.Kskt_kmk_cd = aiteKmkCd
                    swk.Kskt_hj_kmk_cd = aiteHjKmkCd
                    swk.Kskt_z_kbn = aiteZeiKbn
                    swk.Krkt_kmk_kngk = krktKngk
                    swk.Kskt_kmk_kngk = krktKngk
                Else
                    swk.Krkt_kmk_cd = aiteKmkCd
                    swk.Krkt_hj_kmk_cd = aiteHjKmkCd
                    swk.Krkt_z_kbn = aiteZeiKbn
                    swk.Kskt_kmk_cd = _titleKmk.Kmk_cd
                    swk.Kskt_hj_kmk_cd = titleHjKmkCd
                    ' Mirrors the debit case: the heading side's tax category is read from the
                    ' credit-side combo.
                    swk.Kskt_z_kbn = TryCast(row.Cells("CmcKsktZeiKbn").Value, DisplayItem(Of ZeikubunCode)).ItemValue
                    swk.Krkt_kmk_kngk = ksktKngk
                    swk.Kskt_kmk_kngk = ksktKngk
                End If

                '摘要
                swk.Tky_mei = ConverNullToEmpty(row.Cells("TbcTkyMei").EditedFormattedValue)

            Catch
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

#End Region

#Region "印刷明細の作成"
        ''' <summary>
        ''' 1科目分の印刷明細（科目名・見出し・期首（繰越）残高・仕訳・月計・合計）を作る
        ''' </summary>
        ''' <param name="titleKmk">印刷する科目</param>
        ''' <param name="printSkjmtList">科目の仕訳（表示順）</param>
        Private Function CreateMeisaiData(ByVal titleKmk As T002_knjkmk, ByVal printSkjmtList As List(Of T001_swk)) As List(Of PAB01Data)
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' Rows are added in this order: account name, heading, opening balance, then
                ' entries with a subtotal after each month, then the period total, carried-forward
                ' balance and grand total.
                Dim result As New List(Of PAB01Data)
                Dim item As PAB01Data

                '科目名
                item = New PAB01Data
                PrintMeisaiTitle(item, titleKmk)
                result.Add(item)
                '見出し
                item = New PAB01Data
                PrintMeisaiHeader(item)
                result.Add(item)

                '期首（繰越）残高
                Dim sshkzndk As Decimal = setSshkzndk(titleKmk)
                item = New PAB01Data
                PrintMeisaiBlank(item)
                ' When the display period starts after the opening-balance date, the row is
                ' labelled as brought forward. Otherwise it is labelled as the opening balance.
                item.TkyuJoub = If(_stkkFrom > _khnjhTbl.Kaiszndksete_date.Value, "前　期　繰　越", "開　始　残　高")
                item.SshkZndk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", sshkzndk)
                result.Add(item)

                ' The cast expects the session to hold the account table as a List(Of
                ' T002_knjkmk).
                Dim knjkmkList As List(Of T002_knjkmk) = CType(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))
                ' Starts at 0 and is passed along with every entry row.
                Dim dnpyMainNo As Integer = 0
                Dim krktTotal As Decimal = 0
                Dim ksktTotal As Decimal = 0
                Dim krktMonth As Decimal = 0
                Dim ksktMonth As Decimal = 0
                Dim month As Date? = Nothing

                ' Entries for which CreateSkjmtData returns Nothing are skipped. They produce no
                ' row and add nothing to any total.
                For Each swk As T001_swk In printSkjmtList
                    Dim skjmtData As SkjmtData = _nchjCmmn.CreateSkjmtData(swk, titleKmk, _hojokmkMode, printSkjmtList, knjkmkList)
                    If skjmtData Is Nothing Then
                        Continue For
                    End If
                    ' The month key includes the year, so April of two different years counts as
                    ' two months.
                    Dim swkMonth As New Date(swk.Denp_date.Year, swk.Denp_date.Month, 1)
                    ' A change of month first emits the previous month's subtotal and resets the
                    ' monthly sums. For example, entries dated 4/3, 4/20 and 5/1 produce an "4月計"
                    ' row just before the 5/1 row.
                    If month.HasValue AndAlso month.Value <> swkMonth Then
                        result.Add(CreateGekkeiPrintRow(month.Value, krktMonth, ksktMonth))
                        krktMonth = 0
                        ksktMonth = 0
                    End If
                    month = swkMonth

                    item = New PAB01Data
                    ' sshkzndk is the same variable printed later on the carried-forward row.
                    HenshuFromSwkToPrintRow(item, sshkzndk, swk, skjmtData, dnpyMainNo, titleKmk, printSkjmtList)
                    result.Add(item)

                    ' Null amounts add as zero. Monthly and period sums grow together, so the
                    ' period total equals the sum of all monthly subtotals.
                    krktMonth += _nchjCmmn.ConverNullEmptyToZero(skjmtData.KrktKngk)
                    ksktMonth += _nchjCmmn.ConverNullEmptyToZero(skjmtData.KsktKngk)
                    krktTotal += _nchjCmmn.ConverNullEmptyToZero(skjmtData.KrktKngk)
                    ksktTotal += _nchjCmmn.ConverNullEmptyToZero(skjmtData.KsktKngk)
                Next
                ' The last month has no following change, so its subtotal is added here. With no
                ' printed entries, no month row appears.
                If month.HasValue Then
                    result.Add(CreateGekkeiPrintRow(month.Value, krktMonth, ksktMonth))
                End If

                '期間合計・差引残高・合計
                item = New PAB01Data
                PrintMeisaiBlank(item)
                item.TkyuJoub = "期　間　合　計"
                item.KrktKngk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", krktTotal)
                item.KsktKngk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", ksktTotal)
                result.Add(item)

                item = New PAB01Data
                PrintMeisaiBlank(item)
                item.TkyuJoub = "次　期　繰　越"
                item.SshkZndk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", sshkzndk)
                ' The carried-forward and grand-total rows are the only rows in this method given
                ' RowTag 8.
                item.RowTag = 8
                result.Add(item)

                item = New PAB01Data
                PrintMeisaiBlank(item)
                item.TkyuJoub = "合　　　計"
                ' The debit total adds element 0 of the opening pair and element 1 of the closing
                ' pair. The credit total uses the other two elements.
                Dim kurikoshi As Decimal() = _nchjCmmn.SetKrKsSumForBCBG(titleKmk, setSshkzndk(titleKmk), setSshkzndk(titleKmk))
                Dim zndk As Decimal() = _nchjCmmn.SetKrKsSumForBCBG(titleKmk, sshkzndk, sshkzndk)
                item.KrktKngk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", krktTotal + kurikoshi(0) + zndk(1))
                item.KsktKngk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", ksktTotal + kurikoshi(1) + zndk(0))
                item.RowTag = 8
                result.Add(item)

                Return result
            Catch
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Function

        ''' <summary>
        ''' 月計の印刷行
        ''' </summary>
        Private Function CreateGekkeiPrintRow(ByVal month As Date, ByVal krkt As Decimal, ByVal kskt As Decimal) As PAB01Data
            Dim item As New PAB01Data
            PrintMeisaiBlank(item)
            item.TkyuJoub = "　" & month.Month.ToString() & "月計"
            item.KrktKngk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", krkt)
            item.KsktKngk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kskt)
            Return item
        End Function
#End Region

    End Class

    ''' <summary>
    ''' 税区分コンボの表示項目の値（税区分コード）
    ''' </summary>
    Friend Module BG01DisplayItemExtensions
        ''' <summary>表示項目の税区分コード。空項目は Nothing。</summary>
        <System.Runtime.CompilerServices.Extension()>
        Public Function ItemValue(ByVal item As DisplayItem(Of ZeikubunCode)) As Byte?
            ' Returns Nothing for a missing or empty item. This works even when called on Nothing,
            ' because it is an extension method.
            If item Is Nothing OrElse item.IsEmpty() Then
                Return Nothing
            End If
            ' CByte throws when IDNumber does not fit in a byte (0 to 255).
            Return CByte(item.Value.IDNumber)
        End Function
    End Module
End Namespace
