' Builds a comparison screen that sets one year's account balances beside the two years before it,
' in an annual layout or a monthly layout. On load it takes the T000_khnjh record from the
' session, fetches four lists through the F-layer classes and calls UpdateForm, which binds the
' combo boxes, has the table rebuilt, then removes spacer rows and sets fonts. The Set* helpers
' write one table row each at _rowCount and share running Decimal totals, so the order in which
' they are called decides which totals land on which row. Each combo box change stores its own
' code in _gamenIniFlg before calling UpdateForm again. The Enter button exports the table as CSV
' lines passed to FL01Form through the session, and F1 collects print options from the FF01Form
' dialog through session keys and hands PAB08Data records to PrintCommon.
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
Partial Public Class CG01Form

    ''' <summary>
    ''' The logger is tagged with the declaring type's name, taken by reflection, so each log line
    ''' from this form carries the class name without a hard-coded string.
    ''' </summary>
    Dim _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    ''' <summary>
    ''' The Load handler replaces this with the record stored under "NCJ.IF_KhnjhTbl". Its Kaik_nend
    ''' drives every year label and title. Its name, number and flag fields feed the print header.
    ''' </summary>
    Dim _khnjhTbl As T000_khnjh = New T000_khnjh
    ''' <summary>
    ''' Screen state code read by UpdateForm and SetTitleColumn. It is "0" after Load, "1" after
    ''' CmbNjGtjHj commits, "2" after CmbKjNHj commits and "3" after CmbGtHj commits. It must be set
    ''' before UpdateForm runs, because that method decides from it which combos to rebuild.
    ''' </summary>
    Dim _gamenIniFlg As String
    Dim _knjkmkList As List(Of T002_knjkmk)
    Dim _swkList As List(Of T001_swk)
    Dim _cdList As List(Of T006_cd)
    Dim _nnjhkkmkList As List(Of T012_nnjhkkmk)
    ''' <summary>
    ''' True selects the annual layout: no opening-balance column, "年次対比" print title, nine-column
    ''' CSV and "年次対比.csv". False selects the monthly layout. Every row writer and both exporters
    ''' branch on it.
    ''' </summary>
    Dim _templateFlg As Boolean
    ''' <summary>
    ''' Holds the name of the section whose sum row comes next. SetKmkKbnSkColumn labels that row
    ''' with it and then replaces it with the name of the record it was given.
    ''' </summary>
    Dim _KmkMainMei As String = ""
    ''' <summary>
    ''' Index of the table row that every Set* helper writes into. None of the helpers shown here
    ''' change it. SetMainNameColumn only enlarges the table's RowCount.
    ''' </summary>
    Dim _rowCount As Integer = 0
    ''' <summary>
    ''' Set by SetSubNameColumn to the index of the sub-account name row it just wrote.
    ''' </summary>
    Dim _subNameRowCount As Integer = 0
    ''' <summary>
    ''' Section totals for opening, current, prior and year-before-prior balances. SetKmkKbnSkColumn
    ''' prints them on the section's sum row and then resets all four to zero.
    ''' </summary>
    Dim _ksZndkKngkTotal, _hnZndkKngkTotal, _znZndkKngkTotal, _zznZndkKngkTotal As Decimal
    ''' <summary>
    ''' Running totals of the current sub-account group. SetSubNameColumn and SetKmkKbnSkColumn both
    ''' add them into the section totals and zero them, so a group's amounts are counted once,
    ''' whichever of the two closes it.
    ''' </summary>
    Dim _tmpHnZndkKngkTotal, _tmpZnZndkKngkTotal, _tmpZznZndkKngkTotal As Decimal
    ''' <summary>
    ''' Their difference, _syunyu - _keihi, is the current-year figure on the profit row written by
    ''' SetTokiRiekiColumn.
    ''' </summary>
    Dim _syunyu, _keihi As Decimal
    ''' <summary>
    ''' Read by the Shown handler, which shows the CGM001W warning when either flag is False.
    ''' </summary>
    Dim _znSnziFlg, _zznSnziFlg As Boolean
    ''' <summary>
    ''' Prior-year and year-before-prior profit. UpdateForm resets both at its start, and
    ''' SetKmkKbnSkColumn adds or subtracts section totals into them by main code.
    ''' </summary>
    Dim _znRieki, _zznRieki As Decimal
    ''' <summary>
    ''' Number put in front of each sub-account name. It starts at 1, rises by one per sub-account
    ''' row and goes back to 1 after every section sum row.
    ''' </summary>
    Dim _subKmkIndex As Integer = 1

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub
#End Region

#Region "イベント（リボンボタン）"
    ''' <summary>
    ''' ｴﾝﾀｰボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CG01Form_ClickBtnEnter(sender As Object, e As EventArgs) Handles MyBase.ClickBtnEnter
        ' Handles the CSV button.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' The annual layout goes to OutputNjCsv and the monthly layout to OutputGjCsv. The two
            ' differ only in the opening-balance column and the month text in the year header
            ' line.
            If _templateFlg = True Then
                OutputNjCsv()
            Else
                OutputGjCsv()
            End If

        Catch ex As Exception
            ' Any failure in either exporter is logged with ZZM499E and shown through
            ' BRAExceptionHandler rather than rethrown. METHOD_END is still logged in Finally.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' ＥＳＣキーイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CG01Form_ClickBtnEsc(sender As Object, e As EventArgs) Handles MyBase.ClickBtnEsc
        ' Closes the form, which returns the user to the menu, as the button caption set in Load
        ' says.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            'メニューへ
            Me.Close()

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' ＦＩボタン押下イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CG01Form_ClickBtnF1(sender As Object, e As EventArgs) Handles MyBase.ClickBtnF1
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try

            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' Focus moves to the F1 button before the table is read, so a combo box that still had
            ' focus loses it before printing starts.
            BtnF1.Focus()

            ' The page count is a ceiling division of the row count by
            ' NCJConst.NCJ_PAB08_RECORD_COUNT_PER_PAGE. It is only compared with zero, which
            ' happens only when the table has no rows.
            Dim maxPgHani As Integer
            Dim pHani As Integer = TblNjGjThhList.Rows.Count
            If pHani Mod NCJConst.NCJ_PAB08_RECORD_COUNT_PER_PAGE = 0 Then
                maxPgHani = pHani \ NCJConst.NCJ_PAB08_RECORD_COUNT_PER_PAGE
            Else
                maxPgHani = (pHani \ NCJConst.NCJ_PAB08_RECORD_COUNT_PER_PAGE) + 1
            End If

            If maxPgHani = 0 Then
                'AZM004:印刷対象データが見つかりません。
                BRAMsgBox.Show(Me, "AZM004E")
                Exit Sub
            End If

            Dim row As GrapeCity.Win.MultiRow.Row

            Dim closeKbn As String
            ' The calling screen id is passed to FF01Form through the session. The dialog's result
            ' comes back under "NCJ.IF_FF01_CloseKbn" and its options under the NCJ.IF_Print* keys
            ' read below.
            BRASession.SetAttribute("NCJ.IF_FF01SenimotoGamen", "CG01")
            Dim ff01Dialog As FF01Form = New FF01Form
            ff01Dialog.ShowDialog()
            ff01Dialog.Dispose()
            closeKbn = BRASession.GetAttribute("NCJ.IF_FF01_CloseKbn").ToString()

            ' "4" prints and "3" previews. Any other close code skips the whole print block but
            ' still reaches the session cleanup at the end.
            If String.Equals(closeKbn, "4") OrElse String.Equals(closeKbn, "3") Then
                'プリンター
                Dim printer As Drawing.Printing.PrinterSettings
                ' Session values come back as Object. Assigning them to the typed locals here and
                ' below relies on implicit late-bound conversion.
                printer = BRASession.GetAttribute("NCJ.IF_Printer")

                ' PrinterSettings.IsValid is False when the stored printer name does not match an
                ' installed printer. The ZZM002E message is shown instead of printing.
                If printer.IsValid = False Then
                    'メッセージ識別IDが”ZZM002”の場合メッセージを出力、戻り
                    BRAMsgBox.Show(Me, "ZZM002E")
                    Exit Sub
                End If

                '印刷範囲
                Dim printHani As String
                printHani = BRASession.GetAttribute("NCJ.IF_PrintHani").ToString()
                'ページ開始
                Dim startPage As Integer
                startPage = BRASession.GetAttribute("NCJ.IF_PrintPageStart")
                'ページ終了
                Dim endpage As Integer
                endpage = BRASession.GetAttribute("NCJ.IF_PrintPageEnd")
                '印刷日付フラグ
                Dim printDateFlg As Boolean
                printDateFlg = BRASession.GetAttribute("NCJ.IF_PrintDateFlg")
                '印刷日付文字列
                Dim printDateString As String
                printDateString = BRASession.GetAttribute("NCJ.IF_PrintDateString").ToString()
                '科目コードフラグ
                Dim kmkCdFlg As Boolean
                kmkCdFlg = BRASession.GetAttribute("NCJ.IF_PrintKmkCdFlg")
                '事業主名フラグ
                Dim jgynusiMeiFlg As Boolean
                jgynusiMeiFlg = BRASession.GetAttribute("NCJ.IF_PrintJgynusiMeiFlg")
                Dim kainNoFlg As Boolean
                kainNoFlg = BRASession.GetAttribute("NCJ.IF_PrintKainNoFlg")

                ' One PAB08Data record is built for every remaining table row, including section
                ' headers, sum rows and the profit row. Each row's style is carried in HjokmFlg.
                Dim List As List(Of PAB08Data) = New List(Of PAB08Data)

                'レコードループ
                For rowNo = 0 To TblNjGjThhList.Rows.Count - 1

                    Dim record As PAB08Data = New PAB08Data
                    row = TblNjGjThhList.Rows(rowNo)

                    If _templateFlg = True Then
                        ' The year text is cut out of the column titles written by SetTitleColumn.
                        ' With Kaik_nend 2024, "本年(2024年)残高".Substring(3, 5) gives "2024年". The
                        ' year-before-prior title opens with the four characters "前々年(", hence
                        ' start index 4. The lengths assume a four-digit year.
                        record.Hnnn = CType(TblNjGjThhList.ColumnHeaders.First.Cells("LbcHnZndkTitle").Value, String).Substring(3, 5)
                        record.Znnn = CType(TblNjGjThhList.ColumnHeaders.First.Cells("LbcZnZndkTitle").Value, String).Substring(3, 5)
                        record.Skotts = CType(TblNjGjThhList.ColumnHeaders.First.Cells("LbcZznZndkTitle").Value, String).Substring(4, 5)
                    Else
                        ' Monthly titles also carry the month. "本年(2024年3月)残高" has 13 characters
                        ' and yields "2024年3月" with length 7. A two-digit month such as "12月"
                        ' makes it 14 characters and needs length 8. Only the current-year title's
                        ' length is tested, and that choice is applied to all three.
                        If CType(TblNjGjThhList.ColumnHeaders.First.Cells("LbcHnZndkTitle").Value, String).Length = 13 Then
                            record.Hnnn = CType(TblNjGjThhList.ColumnHeaders.First.Cells("LbcHnZndkTitle").Value, String).Substring(3, 7)
                            record.Znnn = CType(TblNjGjThhList.ColumnHeaders.First.Cells("LbcZnZndkTitle").Value, String).Substring(3, 7)
                            record.Skotts = CType(TblNjGjThhList.ColumnHeaders.First.Cells("LbcZznZndkTitle").Value, String).Substring(4, 7)
                        Else
                            record.Hnnn = CType(TblNjGjThhList.ColumnHeaders.First.Cells("LbcHnZndkTitle").Value, String).Substring(3, 8)
                            record.Znnn = CType(TblNjGjThhList.ColumnHeaders.First.Cells("LbcZnZndkTitle").Value, String).Substring(3, 8)
                            record.Skotts = CType(TblNjGjThhList.ColumnHeaders.First.Cells("LbcZznZndkTitle").Value, String).Substring(4, 8)
                        End If
                    End If

                    If _templateFlg = True Then
                        record.Title = "年次対比"
                    Else
                        record.Title = "月次対比"
                    End If

                    ' The base-year combo's position goes to the report as "1", "2" or "3". Index
                    ' 0 is Kaik_nend, 1 is the year before and 2 is two years before, as built in
                    ' UpdateForm.
                    If CmbKjNHj.SelectedIndex = 0 Then
                        record.Kjnn = "1"
                    ElseIf CmbKjNHj.SelectedIndex = 1 Then
                        record.Kjnn = "2"
                    Else
                        record.Kjnn = "3"
                    End If

                    ' The account code is printed only when the dialog's code flag is set. A
                    ' missing cell value becomes an empty string.
                    If kmkCdFlg = True Then
                        If row.Cells("LbcKnjkmkCd").Value Is Nothing Then
                            record.KmkCd = ""
                        Else
                            record.KmkCd = row.Cells("LbcKnjkmkCd").Value.ToString
                        End If
                    Else
                        record.KmkCd = ""
                    End If

                    If row.Cells("LbcKmkMei").Value Is Nothing Then
                        record.KmkMei = ""
                    Else
                        record.KmkMei = row.Cells("LbcKmkMei").Value.ToString
                    End If

                    ' The opening balance exists only in the monthly layout. There a missing cell
                    ' prints as "0", not as an empty string like the other amount columns.
                    If _templateFlg <> True Then
                        If row.Cells("LbcKaiszndk").Value Is Nothing Then
                            record.KaisZndk = "0"
                        Else
                            record.KaisZndk = row.Cells("LbcKaiszndk").Value.ToString
                        End If
                    End If

                    If row.Cells("LbcHnZndk").Value Is Nothing Then
                        record.HnnnZndkKngk = ""
                    Else
                        record.HnnnZndkKngk = row.Cells("LbcHnZndk").Value.ToString
                    End If

                    If row.Cells("LbcHnPst").Value Is Nothing Then
                        record.HnnnPs = ""
                    Else
                        record.HnnnPs = row.Cells("LbcHnPst").Value.ToString
                    End If

                    If row.Cells("LbcZnZndk").Value Is Nothing Then
                        record.ZnnnZndk = ""
                    Else
                        record.ZnnnZndk = row.Cells("LbcZnZndk").Value.ToString
                    End If

                    If row.Cells("LbcZnPst").Value Is Nothing Then
                        record.ZnnnPs = ""
                    Else
                        record.ZnnnPs = row.Cells("LbcZnPst").Value.ToString
                    End If

                    If row.Cells("LbcZznZndk").Value Is Nothing Then
                        record.SkottsZndk = ""
                    Else
                        record.SkottsZndk = row.Cells("LbcZznZndk").Value.ToString
                    End If

                    If row.Cells("LbcZznPst").Value Is Nothing Then
                        record.SkottsPs = ""
                    Else
                        record.SkottsPs = row.Cells("LbcZznPst").Value.ToString
                    End If

                    ' Row.Tag holds an NCJ_ROW_STYLE value. Str turns it into numeric text with a
                    ' leading space for non-negative numbers, which Trim removes. A Tag of Nothing
                    ' converts to 0 and gives "0".
                    record.HjokmFlg = Trim(Str(CType(row.Tag, NCJConst.NCJ_ROW_STYLE)))

                    List.Add(record)

                Next

                ' Drops the second-to-last record, matching both CSV exporters, which skip table
                ' row RowCount - 2. The list needs at least two records, or the index is -1 and
                ' RemoveAt throws.
                List.RemoveAt(List.Count - 2)

                '印刷用オブジェクト生成
                Dim pCmn As PrintCommon = New PrintCommon()

                pCmn.GamenId = "CG01"

                pCmn.ReportDoc = New PAB08Report()

                pCmn.MeisaiData = List

                ' Each header value is stored twice, under a plain key and under the same key with
                ' a "1" suffix, both holding the same text.
                Dim heaDic As Collections.Specialized.StringDictionary = New Collections.Specialized.StringDictionary
                If printDateFlg = True Then
                    ' When Ksnswkhasezm_flg is True, the print date string is framed in asterisks
                    ' on both date keys. When the date flag is off, both keys get an empty string.
                    If _khnjhTbl.Ksnswkhasezm_flg = True Then
                        heaDic.Add("TxtPrintDate", "*" + printDateString + "*")
                        heaDic.Add("TxtPrintDate1", "*" + printDateString + "*")
                    Else
                        heaDic.Add("TxtPrintDate", printDateString)
                        heaDic.Add("TxtPrintDate1", printDateString)
                    End If
                Else
                    heaDic.Add("TxtPrintDate", String.Empty)
                    heaDic.Add("TxtPrintDate1", String.Empty)
                End If

                If jgynusiMeiFlg = True Then
                    heaDic.Add("TxtJgynusiMei", _khnjhTbl.Jgynusi_mei)
                    heaDic.Add("TxtJgynusiMei1", _khnjhTbl.Jgynusi_mei)
                Else
                    heaDic.Add("TxtJgynusiMei", String.Empty)
                    heaDic.Add("TxtJgynusiMei1", String.Empty)
                End If
                ' The Jgysho_mei field is always printed, unlike the owner name and member number,
                ' which depend on the dialog flags.
                heaDic.Add("TxtJgyshoMei", _khnjhTbl.Jgysho_mei)
                heaDic.Add("TxtJgyshoMei1", _khnjhTbl.Jgysho_mei)

                If kainNoFlg = True Then
                    heaDic.Add("TxtKainNo", _khnjhTbl.Kain_no)
                    heaDic.Add("TxtKainNo1", _khnjhTbl.Kain_no)
                Else
                    heaDic.Add("TxtKainNo", String.Empty)
                    heaDic.Add("TxtKainNo1", String.Empty)
                End If

                pCmn.HeaderData = heaDic

                'プリンターセット
                pCmn.Printer = printer

                ' Print range "1" sends 0 as both start and end page instead of the dialog's page
                ' numbers. Any other range value passes the entered start and end pages through.
                If String.Equals(printHani, "1") Then
                    pCmn.StartPage = 0
                    pCmn.EndPage = 0
                Else
                    pCmn.StartPage = startPage
                    pCmn.EndPage = endpage
                End If

                ' Close code "4" sends the report straight to the printer. The only other value
                ' that reaches here is "3", which opens the preview.
                If String.Equals(closeKbn, "4") Then
                    pCmn.Print()
                Else
                    pCmn.Preview()
                End If

            End If

            ' Clears every key the FF01 flow used, so values from this run are not read by the
            ' next one. This runs only when nothing threw and neither early Exit Sub fired.
            BRASession.RemoveAttribute("NCJ.IF_FF01SenimotoGamen")
            BRASession.RemoveAttribute("NCJ.IF_FF01_CloseKbn")
            BRASession.RemoveAttribute("NCJ.IF_Printer")
            BRASession.RemoveAttribute("NCJ.IF_PrintHani")
            BRASession.RemoveAttribute("NCJ.IF_PrintPageStart")
            BRASession.RemoveAttribute("NCJ.IF_PrintPageEnd")
            BRASession.RemoveAttribute("NCJ.IF_PrintDateFlg")
            BRASession.RemoveAttribute("NCJ.IF_PrintDateString")
            BRASession.RemoveAttribute("NCJ.IF_PrintKmkCdFlg")
            BRASession.RemoveAttribute("NCJ.IF_PrintJgynusiMeiFlg")
            BRASession.RemoveAttribute("NCJ.IF_PrintKainNoFlg")

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

#End Region

#Region "イベント（フォーム）"
    ''' <summary>
    ''' ロードイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CG01Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' Must run before GetFormData and UpdateForm, since both read fields of this record.
            _khnjhTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            'データ取得処理
            GetFormData()

            ' "0" makes UpdateForm bind all three combo boxes from scratch and write annual-style
            ' column titles.
            _gamenIniFlg = "0"

            '画面更新処理
            UpdateForm()

            'ファンクションボタン制御処理
            BtnF1.Enabled = True
            ' Only F1 (print), Enter (CSV) and Esc (back to the menu) stay enabled. Every other
            ' function key is switched off for this screen.
            BtnF1.Caption = "印刷"
            BtnF2.Enabled = False
            BtnF3.Enabled = False
            BtnF4.Enabled = False
            BtnF5.Enabled = False
            BtnF6.Enabled = False
            BtnF7.Enabled = False
            BtnF8.Enabled = False
            BtnF9.Enabled = False
            BtnF10.Enabled = False
            BtnF11.Enabled = False
            BtnF12.Enabled = False
            BtnEnter.Enabled = True
            BtnEnter.Caption = "ＣＳＶ出力"
            BtnEsc.Enabled = True
            BtnEsc.Caption = "メニューへ"

            'ContextMenu制御
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)


            'フォームサイズを最大化に変更する。
            Me.WindowState = FormWindowState.Maximized

            'フォーカス設定
            TblNjGjThhList.Focus()

        Catch ex As BRASystemException
            ' BRASystemException goes straight to the handler with no ZZM499E log line. Every
            ' other exception is logged first.
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' データ取得処理
    ''' </summary>
    Private Sub GetFormData()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            Dim nichijouCmnFlayer As NichijouCommonFLayer = New NichijouCommonFLayer
            ' The account list is filtered by four fields of _khnjhTbl plus the screen id "CG01".
            _knjkmkList = nichijouCmnFlayer.SearchKnjkmkList(_khnjhTbl.Gysh_kbn, _khnjhTbl.Fdsnchntikng_flg, _khnjhTbl.Nogykng_flg, _khnjhTbl.Szgenkaksn_flg, "CG01")

            Dim cgFlayer As CG01FLayer = New CG01FLayer
            _swkList = cgFlayer.SearchSwkList
            _nnjhkkmkList = cgFlayer.SearchNnjhkkmkList

            ' The codes of group "014" become the data source of CmbNjGtjHj in UpdateForm.
            _cdList = nichijouCmnFlayer.SearchCdList("014", "CG01")

        Catch ex As Exception
            ' Rethrown unchanged, so the Load handler's Catch blocks log and report the failure.
            Throw
        Finally
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' フォームUpdate処理
    ''' </summary>
    Private Sub UpdateForm()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' These accumulators are zeroed on every refresh because SetKmkKbnSkColumn adds into
            ' them while the table is rebuilt. Without the reset, a second refresh would count the
            ' sections twice.
            _znRieki = 0
            _zznRieki = 0

            ' CmbNjGtjHj is bound only at load, so the user's choice in it survives later
            ' refreshes.
            If (_gamenIniFlg = "0") Then
                'コンボボックスデータソースの設定
                CmbNjGtjHj.DataSource = _cdList
                CmbNjGtjHj.DisplayMember = "out_cd"
                CmbNjGtjHj.ValueMember = "in_cd"
            End If

            ' The base-year list is rebuilt at load and after every CmbNjGtjHj change. Replacing
            ' the DataSource selects its first entry again, so the base year falls back to
            ' Kaik_nend after that combo changes.
            If (_gamenIniFlg = "0") OrElse (_gamenIniFlg = "1") Then
                Dim cdListTmp As List(Of T006_cd) = New List(Of T006_cd)
                Dim cd As T006_cd = New T006_cd
                ' "&" binds more loosely than "-", so Kaik_nend - 1 is computed before joining.
                ' With Kaik_nend 2024 the three entries read "％基準：2024年", "％基準：2023年" and
                ' "％基準：2022年", with In_cd "2024", "2023" and "2022".
                cd.Out_cd = "％基準：" & _khnjhTbl.Kaik_nend & "年"
                cd.In_cd = _khnjhTbl.Kaik_nend
                cdListTmp.Add(cd)

                cd = New T006_cd
                cd.Out_cd = "％基準：" & _khnjhTbl.Kaik_nend - 1 & "年"
                cd.In_cd = _khnjhTbl.Kaik_nend - 1
                cdListTmp.Add(cd)

                cd = New T006_cd
                cd.Out_cd = "％基準：" & _khnjhTbl.Kaik_nend - 2 & "年"
                cd.In_cd = _khnjhTbl.Kaik_nend - 2
                cdListTmp.Add(cd)

                CmbKjNHj.DataSource = cdListTmp
                CmbKjNHj.DisplayMember = "out_cd"
                CmbKjNHj.ValueMember = "in_cd"
            End If

            ' At load the month combo holds a single blank entry and is disabled. Its Enabled
            ' state later decides the profit row's label in SetTokiRiekiColumn.
            If (_gamenIniFlg = "0") Then
                Dim cdListTmp As List(Of T006_cd) = New List(Of T006_cd)
                Dim cd As T006_cd = New T006_cd
                cd.Out_cd = ""
                cd.In_cd = ""
                cdListTmp.Add(cd)

                CmbGtHj.Enabled = False
                CmbGtHj.DataSource = cdListTmp
                CmbGtHj.DisplayMember = "out_cd"
                CmbGtHj.ValueMember = "in_cd"
            ElseIf (_gamenIniFlg = "1") Then
                ' CmbNjGtjHj value "1" gives the disabled single blank entry. Any other value
                ' enables twelve entries, displayed as "1月" to "12月" with values "01" to "12".
                If (Trim(CmbNjGtjHj.SelectedValue)) = "1" Then
                    Dim cdListTmp As List(Of T006_cd) = New List(Of T006_cd)
                    Dim cd As T006_cd = New T006_cd
                    cd.Out_cd = ""
                    cd.In_cd = ""
                    cdListTmp.Add(cd)

                    CmbGtHj.Enabled = False
                    CmbGtHj.DataSource = cdListTmp
                    CmbGtHj.DisplayMember = "out_cd"
                    CmbGtHj.ValueMember = "in_cd"
                Else
                    Dim cdListTmp As List(Of T006_cd) = New List(Of T006_cd)
                    Dim cd As T006_cd = New T006_cd
                    cd.Out_cd = "1月"
                    cd.In_cd = "01"
                    cdListTmp.Add(cd)

                    cd = New T006_cd
                    cd.Out_cd = "2月"
                    cd.In_cd = "02"
                    cdListTmp.Add(cd)

                    cd = New T006_cd
                    cd.Out_cd = "3月"
                    cd.In_cd = "03"
                    cdListTmp.Add(cd)

                    cd = New T006_cd
                    cd.Out_cd = "4月"
                    cd.In_cd = "04"
                    cdListTmp.Add(cd)

                    cd = New T006_cd
                    cd.Out_cd = "5月"
                    cd.In_cd = "05"
                    cdListTmp.Add(cd)

                    cd = New T006_cd
                    cd.Out_cd = "6月"
                    cd.In_cd = "06"
                    cdListTmp.Add(cd)

                    cd = New T006_cd
                    cd.Out_cd = "7月"
                    cd.In_cd = "07"
                    cdListTmp.Add(cd)

                    cd = New T006_cd
                    cd.Out_cd = "8月"
                    cd.In_cd = "08"
                    cdListTmp.Add(cd)

                    cd = New T006_cd
                    cd.Out_cd = "9月"
                    cd.In_cd = "09"
                    cdListTmp.Add(cd)

                    cd = New T006_cd
                    cd.Out_cd = "10月"
                    cd.In_cd = "10"
                    cdListTmp.Add(cd)

                    cd = New T006_cd
                    cd.Out_cd = "11月"
                    cd.In_cd = "11"
                    cdListTmp.Add(cd)

                    cd = New T006_cd
                    cd.Out_cd = "12月"
                    cd.In_cd = "12"
                    cdListTmp.Add(cd)

                    CmbGtHj.Enabled = True
                    CmbGtHj.DataSource = cdListTmp
                    CmbGtHj.DisplayMember = "out_cd"
                    CmbGtHj.ValueMember = "in_cd"
                End If
            ElseIf (_gamenIniFlg = "2") Then
                ' After a base-year change, a CmbNjGtjHj value of "2" puts the month combo back to
                ' "01". Other values leave it as it was.
                If (Trim(CmbNjGtjHj.SelectedValue)) = "2" Then
                    'デフォルト１月を設定
                    CmbGtHj.Enabled = True
                    CmbGtHj.SelectedValue = "01"
                End If
            End If

            'テーブルの更新
            UpdateTblNjThhList()
            ' Must follow the rebuild. It deletes the COMMON-tagged spacer rows, sets fonts and
            ' resizes the grid, so the table is only final after both calls.
            DisplayTblNjThhList()

        Catch ex As Exception
            Throw
        Finally
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' タイトル列設定処理
    ''' </summary>
    Private Sub SetTitleColumn()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' At load the titles are always year-only, whichever layout is active.
            If _gamenIniFlg = "0" Then
                'タイトル部
                TblNjGjThhList.ColumnHeaders.First.Cells("LbcHnZndkTitle").Value = "本年(" & _khnjhTbl.Kaik_nend & "年)残高"
                TblNjGjThhList.ColumnHeaders.First.Cells("LbcZnZndkTitle").Value = "前年(" & _khnjhTbl.Kaik_nend - 1 & "年)残高"
                TblNjGjThhList.ColumnHeaders.First.Cells("LbcZznZndkTitle").Value = "前々年(" & _khnjhTbl.Kaik_nend - 2 & "年)残高"

            ElseIf _gamenIniFlg = "1" OrElse _gamenIniFlg = "2" Then
                'タイトル部
                If _templateFlg = True Then
                    ' The annual layout keeps year-only titles even after combo changes.
                    TblNjGjThhList.ColumnHeaders.First.Cells("LbcHnZndkTitle").Value = "本年(" & _khnjhTbl.Kaik_nend & "年)残高"
                    TblNjGjThhList.ColumnHeaders.First.Cells("LbcZnZndkTitle").Value = "前年(" & _khnjhTbl.Kaik_nend - 1 & "年)残高"
                    TblNjGjThhList.ColumnHeaders.First.Cells("LbcZznZndkTitle").Value = "前々年(" & _khnjhTbl.Kaik_nend - 2 & "年)残高"
                Else
                    ' Monthly titles put the month text in the title. With Kaik_nend 2024 and "3月"
                    ' the first title reads "本年(2024年3月)残高". The F1 print handler slices these
                    ' titles by fixed offsets, so any change to this wording must be matched
                    ' there.
                    TblNjGjThhList.ColumnHeaders.First.Cells("LbcHnZndkTitle").Value = "本年(" & _khnjhTbl.Kaik_nend & "年" & CmbGtHj.Text & ")残高"
                    TblNjGjThhList.ColumnHeaders.First.Cells("LbcZnZndkTitle").Value = "前年(" & _khnjhTbl.Kaik_nend - 1 & "年" & CmbGtHj.Text & ")残高"
                    TblNjGjThhList.ColumnHeaders.First.Cells("LbcZznZndkTitle").Value = "前々年(" & _khnjhTbl.Kaik_nend - 2 & "年" & CmbGtHj.Text & ")残高"
                End If
            ElseIf _gamenIniFlg = "3" Then
                'タイトル部
                TblNjGjThhList.ColumnHeaders.First.Cells("LbcHnZndkTitle").Value = "本年(" & _khnjhTbl.Kaik_nend & "年" & CmbGtHj.Text & ")残高"
                ' After a month change the titles always include the month, even when _templateFlg
                ' is True.
                TblNjGjThhList.ColumnHeaders.First.Cells("LbcZnZndkTitle").Value = "前年(" & _khnjhTbl.Kaik_nend - 1 & "年" & CmbGtHj.Text & ")残高"
                TblNjGjThhList.ColumnHeaders.First.Cells("LbcZznZndkTitle").Value = "前々年(" & _khnjhTbl.Kaik_nend - 2 & "年" & CmbGtHj.Text & ")残高"
            End If

        Catch ex As Exception
            Throw
        Finally
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' データセット(科目)
    ''' </summary>
    ''' <param name="count"></param>
    ''' <param name="knjkmk"></param>
    Private Sub SetMainNameColumn(ByVal count As Integer, ByVal knjkmk As T002_knjkmk)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim kmkMei As String

        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' Writes a section header row at _rowCount in the RowsClassHeader style, with every
            ' amount and percent cell blank.
            TblNjGjThhList.Rows(_rowCount).DefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsClassHeader")
            TblNjGjThhList.Rows(_rowCount).Cells("LbcKnjkmkCd").Value = ""

            kmkMei = knjkmk.Kmk_mei

            '科目が２文字の場合
            If kmkMei.Trim.Length = 2 Then
                kmkMei = kmkMei.Substring(0, 1) & "　" & kmkMei.Substring(1, 1)
            End If

            kmkMei = "【" & kmkMei & "】"
            TblNjGjThhList.Rows(_rowCount).Cells("LbcKmkMei").Value = kmkMei


            ' The opening-balance column is written only in the monthly layout, the same as in
            ' every other helper.
            If _templateFlg <> True Then
                TblNjGjThhList.Rows(_rowCount).Cells("LbcKaiszndk").Value = ""
            End If

            TblNjGjThhList.Rows(_rowCount).Cells("LbcHnZndk").Value = ""
            TblNjGjThhList.Rows(_rowCount).Cells("LbcHnPst").Value = ""
            TblNjGjThhList.Rows(_rowCount).Cells("LbcZnZndk").Value = ""
            TblNjGjThhList.Rows(_rowCount).Cells("LbcZnPst").Value = ""
            TblNjGjThhList.Rows(_rowCount).Cells("LbcZznZndk").Value = ""
            TblNjGjThhList.Rows(_rowCount).Cells("LbcZznPst").Value = ""

            ' The Tag is what later steps read. Printing turns it into HjokmFlg, the CSV exporters
            ' route the code column by it, and DisplayTblNjThhList deletes COMMON rows by it.
            TblNjGjThhList.Rows(_rowCount).Tag = NCJConst.NCJ_ROW_STYLE.CLASSHEADER

            ' The only helper here that enlarges the table. It adds one row so a later write has a
            ' row to fill.
            TblNjGjThhList.RowCount = TblNjGjThhList.RowCount + 1

        Catch ex As Exception
            Throw
        Finally
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' データセット(補助科目)
    ''' </summary>
    ''' <param name="count"></param>
    ''' <param name="knjkmk"></param>
    Private Sub SetSubNameColumn(ByVal count As Integer, ByVal knjkmk As T002_knjkmk)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim kmkMei As String

        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            TblNjGjThhList.Rows(_rowCount).Cells("LbcKnjkmkCd").Value = ""

            kmkMei = knjkmk.Kmk_mei

            ' Sub-account names are numbered within their section. The third sub-account named "X"
            ' shows as "3.X", and the counter moves on to 4.
            kmkMei = CStr(_subKmkIndex) & "." & kmkMei
            _subKmkIndex = _subKmkIndex + 1

            TblNjGjThhList.Rows(_rowCount).Cells("LbcKmkMei").Value = kmkMei

            If _templateFlg <> True Then
                TblNjGjThhList.Rows(_rowCount).Cells("LbcKaiszndk").Value = ""
            End If

            TblNjGjThhList.Rows(_rowCount).Cells("LbcHnZndk").Value = ""
            TblNjGjThhList.Rows(_rowCount).Cells("LbcHnPst").Value = ""
            TblNjGjThhList.Rows(_rowCount).Cells("LbcZnZndk").Value = ""
            TblNjGjThhList.Rows(_rowCount).Cells("LbcZnPst").Value = ""
            TblNjGjThhList.Rows(_rowCount).Cells("LbcZznZndk").Value = ""
            TblNjGjThhList.Rows(_rowCount).Cells("LbcZznPst").Value = ""

            TblNjGjThhList.Rows(_rowCount).Tag = NCJConst.NCJ_ROW_STYLE.CLASSHEADER

            ' Starting a new sub-group closes the previous one. Its running totals move into the
            ' section totals and are zeroed before the new group starts adding.
            _hnZndkKngkTotal = _hnZndkKngkTotal + _tmpHnZndkKngkTotal
            _znZndkKngkTotal = _znZndkKngkTotal + _tmpZnZndkKngkTotal
            _zznZndkKngkTotal = _zznZndkKngkTotal + _tmpZznZndkKngkTotal

            _tmpHnZndkKngkTotal = 0
            _tmpZnZndkKngkTotal = 0
            _tmpZznZndkKngkTotal = 0

            ' Records where this group's name row sits.
            _subNameRowCount = _rowCount

        Catch ex As Exception
            Throw
        Finally
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' データセット(科目区分(=)合計行)
    ''' </summary>
    ''' <param name="count"></param>
    ''' <param name="knjkmk"></param>
    ''' <param name="kmkMainCd"></param>
    Private Sub SetKmkKbnSkColumn(ByVal count As Integer, ByVal knjkmk As T002_knjkmk, ByVal kmkMainCd As String)

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' Sum rows use the RowCellStyle2 style and are tagged SUM below.
            TblNjGjThhList.Rows(_rowCount).DefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowCellStyle2")

            ' The same fold as in SetSubNameColumn, so the section's last sub-group is included
            ' before the totals are printed.
            _hnZndkKngkTotal = _hnZndkKngkTotal + _tmpHnZndkKngkTotal
            _znZndkKngkTotal = _znZndkKngkTotal + _tmpZnZndkKngkTotal
            _zznZndkKngkTotal = _zznZndkKngkTotal + _tmpZznZndkKngkTotal

            _tmpHnZndkKngkTotal = 0
            _tmpZnZndkKngkTotal = 0
            _tmpZznZndkKngkTotal = 0


            TblNjGjThhList.Rows(_rowCount).Cells("LbcKnjkmkCd").Value = ""

            '科目メイン名が２文字の場合
            If _KmkMainMei.Trim.Length = 2 Then
                _KmkMainMei = _KmkMainMei.Substring(0, 1) & "　" & _KmkMainMei.Substring(1, 1)
            End If

            _KmkMainMei = _KmkMainMei & "　計"

            TblNjGjThhList.Rows(_rowCount).Cells("LbcKmkMei").Value = _KmkMainMei

            ' Saves the given record's name, so the next sum row is labelled with it.
            _KmkMainMei = knjkmk.Kmk_mei

            If _templateFlg <> True Then
                ' A zero total shows "-" instead of a formatted 0. Non-zero amounts go through
                ' NXNumberFormat with three-digit grouping, so 1234567 is shown as "1,234,567".
                If _ksZndkKngkTotal = 0 Then
                    TblNjGjThhList.Rows(_rowCount).Cells("LbcKaiszndk").Value = "-"
                Else
                    TblNjGjThhList.Rows(_rowCount).Cells("LbcKaiszndk").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", _ksZndkKngkTotal)
                End If
            End If

            If _hnZndkKngkTotal = 0 Then
                TblNjGjThhList.Rows(_rowCount).Cells("LbcHnZndk").Value = "-"
            Else
                TblNjGjThhList.Rows(_rowCount).Cells("LbcHnZndk").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", _hnZndkKngkTotal)
            End If

            ' Percent cells on sum rows always show "-".
            TblNjGjThhList.Rows(_rowCount).Cells("LbcHnPst").Value = "-"

            If _znZndkKngkTotal = 0 Then
                TblNjGjThhList.Rows(_rowCount).Cells("LbcZnZndk").Value = "-"
            Else
                TblNjGjThhList.Rows(_rowCount).Cells("LbcZnZndk").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", _znZndkKngkTotal)
            End If

            TblNjGjThhList.Rows(_rowCount).Cells("LbcZnPst").Value = "-"

            If _zznZndkKngkTotal = 0 Then
                TblNjGjThhList.Rows(_rowCount).Cells("LbcZznZndk").Value = "-"
            Else
                TblNjGjThhList.Rows(_rowCount).Cells("LbcZznZndk").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", _zznZndkKngkTotal)
            End If

            TblNjGjThhList.Rows(_rowCount).Cells("LbcZznPst").Value = "-"

            TblNjGjThhList.Rows(_rowCount).Tag = NCJConst.NCJ_ROW_STYLE.SUM

            ' Main codes "004" to "006" add the prior-year and year-before-prior totals into
            ' profit, and codes "007" to "010" subtract them. Any other code leaves profit alone.
            ' For example, a "004" section of 500 and then a "007" section of 200 leave _znRieki
            ' at 300. The current year is not collected here.
            If "004".Equals(kmkMainCd) OrElse "005".Equals(kmkMainCd) OrElse "006".Equals(kmkMainCd) Then
                _znRieki = _znRieki + _znZndkKngkTotal
                _zznRieki = _zznRieki + _zznZndkKngkTotal
            ElseIf ("007".Equals(kmkMainCd) OrElse "008".Equals(kmkMainCd) OrElse "009".Equals(kmkMainCd) OrElse "010".Equals(kmkMainCd)) Then
                _znRieki = _znRieki - _znZndkKngkTotal
                _zznRieki = _zznRieki - _zznZndkKngkTotal
            End If

            ' All section totals and the sub-account counter are reset, so the next section starts
            ' from zero and numbers its sub-accounts from 1.
            _ksZndkKngkTotal = 0
            _hnZndkKngkTotal = 0
            _znZndkKngkTotal = 0
            _zznZndkKngkTotal = 0

            _subKmkIndex = 1

        Catch ex As Exception
            Throw
        Finally
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' データセット(空白行)
    ''' </summary>
    Private Sub SetSpaceColumn()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' Fills a blank row tagged COMMON. DisplayTblNjThhList later deletes every
            ' COMMON-tagged row, so these rows never remain in the finished table.
            TblNjGjThhList.Rows(_rowCount).Cells("LbcKnjkmkCd").Value = ""
            TblNjGjThhList.Rows(_rowCount).Cells("LbcKmkMei").Value = ""

            If _templateFlg <> True Then
                TblNjGjThhList.Rows(_rowCount).Cells("LbcKaiszndk").Value = ""
            End If

            TblNjGjThhList.Rows(_rowCount).Cells("LbcHnZndk").Value = ""
            TblNjGjThhList.Rows(_rowCount).Cells("LbcHnPst").Value = ""
            TblNjGjThhList.Rows(_rowCount).Cells("LbcZnZndk").Value = ""
            TblNjGjThhList.Rows(_rowCount).Cells("LbcZnPst").Value = ""
            TblNjGjThhList.Rows(_rowCount).Cells("LbcZznZndk").Value = ""
            TblNjGjThhList.Rows(_rowCount).Cells("LbcZznPst").Value = ""

            TblNjGjThhList.Rows(_rowCount).Tag = NCJConst.NCJ_ROW_STYLE.COMMON

        Catch ex As Exception
            Throw
        Finally
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' データセット(期利益)　
    ''' </summary>
    Private Sub SetTokiRiekiColumn()

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' The profit row uses the same style as the section sum rows.
            TblNjGjThhList.Rows(_rowCount).DefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowCellStyle2")

            TblNjGjThhList.Rows(_rowCount).Cells("LbcKnjkmkCd").Value = ""

            If CmbGtHj.Enabled = True Then
                TblNjGjThhList.Rows(_rowCount).Cells("LbcKmkMei").Value = StrConv("1", VbStrConv.Wide) & "～" & StrConv(CmbGtHj.Text, VbStrConv.Wide) & "利益"
            Else
                TblNjGjThhList.Rows(_rowCount).Cells("LbcKmkMei").Value = "当　期　利　益"
            End If

            If _templateFlg <> True Then
                TblNjGjThhList.Rows(_rowCount).Cells("LbcKaiszndk").Value = "-"
            End If

            ' The current year's profit is income minus expenses. The two earlier years use the
            ' accumulators built by SetKmkKbnSkColumn. Each value is formatted first and replaced
            ' by "-" below when it is zero.
            TblNjGjThhList.Rows(_rowCount).Cells("LbcHnZndk").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", _syunyu - _keihi)
            TblNjGjThhList.Rows(_rowCount).Cells("LbcHnPst").Value = "-"

            TblNjGjThhList.Rows(_rowCount).Cells("LbcZnZndk").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", _znRieki)
            TblNjGjThhList.Rows(_rowCount).Cells("LbcZnPst").Value = "-"

            TblNjGjThhList.Rows(_rowCount).Cells("LbcZznZndk").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", _zznRieki)
            TblNjGjThhList.Rows(_rowCount).Cells("LbcZznPst").Value = "-"

            TblNjGjThhList.Rows(_rowCount).Tag = NCJConst.NCJ_ROW_STYLE.SUM

            If _syunyu - _keihi = 0 Then
                TblNjGjThhList.Rows(_rowCount).Cells("LbcHnZndk").Value = "-"
            End If

            If _znRieki = 0 Then
                TblNjGjThhList.Rows(_rowCount).Cells("LbcZnZndk").Value = "-"
            End If

            If _zznRieki = 0 Then
                TblNjGjThhList.Rows(_rowCount).Cells("LbcZznZndk").Value = "-"
            End If

        Catch ex As Exception
            Throw
        Finally
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' テーブル列表示
    ''' </summary>
    Private Sub DisplayTblNjThhList()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim row_c As Integer = 0
        Dim row As GrapeCity.Win.MultiRow.Row
        Dim UsrXml As UserXmlList = BRAUserXml.GetUserXml()

        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' A VB For evaluates its upper bound once, so the guard below ends the loop when
            ' deletions have made the table shorter than at the start.
            For IDX = 0 To TblNjGjThhList.Rows.Count - 1

                If IDX > TblNjGjThhList.Rows.Count - 1 Then
                    Exit For
                End If

                row = TblNjGjThhList.Rows(IDX)
                ' Rows with no Tag are kept. Only rows tagged COMMON are removed.
                If (IsNothing(row.Tag) = False) Then
                    If CInt(row.Tag) = NCJConst.NCJ_ROW_STYLE.COMMON Then
                        ' row_c moves in step with IDX. After RemoveAt both step back one, so the
                        ' row that slid into the freed slot is checked next. With rows tagged SUM,
                        ' COMMON, COMMON, SUM, index 1 is removed twice and then SUM at index 1 is
                        ' kept.
                        TblNjGjThhList.Rows.RemoveAt(row_c)
                        IDX = IDX - 1
                        row_c = row_c - 1
                    End If
                End If
                row_c = row_c + 1
            Next IDX

            'フォントサイズを設定する。
            Dim fontSize As Double = 11.25
            ' The base size is 11.25 points, or 14.25 with the user's large-font setting. It is
            ' then multiplied by 96 divided by the horizontal DPI, so at 120 DPI 11.25 becomes 9.0
            ' points.
            If UsrXml.UseLargeFont Then
                fontSize = 14.25
            End If
            Dim dpiX As Single
            Using g As Graphics = CreateGraphics()
                dpiX = g.DpiX
            End Using
            For Each namedCellStyle As GrapeCity.Win.MultiRow.CellStyle In Me.TblNjGjThhList.NamedCellStyles.Values
                ' Every named cell style, including RowsClassHeader and RowCellStyle2 used by the
                ' row writers, gets the new font.
                namedCellStyle.Font = New Font("MS UI Gothic", CType(fontSize * 96 / dpiX, Single), FontStyle.Regular)
            Next

            ' The combo boxes use 9.75 points scaled the same way, which gives 7.8 points at 120
            ' DPI.
            CmbNjGtjHj.Font = New Font(CmbNjGtjHj.Font.FontFamily, CSng(9.75 * 96 / dpiX), CmbNjGtjHj.Font.Style)
            CmbKjNHj.Font = New Font(CmbKjNHj.Font.FontFamily, CSng(9.75 * 96 / dpiX), CmbKjNHj.Font.Style)
            CmbGtHj.Font = New Font(CmbGtHj.Font.FontFamily, CSng(9.75 * 96 / dpiX), CmbGtHj.Font.Style)

            'マルチロウの設定
            BRACommonPlayer.ResizeMultiRow(TblNjGjThhList)

        Catch ex As Exception
            Throw
        Finally
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' コンボボックス(年次期月日)イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CmbNjGtjHj_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbNjGtjHj.KeyDown
        ' Enter commits the combo the same way as choosing with the mouse, by calling the commit
        ' handler directly.
        If e.KeyCode = Keys.Enter Then
            'フォームUpdate処理
            CmbNjGtjHj_SelectionChangeCommitted(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' コンボボックス(年次期月日)イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CmbNjGtjHj_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbNjGtjHj.Validated, CmbNjGtjHj.SelectionChangeCommitted
        ' Also wired to Validated, so leaving the combo runs the refresh too. Moving focus to the
        ' table inside this handler can therefore cause a second call, and UpdateForm must give
        ' the same result when run twice.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' "1" makes UpdateForm rebuild the base-year list and choose the month list from this
            ' combo's value.
            _gamenIniFlg = "1"

            'フォーカス設定
            TblNjGjThhList.Focus()

            'フォームUpdate処理
            UpdateForm()

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' コンボボックス(期月日)イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CmbKjNHj_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbKjNHj.KeyDown
        ' Enter commits the base-year choice through the same handler as the mouse.
        If e.KeyCode = Keys.Enter Then
            'フォームUpdate処理
            CmbKjNHj_SelectionChangeCommitted(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' コンボボックス(期月日)イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CmbKjNHj_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbKjNHj.Validated, CmbKjNHj.SelectionChangeCommitted
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' "2" keeps CmbNjGtjHj's binding and, in the mode whose value is "2", sets the month
            ' back to "01".
            _gamenIniFlg = "2"

            'フォーカス設定
            TblNjGjThhList.Focus()

            'フォームUpdate処理
            UpdateForm()

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' コンボボックス(月)イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CmbGtHj_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbGtHj.KeyDown
        ' Enter commits the month choice through the same handler as the mouse.
        If e.KeyCode = Keys.Enter Then
            'フォームUpdate処理
            CmbGtHj_SelectionChangeCommitted(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' コンボボックス(月)イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CmbGtHj_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbGtHj.Validated, CmbGtHj.SelectionChangeCommitted
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' "3" rebuilds only the table. The combo lists stay as they are, and the titles always
            ' show the month.
            _gamenIniFlg = "3"

            'フォーカス設定
            TblNjGjThhList.Focus()

            'フォームUpdate処理
            UpdateForm()

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' CSV行作成処理
    ''' </summary>
    ''' <param name="kmk1"></param>
    ''' <param name="kmk2"></param>
    ''' <param name="kmk3"></param>
    ''' <param name="kmk4"></param>
    ''' <param name="kmk5"></param>
    ''' <param name="kmk6"></param>
    ''' <param name="kmk7"></param>
    ''' <param name="kmk8"></param>
    ''' <param name="kmk9"></param>
    ''' <param name="kmk10"></param>
    ''' <returns></returns>
    Private Function MakeCSVRow(ByVal kmk1 As String, ByVal kmk2 As String, ByVal kmk3 As String, ByVal kmk4 As String, ByVal kmk5 As String,
                                ByVal kmk6 As String, ByVal kmk7 As String, ByVal kmk8 As String, ByVal kmk9 As String, ByVal kmk10 As String) As String

        ' Joins the fields with commas, with no quoting or escaping, so a comma inside a value
        ' becomes a field separator in the file.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim csvRow As String

        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START")


            ' The choice depends on _templateFlg, not on the caller. In the annual layout the
            ' tenth argument is dropped, which is why OutputNjCsv passes an empty placeholder
            ' there.
            If _templateFlg = True Then
                'データ設定(年次の場合開始残高なし)
                csvRow = kmk1 + "," + kmk2 + "," + kmk3 + "," + kmk4 + "," + kmk5 + "," + kmk6 + "," + kmk7 + "," + kmk8 + "," + kmk9
            Else
                csvRow = kmk1 + "," + kmk2 + "," + kmk3 + "," + kmk4 + "," + kmk5 + "," + kmk6 + "," + kmk7 + "," + kmk8 + "," + kmk9 + "," + kmk10
            End If

            Return csvRow

        Catch ex As Exception
            Throw
        Finally
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function

    ''' <summary>
    ''' CSV出力処理(年次データ)
    ''' </summary>
    Private Sub OutputNjCsv()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' New String(n) makes n + 1 elements, so there are RowCount + 3 slots. Two header lines
        ' plus RowCount - 1 data lines fill indices 0 to RowCount, and the last two slots stay
        ' Nothing.
        Dim outData As String() = New String(TblNjGjThhList.RowCount + 2) {}   'データ行
        Dim undefinded As String = ""
        ' Index of the next free slot. Slots 0 and 1 are taken by the two header lines.
        Dim rowcnt As Integer = 2

        Dim csvfilebuf As String
        Dim csvForm As FL01Form

        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            Dim col_Cd As String = ""
            Dim col_HjKmk_Cd As String = ""
            Dim col_Kmk_Mei As String = ""

            Dim col_HnZndk As String = ""
            Dim col_HnPst As String = ""

            Dim col_ZnZndk As String = ""
            Dim col_ZnPst As String = ""

            Dim col_ZzZndk As String = ""
            Dim col_ZzPst As String = ""

            ' The first line marks the chosen base year. With Kaik_nend 2024 and index 1 selected,
            ' it reads ",,,2024年,,2023年(基準),,2022年,".
            If CmbKjNHj.SelectedIndex = 0 Then
                col_HnZndk = CType(CmbKjNHj.DataSource, List(Of T006_cd))(0).In_cd & "年(基準)"
            Else
                col_HnZndk = CType(CmbKjNHj.DataSource, List(Of T006_cd))(0).In_cd & "年"
            End If

            If CmbKjNHj.SelectedIndex = 1 Then
                col_ZnZndk = CType(CmbKjNHj.DataSource, List(Of T006_cd))(1).In_cd & "年(基準)"
            Else
                col_ZnZndk = CType(CmbKjNHj.DataSource, List(Of T006_cd))(1).In_cd & "年"
            End If


            If CmbKjNHj.SelectedIndex = 2 Then
                col_ZzZndk = CType(CmbKjNHj.DataSource, List(Of T006_cd))(2).In_cd & "年(基準)"
            Else
                col_ZzZndk = CType(CmbKjNHj.DataSource, List(Of T006_cd))(2).In_cd & "年"
            End If

            outData(0) = MakeCSVRow(col_Cd, col_HjKmk_Cd, col_Kmk_Mei, col_HnZndk, col_HnPst, col_ZnZndk, col_ZnPst, col_ZzZndk, col_ZzPst, undefinded)

            col_Cd = "科目コード"
            col_HjKmk_Cd = "補助科目コード"
            col_Kmk_Mei = "科目"
            col_HnZndk = "本年残高"
            col_HnPst = "本年パーセント"
            col_ZnZndk = "前年残高"
            col_ZnPst = "前年パーセント"
            col_ZzZndk = "前々年残高"
            col_ZzPst = "前々年パーセント"

            outData(1) = MakeCSVRow(col_Cd, col_HjKmk_Cd, col_Kmk_Mei, col_HnZndk, col_HnPst, col_ZnZndk, col_ZnPst, col_ZzZndk, col_ZzPst, undefinded)
            Dim rowCount As Integer
            Dim row As GrapeCity.Win.MultiRow.Row

            For rowCount = 0 To TblNjGjThhList.RowCount - 1

                col_Cd = ""
                col_HjKmk_Cd = ""
                col_Kmk_Mei = ""
                col_HnZndk = ""
                col_HnPst = ""
                col_ZnZndk = ""
                col_ZnPst = ""
                col_ZzZndk = ""
                col_ZzPst = ""

                row = TblNjGjThhList.Rows(rowCount)

                ' CInt of a Tag of Nothing is 0. ASSISTANT rows put their code in the 補助科目コード
                ' column, and all other rows use 科目コード.
                If CInt(row.Tag) = NCJConst.NCJ_ROW_STYLE.ASSISTANT Then
                    If row.Cells("LbcKnjkmkCd").Value Is Nothing Then
                        col_HjKmk_Cd = ""
                    Else
                        col_HjKmk_Cd = Trim(row.Cells("LbcKnjkmkCd").Value.ToString)
                    End If
                Else
                    If row.Cells("LbcKnjkmkCd").Value Is Nothing Then
                        col_Cd = ""
                    Else
                        col_Cd = Trim(row.Cells("LbcKnjkmkCd").Value.ToString)
                    End If
                End If

                If row.Cells("LbcKmkMei").Value Is Nothing Then
                    col_Kmk_Mei = ""
                Else
                    col_Kmk_Mei = Trim(row.Cells("LbcKmkMei").Value.ToString)
                End If

                Dim kingaku As Decimal
                If row.Cells("LbcHnZndk").Value Is Nothing Then
                    col_HnZndk = ""
                Else
                    col_HnZndk = row.Cells("LbcHnZndk").Value.ToString
                    ' "-" and empty cells pass through unchanged. Numbers are parsed back from
                    ' display form and written as plain decimals, so "1,234,567" becomes "1234567"
                    ' and a value of -500 becomes "△500".
                    If (col_HnZndk <> "") AndAlso (col_HnZndk <> "-") Then
                        kingaku = NXNumberFormat.Parse("-###,###,###,###,##0", "+△-,.\,.", col_HnZndk)
                        col_HnZndk = kingaku.ToString
                        col_HnZndk = col_HnZndk.Replace("-", "△")
                    End If
                End If

                If row.Cells("LbcHnPst").Value Is Nothing Then
                    col_HnPst = ""
                Else
                    col_HnPst = Trim(row.Cells("LbcHnPst").Value.ToString)
                End If


                If row.Cells("LbcZnZndk").Value Is Nothing Then
                    col_ZnZndk = ""
                Else
                    col_ZnZndk = row.Cells("LbcZnZndk").Value.ToString
                    If (col_ZnZndk <> "") AndAlso (col_ZnZndk <> "-") Then
                        kingaku = NXNumberFormat.Parse("-###,###,###,###,##0", "+△-,.\,.", col_ZnZndk)
                        col_ZnZndk = kingaku.ToString
                        col_ZnZndk = col_ZnZndk.Replace("-", "△")
                    End If
                End If

                If row.Cells("LbcZnPst").Value Is Nothing Then
                    col_ZnPst = ""
                Else
                    col_ZnPst = Trim(row.Cells("LbcZnPst").Value.ToString)
                End If

                If row.Cells("LbcZznZndk").Value Is Nothing Then
                    col_ZzZndk = ""
                Else
                    col_ZzZndk = row.Cells("LbcZznZndk").Value.ToString
                    If (col_ZzZndk <> "") AndAlso (col_ZzZndk <> "-") Then
                        kingaku = NXNumberFormat.Parse("-###,###,###,###,##0", "+△-,.\,.", col_ZzZndk)
                        col_ZzZndk = kingaku.ToString
                        col_ZzZndk = col_ZzZndk.Replace("-", "△")
                    End If
                End If

                If row.Cells("LbcZznPst").Value Is Nothing Then
                    col_ZzPst = ""
                Else
                    col_ZzPst = Trim(row.Cells("LbcZznPst").Value.ToString)
                End If

                'データ設定(年次の場合開始残高なし)
                If rowCount <> TblNjGjThhList.RowCount - 2 Then
                    outData(rowcnt) = MakeCSVRow(col_Cd, col_HjKmk_Cd, col_Kmk_Mei, col_HnZndk, col_HnPst, col_ZnZndk, col_ZnPst, col_ZzZndk, col_ZzPst, undefinded)
                    rowcnt = rowcnt + 1
                End If

            Next

            'ファイル名設定
            csvfilebuf = "年次対比.csv"
            ' The file name and lines reach FL01Form only through these session keys. Its
            ' CsvOutput then saves them using this form's SaveFileDialog.
            BRASession.SetAttribute("NCJ.NCJ_IF_CsvFileName", csvfilebuf)
            BRASession.SetAttribute("NCJ.NCJ_IF_OutData", outData)
            csvForm = New FL01Form()

            'CSV出力処理
            csvForm.CsvOutput(SaveFileDialog)

        Catch ex As Exception
            Throw
        Finally
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' CSV出力処理(月次データ)
    ''' </summary>
    Private Sub OutputGjCsv()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim outData As String() = New String(TblNjGjThhList.RowCount + 2) {}   'データ行
        Dim csvfilebuf As String
        Dim csvForm As FL01Form
        Dim rowcnt As Integer = 2

        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START")


            Dim col_Cd As String = ""
            Dim col_HjKmk_Cd As String = ""
            Dim col_Kmk_Mei As String = ""
            Dim col_HnZndk As String = ""
            Dim col_HnPst As String = ""
            Dim col_ZnZndk As String = ""
            Dim col_ZnPst As String = ""
            Dim col_ZzZndk As String = ""
            Dim col_ZzPst As String = ""
            Dim col_KaisZndk As String = ""

            If CmbKjNHj.SelectedIndex = 0 Then
                ' The monthly header line also carries the month text. With Kaik_nend 2024, "3月"
                ' and index 0 selected, the first year cell reads "2024年3月(基準)".
                col_HnZndk = CType(CmbKjNHj.DataSource, List(Of T006_cd))(0).In_cd & "年" & CmbGtHj.Text & "(基準)"
            Else
                col_HnZndk = CType(CmbKjNHj.DataSource, List(Of T006_cd))(0).In_cd & "年" & CmbGtHj.Text
            End If


            If CmbKjNHj.SelectedIndex = 1 Then
                col_ZnZndk = CType(CmbKjNHj.DataSource, List(Of T006_cd))(1).In_cd & "年" & CmbGtHj.Text & "(基準)"
            Else
                col_ZnZndk = CType(CmbKjNHj.DataSource, List(Of T006_cd))(1).In_cd & "年" & CmbGtHj.Text
            End If


            If CmbKjNHj.SelectedIndex = 2 Then
                col_ZzZndk = CType(CmbKjNHj.DataSource, List(Of T006_cd))(2).In_cd & "年" & CmbGtHj.Text & "(基準)"
            Else
                col_ZzZndk = CType(CmbKjNHj.DataSource, List(Of T006_cd))(2).In_cd & "年" & CmbGtHj.Text
            End If

            ' The opening balance is passed as the fourth field, so in this layout it sits between
            ' the account name and the current-year balance.
            outData(0) = MakeCSVRow(col_Cd, col_HjKmk_Cd, col_Kmk_Mei, col_KaisZndk, col_HnZndk, col_HnPst, col_ZnZndk, col_ZnPst, col_ZzZndk, col_ZzPst)

            col_Cd = "科目コード"
            col_HjKmk_Cd = "補助科目コード"
            col_Kmk_Mei = "科目"
            col_HnZndk = "本年残高"
            col_HnPst = "本年パーセント"
            col_ZnZndk = "前年残高"
            col_ZnPst = "前年パーセント"
            col_ZzZndk = "前々年残高"
            col_ZzPst = "前々年パーセント"
            col_KaisZndk = "開始残高"

            outData(1) = MakeCSVRow(col_Cd, col_HjKmk_Cd, col_Kmk_Mei, col_KaisZndk, col_HnZndk, col_HnPst, col_ZnZndk, col_ZnPst, col_ZzZndk, col_ZzPst)
            Dim rowCount As Integer
            Dim row As GrapeCity.Win.MultiRow.Row

            For rowCount = 0 To TblNjGjThhList.RowCount - 1

                col_Cd = ""
                col_HjKmk_Cd = ""
                col_Kmk_Mei = ""
                col_HnZndk = ""
                col_HnPst = ""
                col_ZnZndk = ""
                col_ZnPst = ""
                col_ZzZndk = ""
                col_ZzPst = ""
                col_KaisZndk = ""

                row = TblNjGjThhList.Rows(rowCount)

                If CInt(row.Tag) = NCJConst.NCJ_ROW_STYLE.ASSISTANT Then
                    If row.Cells("LbcKnjkmkCd").Value Is Nothing Then
                        col_HjKmk_Cd = ""
                    Else
                        col_HjKmk_Cd = Trim(row.Cells("LbcKnjkmkCd").Value.ToString)
                    End If
                Else
                    If row.Cells("LbcKnjkmkCd").Value Is Nothing Then
                        col_Cd = ""
                    Else
                        col_Cd = Trim(row.Cells("LbcKnjkmkCd").Value.ToString)
                    End If
                End If

                If row.Cells("LbcKmkMei").Value Is Nothing Then
                    col_Kmk_Mei = ""
                Else
                    col_Kmk_Mei = Trim(row.Cells("LbcKmkMei").Value.ToString)
                End If

                Dim kingaku As Decimal
                ' The opening balance is converted the same way as the other amounts. "-" and
                ' empty cells stay, and negatives get "△" in place of "-".
                If row.Cells("LbcKaiszndk").Value Is Nothing Then
                    col_KaisZndk = ""
                Else
                    col_KaisZndk = row.Cells("LbcKaiszndk").Value.ToString
                    If (col_KaisZndk <> "") AndAlso (col_KaisZndk <> "-") Then
                        kingaku = NXNumberFormat.Parse("-###,###,###,###,##0", "+△-,.\,.", col_KaisZndk)
                        col_KaisZndk = kingaku.ToString
                        col_KaisZndk = col_KaisZndk.Replace("-", "△")
                    End If
                End If

                If row.Cells("LbcHnZndk").Value Is Nothing Then
                    col_HnZndk = ""
                Else
                    col_HnZndk = row.Cells("LbcHnZndk").Value.ToString
                    If (col_HnZndk <> "") AndAlso (col_HnZndk <> "-") Then
                        kingaku = NXNumberFormat.Parse("-###,###,###,###,##0", "+△-,.\,.", col_HnZndk)
                        col_HnZndk = kingaku.ToString
                        col_HnZndk = col_HnZndk.Replace("-", "△")
                    End If
                End If

                If row.Cells("LbcHnPst").Value Is Nothing Then
                    col_HnPst = ""
                Else
                    col_HnPst = Trim(row.Cells("LbcHnPst").Value.ToString)
                End If
                If row.Cells("LbcZnZndk").Value Is Nothing Then
                    col_ZnZndk = ""
                Else
                    col_ZnZndk = row.Cells("LbcZnZndk").Value.ToString
                    If (col_ZnZndk <> "") AndAlso (col_ZnZndk <> "-") Then
                        kingaku = NXNumberFormat.Parse("-###,###,###,###,##0", "+△-,.\,.", col_ZnZndk)
                        col_ZnZndk = kingaku.ToString
                        col_ZnZndk = col_ZnZndk.Replace("-", "△")
                    End If
                End If

                If row.Cells("LbcZnPst").Value Is Nothing Then
                    col_ZnPst = ""
                Else
                    col_ZnPst = Trim(row.Cells("LbcZnPst").Value.ToString)
                End If

                If row.Cells("LbcZznZndk").Value Is Nothing Then
                    col_ZzZndk = ""
                Else
                    col_ZzZndk = row.Cells("LbcZznZndk").Value.ToString
                    If (col_ZzZndk <> "") AndAlso (col_ZzZndk <> "-") Then
                        kingaku = NXNumberFormat.Parse("-###,###,###,###,##0", "+△-,.\,.", col_ZzZndk)
                        col_ZzZndk = kingaku.ToString
                        col_ZzZndk = col_ZzZndk.Replace("-", "△")
                    End If

                End If

                If row.Cells("LbcZznPst").Value Is Nothing Then
                    col_ZzPst = ""
                Else
                    col_ZzPst = Trim(row.Cells("LbcZznPst").Value.ToString)
                End If

                ' The same skipped row as in the annual export and in printing.
                If rowCount <> TblNjGjThhList.RowCount - 2 Then
                    outData(rowcnt) = MakeCSVRow(col_Cd, col_HjKmk_Cd, col_Kmk_Mei, col_KaisZndk, col_HnZndk, col_HnPst, col_ZnZndk, col_ZnPst, col_ZzZndk, col_ZzPst)
                    rowcnt = rowcnt + 1
                End If
            Next

            'ファイル名設定
            csvfilebuf = "月次対比.csv"
            BRASession.SetAttribute("NCJ.NCJ_IF_CsvFileName", csvfilebuf)
            BRASession.SetAttribute("NCJ.NCJ_IF_OutData", outData)

            csvForm = New FL01Form()

            'CSV出力処理
            csvForm.CsvOutput(SaveFileDialog)

        Catch ex As Exception
            Throw
        Finally
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' Handles the form's Shown event. The grid is sized again once the maximized form is on
    ''' screen, and the CGM001W warning is shown when either comparison flag is False.
    ''' </summary>
    Private Sub CG01Form_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            'マルチロウの設定
            BRACommonPlayer.ResizeMultiRow(TblNjGjThhList)

            If _znSnziFlg = False OrElse _zznSnziFlg = False Then
                'CW01W:警告メッセージ処理
                BRAMsgBox.Show(Me, "CGM001W")
                Exit Sub
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

    End Sub

    ''' <summary>
    ''' 科目マスタ作成
    ''' </summary>
    ''' <param name="nnjhkkmk"></param>
    ''' <param name="fskKbn"></param>
    ''' <returns></returns>
    Private Function MakeKnjkmk(ByVal nnjhkkmk As T012_nnjhkkmk, ByVal fskKbn As Nullable(Of Byte)) As T002_knjkmk
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'log出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' Builds an account record from a T012_nnjhkkmk by copying its code fields and name.
            ' Both opening balances are set to zero, and the fskKbn argument is stored as given.
            Dim knjkmk As T002_knjkmk = New T002_knjkmk
            knjkmk.Kmk_main_cd = nnjhkkmk.Kmk_main_cd
            knjkmk.Kmk_sub_cd = nnjhkkmk.Kmk_sub_cd
            knjkmk.Kmk_cd = nnjhkkmk.Kmk_cd
            knjkmk.Hj_kmk_cd = nnjhkkmk.Hj_kmk_cd
            knjkmk.Kmk_mei = nnjhkkmk.Kmk_mei
            '前期繰越残高(内部計算用)
            knjkmk.Krkt_kaiszndk_kngk = 0
            knjkmk.Kskt_kaiszndk_kngk = 0

            '補助科目対象=対象以外('2')
            knjkmk.Hj_kmk_umu_kbn = 2
            '風水害区分：内部計算用に引数をセット
            knjkmk.Fsk_kbn = fskKbn
            '変更区分=対象以外('2')
            knjkmk.Hj_kbn = 2

            Return knjkmk
        Catch ex As Exception
            Throw
        Finally
            'log出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function

    ''' <summary>
    ''' フォームリサイズイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CG01Form_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Each resize re-fits the grid to the form through BRACommonPlayer.ResizeMultiRow, the
        ' same call made in DisplayTblNjThhList and in the Shown handler.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            'マルチロウの設定
            BRACommonPlayer.ResizeMultiRow(TblNjGjThhList)

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the form's context menu each time a table cell is entered, with the same arguments
    ''' as in the Load handler.
    ''' </summary>
    Private Sub TblNjGjThhList_CellEnter(sender As Object, e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblNjGjThhList.CellEnter
        'ContextMenu制御
        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
    End Sub

#End Region

End Class

End Namespace
