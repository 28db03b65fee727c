' Shows a balance list of accounts as of a tally date. It loads the account master, the journal
' entries and a code list for the display combo, folds them into formatted rows held in
' tblZndkDataList, and copies those rows into the TblZndkList grid, with the last row moved to the
' column footer. Its inputs come from BRASession keys set before the form opens: the basic info
' record, the sub-account show flag and the tally date. The F1 and date buttons exchange further
' keys with the FF01 and CA01 dialogs and remove them afterwards. UpdateForm must run before any
' display call, because it fills the lists that UpdateTblZndkList and DisplayTblZndkList read;
' showing or hiding sub-account rows reuses the built list and only removes grid rows.
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Player
Imports System.Text
Imports System.Collections.Specialized
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail

Namespace Player
''' <summary>
''' The private fields hold one screen's state: lists loaded by UpdateForm, the display rows built
''' from them, and the flags and date read from BRASession. Handlers work on these fields rather
''' than querying again, except the date button, which goes back through UpdateForm.
''' </summary>
Public Class CA02Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

    '''' Logger
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name)

    '''<summary>全角スペース</summary>
    Private Const ZENKAKU_SPACE As String = "　"

    ''' <summary>基本情報テーブルレコード</summary>
    Private khnjhTbl As New T000_khnjh
    ''' <summary>補助科目表示／非表示区分</summary>
    Private hjkmkStrk As Boolean
    ''' <summary>集計日付</summary>
    Private stkk As DateTime
    ''' <summary>科目マスタリスト</summary>
    Private knjkmkList As List(Of T002_knjkmk)
    ''' <summary>仕訳リスト</summary>
    Private swkList As List(Of T001_swk)
    ''' <summary>コードリスト</summary>
    Private cdList As List(Of T006_cd)
    ''' <summary>残高一覧表リスト</summary>
    Private tblZndkDataList As List(Of PAB02Data)


    ''' <summary>
    ''' Runs once when the form loads. It reads the previous screen's values from the session, sets
    ''' up the buttons, fills the grid through UpdateForm and then scales fonts to the display DPI.
    ''' Exceptions are passed to BRAExceptionHandler here instead of propagating, so a failed query
    ''' leaves the form open with whatever had been filled so far.
    ''' </summary>
    Private Sub CA02Form_Load(sender As System.Object, _
                              e As System.EventArgs) Handles Me.Load
        ' Each method takes its own name by reflection, so its start, end and error log entries
        ' carry that name.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        ' Read before the Try block; only UseLargeFont is used, to pick the grid font size further
        ' down.
        Dim uxl As UserXmlList = BRAUserXml.GetUserXml()
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            '前画面情報
            ' 基本情報テーブル
            khnjhTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            ' These values must be read before UpdateForm, because its queries use khnjhTbl and
            ' stkk and hjkmkStrk chooses the combo's starting item. DirectCast requires the stored
            ' objects to be a boxed Boolean and a boxed DateTime.
            hjkmkStrk = DirectCast(BRASession.GetAttribute("NCJ.IF_HjkmkStrk"), Boolean)
            stkk = DirectCast(BRASession.GetAttribute("NCJ.IF_StkTerm"), DateTime)

            '集計日付は手入力させない
            LblStkk.ReadOnly = True

            '-------------------------------
            ' ボタン制御
            '-------------------------------
            'フォーム最大化
            Me.WindowState = FormWindowState.Maximized
            'F1ボタン
            BtnF1.Enabled = True
            ' F1 is the only function key left enabled and prints or previews the grid; Esc is the
            ' only other enabled button.
            BtnF1.Caption = "印刷"
            'F2ボタン
            BtnF2.Enabled = False
            'F3ボタン
            BtnF3.Enabled = False
            'F4ボタン
            BtnF4.Enabled = False
            'F5ボタン
            BtnF5.Enabled = False
            'F6ボタン
            BtnF6.Enabled = False
            'F7ボタン
            BtnF7.Enabled = False
            'F8ボタン
            BtnF8.Enabled = False
            'F9ボタン
            BtnF9.Enabled = False
            'F10ボタン
            BtnF10.Enabled = False
            'F11ボタン
            BtnF11.Enabled = False
            'F12ボタン
            BtnF12.Enabled = False
            'Enterボタン
            BtnEnter.Enabled = False
            'Escボタン
            BtnEsc.Enabled = True
            ' Esc clears the sub-account flag and the tally date from the session and then closes
            ' the form.
            BtnEsc.Caption = "メニューへ"

            ' フォーム生成時にすでにあったデータを画面にセット
            Call UpdateForm()

            ' 右クリックメニュー
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
            '-------------------------------
            ' 表示初期設定（フォーカス設定など）
            '-------------------------------
            'フォーム最大化
            Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
            'フォーカスを当てる
            TblZndkList.Focus()

            ' Base point size for the grid's named cell styles, raised when the user setting asks
            ' for large fonts.
            Dim size As Double = 11.25
            If uxl.UseLargeFont Then
                size = 14.25
            End If
            ' Horizontal DPI of the form's display, read through a short-lived Graphics that Using
            ' disposes; the font sizes below divide by it.
            Dim dpiX As Single
            Using g As Drawing.Graphics = Me.CreateGraphics()
                dpiX = g.DpiX
            End Using
            ' Every named style of the grid gets a Regular font of size * 96 / dpiX points. At 96
            ' DPI, 11.25 stays 11.25; at 120 DPI it becomes 9.0, and the large size 14.25 becomes
            ' 11.4. Any bold or italic setting on these styles is replaced.
            For Each style As CellStyle In TblZndkList.NamedCellStyles.Values
                style.Font = New Drawing.Font(style.Font.FontFamily, _
                    CType(size * 96 / dpiX, Single), _
                    System.Drawing.FontStyle.Regular)
            Next
            ' The label and the combo use 13 * 72 / dpiX instead, which is 9.75 points at 96 DPI
            ' and 7.8 at 120 DPI, and they keep their current font style.
            LblStkk.Font = New Drawing.Font(LblStkk.Font.FontFamily, _
                CType(13 * 72.0 / dpiX, Single), _
                LblStkk.Font.Style)
            CmbHjkmkHyoji.Font = New Drawing.Font(CmbHjkmkHyoji.Font.FontFamily, _
                CType(13 * 72.0 / dpiX, Single), _
                CmbHjkmkHyoji.Font.Style)

        Catch ex As BRASystemException
            ' 例外処理呼び出し
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            ' Only exceptions other than BRASystemException are logged with ZZM499E; both kinds
            ' then go to the shared handler.
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' The end entry is logged even when an exception was handled above.
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' F1ボタンがクリックされたときにプレビュー画面を表示する
    ''' </summary>
    Private Sub CA02Form_ClickBtnF1(sender As Object, e As EventArgs) Handles Me.ClickBtnF1
        ' Holds each grid row while the report rows are built from the displayed cells.
        Dim row As Row
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' 最終コントロールフォーカスを移す
            BtnF1.Focus()

            '遷移元画面
            BRASession.SetAttribute("NCJ.IF_FF01SenimotoGamen", "CA02")

            'ページ数
            Dim fsiz As Integer = TblZndkList.Rows.Count + 1
            ' The page count is a ceiling division of the grid rows plus one for the footer total.
            ' With 41 rows (42 lines) and 20 per page, 42 \ 20 = 2 with a remainder, so the result
            ' is 3 pages.
            Dim fskn As Integer
            If fsiz Mod NCJConst.NCJ_PAB02_RECORD_COUNT_PER_PAGE = 0 Then
                fskn = fsiz \ NCJConst.NCJ_PAB02_RECORD_COUNT_PER_PAGE
            Else
                fskn = fsiz \ NCJConst.NCJ_PAB02_RECORD_COUNT_PER_PAGE + 1
            End If

            'ページ数のチェック
            If fskn = 0 Then
                ' Message AZM004E is shown and nothing is printed when the count works out to
                ' zero.
                BRAMsgBox.Show(Me, "AZM004E")
                Exit Sub
            End If

            '印刷設定画面を表示
            Dim FF01 As New FF01Form
            ' FF01 is modal; it reads the source-screen key set above and leaves its choices in
            ' session keys, which are read once it closes. It is disposed right away, because only
            ' the session carries its result.
            FF01.ShowDialog()
            FF01.Dispose()

            'フォームが閉じたらボタン押下結果により処理分け
            Dim blc As String = BRASession.GetAttribute("NCJ.IF_FF01_CloseKbn").ToString

            '印刷クラス生成
            Dim comm As New PrintCommon
            ' Identifies this screen to the print helper; the report document, data and header are
            ' attached only on the print and preview path.
            comm.GamenId = "CA02"

            '印刷・プレビューの場合
            If String.Equals(blc, "4") OrElse String.Equals(blc, "3") Then
                ' Only close results 4 and 3 reach this block; any other result goes straight to
                ' the session cleanup. The printer settings object comes from FF01 through the
                ' session.
                Dim pinta As System.Drawing.Printing.PrinterSettings = CType(BRASession.GetAttribute("NCJ.IF_Printer"), System.Drawing.Printing.PrinterSettings)

                ' プリンタの有効性をチェック
                If pinta.IsValid = False Then
                    ' An invalid printer shows ZZM002E and returns.
                    BRAMsgBox.Show(Me, "ZZM002E")
                    Exit Sub
                End If

                '両面印刷設定
                Dim dup As Integer = pinta.Duplex
                Select Case dup
                    Case System.Drawing.Printing.Duplex.Default, _
                         System.Drawing.Printing.Duplex.Horizontal, _
                         System.Drawing.Printing.Duplex.Simplex, _
                         System.Drawing.Printing.Duplex.Vertical
                    Case Else
                        pinta.Duplex = System.Drawing.Printing.Duplex.Simplex
                End Select

                '印刷設定
                Dim kinn As String = BRASession.GetAttribute("NCJ.IF_PrintHani").ToString
                Dim kad As Integer = CInt(BRASession.GetAttribute("NCJ.IF_PrintPageStart"))
                Dim kat As Integer = CInt(BRASession.GetAttribute("NCJ.IF_PrintPageEnd"))
                Dim hidFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintDateFlg"))
                Dim hid As String = BRASession.GetAttribute("NCJ.IF_PrintDateString").ToString
                Dim jgmkFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintJgynusiMeiFlg"))
                Dim kmkcdFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintKmkCdFlg"))
                Dim kainnoFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintKainNoFlg"))
                ' A new PAB02Report is attached only when printing or previewing.
                comm.ReportDoc = New PAB02Report()

                'メインデータ
                Dim List As New List(Of PAB02Data)
                ' Report rows are taken from the grid as displayed, not from tblZndkDataList.
                ' Sub-account rows removed by ChangHjkmkDisplay therefore stay out of the report,
                ' and the remaining sub-account codes keep their indent prefix.
                For i As Integer = 0 To TblZndkList.Rows.Count - 1
                    Dim data As New PAB02Data
                    row = TblZndkList.Rows(i)

                    'データ取得
                    data.KrktZndkKngk = row.Cells("LbcKrktZndkKngk").Value.ToString
                    data.KrktSumRk = row.Cells("LbcKrktSumRk").Value.ToString
                    ' With the code flag off, codes are blanked on every row except subtotal rows,
                    ' whose code cell holds the subtotal label that must still appear.
                    If kmkcdFlg OrElse ("小　　計").Equals(row.Cells("LbcKnjkmkCd").Value.ToString) Then
                        data.KmkCd = row.Cells("LbcKnjkmkCd").Value.ToString
                    Else
                        data.KmkCd = ""
                    End If
                    data.KmkMei = row.Cells("LbcKmkMei").Value.ToString
                    data.KsktSumRk = row.Cells("LbcKsktSumRk").Value.ToString
                    data.KsktZndkKngk = row.Cells("LbcKsktZndkKngk").Value.ToString
                    ' row.Tag holds the RowTag that DisplayTblZndkList stored (1, 2, 4 or 5 for
                    ' body rows); Integer.Parse of its text copies that tag into the report row.
                    data.RowTag = Integer.Parse(row.Tag.ToString)

                    List.Add(data)
                Next
                '合計行
                Dim data2 As New PAB02Data
                ' The footer supplies a final total row; its code cell gets a fixed total label
                ' and its name stays empty.
                data2.KrktZndkKngk = TblZndkList.ColumnFooters.First.Cells("LbcTotalKrktZndkKngk").Value.ToString
                data2.KrktSumRk = TblZndkList.ColumnFooters.First.Cells("LbcTotalKrktSumRk").Value.ToString
                data2.KmkCd = "合　　計"
                data2.KmkMei = ""
                data2.KsktSumRk = TblZndkList.ColumnFooters.First.Cells("LbcTotalKsktSumRk").Value.ToString
                data2.KsktZndkKngk = TblZndkList.ColumnFooters.First.Cells("LbcTotalKsktZndkKngk").Value.ToString
                ' The footer Tag holds 7, set in DisplayTblZndkList from the total row.
                data2.RowTag = Integer.Parse(TblZndkList.ColumnFooters.First.Tag.ToString)
                List.Add(data2)
                ' Body rows come first and the total row last, so the report receives the grid
                ' order unchanged.
                comm.MeisaiData = List

                'PrintCommonにヘッダーデータとプリンター情報を格納
                Dim hDataDic As New StringDictionary
                ' With the date option on, the date text is printed, wrapped in asterisks when the
                ' basic info record's Ksnswkhasezm_flg is True. With the option off the field gets
                ' an empty string, so every header key is always present.
                If hidFlg Then
                    If khnjhTbl.Ksnswkhasezm_flg = True Then
                        hDataDic.Add("TxtPrintDate", "*" & hid & "*")
                    Else
                        hDataDic.Add("TxtPrintDate", hid)
                    End If
                Else
                    hDataDic.Add("TxtPrintDate", String.Empty)
                End If
                ' The tally date line is stkk formatted as year, month and day with the same
                ' suffix as the screen label. stkk may have been changed through the date button.
                hDataDic.Add("TxtPrintSkkkDate", NXpand.Util.NXDateFormat.Format("yyyy年M月d日", stkk, NXpand.Util.NXDateFormatAttribute.DEFAULT) & "現在")
                If jgmkFlg Then
                    hDataDic.Add("TxtJgynusiMei", khnjhTbl.Jgynusi_mei)
                Else
                    hDataDic.Add("TxtJgynusiMei", String.Empty)
                End If
                ' The office name is printed unconditionally; the owner name and the member number
                ' depend on their flags.
                hDataDic.Add("TxtJgyshoMei", khnjhTbl.Jgysho_mei)
                If kainnoFlg Then
                    hDataDic.Add("TxtKainNo", khnjhTbl.Kain_no)
                Else
                    hDataDic.Add("TxtKainNo", String.Empty)
                End If
                comm.HeaderData = hDataDic

                ' The printer settings, possibly with adjusted duplex, go with the job.
                comm.Printer = pinta
                '全ページ印刷／指定されたページを印刷
                If String.Equals(kinn, "1") Then
                    ' Range "1" prints every page, passed as start and end 0; any other range uses
                    ' the page numbers entered in FF01.
                    comm.StartPage = 0
                    comm.EndPage = 0
                Else
                    comm.StartPage = kad
                    comm.EndPage = kat
                End If

                '印刷の場合
                If String.Equals(blc, "4") Then
                    ' Close result 4 prints directly; result 3 opens the preview.
                    comm.Print()
                Else
                    comm.Preview()
                End If
            End If

            '後処理
            Call BRASession.RemoveAttribute("NCJ.IF_FF01SenimotoGamen")
            ' Every key written by this handler or read from FF01 is removed, so a later F1 starts
            ' from fresh values.
            Call BRASession.RemoveAttribute("NCJ.IF_FF01_CloseKbn")
            Call BRASession.RemoveAttribute("NCJ.IF_Printer")
            Call BRASession.RemoveAttribute("NCJ.IF_PrintHani")
            Call BRASession.RemoveAttribute("NCJ.IF_PrintPageStart")
            Call BRASession.RemoveAttribute("NCJ.IF_PrintPageEnd")
            Call BRASession.RemoveAttribute("NCJ.IF_PrintDateFlg")
            Call BRASession.RemoveAttribute("NCJ.IF_PrintDateString")
            Call BRASession.RemoveAttribute("NCJ.IF_PrintKmkCdFlg")
            Call BRASession.RemoveAttribute("NCJ.IF_PrintJgynusiMeiFlg")
            Call BRASession.RemoveAttribute("NCJ.IF_PrintKainNoFlg")

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 集計日付クリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnStkk_Click(sender As Object, e As EventArgs) Handles BtnStkk.Click
        ' Opens CA01 to change the tally date and the sub-account flag. It then re-reads both from
        ' the session and rebuilds the whole screen, queries included.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' 遷移元画面情報
            BRASession.SetAttribute("NCJ.IF_GamenID", "CA02")

            ' 補助科目表示切替
            If CmbHjkmkHyoji.SelectedIndex = 0 Then
                ' The combo's current choice is handed to CA01 through the session; index 0 means
                ' sub-accounts are shown.
                BRASession.SetAttribute("NCJ.IF_HjkmkStrk", True)
            Else
                BRASession.SetAttribute("NCJ.IF_HjkmkStrk", False)
            End If

            ' 相手画面を起動
            Dim CA01 As New CA01Form
            ' CA01 is modal, so the reads below see whatever it left in the session when it
            ' closed.
            CA01.ShowDialog()
            CA01.Dispose()

            ' 補助科目表示
            hjkmkStrk = DirectCast(BRASession.GetAttribute("NCJ.IF_HjkmkStrk"), Boolean)
            ' UpdateForm reruns the journal query up to this date and reselects the combo from
            ' hjkmkStrk.
            stkk = DirectCast(BRASession.GetAttribute("NCJ.IF_StkTerm"), DateTime)

            ' 画面表示
            UpdateForm()

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' KeyDown
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CmbHjkmkHyoji_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbHjkmkHyoji.KeyDown
        ' Enter in the combo applies the current choice the same way as committing a selection.
        If e.KeyCode = Keys.Enter Then
            CmbKmkHjkmkHyoji_SelectionChangeCommitted(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' 補助科目表示コンボボックス　選択インデックスチェンジイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CmbKmkHjkmkHyoji_SelectionChangeCommitted(sender As Object, e As EventArgs) _
                Handles CmbHjkmkHyoji.Validated, CmbHjkmkHyoji.SelectionChangeCommitted

        ' Handles both a committed selection and the combo's Validated event, so one change can
        ' redisplay twice; the second pass rebuilds the same rows, because DisplayTblZndkList
        ' clears and refills the grid from the same list. No query runs here: the choice only
        ' changes which rows of tblZndkDataList stay in the grid.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' Index 0 shows sub-account rows and any other index hides them; the order of the
            ' choices comes from cdList as bound in UpdateForm.
            If CmbHjkmkHyoji.SelectedIndex = 0 Then
                hjkmkStrk = True
            Else
                hjkmkStrk = False
            End If

            ' 画面表示
            Call DisplayTblZndkList()

            ' 最終コントロールフォーカスを移す
            TblZndkList.Focus()

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' メニューボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CA02Form_ClickBtnEsc(sender As Object, e As EventArgs) _
                Handles Me.ClickBtnEsc

        ' The two keys read in Load are removed before closing; the basic info record key is left
        ' in place.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' 補助科目表示区分を削除
            BRASession.RemoveAttribute("NCJ.IF_HjkmkStrk")
            ' 集計日付
            BRASession.RemoveAttribute("NCJ.IF_StkTerm")

            'フォームを閉じる
            Me.Close()

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 画面を更新する
    ''' </summary>
    Private Sub UpdateForm()
        ' Reloads the three lists from the data layer, refreshes the date label and the combo,
        ' then rebuilds and shows the balance rows. Errors are rethrown, so the calling handler
        ' logs and reports them.
        Dim dateFormatNa As String
        Dim dateFormt As NXpand.Util.NXDateFormatAttribute
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        dateFormt = Nothing

        Dim sb As StringBuilder

        Try
            ' The account master is filtered by the business type and three flags of khnjhTbl.
            ' Journal entries run from its Kaiszndksete_date, which must have a value, to stkk.
            ' The combo items come from code list 015.
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            'データ取得
            Dim ncjFlayer As New NichijouCommonFLayer

            '科目マスタ全件検索
            knjkmkList = ncjFlayer.SearchKnjkmkList(khnjhTbl.Gysh_kbn, _
                                                    khnjhTbl.Fdsnchntikng_flg, _
                                                    khnjhTbl.Nogykng_flg, _
                                                    khnjhTbl.Szgenkaksn_flg, _
                                                    "CA02")

            '仕訳
            swkList = ncjFlayer.SearchSwkList(khnjhTbl.Kaiszndksete_date.Value, _
                                              stkk, _
                                              "CA02")

            'コード
            cdList = ncjFlayer.SearchCdList("015", "CA02")
            ' 表示用文字列を生成
            dateFormatNa = "yyyy/M/d"
            ' The label text is stkk as year/month/day, then a full-width space and the suffix.
            ' The label is read-only, so the date changes only through BtnStkk.
            dateFormt = NXpand.Util.NXDateFormatAttribute.DEFAULT
            sb = New StringBuilder
            sb.Append(NXpand.Util.NXDateFormat.Format(dateFormatNa, stkk, dateFormt))
            sb.Append(ZENKAKU_SPACE)
            sb.Append("現在")
            LblStkk.Text = sb.ToString()

            ' The binding shows out_cd and keeps in_cd as the value. Setting SelectedIndex from
            ' code does not raise SelectionChangeCommitted, so no extra redisplay happens here.
            CmbHjkmkHyoji.DataSource = cdList
            CmbHjkmkHyoji.DisplayMember = "out_cd"
            CmbHjkmkHyoji.ValueMember = "in_cd"
            ' Index 0 stands for shown and index 1 for hidden, so cdList needs at least two items
            ' or setting index 1 throws.
            If hjkmkStrk Then
                CmbHjkmkHyoji.SelectedIndex = 0
            Else
                CmbHjkmkHyoji.SelectedIndex = 1
            End If

            '画面更新
            UpdateTblZndkList()
            ' UpdateTblZndkList must run first, because DisplayTblZndkList only copies the list it
            ' builds.
            DisplayTblZndkList()
            ' 最終コントロールフォーカスを移す
            TblZndkList.Focus()
        Catch ex As Exception
            ' Rethrown unchanged to the Load or date-button handler, which logs it.
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 残高一覧表リスト更新
    ''' </summary>
    Private Sub UpdateTblZndkList()
        ' Builds tblZndkDataList: one detail row per master entry with a non-blank code, subtotal
        ' rows, and a final total row that DisplayTblZndkList moves to the footer.
        Dim knjkmkRow As T002_knjkmk
        Dim kmkCd As String
        Dim kmkMei As String
        Dim krktKaiszndkKngk As Decimal = 0
        Dim krktKngk As Decimal = 0
        Dim krktZndkKngk As Decimal = 0
        Dim krktSumRk As Decimal = 0
        Dim ksktZndkKngk As Decimal = 0
        Dim ksktKngk As Decimal = 0
        Dim ksktSumRk As Decimal = 0
        Dim shokeiKrktZndkKngk As Decimal = 0
        Dim shokeiKrktSumRk As Decimal = 0
        Dim shokeiKsktZndkKngk As Decimal = 0
        Dim shokeiKsktSumRk As Decimal = 0
        Dim krktCalcSagaku As Decimal = 0
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim lastKmk As String
        Dim totalKrktZndkKngk As Decimal = 0
        Dim totalKrktSumRk As Decimal = 0
        Dim totalKsktZndkKngk As Decimal = 0
        Dim totalKsktSumRk As Decimal = 0


        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            '科目と区分による集計データを取得
            kmkCd = ""
            lastKmk = ""
            ' Each call starts a new list, so rows from an earlier date or query never remain.
            tblZndkDataList = New List(Of PAB02Data)
            '科目マスタ分
            For index As Integer = 0 To knjkmkList.Count - 1
                knjkmkRow = knjkmkList(index)
                kmkCd = knjkmkRow.Kmk_cd
                kmkMei = knjkmkRow.Kmk_mei
                '科目コードが設定されている場合に処理する
                If Not ("".Equals(NXpand.Util.NXStringUtil.Trim(kmkCd))) Then
                    '小計-トータルの計算
                    If CType(kmkCd, Integer) >= 400 Then
                        ' A subtotal row is emitted when the codes cross from below 400 to 400 or
                        ' above; the running subtotal is added to the totals and then cleared.
                        ' Codes must parse as integers here, or CType throws. Codes 100, 110, 400
                        ' and 410 give rows 100, 110, a subtotal of those two, then 400 and 410.
                        If "" <> NXpand.Util.NXStringUtil.Trim(lastKmk) Then
                            If CType(lastKmk, Integer) < 400 Then
                                '集計行データ設定
                                SetShokeiColumn(shokeiKrktZndkKngk, shokeiKrktSumRk, shokeiKsktZndkKngk, _
                                          shokeiKsktSumRk)
                                'トータル累積
                                totalKrktZndkKngk += shokeiKrktZndkKngk
                                ' The totals are fed only from subtotals, so the total row equals
                                ' the sum of all subtotal rows.
                                totalKrktSumRk += shokeiKrktSumRk
                                totalKsktZndkKngk += shokeiKsktZndkKngk
                                totalKsktSumRk += shokeiKsktSumRk
                                '小計クリア
                                shokeiKrktZndkKngk = 0
                                ' Cleared so the next group starts from zero.
                                shokeiKrktSumRk = 0
                                shokeiKsktZndkKngk = 0
                                shokeiKsktSumRk = 0
                            End If
                        End If
                    End If
                    '明細データ
                    If lastKmk.Equals(NXpand.Util.NXStringUtil.Trim(kmkCd)) Then
                        ' Sub-account row: journal amounts are summed only where both the account
                        ' code and this row's sub-account code match, on the debit side here and
                        ' on the credit side below.
                        krktKngk = CType(swkList.Where(Function(k) k.Krkt_kmk_cd = kmkCd AndAlso k.Krkt_hj_kmk_cd = knjkmkRow.Hj_kmk_cd) _
                                      .Sum(Function(k) k.Krkt_kmk_kngk), Decimal)
                        ' The cumulative amount is this row's own opening balance plus the summed
                        ' entries; an opening balance of 1,000 and entries of 250 give 1,250.
                        krktSumRk = CType(knjkmkRow.Krkt_kaiszndk_kngk, Decimal) + krktKngk
                        ksktKngk = CType(swkList.Where(Function(k) k.Kskt_kmk_cd = kmkCd AndAlso k.Kskt_hj_kmk_cd = knjkmkRow.Hj_kmk_cd) _
                                      .Sum(Function(k) k.Kskt_kmk_kngk), Decimal)
                        ksktSumRk = CType(knjkmkRow.Kskt_kaiszndk_kngk, Decimal) + ksktKngk
                        ' The result picks the column. With 1, the debit balance is filled; with
                        ' 2, the debit balance is zeroed and the value passed as the credit
                        ' balance is filled.
                        Dim fskKbn As Byte = FskKbnChecker.Check(knjkmkRow)
                        Select Case fskKbn
                            Case 1
                                If knjkmkRow.Fsk_kbn = fskKbn Then
                                    ' The debit balance is debit cumulative minus credit
                                    ' cumulative: 1,250 and 400 give 850. The other branch
                                    ' computes the same difference written the other way round.
                                    krktZndkKngk = krktSumRk - ksktSumRk
                                Else
                                    krktZndkKngk = _
                                    CType(-1 * (ksktSumRk - krktSumRk), Decimal)
                                End If
                                krktCalcSagaku = 0
                            ' The credit-side figure is credit cumulative minus debit cumulative,
                            ' so 900 and 300 give 600, and the debit balance is 0.
                            Case 2
                                krktZndkKngk = 0
                                If knjkmkRow.Fsk_kbn = fskKbn Then
                                    krktCalcSagaku = ksktSumRk - krktSumRk
                                Else
                                    krktCalcSagaku = _
                                    CType(-1 * (krktSumRk - ksktSumRk), Decimal)
                                End If
                        End Select
                        ' Passed with the sub-account code and True, which SetMeisaiColumn turns
                        ' into RowTag 4. These rows are not added to the subtotal, so hiding them
                        ' never changes any sum.
                        SetMeisaiColumn(krktZndkKngk, _
                                        krktSumRk, _
                                        knjkmkRow.Hj_kmk_cd, _
                                        kmkMei, _
                                        krktCalcSagaku, _
                                        ksktSumRk, _
                                        True, _
                                        knjkmkRow.Hj_kmk_umu_kbn.ToString)

                    Else
                        ' Account row: every journal entry with this code counts, whatever its
                        ' sub-account.
                        krktKngk = CType(swkList.Where(Function(k) k.Krkt_kmk_cd = kmkCd) _
                                      .Sum(Function(k) k.Krkt_kmk_kngk), Decimal)
                        ' Opening balances are summed over all master rows with this code,
                        ' sub-account rows included, so the account row covers the whole account;
                        ' rows of 0, 300 and 200 give 500.
                        krktKaiszndkKngk = CType(knjkmkList.Where(Function(k) k.Kmk_cd = kmkCd) _
                                      .Sum(Function(k) k.Krkt_kaiszndk_kngk), Decimal)
                        krktSumRk = krktKaiszndkKngk + krktKngk
                        ksktKngk = CType(swkList.Where(Function(k) k.Kskt_kmk_cd = kmkCd) _
                                      .Sum(Function(k) k.Kskt_kmk_kngk), Decimal)
                        ksktZndkKngk = CType(knjkmkList.Where(Function(k) k.Kmk_cd = kmkCd) _
                                      .Sum(Function(k) k.Kskt_kaiszndk_kngk), Decimal)
                        ksktSumRk = ksktZndkKngk + ksktKngk
                        Dim fskKbn As Byte = FskKbnChecker.Check(knjkmkRow)
                        Select Case fskKbn
                            Case 1
                                If knjkmkRow.Fsk_kbn = fskKbn Then
                                    krktZndkKngk = krktSumRk - ksktSumRk
                                Else
                                    krktZndkKngk = _
                                    CType(-1 * (ksktSumRk - krktSumRk), Decimal)
                                End If
                                krktCalcSagaku = 0
                            Case 2
                                krktZndkKngk = 0
                                If knjkmkRow.Fsk_kbn = fskKbn Then
                                    krktCalcSagaku = ksktSumRk - krktSumRk
                                Else
                                    krktCalcSagaku = _
                                    CType(-1 * (krktSumRk - ksktSumRk), Decimal)
                                End If
                        End Select
                        ' False plus the master's Hj_kmk_umu_kbn lets SetMeisaiColumn tag the row
                        ' as 2 or 1.
                        SetMeisaiColumn(krktZndkKngk, _
                                        krktSumRk, _
                                        kmkCd, _
                                        kmkMei, _
                                        krktCalcSagaku, _
                                        ksktSumRk, _
                                        False, _
                                        knjkmkRow.Hj_kmk_umu_kbn.ToString)
                        '集計項目計算
                        shokeiKrktZndkKngk = shokeiKrktZndkKngk + krktZndkKngk
                        ' Only account rows feed the subtotal; the credit-balance subtotal adds
                        ' krktCalcSagaku, the same value shown in that column.
                        shokeiKrktSumRk = shokeiKrktSumRk + krktSumRk
                        shokeiKsktZndkKngk = shokeiKsktZndkKngk + krktCalcSagaku
                        shokeiKsktSumRk = shokeiKsktSumRk + ksktSumRk
                    End If
                    ' Remembered so that the next pass can detect sub-account rows and the
                    ' crossing of code 400.
                    lastKmk = kmkCd
                End If
            Next

            '集計行データ設定
            Call SetShokeiColumn(shokeiKrktZndkKngk, _
                                 shokeiKrktSumRk, _
                                 shokeiKsktZndkKngk, _
                                 shokeiKsktSumRk)
            'トータル累積
            totalKrktZndkKngk += shokeiKrktZndkKngk
            ' The last group is closed after the loop, so the list always holds at least one
            ' subtotal row and the total row, even when the master list is empty.
            totalKrktSumRk += shokeiKrktSumRk
            totalKsktZndkKngk += shokeiKsktZndkKngk
            totalKsktSumRk += shokeiKsktSumRk

            'トータル行データ設定
            SetTotalColumn(totalKrktZndkKngk, totalKrktSumRk, totalKsktZndkKngk, totalKsktSumRk)

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 残高一覧表リストの集計行データを設定
    ''' </summary>
    ''' <param name="krktZndkKngkShok">借方残高（小計）</param>
    ''' <param name="krktSumRkShok">借方累計（小計）</param>
    ''' <param name="ksktZndkKngkShok">貸方残高（小計）</param>
    ''' <param name="ksktSumRkShok">貸方累計（小計）</param>
    Private Sub SetShokeiColumn(ByVal krktZndkKngkShok As Decimal, _
                                ByVal krktSumRkShok As Decimal, _
                                ByVal ksktZndkKngkShok As Decimal, _
                                ByVal ksktSumRkShok As Decimal)
        ' Appends a subtotal row tagged 5 with the running amounts formatted for display. Its code
        ' cell carries the subtotal label that F1 checks for.
        Dim dto As PAB02Data
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            dto = New PAB02Data
            'データ設定
            dto.KrktZndkKngk = NXpand.Util.NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", krktZndkKngkShok)
            ' Amounts here, in SetMeisaiColumn and in SetTotalColumn use the same pattern and
            ' symbol string, so grid rows and footer format numbers alike; change them together.
            dto.KrktSumRk = NXpand.Util.NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", krktSumRkShok)
            dto.KmkCd = "小　　計"
            dto.KmkMei = ""
            dto.KsktZndkKngk = NXpand.Util.NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", ksktZndkKngkShok)
            dto.KsktSumRk = NXpand.Util.NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", ksktSumRkShok)
            ' RowTag 5 makes LoadRowStyles apply RowCellStyle2 and right-align cell 0.
            dto.RowTag = 5
            tblZndkDataList.Add(dto)

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 残高一覧表リストの明細行データを設定
    ''' </summary>
    ''' <param name="krktZndkKngk">借方残高</param>
    ''' <param name="krktSumRk">借方累計</param>
    ''' <param name="kmkCd">科目コード</param>
    ''' <param name="kmkMei">科目名</param>
    ''' <param name="ksktZndkKngk">貸方残高</param>
    ''' <param name="ksktSumRk">貸方累計</param>
    ''' <param name="hjkmkKbn">補助科目区分</param>
    ''' <param name="hjkmkUmuKbn">補助科目有無区分</param>
    Private Sub SetMeisaiColumn(ByVal krktZndkKngk As Decimal, _
                                ByVal krktSumRk As Decimal, _
                                ByVal kmkCd As String, _
                                ByVal kmkMei As String, _
                                ByVal ksktZndkKngk As Decimal, _
                                ByVal ksktSumRk As Decimal, _
                                ByVal hjkmkKbn As Boolean, _
                                ByVal hjkmkUmuKbn As String)
        ' Appends one detail row, with its amounts formatted and a RowTag chosen from the two
        ' flags.
        Dim dto As PAB02Data
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            dto = New PAB02Data
            dto.KrktZndkKngk = NXpand.Util.NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", krktZndkKngk)
            dto.KrktSumRk = NXpand.Util.NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", krktSumRk)
            dto.KmkCd = kmkCd
            dto.KmkMei = kmkMei
            dto.KsktZndkKngk = NXpand.Util.NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", ksktZndkKngk)
            dto.KsktSumRk = NXpand.Util.NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", ksktSumRk)
            ' The tag is 4 for a sub-account row; otherwise it is 2 when Hj_kmk_umu_kbn is "1" and
            ' 1 for any other value. Tag 4 rows get an indented code and can be hidden, and tag 2
            ' rows get the RowCellStyleMainKmk style.
            If hjkmkKbn Then
                dto.RowTag = 4
            Else
                If "1".Equals(hjkmkUmuKbn) Then
                    dto.RowTag = 2
                Else
                    dto.RowTag = 1
                End If
            End If
            'データ設定
            tblZndkDataList.Add(dto)

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    '''<summary>
    ''' 残高一覧表リストのトータル行データを設定
    ''' </summary>
    ''' <param name="totalKrktZndkKngk">借方残高（トータル）</param>
    ''' <param name="totalKrktSumRk">借方累計（トータル）</param>
    ''' <param name="totalKsktZndkKngk">貸方残高（トータル）</param>
    ''' <param name="totalKsktSumRk">貸方累計（トータル）</param>
    Private Sub SetTotalColumn(ByVal totalKrktZndkKngk As Decimal, _
                                ByVal totalKrktSumRk As Decimal, _
                                ByVal totalKsktZndkKngk As Decimal, _
                                ByVal totalKsktSumRk As Decimal)
        ' Appends the final total row, tagged 7 with an empty code and name. As the last list item
        ' it becomes the column footer rather than a grid row.
        Dim dto As PAB02Data
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            dto = New PAB02Data
            'データ設定
            dto.KrktZndkKngk = NXpand.Util.NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", totalKrktZndkKngk)
            dto.KrktSumRk = NXpand.Util.NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", totalKrktSumRk)
            dto.KmkCd = ""
            dto.KmkMei = ""
            dto.KsktZndkKngk = NXpand.Util.NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", totalKsktZndkKngk)
            dto.KsktSumRk = NXpand.Util.NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", totalKsktSumRk)
            dto.RowTag = 7
            tblZndkDataList.Add(dto)

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 残高一覧表を表示する
    ''' </summary>
    Private Sub DisplayTblZndkList()
        ' Copies tblZndkDataList into the grid: every item except the last becomes a row, and the
        ' last fills the footer. Row styles are applied next, and only after that are sub-account
        ' rows removed if hidden. UpdateTblZndkList must have run first, which guarantees the list
        ' is not empty.
        Dim dto As PAB02Data

        Dim row As Row
        Dim sb As StringBuilder
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            '表示クリア
            TblZndkList.Rows.Clear()
            'データ件数設定
            TblZndkList.RowCount = tblZndkDataList.Count - 1
            'データ設定
            For i As Integer = 0 To TblZndkList.RowCount - 1
                ' The grid was cleared and sized to one less than the list, so list index i maps
                ' directly to row i.
                row = TblZndkList.Rows(i)
                dto = tblZndkDataList(i)
                ' Nothing values become empty strings, so F1 can call ToString on every cell value
                ' later.
                If dto.KrktZndkKngk Is Nothing Then
                    row.Cells("LbcKrktZndkKngk").Value = String.Empty
                Else
                    row.Cells("LbcKrktZndkKngk").Value = dto.KrktZndkKngk
                End If
                If dto.KrktSumRk Is Nothing Then
                    row.Cells("LbcKrktSumRk").Value = String.Empty
                Else
                    row.Cells("LbcKrktSumRk").Value = dto.KrktSumRk
                End If
                If dto.KmkCd Is Nothing Then
                    row.Cells("LbcKnjkmkCd").Value = String.Empty
                Else
                    ' A sub-account code is shown after a full-width space and a hyphen; code 01
                    ' appears as that space followed by -01.
                    If dto.RowTag = 4 Then
                        sb = New StringBuilder
                        sb.Append(ZENKAKU_SPACE)
                        sb.Append("-")
                        sb.Append(dto.KmkCd)
                        row.Cells("LbcKnjkmkCd").Value = sb.ToString
                    Else
                        row.Cells("LbcKnjkmkCd").Value = dto.KmkCd
                    End If
                End If
                If dto.KmkMei Is Nothing Then
                    row.Cells("LbcKmkMei").Value = String.Empty
                Else
                    row.Cells("LbcKmkMei").Value = dto.KmkMei
                End If
                If dto.KsktSumRk Is Nothing Then
                    row.Cells("LbcKsktSumRk").Value = String.Empty
                Else
                    row.Cells("LbcKsktSumRk").Value = dto.KsktSumRk
                End If
                If dto.KsktZndkKngk Is Nothing Then
                    row.Cells("LbcKsktZndkKngk").Value = String.Empty
                Else
                    row.Cells("LbcKsktZndkKngk").Value = dto.KsktZndkKngk
                End If
                '行書式選択に用いる値である。
                row.Tag = dto.RowTag
            Next
            ' The last list item is always the total row appended by SetTotalColumn, so it goes to
            ' the footer.
            dto = tblZndkDataList(tblZndkDataList.Count - 1)
            If dto.KrktZndkKngk Is Nothing Then
                TblZndkList.ColumnFooters.First.Cells("LbcTotalKrktZndkKngk").Value = String.Empty
            Else
                TblZndkList.ColumnFooters.First.Cells("LbcTotalKrktZndkKngk").Value = dto.KrktZndkKngk
            End If
            If dto.KrktSumRk Is Nothing Then
                TblZndkList.ColumnFooters.First.Cells("LbcTotalKrktSumRk").Value = String.Empty
            Else
                TblZndkList.ColumnFooters.First.Cells("LbcTotalKrktSumRk").Value = dto.KrktSumRk
            End If

            If dto.KsktSumRk Is Nothing Then
                TblZndkList.ColumnFooters.First.Cells("LbcTotalKsktSumRk").Value = String.Empty
            Else
                TblZndkList.ColumnFooters.First.Cells("LbcTotalKsktSumRk").Value = dto.KsktSumRk
            End If
            If dto.KsktZndkKngk Is Nothing Then
                TblZndkList.ColumnFooters.First.Cells("LbcTotalKsktZndkKngk").Value = String.Empty
            Else
                ' The footer Tag set just after this is what F1 reads back as the total row's
                ' RowTag.
                TblZndkList.ColumnFooters.First.Cells("LbcTotalKsktZndkKngk").Value = dto.KsktZndkKngk
            End If
            '行書式選択に用いる値である。
            TblZndkList.ColumnFooters.First.Tag = dto.RowTag

            '行書式設定
            Call LoadRowStyles()

            '補助科目表示／非表示
            ChangHjkmkDisplay()
        Catch ex As Exception
            ' Errors from filling, styling or row removal are rethrown to the calling handler.
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 補助科目表示／非表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ChangHjkmkDisplay()
        ' Removes rows tagged 4 from the grid when hjkmkStrk is False. When it is True nothing is
        ' removed, because DisplayTblZndkList has just rebuilt every row.
        Dim idx As Integer
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        idx = 0
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            If hjkmkStrk = False Then
                Dim lastRow As Row
                ' The loop bound is evaluated once, so after removals the check below ends the
                ' loop when i passes the reduced row count.
                For i As Integer = 0 To (TblZndkList.Rows.Count - 1)
                    If (i > TblZndkList.Rows.Count - 1) Then
                        Exit For
                    End If
                    lastRow = TblZndkList.Rows(i)
                    ' The Tag is compared as a number parsed from its text; rows without a tag are
                    ' kept.
                    If Not IsNothing(lastRow.Tag) AndAlso Double.Parse(lastRow.Tag.ToString) = 4 Then
                        ' idx moves with i, and after a removal both step back one, so the row
                        ' that slid into this position is checked next. Rows tagged 1, 4, 4, 2
                        ' lose position 1 twice, leaving 1 and 2.
                        TblZndkList.Rows.RemoveAt(idx)
                        i = i - 1
                        idx = idx - 1
                    End If
                    idx = idx + 1
                Next
            End If
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 行書式設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadRowStyles()
        ' Styles grid rows by their Tag: 5 gets RowCellStyle2, 2 gets RowCellStyleMainKmk, and
        ' every other tag keeps the default style. The footer is not styled here.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim row As Row
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            For Each row In TblZndkList.Rows
                ' Double.Parse of the Tag text needs a numeric tag on every row;
                ' DisplayTblZndkList sets one on all rows.
                If Double.Parse(row.Tag.ToString) = 5 Then
                    row.DefaultCellStyle = New NamedCellStyle("RowCellStyle2")
                    ' Cell 0 of a subtotal row is right-aligned on top of the named style.
                    row.Cells(0).Style.TextAlign = MultiRowContentAlignment.MiddleRight
                ElseIf Double.Parse(row.Tag.ToString) = 2 Then
                    row.DefaultCellStyle = New NamedCellStyle("RowCellStyleMainKmk")
                End If
            Next
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 画面表示が行われた後に行われる画面処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CA02Form_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Resizes the grid once the form is visible, after Load has maximized it and filled the
        ' rows.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            '画面リサイズ
            BRACommonPlayer.ResizeMultiRow(TblZndkList)

        Catch ex As Exception
            ' Resize errors are logged with ZZM499E and reported without closing the form.
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 一覧のセルにフォーカスが当たった場合
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TblZndkList_CellEnter(sender As Object, e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblZndkList.CellEnter
        ' 右クリックメニュー
        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
    End Sub

End Class
End Namespace
