Imports System.Reflection
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
Partial Public Class BA01Form
    Inherits BRABaseForm

#Region "定数"
    ''' <summary>複合仕訳の行数</summary>
    Private Const FUKUGO_ROW_COUNT As Integer = 40
    ''' <summary>補助科目なしの補助科目コード</summary>
    Private Const HJ_KMK_CD_NASHI As String = "   "
#End Region

#Region "画面ロード"
    ''' <summary>
    ''' 画面ロード処理（前・次の伝票、登録後、税率設定後にも呼ばれる）
    ''' </summary>
    ''' <remarks>
    ''' セッションの基本情報・科目・入力ロックを読み、NCJ.IF_BA01SwkList があればその伝票を、なければ新しい伝票を表示する。
    ''' </remarks>
    Private Sub BA01Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim methodName As String = MethodBase.GetCurrentMethod().Name
        Dim ba01FLayer As New BA01Flayer()
        Dim commonPLayer As New NichijouCommonPLayer()
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Stays True for the whole load, including the rows and values written below, and the
            ' Finally block clears it even when loading fails.
            _isLoad = True

            ' These session values may be Nothing; GetDefaultDenpDate, SetKmkToRow and
            ' registration read them later.
            _khnjh = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            _knjkmkTbl = CType(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))
            Dim lockMode As Object = BRASession.GetAttribute("NCJ.IF_NyryklockMode")
            ' A missing lock mode becomes 2, while a stored value is used as is, so 0 stays 0.
            ' Only 0 matters below: it disables registration for an existing slip.
            _lockMode = If(lockMode Is Nothing, 2, CInt(lockMode))

            '減価償却資産・家事按分（決算整理仕訳の取込みで使う）
            If BRASession.GetAttribute("NCJ.IF_GnkssnTbl") Is Nothing Then
                BRASession.SetAttribute("NCJ.IF_GnkssnTbl", ba01FLayer.GetGnkssn())
            End If
            If BRASession.GetAttribute("NCJ.IF_KjbnTbl") Is Nothing Then
                BRASession.SetAttribute("NCJ.IF_KjbnTbl", ba01FLayer.GetKjbn())
            End If

            _knjkmkMstList = commonPLayer.InitKamokuCdCmb()

            '表示する伝票
            Dim swkList As List(Of T001_swk) = CType(BRASession.GetAttribute("NCJ.IF_BA01SwkList"), List(Of T001_swk))
            ' An empty list is treated like a missing one, so both cases open a new slip.
            If swkList IsNot Nothing AndAlso swkList.Count = 0 Then
                swkList = Nothing
            End If
            _flgNew = swkList Is Nothing

            '前・次で移動する伝票の一覧
            If _displayMode = NCJConst.NCJBA01DisplayMode.Shinki Then
                Dim swkTbl As List(Of T001_swk) = CType(BRASession.GetAttribute("NCJ.IF_SwkTbl"), List(Of T001_swk))
                If swkTbl Is Nothing Then
                    swkTbl = New List(Of T001_swk)
                End If
                ' Main numbers of this screen's slips, without duplicates and sorted ascending.
                ' Main numbers of this screen's slips, without duplicates and sorted ascending.
                ' Example: entries numbered 9, 3, 5, 3 give {3, 5, 9}.
                _dnpymainnoList = swkTbl.Where(AddressOf IsDenpyoOfThisScreen).Select(Function(swk) swk.Dnpy_main_no).Distinct().OrderBy(Function(no) no).ToList()
                If _flgNew Then
                    ' A new slip sits one past the end of the list. With {3, 5, 9} the index is 3,
                    ' so Before is enabled and Next is not.
                    _dnpymainnoIndex = _dnpymainnoList.Count
                Else
                    ' Showing slip 5 from {3, 5, 9} gives index 1, and both buttons are enabled. A
                    ' number not in the list is handled like a new slip.
                    _dnpymainnoIndex = _dnpymainnoList.IndexOf(swkList(0).Dnpy_main_no)
                    If _dnpymainnoIndex < 0 Then
                        _dnpymainnoIndex = _dnpymainnoList.Count
                    End If
                End If
                BtnBefore.Visible = True
                BtnNext.Visible = True
                BtnBefore.Enabled = _dnpymainnoIndex > 0
                BtnNext.Enabled = _dnpymainnoIndex < _dnpymainnoList.Count
            Else
                ' Outside Shinki mode the list holds at most the shown slip's number, and the
                ' navigation buttons are hidden.
                _dnpymainnoList = New List(Of Integer)
                If swkList IsNot Nothing Then
                    _dnpymainnoList.Add(swkList(0).Dnpy_main_no)
                End If
                _dnpymainnoIndex = 0
                BtnBefore.Visible = False
                BtnNext.Visible = False
            End If

            '単一・複合（既存伝票は付帯情報区分で決まる）
            If swkList IsNot Nothing Then
                ' Single only when the class is 1 or 3 and the slip has exactly one entry. For a
                ' new slip _isSingle keeps its earlier value; AfterEnter sets it from
                ' _isSingleOpen before loading again.
                _isSingle = (swkList(0).Fti_jh_kbn = 1 OrElse swkList(0).Fti_jh_kbn = 3) AndAlso swkList.Count = 1
            End If

            'タイトル
            If _isClosing Then
                Me.Text = "決算整理仕訳入力"
                LbTitle.Text = "決算整理仕訳"
            Else
                Me.Text = "振替伝票入力"
                LbTitle.Text = "振替伝票"
            End If
            If _isSingle Then
                BtnTanitsuFukugo.Caption = "複合仕訳"
                LbTitle.Text &= "（単一）"
            Else
                BtnTanitsuFukugo.Caption = "単一仕訳"
                LbTitle.Text &= "（複合）"
            End If
            BtnGenkaShokyaku.Visible = _isClosing
            BtnKajianbun.Visible = _isClosing
            BtnShiwakeCho.Caption = If(_isClosing, "総勘定元帳", "仕訳帳")

            '明細
            TblFrkeDnpyNyryList.Rows.Clear()
            ' One row in single mode and 40 in compound mode, raised to the entry count. A
            ' 45-entry slip gets 45 rows, so SetSwkToRow below never indexes past the grid.
            Dim rowCount As Integer = If(_isSingle, 1, FUKUGO_ROW_COUNT)
            If swkList IsNot Nothing Then
                rowCount = Math.Max(rowCount, swkList.Count)
            End If
            TblFrkeDnpyNyryList.RowCount = rowCount
            For i As Integer = 0 To TblFrkeDnpyNyryList.RowCount - 1
                ' Every row is initialized before any stored values are written into it.
                CreateNewLine(TblFrkeDnpyNyryList.Rows(i))
            Next

            '伝票日付
            Dim denpDate As Date = GetDefaultDenpDate()
            If swkList IsNot Nothing Then
                ' The slip date comes from the first entry, and entry i is shown on row i.
                denpDate = swkList(0).Denp_date
                For i As Integer = 0 To swkList.Count - 1
                    SetSwkToRow(TblFrkeDnpyNyryList.Rows(i), swkList(i))
                Next
            End If
            TxtYear.Text = CStr(denpDate.Year)
            ' Month and day are zero-padded, so month 3 shows as "03".
            TxtMonth.Text = CStr(denpDate.Month).PadLeft(2, "0"c)
            TxtDay.Text = CStr(denpDate.Day).PadLeft(2, "0"c)
            TxtYear.Enabled = True
            TxtMonth.Enabled = True
            TxtDay.Enabled = True

            '伝票番号
            If swkList IsNot Nothing Then
                LblDenpyuNo.Text = CStr(swkList(0).Dnpy_main_no)
            Else
                LblDenpyuNo.Text = ""
                ' A new slip clears the number label and then lets SetDnpyNo fill it.
                SetDnpyNo()
            End If
            If TblFrkeDnpyNyryList.RowCount > 0 Then
                TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(0, "CmcKarikataCode")
                LabelUpdateDenpyoNo()
            End If

            'ボタン
            BtnTanitsuFukugo.Enabled = _displayMode = NCJConst.NCJBA01DisplayMode.Shinki AndAlso _flgNew
            If _displayMode = NCJConst.NCJBA01DisplayMode.Sakujyo Then
                BtnEnter.Caption = "削除"
                BtnEnter.Enabled = True
            Else
                BtnEnter.Caption = "登録"
                ' Register starts disabled and is enabled later, for example by TorikomiSwk or by
                ' applying a template.
                BtnEnter.Enabled = False
            End If
            ' This runs after the mode check, so a locked existing slip cannot be registered or
            ' deleted.
            If _lockMode = 0 AndAlso Not _flgNew Then
                BtnEnter.Enabled = False
            End If
            ' Flags follow the option order INSERT, DELETE, COPY, PASTE, CLEAR. Insert and clear
            ' are off in single mode, and paste is on only when a copied row exists. The same
            ' array is given to RowEdit.
            _rowEditEnabledList = New Boolean() {Not _isSingle, True, _copyRowClipboard IsNot Nothing, True, Not _isSingle}
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, {
                BRACommonConst.RowEditOptions.INSERT,
                BRACommonConst.RowEditOptions.DELETE,
                BRACommonConst.RowEditOptions.COPY,
                BRACommonConst.RowEditOptions.PASTE,
                BRACommonConst.RowEditOptions.CLEAR}, _rowEditEnabledList, True)
            RowEdit.RowEditEnabledList = _rowEditEnabledList

            ' The screen starts with the update flag off. Importing entries or applying a template
            ' sets it back on.
            BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", False)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _isLoad = False
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 新しい伝票の日付（前回登録した日付、なければ決算整理仕訳は期末日、振替伝票は今日。会計期間外は期首日）
    ''' </summary>
    Private Function GetDefaultDenpDate() As Date
        Dim year As Object = BRASession.GetAttribute("NCJ.IF_Year_To_BA01")
        Dim month As Object = BRASession.GetAttribute("NCJ.IF_Month_To_BA01")
        Dim day As Object = BRASession.GetAttribute("NCJ.IF_Day_To_BA01")
        If year IsNot Nothing AndAlso month IsNot Nothing AndAlso day IsNot Nothing Then
            ' Uses the date stored by the last registration when all three parts are present.
            Return New Date(CInt(year), CInt(month), CInt(day))
        End If
        If _isClosing Then
            ' For closing entries, the default is the end of the fiscal period.
            Return CDate(_khnjh.Kaikkknend_date)
        End If
        ' If with two arguments takes Kaiszndksete_date when it is not Nothing, and otherwise the
        ' period start date.
        Dim kishuDate As Date = CDate(If(_khnjh.Kaiszndksete_date, _khnjh.Kaikkknstr_date))
        ' A today that falls before the start or after the end yields the start date. Inside the
        ' period, today is used.
        If Date.Today < kishuDate OrElse Date.Today > CDate(_khnjh.Kaikkknend_date) Then
            Return kishuDate
        End If
        Return Date.Today
    End Function

    ''' <summary>
    ''' 仕訳１件を明細の行に表示する
    ''' </summary>
    Private Sub SetSwkToRow(ByVal row As Row, ByVal swk As T001_swk)
        Dim tag As New MultiRowTagInfoSwk()
        tag.Swk = swk
        ' The row's Tag keeps the entry it was filled from.
        row.Tag = tag
        SetKmkToRow(row, "CmcKarikataCode", "LbcKarikatakamokuName", "TbcKarikatahojokamokuCode", "LbcKarikatahojokamokuName", swk.Krkt_kmk_cd, swk.Krkt_hj_kmk_cd)
        SetKmkToRow(row, "CmcKashikataCode", "LbcKashikataName", "TbcKashikatahojokamokuCode", "LbcKashikatahojokamokuName", swk.Kskt_kmk_cd, swk.Kskt_hj_kmk_cd)
        row.Cells("TbcKarikataKingaku").Value = FormatKngk(swk.Krkt_kmk_kngk)
        row.Cells("TbcKashikataKingaku").Value = FormatKngk(swk.Kskt_kmk_kngk)
        row.Cells("TbcTekiyo").Value = ConverNullToEmpty(swk.Tky_mei)
        SelectZeiKbn(row.ComboBoxCell("CmcKarikatazeikubun"), swk.Krkt_z_kbn)
        SelectZeiKbn(row.ComboBoxCell("CmcKashikatazeikubun"), swk.Kskt_z_kbn)
        If Not "".Equals(ConverNullToEmpty(swk.Krkt_kmk_cd)) Then
            ' Called only for a side that has an account code, after its tax combo has been set.
            SetKrktZeiKbn(row.Index)
        End If
        If Not "".Equals(ConverNullToEmpty(swk.Kskt_kmk_cd)) Then
            SetKsktZeiKbn(row.Index)
        End If
    End Sub

    ''' <summary>
    ''' 科目コード・科目名・補助科目コード・補助科目名を行に表示する（補助科目を使う科目だけ補助科目を入力可にする）
    ''' </summary>
    Private Sub SetKmkToRow(ByVal row As Row, ByVal cdCell As String, ByVal meiCell As String, ByVal hjCdCell As String, ByVal hjMeiCell As String,
                            ByVal kmkCd As String, ByVal hjKmkCd As String)
        kmkCd = ConverNullToEmpty(kmkCd)
        hjKmkCd = ConverNullToEmpty(hjKmkCd)
        row.Cells(cdCell).Value = kmkCd
        row.Cells(hjCdCell).Value = hjKmkCd
        ' Names are cleared first, so a name from earlier input never stays beside a new code.
        row.Cells(meiCell).Value = ""
        row.Cells(hjMeiCell).Value = ""
        ' Without a code or a master table the row keeps the codes and shows blank names.
        If "".Equals(kmkCd) OrElse _knjkmkTbl Is Nothing Then
            Return
        End If
        ' The account-level master row is the one whose sub-account code is empty.
        Dim kmk As T002_knjkmk = _knjkmkTbl.FirstOrDefault(Function(k) k.Kmk_cd = kmkCd AndAlso "".Equals(ConverNullToEmpty(k.Hj_kmk_cd)))
        If kmk IsNot Nothing Then
            row.Cells(meiCell).Value = kmk.Kmk_mei
            ' The sub-account cell is editable only when Hj_kmk_umu_kbn is 1. If the account is
            ' not found, ReadOnly is left as it was.
            row.Cells(hjCdCell).ReadOnly = kmk.Hj_kmk_umu_kbn <> 1
        End If
        If Not "".Equals(hjKmkCd) Then
            ' A sub-account name needs both the account code and the sub code to match.
            Dim hjKmk As T002_knjkmk = _knjkmkTbl.FirstOrDefault(Function(k) k.Kmk_cd = kmkCd AndAlso ConverNullToEmpty(k.Hj_kmk_cd) = hjKmkCd)
            If hjKmk IsNot Nothing Then
                row.Cells(hjMeiCell).Value = hjKmk.Kmk_mei
            End If
        End If
    End Sub

    ''' <summary>
    ''' 税区分のコンボボックスで、税区分番号が一致する項目を選ぶ（番号なしは空白）
    ''' </summary>
    Private Sub SelectZeiKbn(ByVal cell As ComboBoxCell, ByVal zeiKbn As Byte?)
        If zeiKbn.HasValue Then
            ' Skips the empty item and compares IDNumber after conversion to Byte. CByte throws
            ' OverflowException for an IDNumber above 255.
            cell.SelectComboItem(Of DisplayItem(Of ZeikubunCode))(Function(item) Not item.IsEmpty() AndAlso CByte(item.Value.IDNumber) = zeiKbn.Value)
        Else
            ' With no tax class the first combo item is selected.
            cell.SelectComboItem(0)
        End If
    End Sub

    ''' <summary>
    ''' 金額の表示（空・0 は空白）
    ''' </summary>
    Private Function FormatKngk(ByVal kngk As Decimal?) As String
        ' Nothing and 0 both show as blank, and CreateSwkFromRow reads a blank back as 0.
        If Not kngk.HasValue OrElse kngk.Value = 0 Then
            Return ""
        End If
        Return NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kngk.Value)
    End Function
#End Region

#Region "登録"
    ''' <summary>
    ''' 登録ボタン押下処理（削除モードでは伝票を削除する）
    ''' </summary>
    Private Sub BtnEnter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnEnter.Click
        Dim methodName As String = MethodBase.GetCurrentMethod().Name
        ' Both counters are captured before any increment so the BRASystemException handler can
        ' restore them.
        Dim dnpysibanNo As Integer? = If(_khnjh Is Nothing, Nothing, _khnjh.Dnpysiban_no)
        Dim dnpysibanJndNo As Integer? = If(_khnjh Is Nothing, Nothing, _khnjh.Dnpysiban_jnd_no)
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' GotFocus is detached during the work. The Finally block removes and re-adds it,
            ' leaving one subscription.
            RemoveHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus
            TblFrkeDnpyNyryList.EndEdit()
            ' Stays True until a delete or a registration fully succeeds.
            _hasError = True

            Dim swkList As List(Of T001_swk) = CType(BRASession.GetAttribute("NCJ.IF_BA01SwkList"), List(Of T001_swk))
            If _displayMode = NCJConst.NCJBA01DisplayMode.Sakujyo Then
                ' Deletion needs a Yes answer. Return still runs the Finally block.
                If BRAMsgBox.Show(Me, "AZM019I") <> DialogResult.Yes Then
                    Return
                End If
                For Each swk As T001_swk In swkList
                    If Not swk.Kaik_nend.HasValue Then
                        ' An entry without a fiscal year gets one from its date before deletion.
                        swk.Kaik_nend = GetKaikNend(swk.Denp_date)
                    End If
                Next
                Dim commonFLayer As New NichijouCommonFLayer()
                commonFLayer.DeleteSwk(swkList, _knjkmkTbl)
                _hasError = False
                AfterEnter()
                Return
            End If

            '入力チェック
            GetLastInputRow()
            If Not CheckOnBtnEnterClick() Then
                Return
            End If

            ' Built from the text boxes only after CheckOnBtnEnterClick has passed.
            Dim denpDate As New Date(CInt(TxtYear.Text), CInt(TxtMonth.Text), CInt(TxtDay.Text))
            Dim khnjh As T000_khnjh = Nothing
            Dim kaikNend As Integer
            Dim dnpyMainNo As Integer
            Dim shseCnt As Integer = 0
            If _flgNew Then
                '新しい伝票番号（当年度・翌年度の伝票番号を進める）
                khnjh = _khnjh
                kaikNend = GetKaikNend(denpDate)
                ' A date on or before the period end takes the current-year counter. A later date
                ' takes and advances Dnpysiban_jnd_no.
                If denpDate <= CDate(khnjh.Kaikkknend_date) Then
                    dnpyMainNo = CInt(khnjh.Dnpysiban_no)
                    khnjh.Dnpysiban_no += 1
                Else
                    dnpyMainNo = CInt(khnjh.Dnpysiban_jnd_no)
                    khnjh.Dnpysiban_jnd_no += 1
                End If
            Else
                ' An existing slip keeps its main number, its revision count and its fiscal year.
                ' A missing fiscal year is derived from the stored date.
                kaikNend = If(swkList(0).Kaik_nend.HasValue, swkList(0).Kaik_nend.Value, GetKaikNend(swkList(0).Denp_date))
                dnpyMainNo = swkList(0).Dnpy_main_no
                shseCnt = swkList(0).Shse_cnt
            End If

            Dim newSwkList As New List(Of T001_swk)
            For i As Integer = 0 To _lastInputRow
                Dim swk As T001_swk = CreateSwkFromRow(TblFrkeDnpyNyryList.Rows(i))
                ' Blank rows are skipped, so sub numbers stay consecutive. With rows 0 and 2
                ' filled and row 1 empty, the sub numbers are 1 and 2.
                If swk Is Nothing Then
                    Continue For
                End If
                swk.Kaik_nend = kaikNend
                swk.Dnpy_main_no = dnpyMainNo
                swk.Dnpy_sub_no = newSwkList.Count + 1
                swk.Denp_date = denpDate
                swk.Fti_jh_kbn = GetFtiJhKbn()
                swk.Shse_cnt = shseCnt
                newSwkList.Add(swk)
            Next

            '取り込んだ減価償却・家事按分の更新
            Dim gnkssnList As List(Of T114_gnkssn) = Nothing
            Dim kjbnList As List(Of T008_kjbn) = Nothing
            ' Updated assets or settings are sent only when an import was done on this slip.
            ' Otherwise Nothing is passed.
            If _flgGenkashokyaku Then
                gnkssnList = GetTorikomiGnkssnList()
            End If
            If _flgKajianbun Then
                kjbnList = GetTorikomiKjbnList()
            End If

            Dim ba01FLayer As New BA01Flayer()
            ' khnjh is Nothing when an existing slip is updated.
            ba01FLayer.AddSwkByBA01(_flgNew, newSwkList, khnjh, kjbnList, gnkssnList)

            '次の伝票の日付として残す
            BRASession.SetAttribute("NCJ.IF_Year_To_BA01", denpDate.Year)
            BRASession.SetAttribute("NCJ.IF_Month_To_BA01", denpDate.Month)
            BRASession.SetAttribute("NCJ.IF_Day_To_BA01", denpDate.Day)
            _hasError = False
            AfterEnter()
        Catch ex As BRASystemException
            '登録できなかった伝票番号は使わない
            If _flgNew AndAlso _khnjh IsNot Nothing Then
                _khnjh.Dnpysiban_no = dnpysibanNo
                _khnjh.Dnpysiban_jnd_no = dnpysibanJndNo
            End If
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            RemoveHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus
            AddHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 登録・削除の後処理（呼出し元の画面がある場合は閉じ、メニューからの新規入力では次の伝票を表示する）
    ''' </summary>
    Private Sub AfterEnter()
        Dim commonPLayer As New NichijouCommonPLayer()
        ' Clears the screen's update flag, marks that registration happened, and drops the import
        ' tables and lists so the next slip starts clean.
        BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", False)
        BRASession.SetAttribute("NCJ.IF_BA01_KoshinFlg", True)
        BRASession.RemoveAttribute("NCJ.IF_GnkssnTbl")
        BRASession.RemoveAttribute("NCJ.IF_KjbnTbl")
        BRASession.RemoveAttribute("NCJ.IF_IN02ToBA01SwkList")
        BRASession.RemoveAttribute("NCJ.IF_JD02ToBA01SwkList")
        _flgGenkashokyaku = False
        _flgKajianbun = False
        If _displayMode <> NCJConst.NCJBA01DisplayMode.Shinki Then
            ' When opened from another screen, the form closes with OK and forgets the edited
            ' slip.
            _dlgResult = DialogResult.OK
            BRASession.RemoveAttribute("NCJ.IF_BA01SwkList")
            Me.Close()
            Return
        End If
        '登録した仕訳を読み直す
        commonPLayer.GetSwkLockKnjkmk(Me, "BA01")
        ' The form is loaded again only when _needLoad is set.
        If Not _needLoad Then
            Return
        End If
        ' Removing the slip list makes BA01Form_Load open a new slip in the starting single or
        ' compound mode.
        BRASession.RemoveAttribute("NCJ.IF_BA01SwkList")
        _isSingle = _isSingleOpen
        BA01Form_Load(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' 伝票日付の会計年度（期末日を過ぎた日付は翌年度）
    ''' </summary>
    Private Function GetKaikNend(ByVal denpDate As Date) As Integer
        ' Example: with Kaik_nend 5, a date after Kaikkknend_date gives 6.
        If denpDate <= CDate(_khnjh.Kaikkknend_date) Then
            Return CInt(_khnjh.Kaik_nend)
        End If
        Return CInt(_khnjh.Kaik_nend) + 1
    End Function

    ''' <summary>
    ''' 付帯情報区分（1：振替単一、2：振替複合、3：決算整理単一、4：決算整理複合）
    ''' </summary>
    Private Function GetFtiJhKbn() As Integer
        ' Single transfer gives 1, compound transfer 2. Closing entries add 2, so single gives 3
        ' and compound gives 4.
        Dim kbn As Integer = If(_isSingle, 1, 2)
        If _isClosing Then
            kbn += 2
        End If
        Return kbn
    End Function

    ''' <summary>
    ''' 明細の行から仕訳を作る（何も入力されていない行は Nothing）
    ''' </summary>
    Private Function CreateSwkFromRow(ByVal row As Row) As T001_swk
        Dim krktKmkCd As String = ConverNullToEmpty(row.Cells("CmcKarikataCode").Value)
        Dim ksktKmkCd As String = ConverNullToEmpty(row.Cells("CmcKashikataCode").Value)
        ' Commas are removed before parsing, so "1,234" becomes 1234.
        Dim krktKngk As String = ConverNullToEmpty(row.Cells("TbcKarikataKingaku").Value).Replace(",", "")
        Dim ksktKngk As String = ConverNullToEmpty(row.Cells("TbcKashikataKingaku").Value).Replace(",", "")
        Dim tekiyo As String = ConverNullToEmpty(row.Cells("TbcTekiyo").Value)
        ' A row counts as blank when codes, amounts and description are all empty. Sub-account and
        ' tax values alone do not make an entry.
        If "".Equals(krktKmkCd) AndAlso "".Equals(ksktKmkCd) AndAlso "".Equals(krktKngk) AndAlso "".Equals(ksktKngk) AndAlso "".Equals(tekiyo) Then
            Return Nothing
        End If

        Dim swk As New T001_swk()
        swk.Krkt_kmk_cd = krktKmkCd
        swk.Krkt_hj_kmk_cd = ToHjKmkCd(row.Cells("TbcKarikatahojokamokuCode").Value)
        ' An empty amount is stored as 0.
        swk.Krkt_kmk_kngk = If("".Equals(krktKngk), 0D, CDec(krktKngk))
        swk.Krkt_z_kbn = GetZeiKbn(row.Cells("CmcKarikatazeikubun").Value)
        swk.Kskt_kmk_cd = ksktKmkCd
        swk.Kskt_hj_kmk_cd = ToHjKmkCd(row.Cells("TbcKashikatahojokamokuCode").Value)
        swk.Kskt_kmk_kngk = If("".Equals(ksktKngk), 0D, CDec(ksktKngk))
        swk.Kskt_z_kbn = GetZeiKbn(row.Cells("CmcKashikatazeikubun").Value)
        swk.Tky_mei = tekiyo
        Return swk
    End Function

    ''' <summary>
    ''' 補助科目コード（未入力は科目マスタと同じ空白３桁）
    ''' </summary>
    Private Function ToHjKmkCd(ByVal value As Object) As String
        Dim hjKmkCd As String = ConverNullToEmpty(value)
        ' An empty sub code becomes HJ_KMK_CD_NASHI, three spaces.
        Return If("".Equals(hjKmkCd), HJ_KMK_CD_NASHI, hjKmkCd)
    End Function

    ''' <summary>
    ''' 税区分コンボボックスの値から税区分番号を得る（空白は Nothing）
    ''' </summary>
    Private Function GetZeiKbn(ByVal value As Object) As Byte?
        Dim item As DisplayItem(Of ZeikubunCode) = TryCast(value, DisplayItem(Of ZeikubunCode))
        ' A missing or empty combo item means no tax class.
        If item Is Nothing OrElse item.IsEmpty() Then
            Return Nothing
        End If
        Return CByte(item.Value.IDNumber)
    End Function

    ''' <summary>
    ''' 取り込んだ減価償却仕訳の資産（仕訳登録有無区分を、登録した仕訳の分だけ進める）
    ''' </summary>
    ''' <remarks>
    ''' 仕訳登録有無区分 0：未登録、1：事業分登録済、2：事業主貸分登録済、3：登録済。
    ''' 事業専用割合 100% の資産は仕訳１件で登録済になる。
    ''' </remarks>
    Private Function GetTorikomiGnkssnList() As List(Of T114_gnkssn)
        Dim result As New List(Of T114_gnkssn)
        Dim torikomiList As List(Of JD02ToBA01SwkData) = CType(BRASession.GetAttribute("NCJ.IF_JD02ToBA01SwkList"), List(Of JD02ToBA01SwkData))
        Dim gnkssnTbl As List(Of T114_gnkssn) = CType(BRASession.GetAttribute("NCJ.IF_GnkssnTbl"), List(Of T114_gnkssn))
        ' Without an imported list or a cached asset table, nothing is updated.
        If torikomiList Is Nothing OrElse gnkssnTbl Is Nothing Then
            Return result
        End If
        For Each gnkssn As T114_gnkssn In gnkssnTbl
            Dim trkNo As Integer = gnkssn.Trk_no
            Dim taken As List(Of JD02ToBA01SwkData) = torikomiList.Where(Function(swk) swk.TrkNo = trkNo).ToList()
            If taken.Count = 0 Then
                ' Only assets that have imported entries are returned.
                Continue For
            End If
            Dim kbn As Integer = gnkssn.Swk_trk_umu_kbn
            For Each swk As JD02ToBA01SwkData In taken
                ' Flag 0 marks the asset fully registered (3). Flag 1 gives 1, or 3 when 2 was
                ' already set, and flag 2 works the other way round. Example: starting at 0,
                ' entries with flags 1 then 2 give 1 and then 3.
                Select Case swk.GnksFlg
                    Case 0
                        kbn = 3
                    Case 1
                        kbn = If(kbn = 2, 3, 1)
                    Case 2
                        kbn = If(kbn = 1, 3, 2)
                End Select
            Next
            gnkssn.Swk_trk_umu_kbn = kbn
            result.Add(gnkssn)
        Next
        Return result
    End Function

    ''' <summary>
    ''' 取り込んだ家事按分仕訳の按分設定（登録時に仕訳作成済になる）
    ''' </summary>
    Private Function GetTorikomiKjbnList() As List(Of T008_kjbn)
        Dim torikomiList As List(Of IN02ToBA01SwkData) = CType(BRASession.GetAttribute("NCJ.IF_IN02ToBA01SwkList"), List(Of IN02ToBA01SwkData))
        Dim kjbnTbl As List(Of T008_kjbn) = CType(BRASession.GetAttribute("NCJ.IF_KjbnTbl"), List(Of T008_kjbn))
        If torikomiList Is Nothing OrElse kjbnTbl Is Nothing Then
            Return New List(Of T008_kjbn)
        End If
        ' Returns the cached settings whose number appears among the imported entries.
        Return kjbnTbl.Where(Function(kjbn) torikomiList.Any(Function(swk) swk.KjanbknrNo = kjbn.Kjanbknr_no)).ToList()
    End Function
