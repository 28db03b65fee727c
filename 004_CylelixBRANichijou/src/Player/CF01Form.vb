' Shows a balance sheet as a two-sided grid, with assets on the left and liabilities and capital
' on the right, and can export it to CSV or send it to print. Load and the period button both run
' UpdateForm. UpdateForm reads the fiscal-year record, the sub-account toggle and the as-of date
' from BRASession, queries journal lines and combo codes, then calls UpdateTblkskrList and
' DisplayTblkskrList, which copies one of two prepared row lists into TblKskrList and adds a
' closing total row. The combo only switches hjkmkStrk and redraws from the lists already built,
' with no new query. CSV output and printing read back from the grid cells and row tags, not from
' the lists, so they follow whatever was last displayed. The period and print dialogs exchange
' values with this form through named BRASession keys.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common

Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Nichijou.Flayer
Imports System.Text
Imports GrapeCity.Win.MultiRow


Namespace Player
Partial Public Class CF01Form

#Region " 内部変数 "

    ''' <summary>
    ''' ロガー
    ''' </summary>
    ''' <remarks></remarks>
    Private ReadOnly _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    ''' <summary>
    ''' 会計年度テーブル
    ''' </summary>
    ''' <remarks></remarks>
    Private khnjhTbl As New T000_khnjh

    ''' <summary>
    ''' 合計科目取消
    ''' </summary>
    ''' <remarks></remarks>
    Private hjkmkStrk As Boolean

    ''' <summary>
    ''' 取消期日
    ''' </summary>
    ''' <remarks></remarks>
    Private stkk As Date

    ''' <summary>
    ''' 科目マスタリスト
    ''' </summary>
    ''' <remarks></remarks>
    Private knjkmkList As List(Of T002_knjkmk)

    ''' <summary>
    ''' 初期会計データリスト
    ''' </summary>
    ''' <remarks></remarks>
    Private swkList As List(Of T001_swk)

    ''' <summary>
    ''' コードマスタリスト
    ''' </summary>
    ''' <remarks></remarks>
    Private cdList As List(Of T006_cd)
    Private gamenIniFlg As String
    ''' <summary>
    ''' Number of sub-account lines placed on the left side. MakeDetailRowLeft adds one per
    ''' sub-account record, and OutputSpaceColumn subtracts it from the left row count before
    ''' comparing the two sides.
    ''' </summary>
    Private rcHjCountLeft As Integer = 0
    ''' <summary>
    ''' Right-side counterpart of rcHjCountLeft: MakeDetailRowRight adds one per sub-account record,
    ''' and OutputSpaceColumn uses it when padding the lists.
    ''' </summary>
    Private rcHjCountRight As Integer = 0
    Private rcHjCount As Integer = 0
    Private tkReki As Decimal = 0
    Private sisanSum As Decimal = 0
    Private fsshSum As Decimal = 0

    ''' <summary>
    ''' Row list shown when hjkmkStrk is True (combo index 0). SetSpaceColumn appends a blank row
    ''' here when its first flag is True.
    ''' </summary>
    Private tmpTblkskrList As List(Of PAB06Data)
    ''' <summary>
    ''' Row list shown when hjkmkStrk is False (combo index 1). SetSpaceColumn appends a blank row
    ''' here when its second flag is True.
    ''' </summary>
    Private tmpTblkskrHjList As List(Of PAB06Data)
#End Region
#Region " 一覧系イベント "

    ''' <summary>
    ''' Enterキー押下
    ''' </summary>
    ''' <param name="sender">B_F12</param>
    ''' <param name="e">イベントクラス</param>
    ''' <remarks></remarks>
    Private Sub CF01Form_ClickBtnEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ClickBtnEnter

        ' Builds the CSV from what the grid shows right now, not from the row lists. The current
        ' combo choice therefore decides which rows are exported. Six header lines come first,
        ' then one line for each grid row, including the total row.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim csvName As String
        Dim hd As GrapeCity.Win.MultiRow.Row
        Dim xForm As FL01Form
        Dim headerRowNum As Integer = 6
        ' VB sizes the array by its upper bound, so it has RowCount + 7 slots. Indexes 0 to 5 take
        ' the header lines, and index 6 onward takes the grid rows in order.
        Dim csvData(TblKskrList.RowCount + headerRowNum) As String
        Dim kaikNendText As String = ""

        Try
            Dim kmkText As String
            Dim kgkLeft As String
            Dim kmkTextRight As String
            Dim kgkRight As String

            kmkText = "《貸借対照表》"
            kgkLeft = ""
            kgkRight = ""
            ' Header lines use the same four-field layout as the data lines and leave the unused
            ' fields empty, so every line of the file has four comma-separated fields.
            csvData(0) = MakeCSVRow(kmkText, kgkLeft, String.Empty, kgkRight)
            ' The second and third lines carry the two name fields of the fiscal-year record
            ' loaded by UpdateForm. This relies on khnjhTbl already having been replaced with the
            ' session copy.
            kmkText = khnjhTbl.Jgynusi_mei
            kgkLeft = ""
            kgkRight = ""
            csvData(1) = MakeCSVRow(kmkText, kgkLeft, String.Empty, kgkRight)
            kmkText = khnjhTbl.Jgysho_mei
            kgkLeft = ""
            kgkRight = ""
            csvData(2) = MakeCSVRow(kmkText, kgkLeft, String.Empty, kgkRight)
            ' The as-of line reuses the label text UpdateForm built: the date, a full-width space,
            ' then 現在.
            kmkText = TxtStkk.Text
            kgkLeft = ""
            kgkRight = ""
            csvData(3) = MakeCSVRow(kmkText, kgkLeft, String.Empty, kgkRight)
            kmkText = ""
            kgkLeft = ""
            kgkRight = "(単位：円)"
            csvData(4) = MakeCSVRow(kmkText, kgkLeft, String.Empty, kgkRight)
            kmkText = "科　目"
            kgkLeft = "金　額"
            kgkRight = "金　額"
            ' The column-title line repeats 科目 and 金額 for both halves, matching the left pair in
            ' fields 1–2 and the right pair in fields 3–4.
            csvData(5) = MakeCSVRow(kmkText, kgkLeft, "科　目", kgkRight)
            ' From here headerRowNum acts as the next write index. It starts at 6, just after the
            ' column-title line, and rises by one per grid row.
            For rowIndex = 0 To TblKskrList.RowCount - 1
                hd = TblKskrList.Rows(rowIndex)

                ' 科目
                If (hd.Cells("LbcKnjkmkCdL").Value Is Nothing) AndAlso (hd.Cells("LbcKmkMeiL").Value Is Nothing) Then
                    kmkText = ""
                ElseIf hd.Cells("LbcKnjkmkCdL").Value Is Nothing Then
                    kmkText = Trim(hd.Cells("LbcKmkMeiL").Value.ToString)
                ElseIf hd.Cells("LbcKmkMeiL").Value Is Nothing Then
                    kmkText = Trim(hd.Cells("LbcKnjkmkCdL").Value.ToString)
                Else
                    kmkText = Trim(hd.Cells("LbcKnjkmkCdL").Value.ToString & "　" & hd.Cells("LbcKmkMeiL").Value.ToString)
                End If

                ' The cell text may carry group separators and the display pattern's sign mark, so
                ' it is parsed back to a Decimal. Decimal.ToString writes no separators, which
                ' keeps commas out of the field. The minus sign is then swapped for △, so a value
                ' parsed as -1500 is written as △1500.
                If (hd.Cells("LbcKgkL").Value Is Nothing) Then
                    kgkLeft = ""
                Else
                    kgkLeft = hd.Cells("LbcKgkL").Value.ToString
                    If kgkLeft <> "" Then
                        Dim numZenkaku As Decimal = NXNumberFormat.Parse("-###,###,###,###,##0", "+△-,.\,.", kgkLeft)
                        kgkLeft = numZenkaku.ToString
                        kgkLeft = kgkLeft.Replace("-", "△")
                    End If
                End If

                ' 科目
                If (hd.Cells("LbcKnjkmkCdR").Value Is Nothing) AndAlso (hd.Cells("LbcKmkMeiR").Value Is Nothing) Then
                    kmkTextRight = ""
                ElseIf hd.Cells("LbcKnjkmkCdR").Value Is Nothing Then
                    kmkTextRight = Trim(hd.Cells("LbcKmkMeiR").Value.ToString)
                ElseIf hd.Cells("LbcKmkMeiR").Value Is Nothing Then
                    kmkTextRight = Trim(hd.Cells("LbcKnjkmkCdR").Value.ToString)
                Else
                    kmkTextRight = Trim(hd.Cells("LbcKnjkmkCdR").Value.ToString & "　" & hd.Cells("LbcKmkMeiR").Value.ToString)
                End If

                If (hd.Cells("LbcKgkR").Value Is Nothing) Then
                    kgkRight = ""
                Else
                    kgkRight = hd.Cells("LbcKgkR").Value.ToString
                    If kgkRight <> "" Then
                        Dim numZenkaku As Decimal = NXNumberFormat.Parse("-###,###,###,###,##0", "+△-,.\,.", kgkRight)
                        kgkRight = numZenkaku.ToString
                        kgkRight = kgkRight.Replace("-", "△")
                    End If
                End If
                ' Writes one line per grid row: left code and name, left amount, right code and
                ' name, right amount.
                csvData(headerRowNum) = MakeCSVRow(kmkText, kgkLeft, kmkTextRight, kgkRight)
                headerRowNum = headerRowNum + 1
            Next

            ' Only a four-character year is shortened, to its last two characters: 1234 gives 34
            ' and the file name 貸借対照表34.csv. Any other length leaves the suffix empty, giving
            ' 貸借対照表.csv.
            If khnjhTbl.Kaik_nend.ToString.Length = 4 Then
                kaikNendText = khnjhTbl.Kaik_nend.ToString.Substring(2, 2)

            End If

            csvName = "貸借対照表" & kaikNendText & ".csv"


            ' FL01Form receives the file name and the line array through these two session keys,
            ' so both must be set before CsvOutput runs. CsvOutput is given this form's
            ' SaveFileDialog.
            BRASession.SetAttribute("NCJ.NCJ_IF_CsvFileName", csvName)
            BRASession.SetAttribute("NCJ.NCJ_IF_OutData", csvData)
            xForm = New FL01Form()
            xForm.CsvOutput(SaveFileDialog)

        Catch ex As Exception
            ' Errors are logged under ZZM499E and shown through BRAExceptionHandler instead of
            ' leaving the event handler. The helper methods below rethrow, so their failures
            ' during export end up here.
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub

    ''' <summary>
    ''' エスケープキー押下
    ''' </summary>
    ''' <param name="sender">B_F12</param>
    ''' <param name="e">イベントクラス</param>
    ''' <remarks></remarks>
    Private Sub CF01Form_ClickBtnEsc(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ClickBtnEsc

        ' Removes the toggle and as-of date keys that BtnStkk_Click and UpdateForm read, so they
        ' do not stay in the session after this screen closes.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            BRASession.RemoveAttribute("NCJ.IF_HjkmkStrk")
            BRASession.RemoveAttribute("NCJ.IF_StkTerm")

            Me.Close()


        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' F1キー押下
    ''' </summary>
    ''' <param name="sender">B_F1</param>
    ''' <param name="e">イベントクラス</param>
    ''' <remarks></remarks>
    Private Sub CF01Form_ClickBtnF1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ClickBtnF1

        ' Asks FF01Form for print settings, then prints or previews the grid through PrintCommon
        ' with the PAB07Report layout. Settings travel in both directions through BRASession keys.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            BtnF1.Focus()
            ' Pages hold 48 lines, and one is added to the grid row count before rounding up. For
            ' example, 95 grid rows give 96 lines and 2 pages, while 96 rows give 97 lines and 3
            ' pages.
            Dim rcCount As Integer = TblKskrList.Rows.Count + 1
            Dim pageCount As Integer
            If (rcCount Mod 48) = 0 Then
                pageCount = rcCount \ 48
            Else
                pageCount = rcCount \ 48 + 1
            End If

            ' rcCount is at least 1, because the row count is never negative.
            If pageCount = 0 Then
                BRAMsgBox.Show(Me, "AZM004E", New String() {})
                Exit Sub
            End If

            ' Marks CF01 as the calling screen before FF01Form opens. After the modal dialog
            ' closes, its result is read back from NCJ.IF_FF01_CloseKbn.
            BRASession.SetAttribute("NCJ.IF_FF01SenimotoGamen", "CF01")
            Dim zForm As New FF01Form()
            zForm.ShowDialog()
            zForm.Dispose()
            ' ToString needs the close key to hold a value after the dialog. Only 4 and 3 continue
            ' to printing; any other value goes straight to the session cleanup below.
            Dim closeKbn As String = BRASession.GetAttribute("NCJ.IF_FF01_CloseKbn").ToString
            If String.Equals(closeKbn, "4") OrElse String.Equals(closeKbn, "3") Then
                Dim printer As System.Drawing.Printing.PrinterSettings = DirectCast(BRASession.GetAttribute("NCJ.IF_Printer"), System.Drawing.Printing.PrinterSettings)
                ' An invalid printer shows ZZM002E and returns early. That path skips the
                ' RemoveAttribute calls at the end, so the print-setting keys stay in the session.
                If printer.IsValid = False Then
                    ' プリンタが選択されていない場合、スルー
                    BRAMsgBox.Show(Me, "ZZM002E", New String() {})
                    Exit Sub
                End If

                ' These values are taken as FF01Form stored them. The page range is used only when
                ' printHaniKbn is not 1.
                Dim printHaniKbn As String = BRASession.GetAttribute("NCJ.IF_PrintHani").ToString
                Dim printPageStart As Integer = CInt(BRASession.GetAttribute("NCJ.IF_PrintPageStart"))
                Dim printPageEnd As Integer = CInt(BRASession.GetAttribute("NCJ.IF_PrintPageEnd"))

                Dim printDateFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintDateFlg"))
                Dim printDateString As String = BRASession.GetAttribute("NCJ.IF_PrintDateString").ToString

                Dim printKmkCdFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintKmkCdFlg"))
                Dim printJgynusiMeiFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintJgynusiMeiFlg"))
                Dim printKainNoFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintKainNoFlg"))

                Dim printdatas As List(Of PAB06Data) = New List(Of PAB06Data)()
                ' Rebuilds print lines from the grid cells rather than the row lists, so the
                ' printout matches the current combo choice and includes the total row. Each row's
                ' Tag must hold one character per side, left first, as DisplayTblkskrList writes
                ' it.
                For iRow As Integer = 0 To TblKskrList.Rows.Count - 1
                    Dim printData = New PAB06Data()
                    Dim listRow As GrapeCity.Win.MultiRow.Row = TblKskrList.Rows(iRow)
                    ' When code printing is off, only the code columns are blanked. Names and
                    ' amounts are copied in both cases.
                    If (printKmkCdFlg = True) Then
                        ' Value.ToString throws if a cell holds Nothing. Rows filled by
                        ' DisplayTblkskrList hold String.Empty instead, so they pass.
                        printData.KmkCdLeft = listRow.Cells("LbcKnjkmkCdL").Value.ToString()
                    Else
                        printData.KmkCdLeft = ""
                    End If
                    printData.KmkMeiLeft = listRow.Cells("LbcKmkMeiL").Value.ToString()
                    printData.KgkLeft = listRow.Cells("LbcKgkL").Value.ToString()
                    ' The first Tag character is the left row kind. The total row's Tag 77 yields
                    ' 7 for both sides.
                    printData.RowTagLeft = Integer.Parse(listRow.Tag.ToString().Substring(0, 1))

                    If (printKmkCdFlg = True) Then
                        printData.KmkCdRight = listRow.Cells("LbcKnjkmkCdR").Value.ToString()
                    Else
                        printData.KmkCdRight = ""
                    End If
                    printData.KmkMeiRight = listRow.Cells("LbcKmkMeiR").Value.ToString()
                    printData.KgkRight = listRow.Cells("LbcKgkR").Value.ToString()
                    ' The second Tag character is the right row kind, parsed the same way as the
                    ' left.
                    printData.RowTagRight = Integer.Parse(listRow.Tag.ToString().Substring(1, 1))
                    printdatas.Add(printData)

                Next
                Dim print As New PrintCommon()

                print.GamenId = "CF01"
                print.ReportDoc = New PAB07Report
                print.MeisaiData = printdatas

                Dim strDic As New System.Collections.Specialized.StringDictionary

                ' When the print date is requested and the fiscal-year record's Ksnswkhasezm_flg
                ' is True, the date is wrapped in asterisks, so X prints as *X*. When the date is
                ' not requested, the field is blank.
                If printDateFlg = True Then
                    If khnjhTbl.Ksnswkhasezm_flg = True Then
                        strDic.Add("TxtPrintDate", "*" & printDateString & "*")
                    Else
                        strDic.Add("TxtPrintDate", printDateString)
                    End If
                Else
                    strDic.Add("TxtPrintDate", String.Empty)
                End If

                ' The as-of line uses stkk, the date UpdateForm last read from the session,
                ' formatted with year, month and day markers and followed by 現在.
                strDic.Add("TxtPrintSkkkDate", NXDateFormat.Format("yyyy年M月d日", stkk, NXDateFormatAttribute.DEFAULT) & "現在")

                ' The owner name and the Kain_no value print only when their flags are set. The
                ' office name is added in every case.
                If printJgynusiMeiFlg = True Then
                    strDic.Add("TxtJgynusiMei", khnjhTbl.Jgynusi_mei)
                Else
                    strDic.Add("TxtJgynusiMei", String.Empty)
                End If

                strDic.Add("TxtJgyshoMei", khnjhTbl.Jgysho_mei)

                If printKainNoFlg = True Then
                    strDic.Add("TxtKainNo", khnjhTbl.Kain_no)
                Else
                    strDic.Add("TxtKainNo", String.Empty)
                End If
                print.HeaderData = strDic

                print.Printer = printer
                ' Range kind 1 sends 0 for both StartPage and EndPage instead of the entered page
                ' numbers. Any other kind passes the user's start and end pages unchanged.
                If String.Equals(printHaniKbn, "1") Then
                    print.StartPage = 0
                    print.EndPage = 0
                Else
                    print.StartPage = printPageStart
                    print.EndPage = printPageEnd
                End If


                ' Close kind 4 prints directly. The only other kind that reaches this point, 3,
                ' opens a preview.
                If String.Equals(closeKbn, "4") Then
                    print.Print()
                Else
                    print.Preview()
                End If
            End If

            ' Clears every key that this print path set or read, including when the close kind was
            ' neither 3 nor 4, so the next print request starts without leftover settings.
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
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub

    ''' <summary>
    ''' 読込発生イベント
    ''' </summary>
    ''' <param name="sender">CF01Form</param>
    ''' <param name="e">イベントクラス</param>
    ''' <remarks></remarks>
    Private Sub CF01Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' The user settings are read before the Try, so a failure here is not logged by this
        ' handler's ZZM499E branch.
        Dim ur As UserXmlList = BRAUserXml.GetUserXml()


        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' The as-of label is read-only. The date can only change through BtnStkk and CA01Form.
            TxtStkk.ReadOnly = True

            'ボタンコントロール設定
            BtnF1.Enabled = True
            ' Only F1 (print), Enter (CSV output) and Esc (back to menu) stay enabled, matching
            ' the three handlers above.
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

            'コントロールの表示処理
            UpdateForm()
            '右クリックメニュー
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
            'フォームを最大化
            Me.WindowState = FormWindowState.Maximized

            'フォーカスを当てる
            TblKskrList.Focus()

            'MultiRow
            Dim fontSize As Double = 11.25
            ' Users with the large-font setting get 14.25 instead of 11.25 for the grid styles.
            If (ur.UseLargeFont) Then
                fontSize = 14.25
            End If

            ' Sizes are multiplied by 96 / DpiX so the text does not grow with display scaling. At
            ' 120 DPI, 11.25 becomes 9.0 and 14.25 becomes 11.4; at 96 DPI both stay unchanged.
            Dim dpiX As Single
            Using g As System.Drawing.Graphics = Me.CreateGraphics()
                dpiX = g.DpiX
            End Using
            ' Every named style of the grid is replaced, so every cell that uses a named style
            ' picks up the new font.
            For Each style As GrapeCity.Win.MultiRow.CellStyle In Me.TblKskrList.NamedCellStyles.Values
                style.Font = New System.Drawing.Font("MS UI Gothic", CSng(fontSize * 96 / dpiX), System.Drawing.FontStyle.Regular)
            Next

            ' 936 / DpiX gives 9.75 at 96 DPI and 7.8 at 120 DPI. This applies the same scaling to
            ' a fixed size for the label and the combo.
            Me.TxtStkk.Font = New System.Drawing.Font(Me.TxtStkk.Font.FontFamily, CSng(936.0 / dpiX), Me.TxtStkk.Font.Style)
            Me.CmbKmkHjkmkHyoji.Font = New System.Drawing.Font(Me.CmbKmkHjkmkHyoji.Font.FontFamily, CSng(936.0 / dpiX), Me.CmbKmkHjkmkHyoji.Font.Style)

        Catch ex As BRASystemException
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub
#End Region

#Region " 会計期間ボタンクリック処理 "
    ''' <summary>
    ''' 会計期間変更ボタンクリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnStkk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnStkk.Click

        'メソッド名称取得
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Passes the screen ID and the current toggle to CA01Form, lets the user change the period
        ' there, then rebuilds the whole screen from the values CA01Form leaves in the session.
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            BRASession.SetAttribute("NCJ.IF_GamenID", "CF01")

            '合計科目取消値ｾｯﾄ
            If CmbKmkHjkmkHyoji.SelectedIndex = 0 Then
                '表示する
                BRASession.SetAttribute("NCJ.IF_HjkmkStrk", True)
            Else
                '表示しない
                BRASession.SetAttribute("NCJ.IF_HjkmkStrk", False)
            End If

            'フォームを表示()
            Dim form As New CA01Form()
            ' ShowDialog blocks until CA01Form closes, so the session reads below see whatever
            ' that dialog stored.
            form.ShowDialog()
            form.Dispose()

            ' UpdateForm reads these same keys again, so the values that count are the ones in the
            ' session when it runs. A stored value of another type makes DirectCast throw.
            hjkmkStrk = DirectCast(BRASession.GetAttribute("NCJ.IF_HjkmkStrk"), Boolean)

            stkk = DirectCast(BRASession.GetAttribute("NCJ.IF_StkTerm"), Date)


            ' Reloads journal data for the newly chosen date and redraws, so every amount reflects
            ' the selected period.
            UpdateForm()


        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub
#End Region

#Region " 共通処理 "

    ''' <summary>
    ''' フォーム表示処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateForm()

        ' Reloads everything the grid depends on, in a fixed order: session values first, then the
        ' journal and code lists, then the labels, the combo, the row lists and finally the grid.
        ' Each step uses fields set by the step before.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim strday As String

        Dim formatType As NXDateFormatAttribute = Nothing

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            'ラベル値を取得
            khnjhTbl = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            'Sessionから合計科目取消取得
            hjkmkStrk = DirectCast(BRASession.GetAttribute("NCJ.IF_HjkmkStrk"), Boolean)
            'Sessionから取消期日取得
            stkk = DirectCast(BRASession.GetAttribute("NCJ.IF_StkTerm"), Date)

            ' The journal search receives the fiscal-year record's Kaiszndksete_date.Value, stkk
            ' and the screen ID. The combo codes are fetched with the key 015.
            Dim csLay As NichijouCommonFLayer = New NichijouCommonFLayer()

            '仕訳データ検索
            swkList = csLay.SearchSwkList(khnjhTbl.Kaiszndksete_date.Value, stkk, "CF01")


            'コードマスタ検索
            cdList = csLay.SearchCdList("015", "CF01")


            'ラベル設定
            '期末時点
            strday = "yyyy/M/d"
            ' The label shows stkk as year/month/day without leading zeros, followed by a
            ' full-width space and 現在.
            formatType = NXDateFormatAttribute.DEFAULT

            Dim strStkkKkg As StringBuilder

            strStkkKkg = New StringBuilder()

            strStkkKkg.Append(NXDateFormat.Format(strday, stkk, formatType))
            strStkkKkg.Append("　")
            strStkkKkg.Append("現在")

            TxtStkk.Text = strStkkKkg.ToString

            '合計科目取消
            CmbKmkHjkmkHyoji.DataSource = cdList
            ' Binding the code list shows out_cd and keeps in_cd as the value. Because index 0
            ' means True and index 1 means False, cdList needs at least two entries in that order.
            CmbKmkHjkmkHyoji.DisplayMember = "out_cd"
            CmbKmkHjkmkHyoji.ValueMember = "in_cd"
            If (hjkmkStrk = True) Then
                '表示する
                CmbKmkHjkmkHyoji.SelectedIndex = 0
            Else
                '表示しない
                CmbKmkHjkmkHyoji.SelectedIndex = 1
            End If

            'テーブル更新処理実行
            UpdateTblkskrList()

            '科目表示サブルーチン実行
            DisplayTblkskrList()

        Catch ex As Exception
            ' Rethrown so that the calling event handler logs and reports the error. The Finally
            ' still writes the end log.
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub

    ''' <summary>
    ''' ヘッダー行を作成する関数
    ''' </summary>
    ''' <param name="headName">見出し項目名</param>
    ''' <param name="rlKbn">左右分類区分</param>
    ''' <returns>ヘッダー行</returns>
    ''' <remarks>
    ''' 与えられる見出し項目名、左右分類区分から、
    ''' 訂正処理中間テーブルに登録するヘッダー行に必要な項目を設定します。
    ''' </remarks>
    Private Function MakeHeaderRow(ByVal headName As String, ByVal rlKbn As String) As PAB06Data

        ' Builds a row with a heading on one side only. rlKbn L puts it on the left with the
        ' Header kind; any other value puts it on the right. The opposite side stays empty and is
        ' tagged Sub1.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim headLine As PAB06Data
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            headLine = New PAB06Data

            If rlKbn = "L" Then
                ' 左の見出し
                headLine.KmkMeiLeft = headName
                headLine.RowTagLeft = RowKbn.Header
                headLine.RowTagRight = RowKbn.Sub1

            Else
                ' 右の見出し
                headLine.KmkMeiRight = headName
                headLine.RowTagRight = RowKbn.Header
                headLine.RowTagLeft = RowKbn.Sub1
            End If

            Return headLine

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Function

    ''' <summary>
    ''' フッター行を作成する関数
    ''' </summary>
    ''' <param name="footerName">合計の項目名</param>
    ''' <param name="rlKbn">左右分類区分</param>
    ''' <returns>フッター行</returns>
    ''' <remarks>
    ''' 与えられる合計の項目名、左右分類区分から、
    ''' 訂正処理中間テーブルに登録するフッター行に必要な項目を設定します。
    ''' </remarks>
    Private Function MakeFooterRow(ByVal footerName As String, ByVal kgk As String, ByVal rlKbn As String) As PAB06Data

        ' Same shape as MakeHeaderRow, with an amount added. rlKbn L fills the left name and
        ' amount with the Footer kind, and anything else fills the right. The other side is tagged
        ' Sub1, which the color routines leave unshaded.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim footerLine As PAB06Data
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            footerLine = New PAB06Data

            If rlKbn = "L" Then
                ' 左の合計項目名
                footerLine.KmkMeiLeft = footerName
                footerLine.KgkLeft = kgk
                footerLine.RowTagLeft = RowKbn.Footer
                footerLine.RowTagRight = RowKbn.Sub1
            Else
                ' 右の合計項目名
                footerLine.KmkMeiRight = footerName
                footerLine.KgkRight = kgk
                footerLine.RowTagRight = RowKbn.Footer
                footerLine.RowTagLeft = RowKbn.Sub1
            End If

            Return footerLine

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Function

    ''' <summary>
    ''' 繰越科目データを作成する関数
    ''' </summary>
    ''' <param name="tmpTblkskrRc">訂正処理中間レコード</param>
    ''' <param name="curKmkRc"> 対象の科目マスタレコード</param>
    ''' <remarks>
    ''' 科目に関する項目を設定します。<br></br>
    ''' 科目マスタレコードのデータと科目に関する各合計項目を訂正処理中間テーブルに設定します。<br></br>
    ''' また、副科目行追加、初期会計データをもとに科目の項目を設定します。<br></br>
    ''' </remarks>
    Private Sub MakeDetailRowLeft(ByRef tmpTblkskrRc As PAB06Data _
                                    , ByVal curKmkRc As T002_knjkmk)

        ' Fills the left half of a row from one account master record. Exactly three blanks in
        ' Hj_kmk_cd mark a main account; any other value marks a sub-account line. For Check
        ' result B with a matching Fsk_kbn, the amount is debits + debit opening − credits; with a
        ' non-matching Fsk_kbn it is −(credits + credit opening − debits). P mirrors these two
        ' formulas.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim fsk_krkt_kngk As Decimal = 0
        Dim fsk_kskt_kngk As Decimal = 0
        Dim fsk_krkt_kaiszndk_kngk As Decimal = 0
        Dim fsk_kskt_kaiszndk_kngk As Decimal = 0
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' The test compares against exactly three spaces, so a blank value of any other length
            ' goes to the sub-account branch.
            If curKmkRc.Hj_kmk_cd = "   " Then               ' 副科目行を除く
                ' 科目コード左
                tmpTblkskrRc.KmkCdLeft = curKmkRc.Kmk_cd
                ' Main accounts that have sub-accounts are tagged Sub2, which the color routine
                ' shades. The right half is tagged Sub6 in both cases, since this row starts from
                ' its left side.
                If curKmkRc.Hj_kmk_umu_kbn = SubKmkKbn.Exist Then
                    tmpTblkskrRc.RowTagLeft = RowKbn.Sub2
                    ' 科目コード右
                    tmpTblkskrRc.RowTagRight = RowKbn.Sub6
                Else
                    tmpTblkskrRc.RowTagLeft = RowKbn.Sub1
                    ' 科目コード右
                    tmpTblkskrRc.RowTagRight = RowKbn.Sub6
                End If

                ' 当期決算貸借区分が'1'の場合
                fsk_krkt_kngk = swkList.Where(Function(s) s.Krkt_kmk_cd = curKmkRc.Kmk_cd).Sum(Function(k) k.Krkt_kmk_kngk)
                ' 当期決算貸借区分が'2'の場合
                fsk_kskt_kngk = swkList.Where(Function(s) s.Kskt_kmk_cd = curKmkRc.Kmk_cd).Sum(Function(k) k.Kskt_kmk_kngk)
                ' 当期決算貸借区分が'1'の場合
                fsk_krkt_kaiszndk_kngk = knjkmkList.Where(Function(k) k.Kmk_cd = curKmkRc.Kmk_cd).Sum(Function(k) k.Krkt_kaiszndk_kngk)
                ' 当期決算貸借区分が'2'の場合
                fsk_kskt_kaiszndk_kngk = knjkmkList.Where(Function(k) k.Kmk_cd = curKmkRc.Kmk_cd).Sum(Function(k) k.Kskt_kaiszndk_kngk)
                ' Main-account sums cover every journal line with this account code, whatever its
                ' sub-account, and the opening balances are summed over all master records with
                ' this code. Example for B with a matching Fsk_kbn: debits 500, debit opening
                ' 1000, credits 200 give 1300. Example with a non-matching Fsk_kbn: credits 300,
                ' credit opening 100, debits 50 give -350. A result other than B or P leaves
                ' KgkLeft as it was.
                Select Case FskKbnChecker.Check(curKmkRc)
                    Case FskKbn.B
                        If curKmkRc.Fsk_kbn = FskKbn.B Then
                            ' Convert.ToString writes the Decimal with no group separators.
                            ' Display formatting is left to the grid.
                            tmpTblkskrRc.KgkLeft = Convert.ToString((fsk_krkt_kngk + fsk_krkt_kaiszndk_kngk - fsk_kskt_kngk))
                        Else
                            tmpTblkskrRc.KgkLeft = Convert.ToString((Decimal.MinusOne * (fsk_kskt_kngk + fsk_kskt_kaiszndk_kngk - fsk_krkt_kngk)))
                        End If
                    Case FskKbn.P
                        If curKmkRc.Fsk_kbn = FskKbn.P Then
                            tmpTblkskrRc.KgkLeft = Convert.ToString((fsk_kskt_kngk + fsk_kskt_kaiszndk_kngk - fsk_krkt_kngk))
                        Else
                            tmpTblkskrRc.KgkLeft = Convert.ToString((Decimal.MinusOne * (fsk_krkt_kngk + fsk_krkt_kaiszndk_kngk - fsk_kskt_kngk)))
                        End If
                    Case Else

                End Select
            Else
                ' The sub-account code is written as a blank, a hyphen and the sub code, so sub
                ' code 001 reads " -001".
                Dim sb = New StringBuilder()
                sb.Append(" ")
                sb.Append("-")
                sb.Append(curKmkRc.Hj_kmk_cd)
                tmpTblkskrRc.KmkCdLeft = sb.ToString()      ' 副科目コードを代入
                ' Sub-account lines take kind Sub4, which gets no color, while the right half is
                ' marked Sub6 as in the main-account case.
                tmpTblkskrRc.RowTagLeft = RowKbn.Sub4      ' サブ行
                tmpTblkskrRc.RowTagRight = RowKbn.Sub6
                ' Sums here match both the account code and the sub-account code on each side of a
                ' journal line. The opening balance comes from this master record alone instead of
                ' a sum over knjkmkList.
                fsk_krkt_kngk = swkList.Where(Function(s) s.Krkt_kmk_cd = curKmkRc.Kmk_cd And s.Krkt_hj_kmk_cd = curKmkRc.Hj_kmk_cd).Sum(Function(k) k.Krkt_kmk_kngk)
                fsk_kskt_kngk = swkList.Where(Function(s) s.Kskt_kmk_cd = curKmkRc.Kmk_cd And s.Kskt_hj_kmk_cd = curKmkRc.Hj_kmk_cd).Sum(Function(k) k.Kskt_kmk_kngk)
                ' Counts this left sub-account line for OutputSpaceColumn.
                rcHjCountLeft += 1
                ' Same four formulas as the main-account branch, but with this record's own
                ' opening balances.
                Select Case FskKbnChecker.Check(curKmkRc)
                    Case FskKbn.B
                        If curKmkRc.Fsk_kbn = FskKbn.B Then
                            tmpTblkskrRc.KgkLeft = Convert.ToString((fsk_krkt_kngk + curKmkRc.Krkt_kaiszndk_kngk - fsk_kskt_kngk))
                        Else
                            tmpTblkskrRc.KgkLeft = Convert.ToString((Decimal.MinusOne * (fsk_kskt_kngk + curKmkRc.Kskt_kaiszndk_kngk - fsk_krkt_kngk)))
                        End If
                    Case FskKbn.P
                        If curKmkRc.Fsk_kbn = FskKbn.P Then
                            tmpTblkskrRc.KgkLeft = Convert.ToString((fsk_kskt_kngk + curKmkRc.Kskt_kaiszndk_kngk - fsk_krkt_kngk))
                        Else
                            tmpTblkskrRc.KgkLeft = Convert.ToString((Decimal.MinusOne * (fsk_krkt_kngk + curKmkRc.Krkt_kaiszndk_kngk - fsk_kskt_kngk)))
                        End If
                    Case Else
                End Select

            End If

            ' A missing name becomes String.Empty, so DisplayTblkskrList and printing never see
            ' Nothing here.
            If Not curKmkRc.Kmk_mei Is Nothing Then
                tmpTblkskrRc.KmkMeiLeft = curKmkRc.Kmk_mei
            Else
                tmpTblkskrRc.KmkMeiLeft = String.Empty
            End If

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub
    ''' <summary>
    ''' Right-side counterpart of MakeDetailRowLeft, with the same three-blank test and amount
    ''' formulas. newRcFlg True means the row is being built for the right side alone, so its left
    ''' half is tagged Sub6. False keeps the left tag already written. Sub-account lines add to
    ''' rcHjCountRight.
    ''' </summary>
    Private Sub MakeDetailRowRight(ByRef tmpTblkskrRc As PAB06Data _
                                     , ByVal curKmkRc As T002_knjkmk,
                                     ByVal newRcFlg As Boolean)

        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim fsk_krkt_kngk As Decimal = 0
        Dim fsk_kskt_kngk As Decimal = 0
        Dim fsk_krkt_kaiszndk_kngk As Decimal = 0
        Dim fsk_kskt_kaiszndk_kngk As Decimal = 0
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            If curKmkRc.Hj_kmk_cd = "   " Then               ' 副科目行を除く
                ' 科目コード右
                tmpTblkskrRc.KmkCdRight = curKmkRc.Kmk_cd
                ' Unlike the left version, the main-account branch does not touch the other side's
                ' tag unless newRcFlg is set.
                If curKmkRc.Hj_kmk_umu_kbn = SubKmkKbn.Exist Then
                    tmpTblkskrRc.RowTagRight = RowKbn.Sub2
                Else
                    tmpTblkskrRc.RowTagRight = RowKbn.Sub1
                End If
                If newRcFlg = True Then
                    tmpTblkskrRc.RowTagLeft = RowKbn.Sub6
                End If
                ' 当期決算貸借区分が'1'の場合
                fsk_krkt_kngk = swkList.Where(Function(s) s.Krkt_kmk_cd = curKmkRc.Kmk_cd).Sum(Function(k) k.Krkt_kmk_kngk)
                ' 当期決算貸借区分が'2'の場合
                fsk_kskt_kngk = swkList.Where(Function(s) s.Kskt_kmk_cd = curKmkRc.Kmk_cd).Sum(Function(k) k.Kskt_kmk_kngk)
                ' 当期決算貸借区分が'1'の場合
                fsk_krkt_kaiszndk_kngk = knjkmkList.Where(Function(k) k.Kmk_cd = curKmkRc.Kmk_cd).Sum(Function(k) k.Krkt_kaiszndk_kngk)
                ' 当期決算貸借区分が'2'の場合
                fsk_kskt_kaiszndk_kngk = knjkmkList.Where(Function(k) k.Kmk_cd = curKmkRc.Kmk_cd).Sum(Function(k) k.Kskt_kaiszndk_kngk)
                ' Example for P with a matching Fsk_kbn: credits 800, credit opening 200, debits
                ' 100 give 900. With a non-matching Fsk_kbn, debits 50, debit opening 0 and
                ' credits 20 give -30.
                Select Case FskKbnChecker.Check(curKmkRc)
                    Case FskKbn.B
                        If curKmkRc.Fsk_kbn = FskKbn.B Then
                            tmpTblkskrRc.KgkRight = Convert.ToString((fsk_krkt_kngk + fsk_krkt_kaiszndk_kngk - fsk_kskt_kngk))
                        Else
                            tmpTblkskrRc.KgkRight = Convert.ToString((Decimal.MinusOne * (fsk_kskt_kngk + fsk_kskt_kaiszndk_kngk - fsk_krkt_kngk)))

                        End If
                    Case FskKbn.P
                        If curKmkRc.Fsk_kbn = FskKbn.P Then
                            tmpTblkskrRc.KgkRight = Convert.ToString((fsk_kskt_kngk + fsk_kskt_kaiszndk_kngk - fsk_krkt_kngk))
                        Else
                            tmpTblkskrRc.KgkRight = Convert.ToString((Decimal.MinusOne * (fsk_krkt_kngk + fsk_krkt_kaiszndk_kngk - fsk_kskt_kngk)))
                        End If
                    Case Else

                End Select
            Else
                Dim sb = New StringBuilder()
                sb.Append(" ")
                sb.Append("-")
                sb.Append(curKmkRc.Hj_kmk_cd)
                tmpTblkskrRc.KmkCdRight = sb.ToString()
                tmpTblkskrRc.RowTagRight = RowKbn.Sub4
                If newRcFlg = True Then
                    tmpTblkskrRc.RowTagLeft = RowKbn.Sub6
                End If
                ' Filtered on both code and sub-code, as on the left. The opening balance comes
                ' from this record only.
                fsk_krkt_kngk = swkList.Where(Function(s) s.Krkt_kmk_cd = curKmkRc.Kmk_cd And s.Krkt_hj_kmk_cd = curKmkRc.Hj_kmk_cd).Sum(Function(k) k.Krkt_kmk_kngk)
                fsk_kskt_kngk = swkList.Where(Function(s) s.Kskt_kmk_cd = curKmkRc.Kmk_cd And s.Kskt_hj_kmk_cd = curKmkRc.Hj_kmk_cd).Sum(Function(k) k.Kskt_kmk_kngk)
                ' Counts this right sub-account line for OutputSpaceColumn.
                rcHjCountRight += 1
                Select Case FskKbnChecker.Check(curKmkRc)
                    Case FskKbn.B
                        If curKmkRc.Fsk_kbn = FskKbn.B Then
                            tmpTblkskrRc.KgkRight = Convert.ToString((fsk_krkt_kngk + curKmkRc.Krkt_kaiszndk_kngk - fsk_kskt_kngk))
                        Else
                            tmpTblkskrRc.KgkRight = Convert.ToString((Decimal.MinusOne * (fsk_kskt_kngk + curKmkRc.Kskt_kaiszndk_kngk - fsk_krkt_kngk)))
                        End If
                    Case FskKbn.P
                        If curKmkRc.Fsk_kbn = FskKbn.P Then
                            tmpTblkskrRc.KgkRight = Convert.ToString((fsk_kskt_kngk + curKmkRc.Kskt_kaiszndk_kngk - fsk_krkt_kngk))
                        Else
                            tmpTblkskrRc.KgkRight = Convert.ToString((Decimal.MinusOne * (fsk_krkt_kngk + curKmkRc.Krkt_kaiszndk_kngk - fsk_kskt_kngk)))
                        End If
                    Case Else
                End Select

            End If

            If Not curKmkRc.Kmk_mei Is Nothing Then
                tmpTblkskrRc.KmkMeiRight = curKmkRc.Kmk_mei
            Else
                tmpTblkskrRc.KmkMeiRight = String.Empty
            End If

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub
    ''' <summary>
    ''' 科目一覧の初期表示サブルーチン
    ''' </summary>
    Private Sub DisplayTblkskrList()
        ' Rebuilds the grid from one of the two row lists and adds a final total row. It only
        ' copies data, so the chosen list must already be built. It writes String.Empty for every
        ' Nothing field, so the CSV and print code can call ToString on each cell.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim i As Integer = 0

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            '帳票分類コードマスタ一覧(将来科目を含む)クリア
            TblKskrList.Rows.Clear()

            ' 一覧行数設定
            If hjkmkStrk = True Then
                ' One extra row is reserved for the totals. With 20 records the grid has 21 rows:
                ' indexes 0 to 19 come from the list and 20 holds the totals.
                TblKskrList.RowCount = tmpTblkskrList.Count() + 1
            Else
                TblKskrList.RowCount = tmpTblkskrHjList.Count() + 1

            End If

            If hjkmkStrk = True Then
                ' The loop stops at RowCount − 2 so the last row is left for the totals written
                ' after it.
                For i = 0 To TblKskrList.RowCount - 2
                    Dim rowtmp As GrapeCity.Win.MultiRow.Row = TblKskrList.Rows(i)
                    Dim csvrow As PAB06Data = tmpTblkskrList(i)
                    ' 科目名コード
                    If csvrow.KmkCdLeft Is Nothing Then
                        rowtmp.Cells("LbcKnjkmkCdL").Value = String.Empty
                    Else
                        rowtmp.Cells("LbcKnjkmkCdL").Value = csvrow.KmkCdLeft
                    End If
                    ' 科目名称
                    If csvrow.KmkMeiLeft Is Nothing Then
                        rowtmp.Cells("LbcKmkMeiL").Value = String.Empty
                    Else
                        rowtmp.Cells("LbcKmkMeiL").Value = csvrow.KmkMeiLeft
                    End If
                    ' 金額
                    If csvrow.KgkLeft Is Nothing Then
                        rowtmp.Cells("LbcKgkL").Value = String.Empty
                    Else
                        rowtmp.Cells("LbcKgkL").Value = csvrow.KgkLeft
                    End If
                    ' 背景色を変える
                    MakeLeftRowColor(rowtmp, csvrow.RowTagLeft)

                    ' 科目名コード
                    If csvrow.KmkCdRight Is Nothing Then
                        rowtmp.Cells("LbcKnjkmkCdR").Value = String.Empty
                    Else
                        rowtmp.Cells("LbcKnjkmkCdR").Value = csvrow.KmkCdRight
                    End If
                    ' 科目名称
                    If csvrow.KmkMeiRight Is Nothing Then
                        rowtmp.Cells("LbcKmkMeiR").Value = String.Empty
                    Else
                        rowtmp.Cells("LbcKmkMeiR").Value = csvrow.KmkMeiRight
                    End If
                    ' 金額
                    If csvrow.KgkRight Is Nothing Then
                        rowtmp.Cells("LbcKgkR").Value = String.Empty
                    Else
                        rowtmp.Cells("LbcKgkR").Value = csvrow.KgkRight
                    End If
                    ' 背景色を変える
                    MakeRightRowColor(rowtmp, csvrow.RowTagRight)
                    ' The Tag joins the left and right row kinds as text. F1 printing reads them
                    ' back one character each, so both kinds must be single digits.
                    rowtmp.Tag = csvrow.RowTagLeft.ToString + csvrow.RowTagRight.ToString
                Next
            Else
                ' Same copy as above, taken from tmpTblkskrHjList when the combo is at index 1.
                For i = 0 To TblKskrList.RowCount - 2
                    Dim rowtmp As GrapeCity.Win.MultiRow.Row = TblKskrList.Rows(i)
                    Dim csvrow As PAB06Data = tmpTblkskrHjList(i)
                    ' 科目名コード
                    If csvrow.KmkCdLeft Is Nothing Then
                        rowtmp.Cells("LbcKnjkmkCdL").Value = String.Empty
                    Else
                        rowtmp.Cells("LbcKnjkmkCdL").Value = csvrow.KmkCdLeft
                    End If
                    ' 科目名称
                    If csvrow.KmkMeiLeft Is Nothing Then
                        rowtmp.Cells("LbcKmkMeiL").Value = String.Empty
                    Else
                        rowtmp.Cells("LbcKmkMeiL").Value = csvrow.KmkMeiLeft
                    End If
                    ' 金額
                    If csvrow.KgkLeft Is Nothing Then
                        rowtmp.Cells("LbcKgkL").Value = String.Empty
                    Else
                        rowtmp.Cells("LbcKgkL").Value = csvrow.KgkLeft
                    End If
                    ' 背景色を変える
                    MakeLeftRowColor(rowtmp, csvrow.RowTagLeft)

                    ' 科目名コード
                    If csvrow.KmkCdRight Is Nothing Then
                        rowtmp.Cells("LbcKnjkmkCdR").Value = String.Empty
                    Else
                        rowtmp.Cells("LbcKnjkmkCdR").Value = csvrow.KmkCdRight
                    End If
                    ' 科目名称
                    If csvrow.KmkMeiRight Is Nothing Then
                        rowtmp.Cells("LbcKmkMeiR").Value = String.Empty
                    Else
                        rowtmp.Cells("LbcKmkMeiR").Value = csvrow.KmkMeiRight
                    End If
                    ' 金額
                    If csvrow.KgkRight Is Nothing Then
                        rowtmp.Cells("LbcKgkR").Value = String.Empty
                    Else
                        rowtmp.Cells("LbcKgkR").Value = csvrow.KgkRight
                    End If
                    ' 背景色を変える
                    MakeRightRowColor(rowtmp, csvrow.RowTagRight)
                    rowtmp.Tag = csvrow.RowTagLeft.ToString + csvrow.RowTagRight.ToString
                Next

            End If

            ' Last row: the asset total on the left and the liability-and-capital total on the
            ' right, formatted with the same pattern the CSV export parses back.
            Dim rowtmp1 As GrapeCity.Win.MultiRow.Row = TblKskrList.Rows(TblKskrList.RowCount - 1)

            ' 科目名コード
            rowtmp1.Cells("LbcKnjkmkCdL").Value = String.Empty
            ' 科目名称
            rowtmp1.Cells("LbcKmkMeiL").Value = "資産の部　計"
            ' 金額
            rowtmp1.Cells("LbcKgkL").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", sisanSum)

            ' 科目名コード
            rowtmp1.Cells("LbcKnjkmkCdR").Value = String.Empty
            ' 科目名称
            rowtmp1.Cells("LbcKmkMeiR").Value = "負債・資本の部　計"
            ' 金額
            rowtmp1.Cells("LbcKgkR").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", fsshSum)

            ' F1 printing reads 77 back as 7 for each side.
            rowtmp1.Tag = "77"

            ' The total row uses the footer coloring: the darker blue with the name right-aligned
            ' on both halves.
            MakeLeftRowColor(rowtmp1, RowKbn.Total)
            MakeRightRowColor(rowtmp1, RowKbn.Total)

            'フォーカスを当てる
            TblKskrList.Focus()
        Catch ex As Exception
            Throw
        Finally

            '------------------------------
            '終了ログ出力
            '------------------------------
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub

    ''' <summary>
    ''' 科目一覧の左色設定の共通関数
    ''' </summary>
    ''' <param name="currentRow">一覧の現在行</param>
    ''' <param name="rowKbn">RowTag</param>
    ''' <remarks>
    ''' 一覧の背景色を設定します。<br></br>
    ''' パラメータの行区分によって、一覧の各行の色を変更します。
    ''' </remarks>
    Private Sub MakeLeftRowColor(ByRef currentRow As GrapeCity.Win.MultiRow.Row _
                                    , ByVal rowKbnValue As Integer)

        ' Colors only the L cells. Header, Footer, Total and Sub2 get colors; every other kind
        ' leaves the cell styles untouched.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' 行の区分ごと背景色を決める
            Select Case rowKbnValue
                Case RowKbn.Header                      ' ヘッダー行
                    currentRow.Cells("LbcKnjkmkCdL").Style.BackColor = Color.FromArgb(200, 200, 252)
                    currentRow.Cells("LbcKmkMeiL").Style.BackColor = Color.FromArgb(200, 200, 252)
                    currentRow.Cells("LbcKgkL").Style.BackColor = Color.FromArgb(200, 200, 252)
                ' Footer and Total share the darker blue and a right-aligned name, so totals stand
                ' apart from account lines.
                Case RowKbn.Footer, RowKbn.Total        ' フッター・合計行
                    currentRow.Cells("LbcKnjkmkCdL").Style.BackColor = Color.FromArgb(100, 149, 237)
                    currentRow.Cells("LbcKmkMeiL").Style.BackColor = Color.FromArgb(100, 149, 237)
                    currentRow.Cells("LbcKmkMeiL").Style.TextAlign = MultiRowContentAlignment.MiddleRight
                    currentRow.Cells("LbcKgkL").Style.BackColor = Color.FromArgb(100, 149, 237)
                ' Sub2, the kind for main accounts that have sub-accounts, gets the lighter blue
                ' across all three left cells.
                Case RowKbn.Sub2                    ' 中分類・
                    currentRow.Cells("LbcKnjkmkCdL").Style.BackColor = Color.FromArgb(180, 223, 242)
                    currentRow.Cells("LbcKmkMeiL").Style.BackColor = Color.FromArgb(180, 223, 242)
                    currentRow.Cells("LbcKgkL").Style.BackColor = Color.FromArgb(180, 223, 242)
                Case Else
                    '処理なし
            End Select

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)

        End Try


    End Sub
    ''' <summary>
    ''' Mirror of MakeLeftRowColor for the R cells, with the same color per row kind. Both need to
    ''' be changed together so the two halves of a row match.
    ''' </summary>
    Private Sub MakeRightRowColor(ByRef currentRow As GrapeCity.Win.MultiRow.Row _
                                    , ByVal rowKbnValue As Integer)

        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' 行の区分ごと背景色を決める
            Select Case rowKbnValue
                Case RowKbn.Header                      ' ヘッダー行
                    currentRow.Cells("LbcKnjkmkCdR").Style.BackColor = Color.FromArgb(200, 200, 252)
                    currentRow.Cells("LbcKmkMeiR").Style.BackColor = Color.FromArgb(200, 200, 252)
                    currentRow.Cells("LbcKgkR").Style.BackColor = Color.FromArgb(200, 200, 252)
                Case RowKbn.Footer, RowKbn.Total        ' フッター・合計行
                    currentRow.Cells("LbcKnjkmkCdR").Style.BackColor = Color.FromArgb(100, 149, 237)
                    currentRow.Cells("LbcKmkMeiR").Style.BackColor = Color.FromArgb(100, 149, 237)
                    currentRow.Cells("LbcKmkMeiR").Style.TextAlign = MultiRowContentAlignment.MiddleRight
                    currentRow.Cells("LbcKgkR").Style.BackColor = Color.FromArgb(100, 149, 237)
                Case RowKbn.Sub2                    ' 中分類・
                    currentRow.Cells("LbcKnjkmkCdR").Style.BackColor = Color.FromArgb(180, 223, 242)
                    currentRow.Cells("LbcKmkMeiR").Style.BackColor = Color.FromArgb(180, 223, 242)
                    currentRow.Cells("LbcKgkR").Style.BackColor = Color.FromArgb(180, 223, 242)
                Case Else
                    '処理なし
            End Select

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)

        End Try


    End Sub
    ''' <summary>
    ''' 合計科目選択処理(Cmb入力時)
    ''' </summary>
    ''' <param name="sender">CmbHjkmkHyoji</param>
    ''' <param name="e">イベントクラス</param>
    ''' <remarks></remarks>
    Private Sub CmbHjkmkHyoji_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CmbKmkHjkmkHyoji.KeyDown
        ' Enter runs the same handler as a committed selection, so choosing with the keyboard and
        ' pressing Enter redraws at once.
        If e.KeyCode = Keys.Enter Then
            CmbKmkHjkmkHyoji_SelectionChangeCommitted(sender, e)

        End If
    End Sub

    ''' <summary>
    ''' 合計科目選択処理
    ''' </summary>
    ''' <param name="sender">CmbHjkmkHyoji</param>
    ''' <param name="e">イベントクラス</param>
    ''' <remarks></remarks>
    Private Sub CmbKmkHjkmkHyoji_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbKmkHjkmkHyoji.Validated, CmbKmkHjkmkHyoji.SelectionChangeCommitted

        ' Also wired to Validated, so leaving the combo redraws as well. The handler only flips
        ' hjkmkStrk and shows the other prepared list with no new search, so calling it repeatedly
        ' produces the same grid.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            'コンボ項目から該当インデックス取得
            If CmbKmkHjkmkHyoji.SelectedIndex = 0 Then
                '表示する
                hjkmkStrk = True
            Else
                '表示しない
                hjkmkStrk = False
            End If

            'サブルーチン実行
            DisplayTblkskrList()


            'フォーカスを当てる
            TblKskrList.Focus()

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub


    ''' <summary>
    '''CSV用で区切り文字を設定し、行を出力する
    ''' </summary>
    ''' <param name="kmk1">１列めの項目</param>
    ''' <param name="kmk2">２列めの項目</param>
    ''' <param name="kmk3">３列めの項目</param>
    ''' <param name="kmk4">４列めの項目</param>
    ''' <returns>csvデータ</returns>
    Private Function MakeCSVRow(ByVal kmk1 As String, ByVal kmk2 As String, ByVal kmk3 As String, ByVal kmk4 As String) As String

        ' Joins four fields with commas and adds no quotes, so each field must be free of commas
        ' to keep four columns. The Enter handler removes separators from the amounts before
        ' calling this.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            Dim strCSVRow As String
            strCSVRow = kmk1 & "," & kmk2 & "," & kmk3 & "," & kmk4
            Return strCSVRow

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Function

    ''' <summary>
    '''スペース行を設定
    ''' </summary>
    Private Sub SetSpaceColumn(ByVal UpdateKbn As Boolean, ByVal hjUpdateKbn As Boolean)

        ' Appends a blank padding row to tmpTblkskrList when UpdateKbn is True and to
        ' tmpTblkskrHjList when hjUpdateKbn is True. Both halves are empty and tagged Sub1, so
        ' they get no color. Each list receives its own PAB06Data, and each list it writes to must
        ' already exist.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim tmpTblkskrIns As PAB06Data

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            If UpdateKbn = True Then
                '初期値設定
                tmpTblkskrIns = New PAB06Data
                ' 科目コード
                tmpTblkskrIns.KmkCdLeft = ""

                ' 科目名称
                tmpTblkskrIns.KmkMeiLeft = ""

                ' 金額
                tmpTblkskrIns.KgkLeft = ""

                tmpTblkskrIns.RowTagLeft = RowKbn.Sub1

                ' 科目コード
                tmpTblkskrIns.KmkCdRight = ""

                ' 科目名称
                tmpTblkskrIns.KmkMeiRight = ""

                ' 金額
                tmpTblkskrIns.KgkRight = ""

                tmpTblkskrIns.RowTagRight = RowKbn.Sub1
                tmpTblkskrList.Add(tmpTblkskrIns)
            End If

            ' A separate record is made for the second list, so changing a blank row in one list
            ' does not affect the other.
            If hjUpdateKbn = True Then
                '初期値設定
                tmpTblkskrIns = New PAB06Data
                ' 科目コード
                tmpTblkskrIns.KmkCdLeft = ""

                ' 科目名称
                tmpTblkskrIns.KmkMeiLeft = ""

                ' 金額
                tmpTblkskrIns.KgkLeft = ""

                tmpTblkskrIns.RowTagLeft = RowKbn.Sub1

                ' 科目コード
                tmpTblkskrIns.KmkCdRight = ""

                ' 科目名称
                tmpTblkskrIns.KmkMeiRight = ""

                ' 金額
                tmpTblkskrIns.KgkRight = ""

                tmpTblkskrIns.RowTagRight = RowKbn.Sub1
                tmpTblkskrHjList.Add(tmpTblkskrIns)
            End If
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    '''スペース行を設定
    ''' </summary>
    Private Sub OutputSpaceColumn(ByVal rcCountRight As Integer, ByVal rcCountLeft As Integer)

        ' Chooses which lists get a blank row, based on the two side counts. The right count is
        ' the first parameter.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            If (rcCountRight < rcCountLeft) Then
                If ((rcCountRight - rcHjCountRight) >= (rcCountLeft - rcHjCountLeft)) Then
                    SetSpaceColumn(False, True)
                Else
                    SetSpaceColumn(False, False)
                End If
            Else
                If ((rcCountRight - rcHjCountRight) >= (rcCountLeft - rcHjCountLeft)) Then
                    SetSpaceColumn(True, True)
                Else
                    SetSpaceColumn(True, False)
                End If
            End If

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub
#End Region
    ''' <summary>
    ''' フォーム再表示イベント
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks>
    '''例外を通知いたします。
    ''' </remarks>
    Private Sub CF01Form_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Shown fires after Load, once the window is on screen with the maximized state set in
        ' Load, so ResizeMultiRow works on the grid at its displayed size.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            'スクロールバーの表示
            BRACommonPlayer.ResizeMultiRow(Me.TblKskrList)
        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' multirowセル選択イベント
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks>
    ''' multirowセル選択時、右クリックメニューを表示
    ''' </remarks>
    Private Sub TblKskrList_CellEnter(sender As Object, e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblKskrList.CellEnter
        ' Rebuilds the context menu each time a grid cell is entered, using the same call Load
        ' makes.
        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
    End Sub
End Class
End Namespace
