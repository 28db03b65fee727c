' Shows balance figures per account as of the end of a chosen month in a MultiRow grid, and prints
' or previews the same rows as a PAB04 report. Start-up values come from BRASession. UpdateForm
' queries the account, transaction and code lists, then DisplayTblGtbtZndkList renders the shared
' tblGtbtZndkDataList: its last entry becomes the column footer total, and each entry's RowTag
' sets the row style and marks sub-account rows. The sub-account combo only re-renders the
' existing list, while the date button goes through CA01Form and the session and then queries
' again. F1 reads the print options that FF01Form leaves in the session, copies the visible grid
' rows plus the footer into PAB04Data records and hands them to PrintCommon.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports GrapeCity.Win.MultiRow
Imports System.Text
Imports Hitachi.Cocktail.NXpand.Util
Imports System.Drawing.Printing

Namespace Player
Partial Public Class CC02Form
    Inherits BaseForm.BRABusinessBaseForm

#Region "定数"
#End Region

#Region "変数"
    'ロガー
    Dim _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    '運用初期登録テーブル
    Dim khnjhTbl As New T000_khnjh
    '補助科目ストラクチャー表示可否
    Dim hjkmkStrk As Boolean
    '残高管理日付
    Dim stkkk As DateTime

    '科目管理リスト
    Dim knjkmkList As List(Of T002_knjkmk)
    '取引先別日計リスト
    Dim swkList As List(Of T001_swk)
    'コードマスタリスト
    Dim cdList As List(Of T006_cd)

    '帳票出力用データリスト
    Dim tblGtbtZndkDataList As List(Of PAB04Data)

    'グリッドのESCキーのレスポンス悪いのため、ここで対応する
    Dim btnEscClicked As Boolean
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' Designer constructor; all data loading waits for the Load event, so nothing here depends on
    ''' session state.
    ''' </summary>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化処理を追加します。

    End Sub
#End Region