#End Region

#Region "決算整理仕訳の取込み"
    ''' <summary>
    ''' 減価償却ボタン押下処理（JD02 で選んだ減価償却仕訳を明細に取り込む）
    ''' </summary>
    Private Sub BtnGenkaShokyaku_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnGenkaShokyaku.Click
        Dim methodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            TblFrkeDnpyNyryList.EndEdit()
            If Not CheckOnBtnGenkaShokyakuClick() Then
                Return
            End If
            ' The flag is cleared before the dialog opens, so a value left from an earlier dialog
            ' cannot cancel this import.
            BRASession.RemoveAttribute("NCJ.IF_BA01ButtonKbnFlag")
            Using jd02 As New JD02Form()
                jd02.ShowDialog()
            End Using
            ' "閉じる" means the dialog was closed without choosing, and the grid is left unchanged.
            If "閉じる".Equals(BRASession.GetAttribute("NCJ.IF_BA01ButtonKbnFlag")) Then
                Return
            End If
            Dim torikomiList As List(Of JD02ToBA01SwkData) = CType(BRASession.GetAttribute("NCJ.IF_JD02ToBA01SwkList"), List(Of JD02ToBA01SwkData))
            If torikomiList Is Nothing OrElse torikomiList.Count = 0 Then
                Return
            End If
            ' Each imported item is cast to T001_swk and replaces the grid contents. The flag
            ' makes BtnEnter_Click send the updated asset list.
            TorikomiSwk(torikomiList.Cast(Of T001_swk)().ToList())
            _flgGenkashokyaku = True
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 家事按分ボタン押下処理（IN02 で選んだ家事按分仕訳を明細に取り込む）
    ''' </summary>
    Private Sub BtnKajianbun_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnKajianbun.Click
        Dim methodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            TblFrkeDnpyNyryList.EndEdit()
            If Not CheckOnBtnKajianbunClick() Then
                Return
            End If
            ' The same flag handling as the depreciation import applies to the apportionment
            ' dialog.
            BRASession.RemoveAttribute("NCJ.IF_BA01ButtonKbnFlag")
            Using in02 As New IN02Form()
                in02.ShowDialog()
            End Using
            If "閉じる".Equals(BRASession.GetAttribute("NCJ.IF_BA01ButtonKbnFlag")) Then
                Return
            End If
            Dim torikomiList As List(Of IN02ToBA01SwkData) = CType(BRASession.GetAttribute("NCJ.IF_IN02ToBA01SwkList"), List(Of IN02ToBA01SwkData))
            If torikomiList Is Nothing OrElse torikomiList.Count = 0 Then
                Return
            End If
            TorikomiSwk(torikomiList.Cast(Of T001_swk)().ToList())
            ' This makes BtnEnter_Click send the matching apportionment settings.
            _flgKajianbun = True
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 選んだ仕訳を明細に表示する（借方金額のない行は借方を空ける）
    ''' </summary>
    Private Sub TorikomiSwk(ByVal torikomiList As List(Of T001_swk))
        ' The rebuild runs in loading state, and the Finally block always clears it.
        _isLoad = True
        Try
            '１件は単一仕訳、２件以上は複合仕訳
            _isSingle = torikomiList.Count = 1
            TblFrkeDnpyNyryList.Rows.Clear()
            ' Example: 3 imported entries give 40 rows, and 45 entries give 45 rows.
            TblFrkeDnpyNyryList.RowCount = If(_isSingle, 1, Math.Max(FUKUGO_ROW_COUNT, torikomiList.Count))
            For i As Integer = 0 To TblFrkeDnpyNyryList.RowCount - 1
                CreateNewLine(TblFrkeDnpyNyryList.Rows(i))
            Next
            For i As Integer = 0 To torikomiList.Count - 1
                Dim swk As T001_swk = torikomiList(i)
                Dim rowSwk As New T001_swk()
                ' A side is copied only when its amount is non-zero, so a credit-only entry leaves
                ' the debit cells empty.
                If swk.Krkt_kmk_kngk.HasValue AndAlso swk.Krkt_kmk_kngk.Value <> 0 Then
                    rowSwk.Krkt_kmk_cd = swk.Krkt_kmk_cd
                    rowSwk.Krkt_hj_kmk_cd = swk.Krkt_hj_kmk_cd
                    rowSwk.Krkt_kmk_kngk = swk.Krkt_kmk_kngk
                    rowSwk.Krkt_z_kbn = swk.Krkt_z_kbn
                End If
                If swk.Kskt_kmk_kngk.HasValue AndAlso swk.Kskt_kmk_kngk.Value <> 0 Then
                    rowSwk.Kskt_kmk_cd = swk.Kskt_kmk_cd
                    rowSwk.Kskt_hj_kmk_cd = swk.Kskt_hj_kmk_cd
                    rowSwk.Kskt_kmk_kngk = swk.Kskt_kmk_kngk
                    rowSwk.Kskt_z_kbn = swk.Kskt_z_kbn
                End If
                rowSwk.Tky_mei = swk.Tky_mei
                SetSwkToRow(TblFrkeDnpyNyryList.Rows(i), rowSwk)
            Next
            ' Only closing entries are imported, so the title always uses the closing label.
            LbTitle.Text = If(_isSingle, "決算整理仕訳（単一）", "決算整理仕訳（複合）")
            BtnTanitsuFukugo.Caption = If(_isSingle, "複合仕訳", "単一仕訳")
        Finally
            _isLoad = False
        End Try
        ' These lines come after the Finally block, so they run only when the rebuild finished
        ' without an exception.
        BtnEnter.Enabled = True
        BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", True)
    End Sub
#End Region

#Region "抽出条件"
    ''' <summary>この画面で入力した伝票の仕訳か（振替伝票は付帯情報区分 1・2、決算整理仕訳は 3・4）</summary>
    Private Function IsDenpyoOfThisScreen(ByVal swk As T001_swk) As Boolean
        ' Entries with a non-zero Kizu_flg never count as slips of this screen.
        If swk.Kizu_flg <> 0 Then
            Return False
        End If
        If _isClosing Then
            Return swk.Fti_jh_kbn = 3 OrElse swk.Fti_jh_kbn = 4
        End If
        Return swk.Fti_jh_kbn = 1 OrElse swk.Fti_jh_kbn = 2
    End Function

    ''' <summary>表示中の伝票（前・次で選ばれた伝票番号）の仕訳か</summary>
    Private Function IsCurrentDenpyoSwk(ByVal swk As T001_swk) As Boolean
        ' Compares with the number at the current navigation position.
        Return IsDenpyoOfThisScreen(swk) AndAlso swk.Dnpy_main_no = _dnpymainnoList(_dnpymainnoIndex)
    End Function

    ''' <summary>伝票内の並び順（第１キー：伝票主番号）</summary>
    Private Function GetSwkPrimarySortKey(ByVal swk As T001_swk) As Integer
        Return swk.Dnpy_main_no
    End Function

    ''' <summary>伝票内の並び順（第２キー：伝票副番号＝行番号）</summary>
    Private Function GetSwkSecondarySortKey(ByVal swk As T001_swk) As Byte
        ' Dnpy_sub_no is converted with CByte, which throws OverflowException above 255.
        Return CByte(swk.Dnpy_sub_no)
    End Function

    ''' <summary>修正中の既存伝票の登録済み仕訳か（会計年度・伝票主番号が一致）</summary>
    Private Function IsTargetSwk(ByVal swk As T001_swk) As Boolean
        Dim swkList As List(Of T001_swk) = CType(BRASession.GetAttribute("NCJ.IF_BA01SwkList"), List(Of T001_swk))
        If swkList Is Nothing OrElse swkList.Count = 0 Then
            Return False
        End If
        ' The main number must match. The fiscal year must also match, unless the first stored
        ' entry has none.
        Return swk.Dnpy_main_no = swkList(0).Dnpy_main_no AndAlso
            (Not swkList(0).Kaik_nend.HasValue OrElse swk.Kaik_nend = swkList(0).Kaik_nend)
    End Function

    Private Function SelectSwk(ByVal swk As T001_swk) As T001_swk
        Return swk
    End Function

    ''' <summary>
    ''' 家事按分仕訳の借方になる事業主貸（191）が補助科目を使う科目か（取り込む仕訳には補助科目がない）
    ''' </summary>
    Private Function IsTargetKnjkmk(ByVal kmk As T002_knjkmk) As Boolean
        ' Matches only the account-level row for code "191" whose Hj_kmk_umu_kbn is 1.
        Return kmk.Kmk_cd = "191" AndAlso "".Equals(ConverNullToEmpty(kmk.Hj_kmk_cd)) AndAlso kmk.Hj_kmk_umu_kbn = 1
    End Function

    Private Function SelectKnjkmk(ByVal kmk As T002_knjkmk) As T002_knjkmk
        Return kmk
    End Function

    ''' <summary>まだ仕訳を作成していない家事按分の設定か</summary>
    Private Function IsTargetKjbn(ByVal kjbn As T008_kjbn) As Boolean
        ' Only settings whose Swk_kjbn_flg is False are matched.
        Return Not kjbn.Swk_kjbn_flg
    End Function

    Private Function SelectKjbn(ByVal kjbn As T008_kjbn) As T008_kjbn
        Return kjbn
    End Function
#End Region

End Class
End Namespace
