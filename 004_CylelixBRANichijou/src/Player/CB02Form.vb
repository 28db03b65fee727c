' Builds a twelve-month table of account amounts, shows it in one of two MultiRow grids chosen by
' gamenIniFlg ("1" tblSonekiList, "2" tblTaisyakuList), and prints or previews the shown rows as a
' PAB03Report. Load reads its settings from BRASession, then UpdateForm queries accounts, journal
' lines and codes. UpdateTblGtbtSykeList turns them into the shared tblGtbtSykeDataList of
' formatted PAB03Data rows, and DisplayTblGtbtSykeList copies that list into the active grid,
' trims columns for selectIndex and styles rows by RowTag. Tab, combo box and term dialog handlers
' change shared fields and re-run parts of this chain, and the list must already be built before
' DisplayTblGtbtSykeList reads it.
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
''' <summary>
''' Form whose private fields carry state between handlers: khnjhTbl supplies the period dates and
''' header texts, selectIndex picks which three-month blocks are shown (0 to 3 one block each, 4 the
''' first two, 5 the last two, 6 all four plus the KrktKssr, KsktKssr and KsGk columns), gamenIniFlg
''' picks the tab and grid, and hjkmkStrk decides whether RowTag 4 rows stay visible. knjkmkList,
''' swkList and cdList hold the query results loaded by UpdateForm, and tblGtbtSykeDataList holds
''' the rows that both the grids and the print data are built from.
''' </summary>
Public Class CB02Form
    Inherits BRABusinessBaseForm

    ''' <summary>ロガー </summary>
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    ''' <summary>決算テーブル</summary>
    Private khnjhTbl As New T000_khnjh

    ''' <summary>補助科目ストークフラグ</summary>
    Private hjkmkStrk As Boolean

    ''' <summary>ストーク期間</summary>
    Private stkkk As String

    ''' <summary>選択されたストーク期間のインデックス</summary>
    Private selectIndex As Integer

    ''' <summary>Dictionaryストーク期間</summary>
    Private dicStkkk As Dictionary(Of Integer, String)

    ''' <summary>T002_科目マスタリスト</summary>
    Private knjkmkList As List(Of T002_knjkmk)

    ''' <summary>T001_日次仕訳帳リスト</summary>
    Private swkList As List(Of T001_swk)

    ''' <summary>T006_コードマスタリスト</summary>
    Private cdList As List(Of T006_cd)

    ''' <summary>月別推移表リスト</summary>
    Private tblGtbtSykeDataList As List(Of PAB03Data)

    ''' <summary>テンプレート</summary>
    Private templates(6) As Template

    ''' <summary>月別推移表用題字配列</summary>
    Private tblGtbtSykeTitle(12) As String

    ''' <summary>ESCボタン　クリック </summary>
    Private btnEscClicked As Boolean

    ''' <summary> 画面初期情報区分フラグ </summary>
    Private gamenIniFlg As String