#Region "イベント"
    ''' <summary>
    ''' Reads the start-up state from the session, moves the balance date to the last day of its
    ''' month, fixes the function-key layout, fills the grid through UpdateForm and sizes fonts for
    ''' the screen DPI.
    ''' </summary>
    Private Sub CC02Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim userXml As UserXmlList = BRAUserXml.GetUserXml
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            '初期データの取得
            khnjhTbl = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            ' These two keys are set by whoever opens this form; BtnStkkk_Click refreshes them
            ' after CA01Form closes, and the Esc handler removes them.
            hjkmkStrk = DirectCast(BRASession.GetAttribute("NCJ.IF_HjkmkStrk"), Boolean)
            stkkk = DirectCast(BRASession.GetAttribute("NCJ.IF_StkTerm"), DateTime)

            ' Rebuilds the date as year/month/last-day text and parses it back, so a mid-February
            ' date in a non-leap year becomes February 28. The parse relies on the current culture
            ' accepting that year/month/day text.
            Dim sb As New System.Text.StringBuilder
            sb.Append(stkkk.Year)
            sb.Append("/")
            sb.Append(stkkk.Month)
            sb.Append("/")
            sb.Append(DateTime.DaysInMonth(stkkk.Year, stkkk.Month).ToString)
            stkkk = DateTime.Parse(sb.ToString)

            ' Cleared on every load; only the Esc handler sets it.
            btnEscClicked = False
            LblStkkk.ReadOnly = True

            '画面の入力制御
            BtnF1.Enabled = True
            ' F1 (print) and Esc (back to menu) are the only function keys left enabled; F1 reuses
            ' the base form's ClickBtnF1 event handled below.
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
            BtnEnter.Enabled = False
            BtnEsc.Enabled = True
            BtnEsc.Caption = "メニューへ"

            '画面の初期化
            UpdateForm()

            'コンテキストメニュー作成
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)

            '最大化
            Me.WindowState = FormWindowState.Maximized

            'フォーカスと最新行(カーソル行)の設定
            TblGtbtZndkList.Focus()

            'フォントサイズの設定
            Dim fntSize As Double = 11.25
            ' Large-font users start from 14.25 instead of 11.25 before the DPI scaling below.
            If userXml.UseLargeFont = True Then
                fntSize = 14.25
            End If

            ' The DPI is read from a throwaway Graphics, which is disposed straight after so no
            ' GDI handle is held.
            Dim dpiX As Single
            Using g As Graphics = Me.CreateGraphics
                dpiX = g.DpiX
            End Using
            ' Scales every named grid style by 96/dpiX so the text keeps the same on-screen size
            ' across DPI settings: 11.25 stays 11.25 at 96 DPI and becomes 9 at 120 DPI; the large
            ' font gives 11.4 at 120 DPI.
            For Each style As CellStyle In Me.TblGtbtZndkList.NamedCellStyles.Values
                style.Font = New Font("MS UI Gothic", _
                            CSng(fntSize * 96 / dpiX), FontStyle.Regular)
            Next

            ' The label ratio uses 72 rather than 96, so the label gets 9.75 points at 96 DPI and
            ' 7.8 at 120 DPI.
            LblStkkk.Font = New Font(LblStkkk.Font.FontFamily, _
                                     CSng(13 * 72 / dpiX), LblStkkk.Font.Style)

            CmbHjkmkHyoji.Font = New Font(CmbHjkmkHyoji.Font.FontFamily, _
                                     CSng(13 * 72 / dpiX), CmbHjkmkHyoji.Font.Style)

        Catch ex As BRASystemException
            ' BRASystemException goes straight to the handler; any other exception is first logged
            ' with message ZZM499E.
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            'その他の例外発生
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' The end log is written whether or not loading failed.
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' F1ボタン押下時のイベント(帳票印刷)
    ''' </summary>
    Private Sub CC02Form_ClickBtnF1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ClickBtnF1
        ' Prints or previews the grid: works out a page count, opens the FF01Form options dialog,
        ' then builds PAB04Data records and header values from the grid and the session and hands
        ' them to PrintCommon.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Moving focus to F1 first means that, if the combo had focus, its Validated handler
            ' re-renders the grid before any rows are read here.
            BtnF1.Focus()

            'FF01の遷移元画面を設定する
            BRASession.SetAttribute("NCJ.IF_FF01SenimotoGamen", "CC02")

            'データグリッドは表示する行があれば、ページ数を計算する
            Dim gridPages As Integer
            ' Counts the grid rows plus one for the footer total and rounds up to whole pages. For
            ' example, with a per-page count of 20, 39 rows give 40 lines and 2 pages, and 40 rows
            ' give 41 lines and 3 pages.
            If (TblGtbtZndkList.Rows.Count + 1) Mod NCJConst.NCJ_PAB04_RECORD_COUNT_PER_PAGE = 0 Then
                gridPages = (TblGtbtZndkList.Rows.Count + 1) \ NCJConst.NCJ_PAB04_RECORD_COUNT_PER_PAGE
            Else
                gridPages = (TblGtbtZndkList.Rows.Count + 1) \ NCJConst.NCJ_PAB04_RECORD_COUNT_PER_PAGE + 1
            End If

            If gridPages = 0 Then
                'データグリッドの行が全て、印刷する行がないである場合、印刷不可
                BRAMsgBox.Show(Me, "AZM004E", New String() {})
                Exit Sub
            End If

            ' FF01Form reports back only through the session: the close kind and the print options
            ' read below. The form is disposed as soon as the modal dialog returns.
            Dim frmFf01 As New FF01Form
            frmFf01.ShowDialog()
            frmFf01.Dispose()

            ' ToString expects the dialog to have stored a close kind; "4" prints, "3" previews,
            ' and any other value skips output but still clears the session keys at the end.
            Dim ff01_CloseKbn As String = BRASession.GetAttribute("NCJ.IF_FF01_CloseKbn").ToString
            If String.Equals(ff01_CloseKbn, "4") OrElse String.Equals(ff01_CloseKbn, "3") Then
                '印刷かプレビュー押下の場合、帳票出力する
                '印刷開始

                Dim setting As PrinterSettings = DirectCast(BRASession.GetAttribute("NCJ.IF_Printer"), PrinterSettings)
                ' An invalid printer stops here with message ZZM002E, before any report object is
                ' built.
                If setting.IsValid = False Then
                    BRAMsgBox.Show(Me, "ZZM002E", New String() {})
                    Exit Sub
                End If
                ' Any duplex value outside the four listed cases is replaced with Simplex before
                ' the settings reach the printer.
                Select Case setting.Duplex
                    Case Duplex.Default, Duplex.Horizontal, Duplex.Simplex, Duplex.Vertical
                        Exit Select
                    Case Else
                        setting.Duplex = Duplex.Simplex
                End Select

                'ページの設定
                Dim printHani As String = BRASession.GetAttribute("NCJ.IF_PrintHani").ToString
                ' The page bounds are read for every run but used only when the range choice is
                ' not "1".
                Dim printPageStart As Integer = CInt(BRASession.GetAttribute("NCJ.IF_PrintPageStart"))
                Dim printPageEnd As Integer = CInt(BRASession.GetAttribute("NCJ.IF_PrintPageEnd"))

                '日付の設定
                Dim printDateFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintDateFlg"))
                Dim printDateString As String = BRASession.GetAttribute("NCJ.IF_PrintDateString").ToString

                '事業主名の設定
                Dim printJgynusiMeiFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintJgynusiMeiFlg"))

                '科目コードの設定
                Dim printKmkCd As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintKmkCdFlg"))

                '会員番号の設定
                Dim printKainNo As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintKainNoFlg"))

                '印刷クラスの設定
                Dim print As New PrintCommon
                ' Tells PrintCommon which screen the report comes from; the report layout itself
                ' is PAB04Report.
                print.GamenId = "CC02"
                print.ReportDoc = New PAB04Report

                '帳票出力用データ
                Dim printDataList As New List(Of PAB04Data)

                ' Copies the rows that are on screen, so sub-account rows that ChangHjkmkDisplay
                ' removed are left out of the print as well. The cell values are never Nothing
                ' here, because DisplayTblGtbtZndkList writes String.Empty in place of missing
                ' fields.
                For index As Integer = 0 To TblGtbtZndkList.Rows.Count - 1
                    Dim printData As New PAB04Data

                    Dim gridRow As Row = TblGtbtZndkList.Rows(index)
                    Dim cells As CellCollection = gridRow.Cells

                    ' When the code option is off, the code column is printed blank while the name
                    ' and amounts are still copied.
                    If printKmkCd = True Then
                        printData.KmkCd = cells("LbcKnjkmkCd").Value.ToString()
                    Else
                        printData.KmkCd = ""
                    End If
                    printData.KmkMei = cells("LbcKmkMei").Value.ToString()
                    printData.ZngtznGk = cells("LbcZngtznGk").Value.ToString()
                    printData.KrktTgtGk = cells("LbcKrktTgtGk").Value.ToString()
                    printData.KsktTgtGk = cells("LbcKsktTgtGk").Value.ToString()
                    printData.Zndk = cells("LbcZndk").Value.ToString()
                    ' The row kind travels with each record, so the report can tell header,
                    ' detail, subtotal and sub-account rows apart the same way the grid does.
                    printData.RowTag = Int32.Parse(gridRow.Tag.ToString)

                    printDataList.Add(printData)
                Next
                ' The footer totals become the last record, labelled in the code column with a
                ' spaced 合計 and a blank name column.
                Dim lastPrintData As New PAB04Data
                lastPrintData.ZngtznGk = TblGtbtZndkList.ColumnFooters.First.Cells("TbcTotalZngtznGk").Value.ToString
                lastPrintData.KrktTgtGk = TblGtbtZndkList.ColumnFooters.First.Cells("TbcTotalKrktTgtGk").Value.ToString
                lastPrintData.KmkCd = "合　　計"
                lastPrintData.KmkMei = ""
                lastPrintData.KsktTgtGk = TblGtbtZndkList.ColumnFooters.First.Cells("TbcTotalKsktTgtGk").Value.ToString
                lastPrintData.Zndk = TblGtbtZndkList.ColumnFooters.First.Cells("TbcTotalZndk").Value.ToString
                ' The footer Tag holds the row kind of the last list entry, which
                ' DisplayTblGtbtZndkList sets.
                lastPrintData.RowTag = Int32.Parse(TblGtbtZndkList.ColumnFooters.First.Tag.ToString)
                printDataList.Add(lastPrintData)

                print.MeisaiData = printDataList

                Dim headerData As New Collections.Specialized.StringDictionary

                If printDateFlg = True Then
                    ' When Ksnswkhasezm_flg is set, the print date is wrapped in asterisks.
                    If khnjhTbl.Ksnswkhasezm_flg = True Then
                        headerData.Add("TxtPrintDate", "*" + printDateString + "*")
                    Else
                        headerData.Add("TxtPrintDate", printDateString)
                    End If
                Else
                    headerData.Add("TxtPrintDate", String.Empty)
                End If

                ' The header always shows the month-end balance date in the form year年month月day日
                ' followed by 現在, whatever print options were chosen.
                headerData.Add("TxtPrintSkkkDate", NXDateFormat.Format("yyyy年M月d日", stkkk, NXDateFormatAttribute.DEFAULT) + "現在")

                If printJgynusiMeiFlg = True Then
                    headerData.Add("TxtJgynusiMei", khnjhTbl.Jgynusi_mei)
                Else
                    headerData.Add("TxtJgynusiMei", String.Empty)
                End If

                ' The office name is always printed; only the owner name and member number depend
                ' on options.
                headerData.Add("TxtJgyshoMei", khnjhTbl.Jgysho_mei)

                If printKainNo = True Then
                    headerData.Add("TxtKainNo", khnjhTbl.Kain_no)
                Else
                    headerData.Add("TxtKainNo", String.Empty)
                End If

                print.HeaderData = headerData

                print.Printer = setting

                ' Range choice "1" sends 0 for both page bounds; any other choice passes the page
                ' numbers entered in FF01Form.
                If String.Equals(printHani, "1") Then
                    print.StartPage = 0
                    print.EndPage = 0
                Else
                    print.StartPage = printPageStart
                    print.EndPage = printPageEnd
                End If

                ' Close kind "4" prints and "3" previews; other kinds never reach this point.
                If String.Equals(ff01_CloseKbn, "4") Then
                    print.Print()
                Else
                    print.Preview()
                End If

            End If

            ' Clears the keys exchanged with FF01Form, so the next F1 press reads only what that
            ' dialog stores again.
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
            'その他の例外発生
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    '残高管理日付
    Private Sub BtnStkkk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStkkk.Click
        ' Opens CA01Form so the user can choose a different balance date. It then reads the date
        ' and the sub-account choice back from the session, moves the date to month end and
        ' queries everything again through UpdateForm.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Tells CA01Form which screen called it and passes the combo's current choice, where
            ' index 0 means show sub-account rows.
            BRASession.SetAttribute("NCJ.IF_GamenID", "CC02")
            If CmbHjkmkHyoji.SelectedIndex = 0 Then
                BRASession.SetAttribute("NCJ.IF_HjkmkStrk", True)
            Else
                BRASession.SetAttribute("NCJ.IF_HjkmkStrk", False)
            End If

            Dim frmCa01 As New CA01Form
            frmCa01.ShowDialog()
            frmCa01.Dispose()

            '取得した科目ストラクチャー表示不可と残高管理日付を取得
            hjkmkStrk = DirectCast(BRASession.GetAttribute("NCJ.IF_HjkmkStrk"), Boolean)
            ' CA01Form is expected to leave NCJ.IF_StkTerm and NCJ.IF_HjkmkStrk set; both are read
            ' back after the dialog closes.
            stkkk = DirectCast(BRASession.GetAttribute("NCJ.IF_StkTerm"), DateTime)
            ' Same month-end rule as in Load, built with the constructor instead of a text round
            ' trip; a date in April becomes April 30.
            stkkk = New DateTime(stkkk.Year, stkkk.Month, DateTime.DaysInMonth(stkkk.Year, stkkk.Month))

            ' UpdateForm queries again with the new date and sets the combo from hjkmkStrk, so the
            ' screen follows whatever CA01Form returned.
            UpdateForm()
        Catch ex As Exception
            'その他の例外発生
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    '科目表示
    Private Sub CmbHjkmkHyoji_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbHjkmkHyoji.KeyDown
        ' Enter applies the combo choice at once, through the same handler as a committed
        ' selection.
        If e.KeyCode = Keys.Enter Then
            '科目区分表示変更
            CmbKmkHjkmkHyoji_SelectionChangeCommitted(sender, e)
        End If
    End Sub

    '科目表示
    Private Sub CmbKmkHjkmkHyoji_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbHjkmkHyoji.Validated, CmbHjkmkHyoji.SelectionChangeCommitted
        ' Runs on both Validated and SelectionChangeCommitted, so one change can re-render twice:
        ' once on commit and again when focus leaves. Only re-renders tblGtbtZndkDataList with the
        ' new hjkmkStrk; no data is queried again.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Index 0 shows sub-account rows (RowTag 4) and any other index hides them, matching
            ' the mapping in UpdateForm and BtnStkkk_Click.
            If CmbHjkmkHyoji.SelectedIndex = 0 Then
                hjkmkStrk = True
            Else
                hjkmkStrk = False
            End If

            '画面の初期化
            DisplayTblGtbtZndkList()

            'フォーカスと最新行(カーソル行)の設定
            TblGtbtZndkList.Focus()

        Catch ex As Exception
            'その他の例外発生
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    '戻る(Esc)
    Private Sub CC02Form_ClickBtnEsc(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ClickBtnEsc
        ' Removes the two keys that Load and BtnStkkk_Click read, so they do not remain in the
        ' session after the screen closes, then closes the form.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Both keys are removed before Close, while the form is still open.
            BRASession.RemoveAttribute("NCJ.IF_HjkmkStrk")
            BRASession.RemoveAttribute("NCJ.IF_StkTerm")

            '閉じるボタン（Esc）が押されたことを覚えておく
            btnEscClicked = True
            ' btnEscClicked is set just before this call, so later closing code in the form can
            ' tell an Esc close from other closes.
            Me.Close()

        Catch ex As Exception
            'その他の例外発生
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

#End Region

#Region "メソッド"
    ''' <summary>
    ''' フォームデータ更新
    ''' </summary>
    Private Sub UpdateForm()
        ' Queries the account list, the transaction list up to the balance date and code list
        ' "015", refreshes the date label and the combo, then rebuilds the row list and the grid.
        ' Exceptions are rethrown to the calling event handler, which logs them and shows the
        ' error.
        Dim dateFormat As String
        Dim dateFormatAttribute As NXDateFormatAttribute
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        dateFormatAttribute = Nothing
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            '科目管理レコードを取得
            Dim flayer As New NichijouCommonFLayer
            ' The account list is filtered by the business kind and the three flags from khnjhTbl,
            ' plus the screen id.
            knjkmkList = flayer.SearchKnjkmkList(khnjhTbl.Gysh_kbn, _
                                           khnjhTbl.Fdsnchntikng_flg, _
                                           khnjhTbl.Nogykng_flg, _
                                           khnjhTbl.Szgenkaksn_flg, _
                                           "CC02")

            ' Builds month-end text for stkkk, so the query always runs up to the last day of the
            ' month even if the date was not normalised.
            Dim sb As New System.Text.StringBuilder
            sb.Append(stkkk.Year.ToString())
            sb.Append("/")
            sb.Append(stkkk.Month)
            sb.Append("/")
            sb.Append(DateTime.DaysInMonth(stkkk.Year, stkkk.Month).ToString)
            flayer = New NichijouCommonFLayer
            ' The transaction list runs from the Kaikkknstr_date start date up to the balance
            ' month end.
            swkList = flayer.SearchSwkList(khnjhTbl.Kaikkknstr_date.Value, DateTime.Parse(sb.ToString), "CC02")

            ' Code list "015" supplies the combo items: out_cd is shown and in_cd is the value.
            cdList = flayer.SearchCdList("015", "CC02")

            dateFormat = "yyyy/M/d"
            dateFormatAttribute = NXDateFormatAttribute.DEFAULT

            ' Reuses the month-end text for the label, with a full-width space and 現在 appended.
            sb.Append("　")
            sb.Append("現在")
            LblStkkk.Text = sb.ToString()

            CmbHjkmkHyoji.DataSource = cdList
            CmbHjkmkHyoji.DisplayMember = "out_cd"
            CmbHjkmkHyoji.ValueMember = "in_cd"

            ' Assumes cdList has at least two entries. A SelectedIndex set in code does not raise
            ' SelectionChangeCommitted, so this does not re-render the grid by itself.
            If hjkmkStrk = True Then
                CmbHjkmkHyoji.SelectedIndex = 0
            Else
                CmbHjkmkHyoji.SelectedIndex = 1
            End If

            'テーブルデータの取得
            UpdateTblGtbtZndkList()

            '画面の初期化
            DisplayTblGtbtZndkList()

        Catch ex As Exception
            ' Rethrow keeps the original stack trace for the handler in the calling event.
            Throw

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Appends a group header row: blank code and amounts, the name in 【】 and RowTag 0, which
    ''' LoadRowStyles gives the RowsClassHeader style.
    ''' </summary>
    Private Sub SetKmkKbnMeiColumn(ByVal kmkMei As String)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim tblGtbtZndkData As New PAB04Data
            '科目コード
            tblGtbtZndkData.KmkCd = ""
            '科目名
            If kmkMei.Trim.Length = 2 Then
                kmkMei = kmkMei.Substring(0, 1) + "　" + kmkMei.Substring(1, 1)
            End If
            tblGtbtZndkData.KmkMei = "【" + kmkMei + "】"
            '残高増減額
            tblGtbtZndkData.ZngtznGk = ""
            '繰越対象額
            tblGtbtZndkData.KrktTgtGk = ""
            '次期繰越額
            tblGtbtZndkData.KsktTgtGk = ""
            '残高
            tblGtbtZndkData.Zndk = ""
            '背景色用
            tblGtbtZndkData.RowTag = 0

            ' Rows are shown in the order they are appended to the shared list, so the call order
            ' decides the grid and report order.
            tblGtbtZndkDataList.Add(tblGtbtZndkData)

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one account row with its four formatted amounts. RowTag 4 marks a sub-account row
    ''' and takes priority; otherwise hjkmkUmuKbn "1" gives 2 and anything else gives 1.
    ''' </summary>
    Private Sub SetMeisaiColumn(ByVal kmkCd As String, ByVal kmkMei As String, ByVal zngtznGk As Decimal, ByVal krktTgtGk As Decimal, ByVal ksktTgtGk As Decimal, ByVal zndk As Decimal, ByVal hjkmkKbn As Boolean, ByVal hjkmkUmuKbn As String)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim tblGtbtZndkData As New PAB04Data
            '科目コード
            tblGtbtZndkData.KmkCd = kmkCd
            '科目名
            tblGtbtZndkData.KmkMei = kmkMei
            '残高増減額
            tblGtbtZndkData.ZngtznGk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", zngtznGk)
            '繰越対象額
            tblGtbtZndkData.KrktTgtGk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", krktTgtGk)
            '次期繰越額
            tblGtbtZndkData.KsktTgtGk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", ksktTgtGk)
            '残高
            tblGtbtZndkData.Zndk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", zndk)
            '背景色用
            If hjkmkKbn = True Then
                ' Tag 4 rows get the " -" code prefix in the grid and are removed by
                ' ChangHjkmkDisplay when sub-accounts are hidden.
                tblGtbtZndkData.RowTag = 4
            ElseIf "1".Equals(hjkmkUmuKbn) Then
                ' Tag 2 picks the RowCellStyleMainKmk style in LoadRowStyles; tag 1 keeps the
                ' grid's default style.
                tblGtbtZndkData.RowTag = 2
            Else
                tblGtbtZndkData.RowTag = 1
            End If

            tblGtbtZndkDataList.Add(tblGtbtZndkData)

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub SetKmkKbnSkColumn(ByVal kmkMei As String, ByVal zngtznGkSk As Decimal, ByVal krktTgtGkSk As Decimal, ByVal ksktTgtGkSk As Decimal, ByVal zndkSk As Decimal)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim tblGtbtZndkData As New PAB04Data
            '科目コード
            tblGtbtZndkData.KmkCd = ""
            '科目名
            If kmkMei.Trim.Length = 2 Then
                kmkMei = kmkMei.Substring(0, 1) + "　" + kmkMei.Substring(1, 1)
            End If
            kmkMei += "　計"
            tblGtbtZndkData.KmkMei = kmkMei
            '残高増減額
            tblGtbtZndkData.ZngtznGk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", zngtznGkSk)
            '繰越対象額
            tblGtbtZndkData.KrktTgtGk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", krktTgtGkSk)
            '次期繰越額
            tblGtbtZndkData.KsktTgtGk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", ksktTgtGkSk)
            '残高
            tblGtbtZndkData.Zndk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", zndkSk)
            '背景色用
            tblGtbtZndkData.RowTag = 5

            tblGtbtZndkDataList.Add(tblGtbtZndkData)

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Appends the grand total row with RowTag 7 and blank labels. DisplayTblGtbtZndkList puts
    ''' whichever entry is last into the footer, so this row lands there only when it is appended
    ''' last.
    ''' </summary>
    Private Sub SetTotalColumn(ByVal totalZngtznGk As Decimal, ByVal totalKrktTgtGk As Decimal, ByVal totalKsktTgtGk As Decimal, ByVal totalZndk As Decimal)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim tblGtbtZndkData As New PAB04Data
            '科目コード
            tblGtbtZndkData.KmkCd = ""
            '科目名
            tblGtbtZndkData.KmkMei = ""
            '残高増減額
            tblGtbtZndkData.ZngtznGk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", totalZngtznGk)
            '繰越対象額
            tblGtbtZndkData.KrktTgtGk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", totalKrktTgtGk)
            '次期繰越額
            tblGtbtZndkData.KsktTgtGk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", totalKsktTgtGk)
            '残高
            tblGtbtZndkData.Zndk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", totalZndk)
            '背景色用
            tblGtbtZndkData.RowTag = 7

            tblGtbtZndkDataList.Add(tblGtbtZndkData)

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Appends the total row for balance-sheet accounts (貸借科目 計); its RowTag 5 gives it the same
    ''' subtotal style as group totals.
    ''' </summary>
    Private Sub SetTskkmkColumn(ByVal tskkmkZngtznGk As Decimal, ByVal tskkmkKrktTgtGk As Decimal, ByVal tskkmkKsktTgtGk As Decimal, ByVal tskkmkZndk As Decimal)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim tblGtbtZndkData As New PAB04Data
            '科目コード
            tblGtbtZndkData.KmkCd = ""
            '科目名
            tblGtbtZndkData.KmkMei = "貸借科目　計"
            '残高増減額
            tblGtbtZndkData.ZngtznGk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", tskkmkZngtznGk)
            '繰越対象額
            tblGtbtZndkData.KrktTgtGk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", tskkmkKrktTgtGk)
            '次期繰越額
            tblGtbtZndkData.KsktTgtGk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", tskkmkKsktTgtGk)
            '残高
            tblGtbtZndkData.Zndk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", tskkmkZndk)
            '背景色用
            tblGtbtZndkData.RowTag = 5

            tblGtbtZndkDataList.Add(tblGtbtZndkData)

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Appends the total row for profit-and-loss accounts (損益科目 計), also styled as a subtotal
    ''' through RowTag 5.
    ''' </summary>
    Private Sub SetSekkmkColumn(ByVal sekkmkZngtznGk As Decimal, ByVal sekkmkKrktTgtGk As Decimal, ByVal sekkmkKsktTgtGk As Decimal, ByVal sekkmkZndk As Decimal)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim tblGtbtZndkData As New PAB04Data
            '科目コード
            tblGtbtZndkData.KmkCd = ""
            '科目名
            tblGtbtZndkData.KmkMei = "損益科目　計"
            '残高増減額
            tblGtbtZndkData.ZngtznGk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", sekkmkZngtznGk)
            '繰越対象額
            tblGtbtZndkData.KrktTgtGk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", sekkmkKrktTgtGk)
            '次期繰越額
            tblGtbtZndkData.KsktTgtGk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", sekkmkKsktTgtGk)
            '残高
            tblGtbtZndkData.Zndk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", sekkmkZndk)
            '背景色用
            tblGtbtZndkData.RowTag = 5

            tblGtbtZndkDataList.Add(tblGtbtZndkData)

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' テーブルデータ表示
    ''' </summary>
    Private Sub DisplayTblGtbtZndkList()
        ' Clears the grid and writes every list entry except the last into grid rows, and the last
        ' entry into the first column footer. It then removes hidden sub-account rows and applies
        ' the row styles. An empty list cannot be rendered, because RowCount and the footer read
        ' both use Count - 1.
        Dim tblGtbtZndkData As PAB04Data
        Dim gridRow As Row
        Dim cells As CellCollection
        Dim sb As System.Text.StringBuilder
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            '一旦グリッドをクリア
            TblGtbtZndkList.Rows.Clear()

            ' For example, 12 list entries give 11 grid rows plus the footer.
            TblGtbtZndkList.RowCount = tblGtbtZndkDataList.Count - 1

            For index As Integer = 0 To TblGtbtZndkList.RowCount - 1
                gridRow = TblGtbtZndkList.Rows(index)
                cells = gridRow.Cells
                tblGtbtZndkData = tblGtbtZndkDataList.Item(index)

                '科目コード
                If tblGtbtZndkData.KmkCd Is Nothing Then
                    cells("LbcKnjkmkCd").Value = String.Empty
                ElseIf tblGtbtZndkData.RowTag = 4 Then
                    sb = New StringBuilder
                    sb.Append(" ")
                    sb.Append("-")
                    sb.Append(tblGtbtZndkData.KmkCd)
                    cells("LbcKnjkmkCd").Value = sb.ToString
                Else
                    cells("LbcKnjkmkCd").Value = tblGtbtZndkData.KmkCd
                End If
                '科目名
                If tblGtbtZndkData.KmkMei Is Nothing Then
                    cells("LbcKmkMei").Value = String.Empty
                Else
                    cells("LbcKmkMei").Value = tblGtbtZndkData.KmkMei
                End If
                '残高増減額
                If tblGtbtZndkData.ZngtznGk Is Nothing Then
                    cells("LbcZngtznGk").Value = String.Empty
                Else
                    cells("LbcZngtznGk").Value = tblGtbtZndkData.ZngtznGk
                End If
                '繰越対象額
                If tblGtbtZndkData.KrktTgtGk Is Nothing Then
                    cells("LbcKrktTgtGk").Value = String.Empty
                Else
                    cells("LbcKrktTgtGk").Value = tblGtbtZndkData.KrktTgtGk
                End If
                '次期繰越額
                If tblGtbtZndkData.KsktTgtGk Is Nothing Then
                    cells("LbcKsktTgtGk").Value = String.Empty
                Else
                    cells("LbcKsktTgtGk").Value = tblGtbtZndkData.KsktTgtGk
                End If
                '残高
                If tblGtbtZndkData.Zndk Is Nothing Then
                    cells("LbcZndk").Value = String.Empty
                Else
                    cells("LbcZndk").Value = tblGtbtZndkData.Zndk
                End If
                ' The Tag carries the row kind used by ChangHjkmkDisplay, LoadRowStyles and the
                ' print copy.
                gridRow.Tag = tblGtbtZndkData.RowTag
            Next

            ' The footer always comes from the last entry, whatever its RowTag.
            tblGtbtZndkData = tblGtbtZndkDataList.Item(tblGtbtZndkDataList.Count - 1)

            '残高増減額
            If tblGtbtZndkData.ZngtznGk Is Nothing Then
                TblGtbtZndkList.ColumnFooters.First.Cells("TbcTotalZngtznGk").Value = String.Empty
            Else
                TblGtbtZndkList.ColumnFooters.First.Cells("TbcTotalZngtznGk").Value = tblGtbtZndkData.ZngtznGk
            End If
            '繰越対象額
            If tblGtbtZndkData.KrktTgtGk Is Nothing Then
                TblGtbtZndkList.ColumnFooters.First.Cells("TbcTotalKrktTgtGk").Value = String.Empty
            Else
                TblGtbtZndkList.ColumnFooters.First.Cells("TbcTotalKrktTgtGk").Value = tblGtbtZndkData.KrktTgtGk
            End If
            '次期繰越額
            If tblGtbtZndkData.KsktTgtGk Is Nothing Then
                TblGtbtZndkList.ColumnFooters.First.Cells("TbcTotalKsktTgtGk").Value = String.Empty
            Else
                TblGtbtZndkList.ColumnFooters.First.Cells("TbcTotalKsktTgtGk").Value = tblGtbtZndkData.KsktTgtGk
            End If
            '残高
            If tblGtbtZndkData.Zndk Is Nothing Then
                TblGtbtZndkList.ColumnFooters.First.Cells("TbcTotalZndk").Value = String.Empty
            Else
                TblGtbtZndkList.ColumnFooters.First.Cells("TbcTotalZndk").Value = tblGtbtZndkData.Zndk
            End If
            ' The footer Tag is parsed back as an integer when printing, so it must always be set.
            TblGtbtZndkList.ColumnFooters.First.Tag = tblGtbtZndkData.RowTag

            ' Hidden rows are removed before styling, so LoadRowStyles only touches rows that stay
            ' on screen.
            ChangHjkmkDisplay()

            ' Styles are set again on every render because Rows.Clear drops the previous rows
            ' together with their styles.
            LoadRowStyles()

            'フォーカスと最新行(カーソル行)の設定
            TblGtbtZndkList.Focus()

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Sets a named style per row kind: 5 (subtotals) gets RowCellStyle2, 2 gets
    ''' RowCellStyleMainKmk and 0 (headers) gets RowsClassHeader; tags 1, 4 and 7 keep the default.
    ''' Every row must have a numeric Tag, which DisplayTblGtbtZndkList provides.
    ''' </summary>
    Private Sub LoadRowStyles()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            For Each gridRow As Row In TblGtbtZndkList.Rows
                ' Subtotal rows also right-align the cell at index 1.
                If Double.Parse(gridRow.Tag.ToString) = 5 Then
                    gridRow.DefaultCellStyle = New NamedCellStyle("RowCellStyle2")
                    gridRow.Cells(1).Style.TextAlign = MultiRowContentAlignment.MiddleRight
                ElseIf Double.Parse(gridRow.Tag.ToString) = 2 Then
                    gridRow.DefaultCellStyle = New NamedCellStyle("RowCellStyleMainKmk")
                ElseIf Double.Parse(gridRow.Tag.ToString) = 0 Then
                    gridRow.DefaultCellStyle = New NamedCellStyle("RowsClassHeader")
                End If
            Next
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' When sub-accounts are hidden, removes every grid row whose Tag is 4. index and rowCount move
    ''' together, so rowCount always equals the position being checked.
    ''' </summary>
    Private Sub ChangHjkmkDisplay()
        Dim rowCount As Integer
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        rowCount = 0
        Dim gridRow As Row
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            If Not hjkmkStrk Then
                ' The For limit is taken once from the original row count, so after removals the
                ' check below ends the loop early. With tags [1,4,4,1]: row 1 is removed and the
                ' step is repeated, the next tag 4 is removed as well, the last row is kept, and
                ' index 2 then exceeds the new last index 1.
                For index As Integer = 0 To TblGtbtZndkList.Rows.Count - 1
                    If (index > TblGtbtZndkList.Rows.Count - 1) Then
                        Exit For
                    End If
                    gridRow = TblGtbtZndkList.Rows(index)
                    ' Rows without a Tag are skipped instead of failing the parse.
                    If Not IsNothing(gridRow.Tag) AndAlso Double.Parse(gridRow.Tag.ToString) = 4 Then
                        TblGtbtZndkList.Rows.RemoveAt(rowCount)
                        index -= 1
                        rowCount -= 1
                    End If
                    rowCount += 1
                Next
            End If

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Resizes the grid only once the form is shown, after Load has maximized it, so the final
    ''' window size is available.
    ''' </summary>
    Private Sub CC02Form_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            BRACommonPlayer.ResizeMultiRow(Me.TblGtbtZndkList)

        Catch ex As Exception
            'その他の例外発生
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' セル移動時にコンテキストメニューを再作成する
    ''' </summary>
    Private Sub TblGtbtZndkList_CellEnter(ByVal sender As Object, ByVal e As CellEventArgs) Handles TblGtbtZndkList.CellEnter

        ' Rebuilds the context menu each time a cell is entered, with the same arguments Load
        ' used.
        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)

    End Sub

#End Region
End Class
End Namespace