#Region "F1ファンクション（印刷）"

    ''' <summary>フォームロード時</summary>
    Private Sub CB02Form_Load(sender As Object, _
                              e As EventArgs) Handles MyBase.Load

        ' ロガー用メソッド名
        Dim LM_METHOD_NAME = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' A failure anywhere in the session reads, the grid setup or UpdateForm ends the load
        ' through one of the two Catch blocks, and METHOD_END is logged in the Finally either way.
        Try

            ' The session reads below must come before UpdateForm, because UpdateForm and the
            ' methods it calls use khnjhTbl, stkkk, hjkmkStrk, selectIndex and gamenIniFlg;
            ' khnjhTbl must carry Kaikkknstr_date and Kaikkknend_date values, since their .Value
            ' is read later without a check.
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_START", Nothing, Nothing)

            '決算テーブル取得
            khnjhTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            '補助科目ストーク取得
            hjkmkStrk = DirectCast(BRASession.GetAttribute("NCJ.IF_HjkmkStrk"), Boolean)

            'ストーク期間取得
            stkkk = DirectCast(BRASession.GetAttribute("NCJ.IF_StkTerm"), String)

            'コンボボックスデフォルト値取得
            selectIndex = DirectCast(BRASession.GetAttribute("NCJ.IF_StkTermIndex"), Integer)

            '画面初期情報区分フラグ取得
            If BRASession.GetAttribute("NCJ.IF_GamenIniFlg") Is Nothing Then
                ' When no tab flag was stored in the session, the form opens on tab "1", which
                ' makes tblSonekiList the grid used for display, printing and focus.
                gamenIniFlg = "1"
            Else
                gamenIniFlg = DirectCast(BRASession.GetAttribute("NCJ.IF_GamenIniFlg"), String)
            End If

            '月別推移表用題字配列を設定する
            tblGtbtSykeTitle = New String(12) {"", "１　　月", "２　　月", "３　　月", "４　　月", _
                                               "５　　月", "６　　月", "７　　月", "８　　月", _
                                               "９　　月", "１０　　月", "１１　　月", "１２　　月"}

            btnEscClicked = False

            ' 利益剰余金変動表Grid列固定設定
            tblSonekiList.RestoreValue = True
            ' Column 0 stays fixed while the other columns scroll sideways, and the freeze line
            ' uses LineStyle.None so no divider is drawn; both grids get the same settings because
            ' either one can become active when the tab changes.
            tblSonekiList.FreezeLeftCellIndex = 0
            tblSonekiList.FreezeLines = New FreezeLines(New Line(LineStyle.None, Color.Gray))

            ' 貸借対照表Grid列固定設定
            tblTaisyakuList.RestoreValue = True
            tblTaisyakuList.FreezeLeftCellIndex = 0
            tblTaisyakuList.FreezeLines = New FreezeLines(New Line(LineStyle.None, Color.Gray))

            '各ボタン使用可否設定
            BtnF1.Enabled = True
            ' Only F1 (print) and Esc are enabled on this screen; every other function key and
            ' Enter stays disabled.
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
            ' Esc is captioned as the way back to the menu; its handler removes two session keys
            ' and closes this form.
            BtnEsc.Caption = "メニューへ"


            'フォームの更新
            UpdateForm()

            ' コンテキストメニューのデフォルト設定
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)

            'フォームを最大化する
            Me.WindowState = FormWindowState.Maximized
            ' 利益剰余金変動表を選択
            tblSonekiList.Focus()

        Catch ex As BRASystemException
            ' BRASystemException goes straight to the handler without the error log entry that
            ' other exceptions get below.
            BRAExceptionHandler.Execute(Me, ex)

        Catch ex As Exception
            _logger.WriteErrorLog(LM_METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' F1ファンクション　イベントハンドラ
    ''' </summary>
    Private Sub CB02Form_ClickBtnF1(sender As Object, _
                                    e As EventArgs) Handles MyBase.ClickBtnF1

        ' Prints or previews the active grid: checks that there is at least one page of rows, lets
        ' FF01Form collect the print options into session attributes, turns each grid row into one
        ' PAB03Data per shown block, adds header texts from khnjhTbl and hands everything to
        ' PrintCommon.
        Dim frmFF01 As FF01Form
        Dim closeKbn As String

        ' ロガー用メソッド名
        Dim LM_METHOD_NAME = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_START", Nothing, Nothing)
            Me.BtnF1.Focus()

            ' Tells FF01Form which screen opened it; the attribute is removed again near the end
            ' of this handler.
            BRASession.SetAttribute("NCJ.IF_FF01SenimotoGamen", "CB02")

            Dim dgv As GrapeCity.Win.MultiRow.GcMultiRow

            ' The grid to print follows the active tab, the same choice DisplayTblGtbtSykeList
            ' made when it filled the grid.
            If "1".Equals(gamenIniFlg) Then
                dgv = tblSonekiList
            Else
                dgv = tblTaisyakuList
            End If

            '表示ページ数の設定
            Dim di_PrintPageResult As Integer
            Dim RowCount As Integer
            RowCount = dgv.Rows.Count
            ' Page count rounds up at 48 rows per page: 96 rows give 2 pages, 100 rows give 100 \
            ' 48 + 1 = 3, and an empty grid gives 0.
            If RowCount Mod 48 = 0 Then

                di_PrintPageResult = RowCount \ 48

            Else
                di_PrintPageResult = RowCount \ 48 + 1

            End If

            ' With no rows there is nothing to print, so a message is shown and FF01Form is never
            ' opened.
            If di_PrintPageResult = 0 Then
                BRAMsgBox.Show(Me, "AZM004E")
                Return
            End If

            ' FF01Form is modal; its choices come back only through the BRASession attributes read
            ' after it closes.
            frmFF01 = New FF01Form
            frmFF01.ShowDialog()
            frmFF01.Dispose()

            ' closeKbn "4" prints and "3" previews; any other value skips the whole print block.
            ' ToString fails if FF01Form left this attribute unset.
            closeKbn = BRASession.GetAttribute("NCJ.IF_FF01_CloseKbn").ToString()
            If String.Equals(closeKbn, "4") OrElse String.Equals(closeKbn, "3") Then

                '印刷する場合
                Dim printerSettings As System.Drawing.Printing.PrinterSettings = CType(BRASession.GetAttribute("NCJ.IF_Printer"), System.Drawing.Printing.PrinterSettings)
                ' An invalid printer selection stops the handler with a message before any print
                ' data is built.
                If printerSettings.IsValid = False Then
                    BRAMsgBox.Show(Me, "ZZM002E")
                    Return
                End If
                ' Duplex modes other than Default, Simplex, Vertical and Horizontal are replaced
                ' by Simplex, so PrintCommon only ever receives one of those four.
                Select Case CType(printerSettings.Duplex, Integer)
                    Case System.Drawing.Printing.Duplex.Default, System.Drawing.Printing.Duplex.Simplex, System.Drawing.Printing.Duplex.Vertical, System.Drawing.Printing.Duplex.Horizontal
                        '標準(片面)、縦(両面印刷)、横(両面印刷)

                    Case Else '上記以外の場合
                        '標準(片面)に設定する
                        printerSettings.Duplex = System.Drawing.Printing.Duplex.Simplex
                End Select
                ' These options were stored by FF01Form when it closed with "3" or "4"; printHani
                ' and printDateString use ToString, which fails if either is unset.
                Dim printHani As String = BRASession.GetAttribute("NCJ.IF_PrintHani").ToString()
                Dim startPage As Integer = CInt(BRASession.GetAttribute("NCJ.IF_PrintPageStart"))
                Dim endPage As Integer = CInt(BRASession.GetAttribute("NCJ.IF_PrintPageEnd"))
                Dim printDateFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintDateFlg"))
                Dim printDateString As String = BRASession.GetAttribute("NCJ.IF_PrintDateString").ToString()
                Dim printJgynusiMeiFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintJgynusiMeiFlg"))
                Dim printKainNoFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintKainNoFlg"))
                ' 印刷データ
                Dim printData As PrintCommon = New PrintCommon
                ' GamenId and ReportDoc tie this print job to the PAB03Report layout.
                printData.GamenId = "CB02"
                printData.ReportDoc = New PAB03Report

                '帳票及び画面のデータを設定する
                Dim pab03Common As New List(Of PAB03Data)
                ' Walks the grid as displayed, so rows removed by ChangHjkmkDisplay are not
                ' printed and records follow screen order.
                For i As Integer = 0 To dgv.Rows.Count - 1

                    ' Pab03DataTmp gathers every shown value of the row once; the copies made
                    ' further down differ only in DisplayKbn.
                    Dim Pab03DataTmp As New PAB03Data
                    Dim row As Row = dgv.Rows(i)

                    ' Cell reads are guarded by the same selectIndex groups that decide which
                    ' month blocks the grid shows (0, 4, 6 for the first block; 1, 4, 6 the
                    ' second; 2, 5, 6 the third; 3, 5, 6 the fourth), so each value comes from a
                    ' block the current view shows. Kaiszndk is read only on tab "2".
                    If selectIndex = 0 OrElse selectIndex = 4 OrElse selectIndex = 6 Then
                        If "2".Equals(gamenIniFlg) Then
                            Pab03DataTmp.Kaiszndk = row.Cells("LbcKaiszndk").Value.ToString()
                        End If
                        Pab03DataTmp.Month1 = row.Cells("LbcMonth1").Value.ToString()
                        Pab03DataTmp.Month2 = row.Cells("LbcMonth2").Value.ToString()
                        Pab03DataTmp.Month3 = row.Cells("LbcMonth3").Value.ToString()
                        Pab03DataTmp.Season1 = row.Cells("LbcSeason1").Value.ToString()
                    End If

                    ' RkGk1 is read together with the second block, RkGk2 with the third and RkGk3
                    ' with the fourth.
                    If selectIndex = 1 OrElse selectIndex = 4 OrElse selectIndex = 6 Then
                        Pab03DataTmp.Month4 = row.Cells("LbcMonth4").Value.ToString()
                        Pab03DataTmp.Month5 = row.Cells("LbcMonth5").Value.ToString()
                        Pab03DataTmp.Month6 = row.Cells("LbcMonth6").Value.ToString()
                        Pab03DataTmp.Season2 = row.Cells("LbcSeason2").Value.ToString()
                        Pab03DataTmp.RkGk1 = row.Cells("LbcRkGk1").Value.ToString()
                    End If

                    If selectIndex = 2 OrElse selectIndex = 5 OrElse selectIndex = 6 Then
                        Pab03DataTmp.Month7 = row.Cells("LbcMonth7").Value.ToString()
                        Pab03DataTmp.Month8 = row.Cells("LbcMonth8").Value.ToString()
                        Pab03DataTmp.Month9 = row.Cells("LbcMonth9").Value.ToString()
                        Pab03DataTmp.Season3 = row.Cells("LbcSeason3").Value.ToString()
                        Pab03DataTmp.RkGk2 = row.Cells("LbcRkGk2").Value.ToString()
                    End If

                    If selectIndex = 3 OrElse selectIndex = 5 OrElse selectIndex = 6 Then
                        Pab03DataTmp.Month10 = row.Cells("LbcMonth10").Value.ToString()
                        Pab03DataTmp.Month11 = row.Cells("LbcMonth11").Value.ToString()
                        Pab03DataTmp.Month12 = row.Cells("LbcMonth12").Value.ToString()
                        Pab03DataTmp.Season4 = row.Cells("LbcSeason4").Value.ToString()
                        Pab03DataTmp.RkGk3 = row.Cells("LbcRkGk3").Value.ToString()
                    End If

                    ' The KrktKssr, KsktKssr and KsGk cells are read only for selectIndex 6.
                    If selectIndex = 6 Then
                        Pab03DataTmp.KrktKssr = row.Cells("LbcKrktKssr").Value.ToString()
                        Pab03DataTmp.KsktKssr = row.Cells("LbcKsktKssr").Value.ToString()
                        Pab03DataTmp.KsGk = row.Cells("LbcKsGk").Value.ToString()
                    End If

                    Pab03DataTmp.KmkMei = row.Cells("LbcKmkMei").Value.ToString()
                    ' RowTag comes from the grid row's Tag, which DisplayTblGtbtSykeList and
                    ' SelectColumn set on every row; Int32.Parse fails if a Tag is missing or not
                    ' an integer.
                    Pab03DataTmp.RowTag = Int32.Parse(row.Tag.ToString())

                    ' StartMonth is the month number of the period start, e.g. 4 for a period
                    ' starting in April.
                    Pab03DataTmp.StartMonth = khnjhTbl.Kaikkknstr_date.Value.Month

                    Pab03DataTmp.TabKbn = gamenIniFlg


                    ' One copy per shown block is added with DisplayKbn 1 to 4, and selectIndex 6
                    ' adds a fifth with DisplayKbn 5. For example, selectIndex 4 with 10 grid rows
                    ' gives 20 records ordered row by row (row 1 block 1, row 1 block 2, row 2
                    ' block 1 and so on); selectIndex 6 gives 50.
                    If selectIndex = 0 OrElse selectIndex = 4 OrElse selectIndex = 6 Then
                        Dim Pab03DataTmp4Month0 As New PAB03Data
                        Pab03DataTmp4Month0 = Pab03DataTmp.Copy()
                        Pab03DataTmp4Month0.DisplayKbn = 1
                        pab03Common.Add(Pab03DataTmp4Month0)
                    End If

                    If selectIndex = 1 OrElse selectIndex = 4 OrElse selectIndex = 6 Then
                        Dim Pab03DataTmp4Month6 As New PAB03Data
                        Pab03DataTmp4Month6 = Pab03DataTmp.Copy()
                        Pab03DataTmp4Month6.DisplayKbn = 2
                        pab03Common.Add(Pab03DataTmp4Month6)
                    End If

                    If selectIndex = 2 OrElse selectIndex = 5 OrElse selectIndex = 6 Then
                        Dim Pab03DataTmp4Month9 As New PAB03Data
                        Pab03DataTmp4Month9 = Pab03DataTmp.Copy()
                        Pab03DataTmp4Month9.DisplayKbn = 3
                        pab03Common.Add(Pab03DataTmp4Month9)
                    End If

                    If selectIndex = 3 OrElse selectIndex = 5 OrElse selectIndex = 6 Then
                        Dim Pab03DataTmp4Month12 As New PAB03Data
                        Pab03DataTmp4Month12 = Pab03DataTmp.Copy()
                        Pab03DataTmp4Month12.DisplayKbn = 4
                        pab03Common.Add(Pab03DataTmp4Month12)
                    End If

                    If selectIndex = 6 Then
                        Dim Pab03DataTmp4ZenKi As New PAB03Data
                        Pab03DataTmp4ZenKi = Pab03DataTmp.Copy()
                        Pab03DataTmp4ZenKi.DisplayKbn = 5
                        pab03Common.Add(Pab03DataTmp4ZenKi)
                    End If

                Next i
                ' MeisaiData receives the whole list at once, after every row has been expanded.
                printData.MeisaiData = pab03Common

                ' Each of the four header keys is added in every branch, with String.Empty when
                ' its flag is off, so the report always receives TxtPrintDate, TxtJgynusiMei,
                ' TxtJgyshoMei and TxtKainNo.
                Dim headerData As New System.Collections.Specialized.StringDictionary()
                If printDateFlg Then
                    ' When Ksnswkhasezm_flg is set the date string is wrapped in asterisks, so a
                    ' date string D prints as *D*.
                    If khnjhTbl.Ksnswkhasezm_flg = True Then
                        headerData.Add("TxtPrintDate", "*" & printDateString & "*")
                    Else
                        headerData.Add("TxtPrintDate", printDateString)
                    End If
                Else
                    headerData.Add("TxtPrintDate", String.Empty)
                End If
                If printJgynusiMeiFlg Then
                    headerData.Add("TxtJgynusiMei", khnjhTbl.Jgynusi_mei)
                Else
                    headerData.Add("TxtJgynusiMei", String.Empty)
                End If
                headerData.Add("TxtJgyshoMei", khnjhTbl.Jgysho_mei)
                If printKainNoFlg Then
                    headerData.Add("TxtKainNo", khnjhTbl.Kain_no)
                Else
                    headerData.Add("TxtKainNo", String.Empty)
                End If
                printData.HeaderData = headerData

                printData.Printer = printerSettings
                ' printHani "1" sends StartPage and EndPage as 0; any other value passes the page
                ' range chosen in FF01Form.
                If System.String.Equals(printHani, "1") Then
                    printData.StartPage = 0
                    printData.EndPage = 0
                Else
                    printData.StartPage = startPage
                    printData.EndPage = endPage
                End If
                ' closeKbn is already limited to "3" or "4" inside this block, so anything other
                ' than "4" here means preview.
                If System.String.Equals(closeKbn, "4") Then
                    printData.Print()
                Else
                    printData.Preview()
                End If

            End If

            ' Clears the attributes FF01Form and this handler used, so the next print starts from
            ' fresh values; this runs whether the dialog printed, previewed or closed otherwise,
            ' while the early Return paths above leave them in the session.
            BRASession.RemoveAttribute("NCJ.IF_FF01SenimotoGamen")
            BRASession.RemoveAttribute("NCJ.IF_FF01_CloseKbn")
            BRASession.RemoveAttribute("NCJ.IF_Printer")
            BRASession.RemoveAttribute("NCJ.IF_PrintHani")
            BRASession.RemoveAttribute("NCJ.IF_PrintPageStart")
            BRASession.RemoveAttribute("NCJ.IF_PrintPageEnd")
            BRASession.RemoveAttribute("NCJ.IF_PrintDateFlg")
            BRASession.RemoveAttribute("NCJ.IF_PrintDateString")
            BRASession.RemoveAttribute("NCJ.IF_PrintJgynusiMeiFlg")
            BRASession.RemoveAttribute("NCJ.IF_PrintKainNoFlg")

        Catch ex As Exception
            _logger.WriteErrorLog(LM_METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' ストークボタン　押下時
    ''' </summary>
    Private Sub BtnStkkk_Click(sender As Object, e As EventArgs) Handles BtnStkkk.Click

        ' ロガー用メソッド名
        Dim LM_METHOD_NAME = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Opens the CB01Form term dialog with this screen's id and the current sub-account choice
        ' in the session, then reloads everything from the term values the dialog leaves behind.
        Try
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_START", Nothing, Nothing)

            BRASession.SetAttribute("NCJ.IF_GamenID", "CB02")
            ' Combo index 0 means RowTag 4 rows are shown; the dialog receives that choice as a
            ' Boolean.
            If CmbHjkmkHyoji.SelectedIndex = 0 Then
                BRASession.SetAttribute("NCJ.IF_HjkmkStrk", True)
            Else
                BRASession.SetAttribute("NCJ.IF_HjkmkStrk", False)
            End If

            'ストーク期間入力ダイアログを表示する
            Dim form = New CB01Form
            form.ShowDialog()
            form.Dispose()

            ' These three attributes are read back after the modal dialog closes and drive
            ' UpdateForm; DirectCast needs the stored values to be a Boolean, a String and an
            ' Integer.
            hjkmkStrk = DirectCast(BRASession.GetAttribute("NCJ.IF_HjkmkStrk"), Boolean)
            stkkk = DirectCast(BRASession.GetAttribute("NCJ.IF_StkTerm"), String)
            selectIndex = DirectCast(BRASession.GetAttribute("NCJ.IF_StkTermIndex"), Integer)
            'フォームの更新
            UpdateForm()

        Catch ex As Exception
            _logger.WriteErrorLog(LM_METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 補助科目表示コンボボックス キー押下時
    ''' </summary>
    Private Sub CmbHjkmkHyoji_KeyDown(sender As Object, _
                                      e As KeyEventArgs) Handles CmbHjkmkHyoji.KeyDown

        ' Enter runs the same refresh as a committed selection, so the grid follows the combo
        ' without the user leaving it.
        If e.KeyCode = Keys.Enter Then
            ' 補助科目をストーク表示する
            CmbKmkHjkmkHyoji_SelectionChangeCommitted(sender, e)
        End If

    End Sub

    ''' <summary>補助科目表示コンボボックス　変更時</summary>
    Private Sub CmbKmkHjkmkHyoji_SelectionChangeCommitted(sender As Object, _
                                                          e As EventArgs) Handles CmbHjkmkHyoji.Validated, CmbHjkmkHyoji.SelectionChangeCommitted

        ' ロガー用メソッド名
        Dim LM_METHOD_NAME = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' Only the display is redone: tblGtbtSykeDataList already holds both main and RowTag 4
            ' rows, and ChangHjkmkDisplay removes the latter from the grid when index 0 is not
            ' chosen. Because Validated is also handled, leaving the combo repaints the grid too.
            If CmbHjkmkHyoji.SelectedIndex = 0 Then
                hjkmkStrk = True
            Else
                hjkmkStrk = False
            End If

            DisplayTblGtbtSykeList()

        Catch ex As Exception
            _logger.WriteErrorLog(LM_METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' ESCファンクション　クリック時に発生します。
    ''' </summary>
    Private Sub CB02Form_ClickBtnEsc(sender As Object, e As EventArgs) Handles MyBase.ClickBtnEsc

        ' ロガー用メソッド名
        Dim LM_METHOD_NAME = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' Only the sub-account and term attributes are removed; NCJ.IF_StkTermIndex and
            ' NCJ.IF_GamenIniFlg stay in the session.
            BRASession.RemoveAttribute("NCJ.IF_HjkmkStrk")
            BRASession.RemoveAttribute("NCJ.IF_StkTerm")

            btnEscClicked = True
            Me.Close()

        Catch ex As Exception
            _logger.WriteErrorLog(LM_METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' フォームの更新
    ''' </summary>
    Private Sub UpdateForm()

        ' ロガー用メソッド名
        Dim LM_METHOD_NAME = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Reloads the three query lists, refreshes the term text and the combo, then builds and
        ' displays the table; exceptions are rethrown to the calling handler, which logs and
        ' reports them.
        Try

            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' The account query is filtered by Gysh_kbn and the flags from khnjhTbl, and the
            ' journal query by the period start and end dates; later loops call Count and Where on
            ' these lists, so each must come back as a list.
            Dim comonflayer As New NichijouCommonFLayer

            '科目マスタリストの設定
            knjkmkList = comonflayer.SearchKnjkmkList(khnjhTbl.Gysh_kbn, khnjhTbl.Fdsnchntikng_flg, khnjhTbl.Nogykng_flg, khnjhTbl.Szgenkaksn_flg, "CB02")

            '日次仕訳帳リストの設定
            swkList = comonflayer.SearchSwkList(khnjhTbl.Kaikkknstr_date.Value, khnjhTbl.Kaikkknend_date.Value, "CB02")

            'コードリストの設定
            cdList = comonflayer.SearchCdList("015", "CB02")

            '期間
            Me.TxtStkk.Text = stkkk

            '補助科目表示
            Me.CmbHjkmkHyoji.DataSource = cdList
            ' The combo binds to cdList, showing out_cd and keeping in_cd as its value. cdList
            ' needs at least two entries: index 0 is read here, and SelectedIndex 1 is set when
            ' hjkmkStrk is False.
            Me.CmbHjkmkHyoji.DisplayMember = "out_cd"
            Me.CmbHjkmkHyoji.ValueMember = "in_cd"
            Me.CmbHjkmkHyoji.SelectedValue = cdList(0).In_cd
            ' SelectedIndex replaces the SelectedValue set just above, so hjkmkStrk decides the
            ' final choice: True selects entry 0, False entry 1.
            If hjkmkStrk Then
                Me.CmbHjkmkHyoji.SelectedIndex = 0
            Else
                Me.CmbHjkmkHyoji.SelectedIndex = 1
            End If

            '月別推移表リストの更新
            UpdateTblGtbtSykeList()
            ' Build first, then display: DisplayTblGtbtSykeList reads only tblGtbtSykeDataList,
            ' which UpdateTblGtbtSykeList has just replaced.
            DisplayTblGtbtSykeList()

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

#End Region

#Region "月別推移表リストの更新"

    ''' <summary>
    ''' 月別推移表リストの更新
    ''' </summary>
    Private Sub UpdateTblGtbtSykeList()

        '小計の開始期残高
        Dim shoukeiColumnKaiszndk As Decimal
        ' Replaces tblGtbtSykeDataList with rows built from knjkmkList and swkList for the active
        ' tab. Accounts are walked in list order: a blank Kmk_sub_cd starts a new group with a
        ' header row, a new Kmk_cd gives a main row that also feeds the group subtotal, and a
        ' repeat of the previous Kmk_cd gives a RowTag 4 row for its Hj_kmk_cd. Each group closes
        ' with a subtotal and a spacer row, and the list ends with the 当期 row from
        ' SetTkRekiColumn.
        Dim currentDate As DateTime
        Dim currentDantaiKmk As T002_knjkmk
        Dim currentDantaiKmkCd As String
        Dim setColumnKaiszndk As Decimal
        Dim currentMainKmkMei As String
        Dim currentDantaiKmkMei As String
        Dim krktMonthGk() As Decimal
        Dim setColumnKrktKssrGk As Decimal
        Dim shoukeiColumnKrktKssr As Decimal
        Dim currentKsGk As Decimal
        Dim shoukeiColumnKsGk As Decimal
        Dim ksktMonthGk() As Decimal
        Dim setColumnKsktKssrGk As Decimal
        Dim shoukeiColumnKsktKssr As Decimal

        ' ロガー用メソッド名
        Dim LM_METHOD_NAME = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' Arrays declared with upper bound 12 hold 13 slots, but only slots 0 to 11 are used, one
        ' per period month in order.
        krktMonthGk = New Decimal(12) {}
        ksktMonthGk = New Decimal(12) {}
        '各月貸借差引額
        Dim monthGk(12) As Decimal
        Dim monthGk_Minus(12) As Decimal
        setColumnKaiszndk = 0
        setColumnKrktKssrGk = 0
        setColumnKsktKssrGk = 0
        currentKsGk = 0
        '小計列の各月金額
        Dim shoukeiColumnMonthGk(12) As Decimal
        shoukeiColumnKrktKssr = 0
        shoukeiColumnKsktKssr = 0
        shoukeiColumnKsGk = 0

        Try
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' oldDantaiKmkCd and oldMainKmkCd remember the last account row, so a repeated Kmk_cd
            ' is recognised as a sub row and the subtotal can carry the main code of the group it
            ' closes.
            currentDantaiKmkCd = ""
            Dim oldDantaiKmkCd As String = ""
            currentMainKmkMei = ""
            Dim oldMainKmkCd As String = ""
            tblGtbtSykeDataList = New List(Of PAB03Data)

            '科目区分別に振り分ける
            Dim knjkmkList00199 As New List(Of T002_knjkmk)
            Dim knjkmkList0023 As New List(Of T002_knjkmk)
            Dim knjkmkList004To010 As New List(Of T002_knjkmk)

            ' Accounts with Kmk_main_cd 001, 002 or 003 go to one list and all others to the
            ' second; tab "1" shows the second list and tab "2" the first, keeping knjkmkList
            ' order within each.
            For i As Integer = 0 To knjkmkList.Count - 1
                '  001/002/003のメイン科目区分の場合
                If "001".Equals(knjkmkList(i).Kmk_main_cd) OrElse "002".Equals(knjkmkList(i).Kmk_main_cd) OrElse "003".Equals(knjkmkList(i).Kmk_main_cd) Then

                    knjkmkList00199.Add(knjkmkList(i))

                Else
                    knjkmkList0023.Add(knjkmkList(i))

                End If
            Next

            '表示対象科目の設定
            If "1".Equals(gamenIniFlg) Then
                For j As Integer = 0 To knjkmkList0023.Count - 1
                    knjkmkList004To010.Add(knjkmkList0023(j))
                Next
            Else
                For j As Integer = 0 To knjkmkList00199.Count - 1
                    knjkmkList004To010.Add(knjkmkList00199(j))
                Next
            End If

            'リストを元にデータリストの追加
            For idx As Integer = 0 To knjkmkList004To010.Count - 1
                ' fskKbn is what FskKbnChecker.Check returns for the account; comparing it with
                ' the account's own Fsk_kbn decides below whether amounts keep or flip their sign
                ' for the subtotal.
                currentDantaiKmk = knjkmkList004To010(idx)
                currentDantaiKmkCd = currentDantaiKmk.Kmk_cd
                currentDantaiKmkMei = currentDantaiKmk.Kmk_mei
                Dim fskKbn As Byte = FskKbnChecker.Check(currentDantaiKmk)

                ' A blank Kmk_sub_cd marks a group header. When the header is not at index 0, the
                ' running subtotal of the previous group is written out, reset and followed by a
                ' spacer row before the new header is added.
                If "".Equals(NXStringUtil.Trim(currentDantaiKmk.Kmk_sub_cd)) Then

                    If idx > 0 Then

                        If currentMainKmkMei.Trim().Length = 2 Then

                            currentMainKmkMei = currentMainKmkMei.Substring(0, 1) & "　" & currentMainKmkMei.Substring(1, 1)

                        End If

                        currentMainKmkMei &= "　計"

                        'リストに小計列データリストを追加
                        SetShoukeiColumn(shoukeiColumnMonthGk, shoukeiColumnKrktKssr, shoukeiColumnKsktKssr, _
                           currentMainKmkMei, shoukeiColumnKsGk, _
                           shoukeiColumnKaiszndk, 1, oldMainKmkCd)

                        ' Only slots 0 to 11 are reset, the ones SetShoukeiColumn reads.
                        For j As Integer = 0 To 11
                            shoukeiColumnMonthGk(j) = 0
                        Next
                        shoukeiColumnKaiszndk = 0
                        shoukeiColumnKrktKssr = 0
                        shoukeiColumnKsktKssr = 0
                        shoukeiColumnKsGk = 0

                        'リストにスペース列データリストを追加
                        SetSpaceColumn()

                    End If

                    '科目区分名の列を追加する
                    SetKmkKbnMeiColumn(currentDantaiKmkMei)
                    ' currentMainKmkMei keeps this header's name until the next header or the end
                    ' of the loop, where it becomes the subtotal label.
                    currentMainKmkMei = currentDantaiKmkMei

                ElseIf "" <> NXStringUtil.Trim(currentDantaiKmkCd) Then

                    '単体科目設定
                    If oldDantaiKmkCd.Equals(NXStringUtil.Trim(currentDantaiKmkCd)) Then
                        '同一科目処理（補助科目）

                        '開始期取得
                        currentDate = khnjhTbl.Kaikkknstr_date.Value

                        ' Sub row: journal lines are matched on Kmk_cd and Hj_kmk_cd, only
                        ' Fti_jh_kbn 1 or 2 count, and each of the 12 slots takes lines whose
                        ' Denp_date month equals the month reached by stepping from
                        ' Kaikkknstr_date. With a period starting in April, slot 0 is April and
                        ' slot 11 is March.
                        For j As Integer = 0 To 11

                            krktMonthGk(j) = swkList.Where(Function(k) k.Krkt_kmk_cd = currentDantaiKmkCd AndAlso k.Krkt_hj_kmk_cd = currentDantaiKmk.Hj_kmk_cd AndAlso k.Denp_date.Month = currentDate.Month AndAlso (k.Fti_jh_kbn = 1 OrElse k.Fti_jh_kbn = 2)).Select(Function(k) k.Krkt_kmk_kngk).Sum()
                            ksktMonthGk(j) = swkList.Where(Function(k) k.Kskt_kmk_cd = currentDantaiKmkCd AndAlso k.Kskt_hj_kmk_cd = currentDantaiKmk.Hj_kmk_cd AndAlso k.Denp_date.Month = currentDate.Month AndAlso (k.Fti_jh_kbn = 1 OrElse k.Fti_jh_kbn = 2)).Select(Function(k) k.Kskt_kmk_kngk).Sum()

                            ' Fsk_kbn 1 gives Krkt minus Kskt and 2 gives Kskt minus Krkt; e.g.
                            ' Krkt 300 and Kskt 100 give 200 or -200.
                            If currentDantaiKmk.Fsk_kbn.Value = 1 Then
                                monthGk(j) = krktMonthGk(j) - ksktMonthGk(j)
                            ElseIf currentDantaiKmk.Fsk_kbn.Value = 2 Then
                                monthGk(j) = ksktMonthGk(j) - krktMonthGk(j)
                            End If

                            ' monthGk_Minus is monthGk with its sign flipped when fskKbn differs
                            ' from Fsk_kbn; e.g. monthGk 200 with fskKbn 1 and Fsk_kbn 2 gives
                            ' -200. SetMeisaiColumn sums this signed copy into ksGk.
                            If fskKbn = currentDantaiKmk.Fsk_kbn Then
                                '同区分の場合
                                monthGk_Minus(j) = monthGk(j)
                            Else '区分が異なる場合
                                monthGk_Minus(j) = -1D * monthGk(j)
                            End If

                            currentDate = currentDate.AddMonths(1)
                        Next j

                        '期間内の借方・貸方金額
                        setColumnKrktKssrGk = swkList.Where(Function(k) k.Krkt_kmk_cd = currentDantaiKmkCd AndAlso k.Krkt_hj_kmk_cd = currentDantaiKmk.Hj_kmk_cd AndAlso k.Denp_date >= khnjhTbl.Kaikkknstr_date AndAlso k.Denp_date <= khnjhTbl.Kaikkknend_date AndAlso (k.Fti_jh_kbn = 3 OrElse k.Fti_jh_kbn = 4)).Select(Function(k) k.Krkt_kmk_kngk).Sum()
                        ' The KrktKssr and KsktKssr totals take only Fti_jh_kbn 3 or 4 lines dated
                        ' from Kaikkknstr_date to Kaikkknend_date inclusive, so they never overlap
                        ' the monthly slots, which take only 1 or 2.
                        setColumnKsktKssrGk = swkList.Where(Function(k) k.Kskt_kmk_cd = currentDantaiKmkCd AndAlso k.Kskt_hj_kmk_cd = currentDantaiKmk.Hj_kmk_cd AndAlso k.Denp_date >= khnjhTbl.Kaikkknstr_date AndAlso k.Denp_date <= khnjhTbl.Kaikkknend_date AndAlso (k.Fti_jh_kbn = 3 OrElse k.Fti_jh_kbn = 4)).Select(Function(k) k.Kskt_kmk_kngk).Sum()

                        '開始期残高設定
                        If currentDantaiKmk.Fsk_kbn.Value = 1 Then
                            ' A sub row takes its opening figure from its own knjkmkList entry:
                            ' Krkt_kaiszndk_kngk for Fsk_kbn 1 and Kskt_kaiszndk_kngk for 2.
                            setColumnKaiszndk = currentDantaiKmk.Krkt_kaiszndk_kngk.Value
                        ElseIf currentDantaiKmk.Fsk_kbn.Value = 2 Then
                            setColumnKaiszndk = currentDantaiKmk.Kskt_kaiszndk_kngk.Value
                        End If

                        'リストに単体科目列データリストを追加
                        SetMeisaiColumn(monthGk, setColumnKrktKssrGk, setColumnKsktKssrGk, _
                            currentDantaiKmkMei, currentDantaiKmk.Fsk_kbn.Value, True, _
                            currentDantaiKmk.Hj_kmk_umu_kbn.ToString(), currentKsGk, _
                            setColumnKaiszndk, monthGk_Minus, fskKbn, currentDantaiKmkCd)

                    Else '異なる科目処理

                        '開始期取得
                        currentDate = khnjhTbl.Kaikkknstr_date.Value

                        '数字列データ設定
                        For j As Integer = 0 To 11
                            ' Main row: same monthly rules as the sub row but matched on Kmk_cd
                            ' alone, so the slots cover the account's lines for every Hj_kmk_cd.
                            krktMonthGk(j) = swkList.Where(Function(k) k.Krkt_kmk_cd = currentDantaiKmkCd AndAlso k.Denp_date.Month = currentDate.Month AndAlso (k.Fti_jh_kbn = 1 OrElse k.Fti_jh_kbn = 2)).Select(Function(k) k.Krkt_kmk_kngk).Sum()
                            ksktMonthGk(j) = swkList.Where(Function(k) k.Kskt_kmk_cd = currentDantaiKmkCd AndAlso k.Denp_date.Month = currentDate.Month AndAlso (k.Fti_jh_kbn = 1 OrElse k.Fti_jh_kbn = 2)).Select(Function(k) k.Kskt_kmk_kngk).Sum()

                            If currentDantaiKmk.Fsk_kbn.Value = 1 Then
                                monthGk(j) = krktMonthGk(j) - ksktMonthGk(j)
                            ElseIf currentDantaiKmk.Fsk_kbn.Value = 2 Then
                                monthGk(j) = ksktMonthGk(j) - krktMonthGk(j)
                            End If

                            If fskKbn = currentDantaiKmk.Fsk_kbn Then
                                '同区分の場合
                                monthGk_Minus(j) = monthGk(j)
                            Else '区分が異なる場合
                                monthGk_Minus(j) = -1D * monthGk(j)
                            End If

                            currentDate = currentDate.AddMonths(1)
                        Next j

                        '期間内の借方・貸方金額
                        setColumnKrktKssrGk = swkList.Where(Function(k) k.Krkt_kmk_cd = currentDantaiKmkCd AndAlso k.Denp_date >= khnjhTbl.Kaikkknstr_date AndAlso k.Denp_date <= khnjhTbl.Kaikkknend_date AndAlso (k.Fti_jh_kbn = 3 OrElse k.Fti_jh_kbn = 4)).Select(Function(k) k.Krkt_kmk_kngk).Sum()
                        ' Same period-total rule as the sub row, again matched on Kmk_cd only.
                        setColumnKsktKssrGk = swkList.Where(Function(k) k.Kskt_kmk_cd = currentDantaiKmkCd AndAlso k.Denp_date >= khnjhTbl.Kaikkknstr_date AndAlso k.Denp_date <= khnjhTbl.Kaikkknend_date AndAlso (k.Fti_jh_kbn = 3 OrElse k.Fti_jh_kbn = 4)).Select(Function(k) k.Kskt_kmk_kngk).Sum()

                        '開始期残高設定
                        If currentDantaiKmk.Fsk_kbn.Value = 1 Then
                            ' The main row's opening figure sums every knjkmkList entry with this
                            ' Kmk_cd, so an account whose entries hold 100 and 50 shows 150;
                            ' entries outside the tab's filtered list are included too.
                            setColumnKaiszndk = knjkmkList.Where(Function(k) k.Kmk_cd = currentDantaiKmkCd).Select(Function(k) k.Krkt_kaiszndk_kngk).Sum()
                        ElseIf currentDantaiKmk.Fsk_kbn.Value = 2 Then
                            setColumnKaiszndk = knjkmkList.Where(Function(k) k.Kmk_cd = currentDantaiKmkCd).Select(Function(k) k.Kskt_kaiszndk_kngk).Sum()
                        End If

                        'リストに単体科目列データリストを追加
                        SetMeisaiColumn(monthGk, setColumnKrktKssrGk, setColumnKsktKssrGk, _
                            currentDantaiKmkMei, currentDantaiKmk.Fsk_kbn.Value, False, _
                            currentDantaiKmk.Hj_kmk_umu_kbn.ToString(), currentKsGk, _
                            setColumnKaiszndk, monthGk_Minus, fskKbn, currentDantaiKmkCd)


                        ' Only main rows feed the group subtotal; sub rows never reach this code,
                        ' and their lines are already inside the main row's Kmk_cd-wide sums.
                        For j As Integer = 0 To 11
                            '小計の月別金額を加算する。
                            shoukeiColumnMonthGk(j) = shoukeiColumnMonthGk(j) + monthGk_Minus(j)
                        Next

                        ' The opening figure enters the subtotal with the same sign rule as the
                        ' months: added when fskKbn equals Fsk_kbn, subtracted otherwise, so 150
                        ' with differing values lowers the subtotal by 150.
                        If fskKbn = currentDantaiKmk.Fsk_kbn Then
                            shoukeiColumnKaiszndk = shoukeiColumnKaiszndk + setColumnKaiszndk
                        Else
                            shoukeiColumnKaiszndk = shoukeiColumnKaiszndk - setColumnKaiszndk
                        End If
                        ' KrktKssr and KsktKssr are summed into the subtotal without any sign
                        ' handling.
                        shoukeiColumnKrktKssr = shoukeiColumnKrktKssr + setColumnKrktKssrGk
                        shoukeiColumnKsktKssr = shoukeiColumnKsktKssr + setColumnKsktKssrGk

                        ' currentKsGk was filled by SetMeisaiColumn through its ByRef ksGk; it is
                        ' added to the group total, then reset so the next main row starts from
                        ' zero.
                        shoukeiColumnKsGk = shoukeiColumnKsGk + currentKsGk
                        currentKsGk = 0

                    End If

                    ' Headers leave these trackers unchanged; oldMainKmkCd is what the next
                    ' subtotal records as its KmkMainCd.
                    oldDantaiKmkCd = currentDantaiKmkCd
                    oldMainKmkCd = currentDantaiKmk.Kmk_main_cd

                End If

            Next idx

            If currentMainKmkMei.Trim().Length = 2 Then

                currentMainKmkMei = currentMainKmkMei.Substring(0, 1) & "　" & currentMainKmkMei.Substring(1, 1)

            End If

            currentMainKmkMei &= "　計"

            'リストに小計列データリストを追加
            SetShoukeiColumn(shoukeiColumnMonthGk, shoukeiColumnKrktKssr, shoukeiColumnKsktKssr, _
               currentMainKmkMei, shoukeiColumnKsGk, _
               shoukeiColumnKaiszndk, 1, oldMainKmkCd)

            'リストにスペース列データリストを追加
            SetSpaceColumn()

            'リストに当期列データリストを追加
            SetTkRekiColumn()

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' 科目区分列データリストを追加する
    ''' </summary>
    Private Sub SetKmkKbnMeiColumn(ByVal kmkMei As String)

        ' ロガー用メソッド名
        Dim LM_METHOD_NAME = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_START", Nothing, Nothing)

            Dim tblGtbtSykeData As New PAB03Data

            tblGtbtSykeData.Kaiszndk = ""
            tblGtbtSykeData.Month1 = ""
            tblGtbtSykeData.Month2 = ""
            tblGtbtSykeData.Month3 = ""
            tblGtbtSykeData.Month4 = ""
            tblGtbtSykeData.Month5 = ""
            tblGtbtSykeData.Month6 = ""
            tblGtbtSykeData.Month7 = ""
            tblGtbtSykeData.Month8 = ""
            tblGtbtSykeData.Month9 = ""
            tblGtbtSykeData.Month10 = ""
            tblGtbtSykeData.Month11 = ""
            tblGtbtSykeData.Month12 = ""
            tblGtbtSykeData.Season1 = ""
            tblGtbtSykeData.Season2 = ""
            tblGtbtSykeData.Season3 = ""
            tblGtbtSykeData.Season4 = ""
            tblGtbtSykeData.RkGk1 = ""
            tblGtbtSykeData.RkGk2 = ""
            tblGtbtSykeData.RkGk3 = ""
            tblGtbtSykeData.KrktKssr = ""
            tblGtbtSykeData.KsktKssr = ""
            tblGtbtSykeData.KsGk = ""

            '科目区分名として出力する
            If kmkMei.Trim().Length = 2 Then
                kmkMei = kmkMei.Substring(0, 1) + "　" + kmkMei.Substring(1, 1)
            End If
            tblGtbtSykeData.KmkMei = "【" + kmkMei + "】"

            tblGtbtSykeData.RowTag = 0

            tblGtbtSykeDataList.Add(tblGtbtSykeData)

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' スペース列データリストを追加する
    ''' </summary>
    Private Sub SetSpaceColumn()

        ' ロガー用メソッド名
        Dim LM_METHOD_NAME = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Adds a blank separator row with every field empty and RowTag 6, a tag LoadRowStyles
        ' leaves at the default style. KmkMainCd and KmkCd stay unset, so SetTkRekiColumn does not
        ' include it.
        Try
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_START", Nothing, Nothing)

            Dim tblGtbtSykeData As New PAB03Data

            tblGtbtSykeData.Kaiszndk = ""
            tblGtbtSykeData.Month1 = ""
            tblGtbtSykeData.Month2 = ""
            tblGtbtSykeData.Month3 = ""
            tblGtbtSykeData.Month4 = ""
            tblGtbtSykeData.Month5 = ""
            tblGtbtSykeData.Month6 = ""
            tblGtbtSykeData.Month7 = ""
            tblGtbtSykeData.Month8 = ""
            tblGtbtSykeData.Month9 = ""
            tblGtbtSykeData.Month10 = ""
            tblGtbtSykeData.Month11 = ""
            tblGtbtSykeData.Month12 = ""
            tblGtbtSykeData.Season1 = ""
            tblGtbtSykeData.Season2 = ""
            tblGtbtSykeData.Season3 = ""
            tblGtbtSykeData.Season4 = ""
            tblGtbtSykeData.RkGk1 = ""
            tblGtbtSykeData.RkGk2 = ""
            tblGtbtSykeData.RkGk3 = ""
            tblGtbtSykeData.KrktKssr = ""
            tblGtbtSykeData.KsktKssr = ""
            tblGtbtSykeData.KsGk = ""
            tblGtbtSykeData.KmkMei = ""
            tblGtbtSykeData.RowTag = 6

            tblGtbtSykeDataList.Add(tblGtbtSykeData)


        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' 単体科目列データリストを追加する
    ''' </summary>
    Private Sub SetMeisaiColumn(ByVal monthGk() As Decimal, ByVal krktKssr As Decimal _
        , ByVal ksktKssr As Decimal, ByVal kmkMei As String, ByVal fskKbn As Integer _
        , ByVal hjkmkKbn As Boolean, ByVal hjkmkUmuKbn As String, ByRef ksGk As Decimal _
        , ByVal kaiszndk As Decimal, ByVal monthGk_Minus() As Decimal, ByVal kmkKbnFskKbn As Integer, ByVal kmkCd As String)

        ' ロガー用メソッド名
        Dim LM_METHOD_NAME = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Adds one account row. Month1 to Month12 show monthGk as given, while the Season, RkGk
        ' and KsGk columns follow the tab rules below, and ksGk is a ByRef accumulator the caller
        ' reads afterwards. hjkmkKbn True marks a sub row (RowTag 4) and zeroes ksGk; otherwise
        ' hjkmkUmuKbn "1" gives RowTag 2 and any other value RowTag 1.
        Try
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_START", Nothing, Nothing)

            Dim tblGtbtSykeData As New PAB03Data

            Dim currentSeasonGk1, currentSeasonGk2, currentSeasonGk3, currentSeasonGk4 As Decimal '各シーズンの貸借差引額
            Dim season_Minus, season_Minus_Zk, season_Minus_Krkt As Decimal
            Dim i As Integer

            'コード
            tblGtbtSykeData.KmkCd = kmkCd

            '項目コードメイン
            tblGtbtSykeData.KmkMainCd = ""

            ' Every amount goes through the same NXNumberFormat pattern; SetTkRekiColumn later
            ' reads these strings back by removing commas and turning △ into a minus sign, so this
            ' format and that parsing must stay in step.
            tblGtbtSykeData.Kaiszndk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kaiszndk)

            tblGtbtSykeData.Month1 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(0))
            tblGtbtSykeData.Month2 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(1))
            tblGtbtSykeData.Month3 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(2))
            tblGtbtSykeData.Month4 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(3))
            tblGtbtSykeData.Month5 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(4))
            tblGtbtSykeData.Month6 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(5))
            tblGtbtSykeData.Month7 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(6))
            tblGtbtSykeData.Month8 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(7))
            tblGtbtSykeData.Month9 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(8))
            tblGtbtSykeData.Month10 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(9))
            tblGtbtSykeData.Month11 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(10))
            tblGtbtSykeData.Month12 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(11))

            ' Tab "2" shows running balances: each Season adds its three months to the previous
            ' Season, starting from kaiszndk, and RkGk1 to RkGk3 repeat Season2 to Season4. E.g.
            ' kaiszndk 1,000 and 10 each month give Season1 1,030, Season2 1,060, Season3 1,090
            ' and Season4 1,120.
            If "2".Equals(gamenIniFlg) Then

                currentSeasonGk1 = monthGk(0) + monthGk(1) + monthGk(2) + kaiszndk
                tblGtbtSykeData.Season1 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", currentSeasonGk1)

                currentSeasonGk2 = monthGk(3) + monthGk(4) + monthGk(5) + currentSeasonGk1
                tblGtbtSykeData.Season2 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", currentSeasonGk2)

                currentSeasonGk3 = monthGk(6) + monthGk(7) + monthGk(8) + currentSeasonGk2
                tblGtbtSykeData.Season3 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", currentSeasonGk3)

                currentSeasonGk4 = monthGk(9) + monthGk(10) + monthGk(11) + currentSeasonGk3
                tblGtbtSykeData.Season4 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", currentSeasonGk4)

                tblGtbtSykeData.RkGk1 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", currentSeasonGk2)
                tblGtbtSykeData.RkGk2 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", currentSeasonGk3)
                tblGtbtSykeData.RkGk3 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", currentSeasonGk4)

                tblGtbtSykeData.KrktKssr = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", krktKssr)
                tblGtbtSykeData.KsktKssr = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", ksktKssr)


                ' ksGk accumulates the sign-adjusted months first, then KrktKssr and KsktKssr
                ' signed by kmkKbnFskKbn, then kaiszndk, added when Fsk_kbn matches kmkKbnFskKbn
                ' and subtracted otherwise.
                For i = 0 To 11
                    ksGk = ksGk + monthGk_Minus(i)
                Next i

                ' The shown KsGk is the row's own balance: Season4 plus KrktKssr minus KsktKssr
                ' for Fsk_kbn 1, or the reverse for 2. Continuing the example with KrktKssr 5,
                ' KsktKssr 2 and Fsk_kbn 1, KsGk is 1,120 + 5 - 2 = 1,123. For other Fsk_kbn
                ' values KsGk stays unset.
                If (1 = fskKbn) Then
                    season_Minus = currentSeasonGk4 + krktKssr - ksktKssr
                    tblGtbtSykeData.KsGk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", season_Minus)
                ElseIf (2 = fskKbn) Then
                    season_Minus = currentSeasonGk4 + ksktKssr - krktKssr
                    tblGtbtSykeData.KsGk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", season_Minus)
                End If

                If (1 = kmkKbnFskKbn) Then
                    ksGk = ksGk + krktKssr - ksktKssr
                ElseIf (2 = kmkKbnFskKbn) Then
                    ksGk = ksGk + ksktKssr - krktKssr
                End If

                If (fskKbn = kmkKbnFskKbn) Then
                    ksGk = ksGk + kaiszndk
                Else
                    ksGk = ksGk - kaiszndk
                End If

            Else
                ' Tab "1" shows movements only: each Season is its own three months, RkGk1 to
                ' RkGk3 are cumulative Season sums, and kaiszndk is left out. With 10 each month,
                ' every Season is 30, RkGk1 60, RkGk2 90 and RkGk3 120.
                currentSeasonGk1 = monthGk(0) + monthGk(1) + monthGk(2)
                tblGtbtSykeData.Season1 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", currentSeasonGk1)

                currentSeasonGk2 = monthGk(3) + monthGk(4) + monthGk(5)
                tblGtbtSykeData.Season2 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", currentSeasonGk2)

                currentSeasonGk3 = monthGk(6) + monthGk(7) + monthGk(8)
                tblGtbtSykeData.Season3 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", currentSeasonGk3)

                currentSeasonGk4 = monthGk(9) + monthGk(10) + monthGk(11)
                tblGtbtSykeData.Season4 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", currentSeasonGk4)

                season_Minus_Zk = currentSeasonGk1 + currentSeasonGk2
                tblGtbtSykeData.RkGk1 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", season_Minus_Zk)

                season_Minus_Zk = currentSeasonGk1 + currentSeasonGk2 + currentSeasonGk3
                tblGtbtSykeData.RkGk2 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", season_Minus_Zk)

                season_Minus_Zk = currentSeasonGk1 + currentSeasonGk2 + currentSeasonGk3 + currentSeasonGk4
                tblGtbtSykeData.RkGk3 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", season_Minus_Zk)

                tblGtbtSykeData.KrktKssr = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", krktKssr)
                tblGtbtSykeData.KsktKssr = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", ksktKssr)


                ' Same accumulation as on tab "2", but without the kaiszndk step.
                For i = 0 To 11
                    ksGk = ksGk + monthGk_Minus(i)
                Next i

                ' KsGk here is the twelve months plus KrktKssr minus KsktKssr, reversed for
                ' Fsk_kbn 2; e.g. 120 + 5 - 2 = 123 for Fsk_kbn 1.
                If (1 = fskKbn) Then
                    season_Minus_Krkt = currentSeasonGk1 + currentSeasonGk2 + currentSeasonGk3 + currentSeasonGk4 + krktKssr - ksktKssr
                    tblGtbtSykeData.KsGk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", season_Minus_Krkt)
                ElseIf (2 = fskKbn) Then
                    season_Minus_Krkt = currentSeasonGk1 + currentSeasonGk2 + currentSeasonGk3 + currentSeasonGk4 + ksktKssr - krktKssr
                    tblGtbtSykeData.KsGk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", season_Minus_Krkt)
                End If

                If (1 = kmkKbnFskKbn) Then
                    ksGk = ksGk + krktKssr - ksktKssr
                ElseIf (2 = kmkKbnFskKbn) Then
                    ksGk = ksGk + ksktKssr - krktKssr
                End If
            End If

            '表示の科目の名前
            tblGtbtSykeData.KmkMei = kmkMei

            '補助科目ストーク
            If (hjkmkKbn) Then
                ' Zeroing ksGk keeps a sub row's amount out of the next main row's currentKsGk,
                ' since the caller's sub-row branch does not reset it.
                tblGtbtSykeData.RowTag = 4
                ksGk = 0
            Else
                '補助科目有無区分別の設定
                If ("1".Equals(hjkmkUmuKbn)) Then
                    ' RowTag 2 gets the RowCellStyleMainKmk style in LoadRowStyles; RowTag 1 keeps
                    ' the default.
                    tblGtbtSykeData.RowTag = 2
                Else
                    tblGtbtSykeData.RowTag = 1
                End If
            End If

            tblGtbtSykeDataList.Add(tblGtbtSykeData)

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' 小計列データリストを追加する
    ''' </summary>
    Private Sub SetShoukeiColumn(ByVal monthGk() As Decimal, ByVal krktKssr As Decimal, _
        ByVal ksktKssr As Decimal, ByVal kmkMei As String, _
        ByRef ksGkSk As Decimal, ByVal kaiszndkSk As Decimal, _
        ByVal syoriKbn As Integer, ByVal kmkMainCd As String)

        ' ロガー用メソッド名
        Dim LM_METHOD_NAME = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Adds a group subtotal row from totals the caller accumulated. Seasons and RkGk follow
        ' the same tab rules as SetMeisaiColumn, with kaiszndkSk as the starting figure on tab
        ' "2", but KsGk is not recomputed: it shows ksGkSk as summed from the main rows. KmkMainCd
        ' is set to the group's main code, which SetTkRekiColumn uses to pick rows.
        Try
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_START", Nothing, Nothing)

            Dim tblGtbtSykeData As New PAB03Data

            Dim currentSeasonGk1, currentSeasonGk2, currentSeasonGk3, currentSeasonGk4 As Decimal '各シーズンの貸借差引額
            Dim season_Minus As Decimal

            '項目コードメイン
            tblGtbtSykeData.KmkMainCd = kmkMainCd
            'コード
            tblGtbtSykeData.KmkCd = ""

            tblGtbtSykeData.Kaiszndk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kaiszndkSk)

            tblGtbtSykeData.Month1 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(0))
            tblGtbtSykeData.Month2 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(1))
            tblGtbtSykeData.Month3 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(2))
            tblGtbtSykeData.Month4 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(3))
            tblGtbtSykeData.Month5 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(4))
            tblGtbtSykeData.Month6 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(5))
            tblGtbtSykeData.Month7 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(6))
            tblGtbtSykeData.Month8 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(7))
            tblGtbtSykeData.Month9 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(8))
            tblGtbtSykeData.Month10 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(9))
            tblGtbtSykeData.Month11 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(10))
            tblGtbtSykeData.Month12 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", monthGk(11))

            If "2".Equals(gamenIniFlg) Then

                currentSeasonGk1 = monthGk(0) + monthGk(1) + monthGk(2) + kaiszndkSk
                tblGtbtSykeData.Season1 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", currentSeasonGk1)

                currentSeasonGk2 = monthGk(3) + monthGk(4) + monthGk(5) + currentSeasonGk1
                tblGtbtSykeData.Season2 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", currentSeasonGk2)

                currentSeasonGk3 = monthGk(6) + monthGk(7) + monthGk(8) + currentSeasonGk2
                tblGtbtSykeData.Season3 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", currentSeasonGk3)

                currentSeasonGk4 = monthGk(9) + monthGk(10) + monthGk(11) + currentSeasonGk3
                tblGtbtSykeData.Season4 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", currentSeasonGk4)

                tblGtbtSykeData.RkGk1 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", currentSeasonGk2)
                tblGtbtSykeData.RkGk2 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", currentSeasonGk3)
                tblGtbtSykeData.RkGk3 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", currentSeasonGk4)

                tblGtbtSykeData.KrktKssr = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", krktKssr)
                tblGtbtSykeData.KsktKssr = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", ksktKssr)

                ' ksGkSk is shown as passed; it is ByRef, but this method never changes it.
                tblGtbtSykeData.KsGk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", ksGkSk)
            Else
                currentSeasonGk1 = monthGk(0) + monthGk(1) + monthGk(2)
                tblGtbtSykeData.Season1 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", currentSeasonGk1)

                currentSeasonGk2 = monthGk(3) + monthGk(4) + monthGk(5)
                tblGtbtSykeData.Season2 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", currentSeasonGk2)

                currentSeasonGk3 = monthGk(6) + monthGk(7) + monthGk(8)
                tblGtbtSykeData.Season3 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", currentSeasonGk3)

                currentSeasonGk4 = monthGk(9) + monthGk(10) + monthGk(11)
                tblGtbtSykeData.Season4 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", currentSeasonGk4)

                season_Minus = currentSeasonGk1 + currentSeasonGk2
                tblGtbtSykeData.RkGk1 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", season_Minus)

                season_Minus = currentSeasonGk1 + currentSeasonGk2 + currentSeasonGk3
                tblGtbtSykeData.RkGk2 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", season_Minus)

                season_Minus = currentSeasonGk1 + currentSeasonGk2 + currentSeasonGk3 + currentSeasonGk4
                tblGtbtSykeData.RkGk3 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", season_Minus)

                tblGtbtSykeData.KrktKssr = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", krktKssr)
                tblGtbtSykeData.KsktKssr = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", ksktKssr)

                tblGtbtSykeData.KsGk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", ksGkSk)

            End If

            '表示の科目の名前
            tblGtbtSykeData.KmkMei = kmkMei

            ' 処理区分により、行の種類を設定する
            If syoriKbn = 1 Then
                ' syoriKbn 1 gives RowTag 5, which LoadRowStyles styles as RowCellStyle2 with cell
                ' 0 right-aligned; every call in this class passes 1.
                tblGtbtSykeData.RowTag = 5
            Else
                tblGtbtSykeData.RowTag = 7
            End If

            tblGtbtSykeDataList.Add(tblGtbtSykeData)


        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' 当期列データリストを追加する
    ''' </summary>
    Private Sub SetTkRekiColumn()

        ' Adds the 当期 row by reading back formatted strings already in tblGtbtSykeDataList: rows
        ' whose KmkMainCd is 001, 004, 005 or 006 are added, rows with 002, 007, 008, 009 or 010,
        ' or with KmkCd 300, are subtracted, and all other rows are ignored. Only subtotal rows
        ' carry a nonblank KmkMainCd, and account rows have it empty, so account rows count only
        ' through KmkCd 300.
        Dim ksGkKei As Decimal
        Dim rkGk1Kei As Decimal
        Dim rkGk2Kei As Decimal
        Dim rkGk3Kei As Decimal
        Dim season1Kei As Decimal
        Dim season2Kei As Decimal
        Dim season3Kei As Decimal
        Dim season4Kei As Decimal

        ' ロガー用メソッド名
        Dim LM_METHOD_NAME = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' kei holds the Month1 to Month12 totals in slots 0 to 11; the Season, RkGk and KsGk
        ' totals start at the Decimal default of 0.
        Dim kei(12) As Decimal

        Try
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_START", Nothing, Nothing)

            Dim tblGtbtSykeData As New PAB03Data
            ' Kaiszndk, KrktKssr and KsktKssr stay empty on this row, and RowTag 5 gives it the
            ' same style as a subtotal.
            tblGtbtSykeData.Kaiszndk = ""
            tblGtbtSykeData.KrktKssr = ""
            tblGtbtSykeData.KsktKssr = ""
            tblGtbtSykeData.KmkMei = "当　期　利　益"
            tblGtbtSykeData.RowTag = 5

            For intIndex As Integer = 0 To tblGtbtSykeDataList.Count - 1
                Dim dataTemp As PAB03Data = tblGtbtSykeDataList(intIndex)
                ' Each string is parsed by removing commas and replacing △ with a minus sign. E.g.
                ' a 004 subtotal with Month1 1,000 and a 007 subtotal with Month1 △200 give kei(0)
                ' = 1000 - (-200) = 1,200. On tab "2", 001 groups add, 002 groups subtract and 003
                ' groups are ignored.
                If ("001".Equals(dataTemp.KmkMainCd) OrElse "004".Equals(dataTemp.KmkMainCd) OrElse "005".Equals(dataTemp.KmkMainCd) OrElse "006".Equals(dataTemp.KmkMainCd)) Then
                    kei(0) += CType(dataTemp.Month1.Replace(",", "").Replace("△", "-"), Decimal)
                    kei(1) += CType(dataTemp.Month2.Replace(",", "").Replace("△", "-"), Decimal)
                    kei(2) += CType(dataTemp.Month3.Replace(",", "").Replace("△", "-"), Decimal)
                    kei(3) += CType(dataTemp.Month4.Replace(",", "").Replace("△", "-"), Decimal)
                    kei(4) += CType(dataTemp.Month5.Replace(",", "").Replace("△", "-"), Decimal)
                    kei(5) += CType(dataTemp.Month6.Replace(",", "").Replace("△", "-"), Decimal)
                    kei(6) += CType(dataTemp.Month7.Replace(",", "").Replace("△", "-"), Decimal)
                    kei(7) += CType(dataTemp.Month8.Replace(",", "").Replace("△", "-"), Decimal)
                    kei(8) += CType(dataTemp.Month9.Replace(",", "").Replace("△", "-"), Decimal)
                    kei(9) += CType(dataTemp.Month10.Replace(",", "").Replace("△", "-"), Decimal)
                    kei(10) += CType(dataTemp.Month11.Replace(",", "").Replace("△", "-"), Decimal)
                    kei(11) += CType(dataTemp.Month12.Replace(",", "").Replace("△", "-"), Decimal)
                    season1Kei += CType(dataTemp.Season1.Replace(",", "").Replace("△", "-"), Decimal)
                    season2Kei += CType(dataTemp.Season2.Replace(",", "").Replace("△", "-"), Decimal)
                    season3Kei += CType(dataTemp.Season3.Replace(",", "").Replace("△", "-"), Decimal)
                    season4Kei += CType(dataTemp.Season4.Replace(",", "").Replace("△", "-"), Decimal)
                    rkGk1Kei += CType(dataTemp.RkGk1.Replace(",", "").Replace("△", "-"), Decimal)
                    rkGk2Kei += CType(dataTemp.RkGk2.Replace(",", "").Replace("△", "-"), Decimal)
                    rkGk3Kei += CType(dataTemp.RkGk3.Replace(",", "").Replace("△", "-"), Decimal)
                    ksGkKei += CType(dataTemp.KsGk.Replace(",", "").Replace("△", "-"), Decimal)
                ElseIf ("002".Equals(dataTemp.KmkMainCd) OrElse "007".Equals(dataTemp.KmkMainCd) OrElse "008".Equals(dataTemp.KmkMainCd) OrElse "009".Equals(dataTemp.KmkMainCd) OrElse "010".Equals(dataTemp.KmkMainCd) OrElse "300".Equals(dataTemp.KmkCd)) Then
                    kei(0) -= CType(dataTemp.Month1.Replace(",", "").Replace("△", "-"), Decimal)
                    kei(1) -= CType(dataTemp.Month2.Replace(",", "").Replace("△", "-"), Decimal)
                    kei(2) -= CType(dataTemp.Month3.Replace(",", "").Replace("△", "-"), Decimal)
                    kei(3) -= CType(dataTemp.Month4.Replace(",", "").Replace("△", "-"), Decimal)
                    kei(4) -= CType(dataTemp.Month5.Replace(",", "").Replace("△", "-"), Decimal)
                    kei(5) -= CType(dataTemp.Month6.Replace(",", "").Replace("△", "-"), Decimal)
                    kei(6) -= CType(dataTemp.Month7.Replace(",", "").Replace("△", "-"), Decimal)
                    kei(7) -= CType(dataTemp.Month8.Replace(",", "").Replace("△", "-"), Decimal)
                    kei(8) -= CType(dataTemp.Month9.Replace(",", "").Replace("△", "-"), Decimal)
                    kei(9) -= CType(dataTemp.Month10.Replace(",", "").Replace("△", "-"), Decimal)
                    kei(10) -= CType(dataTemp.Month11.Replace(",", "").Replace("△", "-"), Decimal)
                    kei(11) -= CType(dataTemp.Month12.Replace(",", "").Replace("△", "-"), Decimal)
                    season1Kei -= CType(dataTemp.Season1.Replace(",", "").Replace("△", "-"), Decimal)
                    season2Kei -= CType(dataTemp.Season2.Replace(",", "").Replace("△", "-"), Decimal)
                    season3Kei -= CType(dataTemp.Season3.Replace(",", "").Replace("△", "-"), Decimal)
                    season4Kei -= CType(dataTemp.Season4.Replace(",", "").Replace("△", "-"), Decimal)
                    rkGk1Kei -= CType(dataTemp.RkGk1.Replace(",", "").Replace("△", "-"), Decimal)
                    rkGk2Kei -= CType(dataTemp.RkGk2.Replace(",", "").Replace("△", "-"), Decimal)
                    rkGk3Kei -= CType(dataTemp.RkGk3.Replace(",", "").Replace("△", "-"), Decimal)
                    ksGkKei -= CType(dataTemp.KsGk.Replace(",", "").Replace("△", "-"), Decimal)
                End If
            Next intIndex
            tblGtbtSykeData.Month1 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kei(0))
            tblGtbtSykeData.Month2 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kei(1))
            tblGtbtSykeData.Month3 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kei(2))
            tblGtbtSykeData.Month4 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kei(3))
            tblGtbtSykeData.Month5 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kei(4))
            tblGtbtSykeData.Month6 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kei(5))
            tblGtbtSykeData.Month7 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kei(6))
            tblGtbtSykeData.Month8 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kei(7))
            tblGtbtSykeData.Month9 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kei(8))
            tblGtbtSykeData.Month10 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kei(9))
            tblGtbtSykeData.Month11 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kei(10))
            tblGtbtSykeData.Month12 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kei(11))
            tblGtbtSykeData.Season1 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", season1Kei)
            tblGtbtSykeData.Season2 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", season2Kei)
            tblGtbtSykeData.Season3 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", season3Kei)
            tblGtbtSykeData.Season4 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", season4Kei)
            tblGtbtSykeData.RkGk1 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", rkGk1Kei)
            tblGtbtSykeData.RkGk2 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", rkGk2Kei)
            tblGtbtSykeData.RkGk3 = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", rkGk3Kei)
            tblGtbtSykeData.KsGk = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", ksGkKei)
            ' Appended after the final spacer, so it is the bottom row of the table.
            tblGtbtSykeDataList.Add(tblGtbtSykeData)

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

#End Region

#Region "月別推移表の更新"

    ''' <summary>
    ''' 月別推移表の更新
    ''' </summary>
    Private Sub DisplayTblGtbtSykeList()

        ' Fills the active grid from tblGtbtSykeDataList, then in order trims columns with
        ' SelectColumn, removes RowTag 4 rows with ChangHjkmkDisplay, labels the month headers
        ' from the period start and rescales fonts for the screen DPI. Only the grid of the
        ' current tab is refilled; the other keeps its last contents.
        Dim tmplateColIndex As Integer
        Dim currentDate As DateTime

        '利益剰余金変動表
        Dim row As Row

        ' ロガー用メソッド名
        Dim LM_METHOD_NAME = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim targetList As GrapeCity.Win.MultiRow.GcMultiRow

        ' ユーザー設定を取得する
        Dim userXml As UserXmlList = BRAUserXml.GetUserXml()

        Try
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_START", Nothing, Nothing)

            '行数はtblGtbtSykeDataListの件数となる
            If "2".Equals(gamenIniFlg) Then
                ' The grid gets a new TmpTblGtbtSykeList and its rows are cleared, then RowCount
                ' gives one grid row per list entry, so row i is filled from list item i.
                tblTaisyakuList.Template = New TmpTblGtbtSykeList
                tblTaisyakuList.Rows.Clear()
                tblTaisyakuList.RowCount = tblGtbtSykeDataList.Count
            Else
                tblSonekiList.Template = New TmpTblGtbtSykeList
                tblSonekiList.Rows.Clear()
                tblSonekiList.RowCount = tblGtbtSykeDataList.Count
            End If

            'フォントサイズの設定
            Dim fontSize As Double = 11.25
            ' The grid font is 11.25, or 14.25 with the user's large-font setting, before the DPI
            ' scaling below.
            If userXml.UseLargeFont Then
                fontSize = 14.25
            End If

            For i As Integer = 0 To tblGtbtSykeDataList.Count - 1

                If "2".Equals(gamenIniFlg) Then
                    row = tblTaisyakuList.Rows(i)
                Else
                    row = tblSonekiList.Rows(i)
                End If

                Dim tblData As PAB03Data = tblGtbtSykeDataList.Item(i)

                '値を取り出しセットする
                If tblData.Kaiszndk Is Nothing Then
                    ' Unset fields become empty strings, so every cell Value is non-null for the
                    ' ToString calls in the print handler.
                    row.Cells("LbcKaiszndk").Value = String.Empty
                Else
                    row.Cells("LbcKaiszndk").Value = tblData.Kaiszndk
                End If

                If tblData.Month1 Is Nothing Then
                    row.Cells("LbcMonth1").Value = String.Empty
                Else
                    row.Cells("LbcMonth1").Value = tblData.Month1
                End If

                If tblData.Month2 Is Nothing Then
                    row.Cells("LbcMonth2").Value = String.Empty
                Else
                    row.Cells("LbcMonth2").Value = tblData.Month2
                End If

                If tblData.Month3 Is Nothing Then
                    row.Cells("LbcMonth3").Value = String.Empty
                Else
                    row.Cells("LbcMonth3").Value = tblData.Month3
                End If

                If tblData.Month4 Is Nothing Then
                    row.Cells("LbcMonth4").Value = String.Empty
                Else
                    row.Cells("LbcMonth4").Value = tblData.Month4
                End If

                If tblData.Month5 Is Nothing Then
                    row.Cells("LbcMonth5").Value = String.Empty
                Else
                    row.Cells("LbcMonth5").Value = tblData.Month5
                End If

                If tblData.Month6 Is Nothing Then
                    row.Cells("LbcMonth6").Value = String.Empty
                Else
                    row.Cells("LbcMonth6").Value = tblData.Month6
                End If

                If tblData.Month7 Is Nothing Then
                    row.Cells("LbcMonth7").Value = String.Empty
                Else
                    row.Cells("LbcMonth7").Value = tblData.Month7
                End If

                If tblData.Month8 Is Nothing Then
                    row.Cells("LbcMonth8").Value = String.Empty
                Else
                    row.Cells("LbcMonth8").Value = tblData.Month8
                End If

                If tblData.Month9 Is Nothing Then
                    row.Cells("LbcMonth9").Value = String.Empty
                Else
                    row.Cells("LbcMonth9").Value = tblData.Month9
                End If

                If tblData.Month10 Is Nothing Then
                    row.Cells("LbcMonth10").Value = String.Empty
                Else
                    row.Cells("LbcMonth10").Value = tblData.Month10
                End If

                If tblData.Month11 Is Nothing Then
                    row.Cells("LbcMonth11").Value = String.Empty
                Else
                    row.Cells("LbcMonth11").Value = tblData.Month11
                End If

                If tblData.Month12 Is Nothing Then
                    row.Cells("LbcMonth12").Value = String.Empty
                Else
                    row.Cells("LbcMonth12").Value = tblData.Month12
                End If

                If tblData.Season1 Is Nothing Then
                    row.Cells("LbcSeason1").Value = String.Empty
                Else
                    row.Cells("LbcSeason1").Value = tblData.Season1
                End If

                If tblData.Season2 Is Nothing Then
                    row.Cells("LbcSeason2").Value = String.Empty
                Else
                    row.Cells("LbcSeason2").Value = tblData.Season2
                End If

                If tblData.Season3 Is Nothing Then
                    row.Cells("LbcSeason3").Value = String.Empty
                Else
                    row.Cells("LbcSeason3").Value = tblData.Season3
                End If

                If tblData.Season4 Is Nothing Then
                    row.Cells("LbcSeason4").Value = String.Empty
                Else
                    row.Cells("LbcSeason4").Value = tblData.Season4
                End If

                If tblData.RkGk1 Is Nothing Then
                    row.Cells("LbcRkGk1").Value = String.Empty
                Else
                    row.Cells("LbcRkGk1").Value = tblData.RkGk1
                End If

                If tblData.RkGk2 Is Nothing Then
                    row.Cells("LbcRkGk2").Value = String.Empty
                Else
                    row.Cells("LbcRkGk2").Value = tblData.RkGk2
                End If

                If tblData.RkGk3 Is Nothing Then
                    row.Cells("LbcRkGk3").Value = String.Empty
                Else
                    row.Cells("LbcRkGk3").Value = tblData.RkGk3
                End If

                If tblData.KrktKssr Is Nothing Then
                    row.Cells("LbcKrktKssr").Value = String.Empty
                Else
                    row.Cells("LbcKrktKssr").Value = tblData.KrktKssr
                End If

                If tblData.KsktKssr Is Nothing Then
                    row.Cells("LbcKsktKssr").Value = String.Empty
                Else
                    row.Cells("LbcKsktKssr").Value = tblData.KsktKssr
                End If

                If tblData.KsGk Is Nothing Then
                    row.Cells("LbcKsGk").Value = String.Empty
                Else
                    row.Cells("LbcKsGk").Value = tblData.KsGk
                End If

                If tblData.KmkMei Is Nothing Then
                    row.Cells("LbcKmkMei").Value = String.Empty
                Else
                    ' RowTag 4 names get a leading full-width space so sub rows appear indented
                    ' under their main row.
                    If tblData.RowTag = 4 Then
                        row.Cells("LbcKmkMei").Value = "　" & tblData.KmkMei '補助科目行の場合、前に全角スペースを空ける
                    Else
                        row.Cells("LbcKmkMei").Value = tblData.KmkMei
                    End If
                End If

                ' Tag holds RowTag; SelectColumn, LoadRowStyles, ChangHjkmkDisplay and the print
                ' handler all parse it back to a number.
                row.Tag = tblData.RowTag

            Next i

            ' SelectColumn must run before ChangHjkmkDisplay: it carries every row's Tag across
            ' the template change, and ChangHjkmkDisplay then removes rows by those tags.
            SelectColumn()

            ' 補助科目表示コンボボックスの値により対応のフィルド表示
            ChangHjkmkDisplay()

            '列ヘッダーの月名の設定
            currentDate = khnjhTbl.Kaikkknstr_date.Value

            If "1".Equals(gamenIniFlg) Then
                targetList = tblSonekiList
            Else
                targetList = tblTaisyakuList
            End If
            '開始列の設定
            If "2".Equals(gamenIniFlg) Then
                ' Header labelling starts at template column 1, or at 2 on tab "2" when the first
                ' block is shown, leaving one more leading cell in that case.
                If selectIndex = 0 OrElse selectIndex = 4 OrElse selectIndex = 6 Then
                    tmplateColIndex = 2
                Else
                    tmplateColIndex = 1
                End If
            Else
                tmplateColIndex = 1
            End If

            ' Each shown block writes three month names and moves the column index past its extra
            ' cells (4 after the first block, 5 after the second and third); a hidden block only
            ' moves the date on three months so later labels still match the period. E.g. a period
            ' starting in April with selectIndex 1 on tab "1" puts the July, August and September
            ' titles in columns 1 to 3.
            If selectIndex = 0 OrElse selectIndex = 4 OrElse selectIndex = 6 Then
                For monthIndex1 As Integer = tmplateColIndex To tmplateColIndex + 2
                    ' tblGtbtSykeTitle is indexed by month number 1 to 12; slot 0 is never used
                    ' here.
                    targetList.ColumnHeaders.First().Cells(monthIndex1).Value = tblGtbtSykeTitle(currentDate.Month)
                    currentDate = currentDate.AddMonths(1)
                Next monthIndex1
                tmplateColIndex = tmplateColIndex + 4
            Else
                currentDate = currentDate.AddMonths(3)
            End If

            If selectIndex = 1 OrElse selectIndex = 4 OrElse selectIndex = 6 Then
                For monthIndex2 As Integer = tmplateColIndex To tmplateColIndex + 2
                    targetList.ColumnHeaders.First().Cells(monthIndex2).Value = tblGtbtSykeTitle(currentDate.Month)
                    currentDate = currentDate.AddMonths(1)
                Next monthIndex2
                tmplateColIndex = tmplateColIndex + 5
            Else
                currentDate = currentDate.AddMonths(3)
            End If

            If selectIndex = 2 OrElse selectIndex = 5 OrElse selectIndex = 6 Then
                For monthIndex3 As Integer = tmplateColIndex To tmplateColIndex + 2
                    targetList.ColumnHeaders.First().Cells(monthIndex3).Value = tblGtbtSykeTitle(currentDate.Month)
                    currentDate = currentDate.AddMonths(1)
                Next monthIndex3
                tmplateColIndex = tmplateColIndex + 5
            Else
                currentDate = currentDate.AddMonths(3)
            End If

            If selectIndex = 3 OrElse selectIndex = 5 OrElse selectIndex = 6 Then
                For monthIndex4 As Integer = tmplateColIndex To tmplateColIndex + 2
                    targetList.ColumnHeaders.First().Cells(monthIndex4).Value = tblGtbtSykeTitle(currentDate.Month)
                    currentDate = currentDate.AddMonths(1)
                Next monthIndex4
            End If

            ' Column widths are fitted to content only for single-block views (0 to 3); 4, 5 and 6
            ' keep the template widths, the same rule CB02Form_Shown applies.
            If selectIndex <> 6 AndAlso selectIndex <> 4 AndAlso selectIndex <> 5 Then

                ' マルチロー列幅フィットを設定する
                BRACommonPlayer.ResizeMultiRow(tblSonekiList)
                BRACommonPlayer.ResizeMultiRow(tblTaisyakuList)

            End If


            ' Sizes are multiplied by 96 / DpiX, so at 96 DPI 11.25 stays 11.25 and at 120 DPI it
            ' becomes 11.25 * 96 / 120 = 9.
            Dim dpiX As Single
            Using g As Graphics = Me.CreateGraphics()
                dpiX = g.DpiX
            End Using

            '行数の設定及び制御を行う
            If "2".Equals(gamenIniFlg) Then
                tblTaisyakuList.Focus()
                ' Every named cell style of the active grid gets the scaled size in Regular style,
                ' replacing whatever style the template set.
                For Each namedCellStyle As GrapeCity.Win.MultiRow.CellStyle In tblTaisyakuList.NamedCellStyles.Values
                    namedCellStyle.Font = New Font(namedCellStyle.Font.FontFamily,
                        CSng((fontSize * 96) / dpiX), _
                        FontStyle.Regular)
                Next
            Else
                tblSonekiList.Focus()
                For Each namedCellStyle As GrapeCity.Win.MultiRow.CellStyle In tblSonekiList.NamedCellStyles.Values
                    namedCellStyle.Font = New Font(namedCellStyle.Font.FontFamily,
                            CSng((fontSize * 96) / dpiX), _
                            FontStyle.Regular)

                Next
            End If


            '期間フォントのセットを行う
            TxtStkk.Font = New Font(TxtStkk.Font.FontFamily,
                    CSng((9.75 * 96) / dpiX), _
                    TxtStkk.Font.Style)

            '補助科目表示フォントのセットを行う
            CmbHjkmkHyoji.Font = New Font(CmbHjkmkHyoji.Font.FontFamily,
                    CSng((9.75 * 96) / dpiX), _
                    CmbHjkmkHyoji.Font.Style)

            ' The term box and combo use 9.75 and the tab control 9, scaled the same way; these
            ' sizes ignore the large-font setting.
            TabCtrlSekiTsKmk.Font = New Font(TabCtrlSekiTsKmk.Font.FontFamily,
                (9 * 96) / dpiX, _
                TabCtrlSekiTsKmk.Font.Style)

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 列の選択
    ''' </summary>
    Private Sub SelectColumn()

        ' Trims a new TmpTblGtbtSykeList to the columns for selectIndex and installs it on the
        ' active grid, keeping row tags and, where possible, the current cell. Because templates
        ' here is a local array, templates(selectIndex) is Nothing on each call and the template
        ' is rebuilt every time.
        Dim currentPosition As GrapeCity.Win.MultiRow.CellPosition

        ' ロガー用メソッド名
        Dim LM_METHOD_NAME = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim templates(6) As Template

        Try
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_START", Nothing, Nothing)

            If "1".Equals(gamenIniFlg) Then
                currentPosition = tblSonekiList.CurrentCellPosition
            Else
                currentPosition = tblTaisyakuList.CurrentCellPosition
            End If

            If templates(selectIndex) Is Nothing Then

                templates(selectIndex) = New TmpTblGtbtSykeList
                Dim templateColCnt As Integer
                templateColCnt = templates(selectIndex).Row.Cells.Count

                Dim monthcount As Integer = 0
                Dim seasoncount As Integer = 0
                ' monthcount cells are cut from the end of the header and row, and seasoncount
                ' cells from index 1. For 0 the end cut is the header cell count minus 6, with one
                ' leading cell on tab "1"; 1 cuts 13 and 5, 2 cuts 8 and 10, 3 cuts 3 and 15, 4
                ' cuts 13 from the end plus one leading cell on tab "1", and 5 cuts 3 and 10.
                If selectIndex = 0 Then
                    If "1".Equals(gamenIniFlg) Then
                        seasoncount = 1
                    End If

                    monthcount = templates(selectIndex).ColumnHeaders(0).Cells.Count - 6
                ElseIf selectIndex = 1 Then
                    monthcount = 13
                    seasoncount = 5
                ElseIf selectIndex = 2 Then
                    monthcount = 8
                    seasoncount = 10
                ElseIf selectIndex = 3 Then
                    monthcount = 3
                    seasoncount = 15
                ElseIf selectIndex = 4 Then
                    If "1".Equals(gamenIniFlg) Then
                        seasoncount = 1
                    End If
                    monthcount = 13
                ElseIf selectIndex = 5 Then
                    monthcount = 3
                    seasoncount = 10
                ElseIf selectIndex = 6 Then
                    If "1".Equals(gamenIniFlg) Then
                        seasoncount = 1
                    End If

                End If

                ' selectIndex 6 on tab "2" keeps the full template; 6 on tab "1" only removes the
                ' one leading cell.
                If selectIndex <> 6 OrElse "1".Equals(gamenIniFlg) Then
                    If selectIndex <> 6 Then
                        '要素の個数を減らす
                        templates(selectIndex).ColumnHeaders(0).Cells.Remove(templates(selectIndex).ColumnHeaders(0).Cells.Count - monthcount, monthcount)
                        templates(selectIndex).Row.Cells.Remove(templates(selectIndex).Row.Cells.Count - monthcount, monthcount)
                    End If

                    templates(selectIndex).ColumnHeaders(0).Cells.Remove(1, seasoncount)
                    templates(selectIndex).Row.Cells.Remove(1, seasoncount)

                    '列ロケーションなどをセットする
                    For i As Integer = 1 To templates(selectIndex).ColumnHeaders(0).Cells.Count - 1
                        ' After removal, cells are placed left to right, each at the previous
                        ' cell's X plus its width while keeping the row cell's Y, so no gaps
                        ' remain; e.g. with cell 0 at X 0 and width 200, cell 1 moves to X 200.
                        Dim colH = templates(selectIndex).ColumnHeaders(0).Cells(i)
                        Dim colHeaderTmp = templates(selectIndex).ColumnHeaders(0).Cells(i - 1).Location
                        colH.Location = New Point(colHeaderTmp.X + templates(selectIndex).ColumnHeaders(0).Cells(i - 1).Width, templates(selectIndex).Row.Cells(i).Location.Y)

                        '明細
                        Dim com = templates(selectIndex).Row.Cells(i)
                        Dim comTmp = templates(selectIndex).Row.Cells(i - 1).Location
                        com.Location = New Point(comTmp.X + templates(selectIndex).Row.Cells(i - 1).Width, templates(selectIndex).Row.Cells(i).Location.Y)
                    Next i

                    ' The template width shrinks by (monthcount + seasoncount) times the width of
                    ' the current cell 1; e.g. 13 + 5 removed cells with width 80 take off 1,440.
                    templates(selectIndex).Width = templates(selectIndex).Width - ((monthcount + seasoncount) * templates(selectIndex).Row.Cells(1).Width)
                End If
            End If

            'tag情報を、後にも利用する
            Dim objTags As Integer()
            Dim dataGridView As GrapeCity.Win.MultiRow.GcMultiRow

            If "1".Equals(gamenIniFlg) Then
                dataGridView = tblSonekiList
            Else
                dataGridView = tblTaisyakuList
            End If

            ' Tags are copied out before the template is assigned and written back afterwards by
            ' index, so RowTag survives the swap for LoadRowStyles and ChangHjkmkDisplay; the
            ' write-back indexes Rows up to the saved count.
            ReDim objTags(dataGridView.Rows.Count - 1)
            For idx As Integer = 0 To objTags.Length - 1
                Dim row As Row = dataGridView.Rows(idx)
                objTags(idx) = Int32.Parse(row.Tag.ToString())
            Next idx


            ' テンプレートを設定する
            dataGridView.Template = templates(selectIndex)

            'tag情報を利用する
            For idx As Integer = 0 To objTags.Length - 1
                Dim row As Row = dataGridView.Rows(idx)
                row.Tag = objTags(idx)
            Next idx

            'RowのStyleを全行に対して、再セット
            LoadRowStyles()

            ' The old cell position is restored only if its cell index still exists in the trimmed
            ' template.
            If currentPosition.CellIndex < dataGridView.Template.Row.Cells.Count Then
                dataGridView.CurrentCellPosition = currentPosition
            End If

        Catch ex As Exception
            Throw

        Finally
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 行のスタイル（用モード）をロード
    ''' </summary>
    Private Sub LoadRowStyles()

        ' ロガー用メソッド名
        Dim LM_METHOD_NAME = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim dataGridView As GrapeCity.Win.MultiRow.GcMultiRow

        ' Applies a named style per Tag: 0 gets RowsClassHeader with cell 0 centred, 5 gets
        ' RowCellStyle2 with cell 0 right-aligned, 2 gets RowCellStyleMainKmk with cell 0
        ' left-aligned, and 1, 4, 6 or any other tag keep the template defaults. Tag is parsed as
        ' Double, so every row needs a numeric Tag.
        Try
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_START", Nothing, Nothing)

            If "1".Equals(gamenIniFlg) Then
                dataGridView = tblSonekiList
            Else
                dataGridView = tblTaisyakuList
            End If

            For Each row As Row In dataGridView.Rows

                Dim tagInfo As Double = Double.Parse(row.Tag.ToString())

                If tagInfo = 0 Then

                    ' RowのStyleを設定する
                    row.DefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsClassHeader")
                    row.Cells(0).Style.TextAlign = MultiRowContentAlignment.MiddleCenter


                ElseIf tagInfo = 1 Then

                ElseIf tagInfo = 6 Then

                ElseIf tagInfo = 5 Then

                    ' RowのStyleを設定する
                    row.DefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowCellStyle2")
                    row.Cells(0).Style.TextAlign = MultiRowContentAlignment.MiddleRight

                ElseIf tagInfo = 4 Then

                ElseIf tagInfo = 2 Then

                    ' RowのStyleを設定する
                    row.DefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowCellStyleMainKmk")
                    row.Cells(0).Style.TextAlign = MultiRowContentAlignment.MiddleLeft

                End If
            Next

        Catch ex As Exception
            Throw

        Finally
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 補助科目表示コンボボックスの値により対応のフィルド表示
    ''' </summary>
    Private Sub ChangHjkmkDisplay()

        Dim delCount As Integer

        ' ロガー用メソッド名
        Dim LM_METHOD_NAME = System.Reflection.MethodBase.GetCurrentMethod().Name

        delCount = 0

        Try
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' When hjkmkStrk is False, every Tag 4 row is removed from the active grid; otherwise
            ' the grid is left as built.
            If (Not hjkmkStrk) Then
                Dim row As Row

                If "1".Equals(gamenIniFlg) Then

                    ' The For bound is evaluated once, so the explicit check exits when removals
                    ' have shortened the grid. delCount equals i at each RemoveAt, because both
                    ' step back by one on a removal, and the row that slid into position i is
                    ' tested next. E.g. tags 0, 1, 4, 4, 5 remove position 2 twice, leaving 0, 1,
                    ' 5.
                    For i As Integer = 0 To tblSonekiList.Rows.Count - 1
                        'ロジック１
                        If (i > tblSonekiList.Rows.Count - 1) Then
                            Exit For
                        End If
                        row = tblSonekiList.Rows(i)
                        ' Rows without a Tag are kept.
                        If Not IsNothing(row.Tag) Then
                            If (Double.Parse(row.Tag.ToString()) = 4) Then
                                tblSonekiList.Rows.RemoveAt(delCount)
                                i = i - 1
                                delCount = delCount - 1
                            End If
                        End If

                        delCount = delCount + 1
                    Next

                Else

                    ' Same removal for tblTaisyakuList on tab "2".
                    For i As Integer = 0 To tblTaisyakuList.Rows.Count - 1
                        'ロジック１
                        If (i > tblTaisyakuList.Rows.Count - 1) Then
                            Exit For
                        End If
                        row = tblTaisyakuList.Rows(i)
                        If Not IsNothing(row.Tag) Then
                            If (Double.Parse(row.Tag.ToString()) = 4) Then
                                tblTaisyakuList.Rows.RemoveAt(delCount)
                                i = i - 1
                                delCount = delCount - 1
                            End If
                        End If

                        delCount = delCount + 1
                    Next

                End If

            End If

        Catch ex As Exception
            Throw

        Finally
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' タブコントロールのMouseWheelイベント
    ''' </summary>
    Private Sub TabCtrlSekiTsKmk_MouseWheel(sender As Object, e As MouseEventArgs) Handles TabCtrlSekiTsKmk.MouseWheel

        ' ロガー用メソッド名
        Dim LM_METHOD_NAME = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            ' Returns focus to the grid of the active tab whenever the wheel turns over the tab
            ' control.
            If "2".Equals(gamenIniFlg) Then
                tblTaisyakuList.Focus()
            Else
                tblSonekiList.Focus()
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(LM_METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub


    ''' <summary>
    ''' 貸借対照表タブコントロールの制御
    ''' </summary>
    Private Sub TabCtrlSekiTsKmk_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabCtrlSekiTsKmk.SelectedIndexChanged

        ' ロガー用メソッド名
        Dim LM_METHOD_NAME = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' Tab 0 selects flag "1" and tab 1 flag "2"; any other index keeps the flag. The list
            ' is rebuilt, not just redisplayed, because each tab shows a different account set.
            Select Case TabCtrlSekiTsKmk.SelectedIndex

                Case 0
                    gamenIniFlg = "1"
                Case 1
                    gamenIniFlg = "2"
                Case Else
            End Select

            UpdateTblGtbtSykeList()
            DisplayTblGtbtSykeList()

            ' Split mode is cleared on both grids after every tab change.
            tblTaisyakuList.SplitMode = GrapeCity.Win.MultiRow.SplitMode.None
            tblSonekiList.SplitMode = GrapeCity.Win.MultiRow.SplitMode.None

        Catch ex As Exception
            _logger.WriteErrorLog(LM_METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' After the form first appears, fits column widths for single-block views only; Exit Sub for
    ''' selectIndex 4 or 5 still runs the Finally, so METHOD_END is logged, and selectIndex 6 skips
    ''' the If body.
    ''' </summary>
    Private Sub CB02Form_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        ' ロガー用メソッド名
        Dim LM_METHOD_NAME = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_START", Nothing, Nothing)

            If selectIndex <> 6 Then

                If selectIndex = 4 Then
                    Exit Sub
                End If

                If selectIndex = 5 Then
                    Exit Sub
                End If

                ' マルチロー列幅フィットを設定する
                BRACommonPlayer.ResizeMultiRow(tblSonekiList)
                BRACommonPlayer.ResizeMultiRow(tblTaisyakuList)

            End If

        Catch ex As Exception
            _logger.WriteErrorLog(LM_METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(LM_METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' Resets the form's context menu to the default one whenever a cell of tblSonekiList is
    ''' entered.
    ''' </summary>
    Private Sub tblSonekiList_CellEnter(sender As Object, e As GrapeCity.Win.MultiRow.CellEventArgs) Handles tblSonekiList.CellEnter
        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
    End Sub

    ''' <summary>
    ''' Same reset for tblTaisyakuList.
    ''' </summary>
    Private Sub tblTaisyakuList_CellEnter(sender As Object, e As GrapeCity.Win.MultiRow.CellEventArgs) Handles tblTaisyakuList.CellEnter
        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
    End Sub
End Class

End Namespace
