' Shows a two-sided profit and loss statement ("《損益計算書》") in the TblSekssList grid, with account
' code, name and amount on each half, for a period and a sub-account option taken from session
' keys. UpdateForm reads those keys, loads journal and code lists, and then calls
' UpdateTblSekssList and DisplayTblSekssList. DisplayTblSekssList copies one of two prepared
' PAB06Data lists into the grid and appends the profit, blank and total rows. Each grid row gets a
' two-digit Tag made of the left and right row kinds. Enter (CSV through FL01Form) and F1 (print
' or preview through FF01Form and PrintCommon) both read the grid and those Tags rather than the
' lists, so they output exactly what is on screen. BtnStkk reopens the period dialog, and Esc
' clears the period keys and closes.
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports GrapeCity.Win.MultiRow
Imports System.Text
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player

    '-----------------------------------------------------------------------------------------
    ' <クラス名>
    '     CE01Form クラス
    ' </クラス名>
    ' <クラス概要>
    '   PAクラスCE01Form
    ' </クラス概要>
    ' <作成日>
    '   2020/11/18
    ' </作成日>
    '-----------------------------------------------------------------------------------------
    Public Class CE01Form
        Inherits BRABusinessBaseForm

#Region "変数定義"
        ''' <summary>
        ''' The logger is named after the declaring type, so every entry this form writes carries
        ''' the class name. Handlers and helpers write a METHOD_END entry from their Finally blocks,
        ''' so it is logged on success and on failure.
        ''' </summary>
        Dim _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
        ''' <summary>
        ''' Only its fields are read here: the owner and office names for the CSV and print headers,
        ''' the fiscal-year value used in the CSV file name, the member number, and the flag that
        ''' wraps the print date in asterisks.
        ''' </summary>
        Private khnjhTbl As New T000_khnjh
        ''' <summary>
        ''' True selects tblSekiKssKmkList for display and False selects tblSekiKssKmkHjList. It is
        ''' kept equal to "combo index is 0" and is exchanged with other screens through the session
        ''' key NCJ.IF_HjkmkStrk.
        ''' </summary>
        Dim hjkmkStrk As Boolean
        ''' <summary>
        ''' Together with stkkTo, this drives the journal query in UpdateForm, the TxtStkk text, the
        ''' printed period header and the "From～To" string handed to the settings dialog.
        ''' </summary>
        Private stkkFrom As Date
        Private stkkTo As Date
        ''' <summary>
        ''' Account-master rows whose opening debit and credit balances are summed by account code
        ''' when a main-account row's amount is computed.
        ''' </summary>
        Private knjkmkList As List(Of T002_knjkmk)
        ''' <summary>
        ''' Journal rows for the current period, loaded by UpdateForm. The detail-row builders sum
        ''' their debit and credit amounts by account code, and also by sub-account code on
        ''' sub-account rows.
        ''' </summary>
        Private swkList As List(Of T001_swk)
        ''' <summary>
        ''' Bound to CmbKmkHjkmkHyoji with out_cd shown and in_cd as the value. UpdateForm selects
        ''' index 0 or 1, so the list must hold at least two entries.
        ''' </summary>
        Private cdList As List(Of T006_cd)
        Private gamenIniFlg As String
        ''' <summary>
        ''' Together with rcHjCountRight, counts the sub-account rows that MakeDetailRowLeft and
        ''' MakeDetailRowRight have produced on each side. OutputSpaceColumn subtracts these counts
        ''' from the per-side row counts to compare sides without sub-account rows.
        ''' </summary>
        Dim rcHjCountLeft As Integer = 0
        Dim rcHjCountRight As Integer = 0
        Private rcHjCount As Integer = 0
        Dim tkReki As Decimal = 0
        Dim hySum As Decimal = 0
        Dim syuekiSum As Decimal = 0
        ''' <summary>
        ''' Rows for the layout used when hjkmkStrk is True. Each entry holds both halves of one
        ''' grid line plus the left and right row kinds (RowTagLeft/RowTagRight) that drive
        ''' colouring and the row Tag.
        ''' </summary>
        Private tblSekiKssKmkList As List(Of PAB06Data)
        ''' <summary>
        ''' Rows for the layout used when hjkmkStrk is False. SetSpaceColumn can append a blank line
        ''' to this list independently of the other one.
        ''' </summary>
        Private tblSekiKssKmkHjList As List(Of PAB06Data)

#End Region

#Region "イベント処理"

        ''' <summary>
        ''' Enterボタン処理
        ''' </summary>
        ''' <param name="sender">sender</param>
        ''' <param name="e">イベントハンドラ</param>
        ''' <remarks></remarks>
        ''' <histries>
        ''' </histries>
        Private Sub CE01Form_ClickBtnEnter(sender As Object, e As EventArgs) Handles MyBase.ClickBtnEnter
            ' Builds every CSV line in memory from the grid cells as currently displayed, so the
            ' export follows the chosen layout. It then leaves the file name and lines in session
            ' and lets FL01Form write them out through the form's SaveFileDialog.
            Dim currentMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            '機能：CSV出力処理を行う。
            '返り値：なし
            '引数：なし

            '変数定義
            Dim fileName As String
            Dim curRow As Row
            Dim CsvSaveCnt As Integer
            Dim kisyuHyoji As Nullable(Of Integer)
            Dim kaik_nend As String = ""
            Dim row1 As String
            Dim row2 As String
            Dim row3 As String
            Dim row4 As String

            '出力データ数をセット
            Dim outData(TblSekssList.RowCount + 6) As String

            ' Indices 0 to 5 of outData hold the six heading lines written below, so grid rows
            ' start at index 6. VB array bounds are inclusive, so outData was sized from the
            ' grid's row count plus this heading block.
            CsvSaveCnt = 6
            Try
                ' Every CSV line has exactly four fields because MakeCSVRow always joins four
                ' values. Heading lines simply leave the unused fields empty.
                row1 = "《損益計算書》"
                row2 = ""
                row3 = ""
                row4 = ""
                outData(0) = MakeCSVRow(row1, row2, row3, row4)
                row1 = khnjhTbl.Jgynusi_mei
                row2 = ""
                row3 = ""
                row4 = ""
                outData(1) = MakeCSVRow(row1, row2, row3, row4)
                row1 = khnjhTbl.Jgysho_mei
                row2 = ""
                row3 = ""
                row4 = ""
                outData(2) = MakeCSVRow(row1, row2, row3, row4)
                ' The period text is copied from TxtStkk, which UpdateForm fills as two "yyyy/M/d"
                ' dates joined by "～".
                row1 = TxtStkk.Text
                row2 = ""
                row3 = ""
                row4 = ""
                outData(3) = MakeCSVRow(row1, row2, row3, row4)
                row1 = ""
                row2 = ""
                row3 = ""
                ' The unit note goes in the fourth field so that it sits above the right-hand
                ' amount column.
                row4 = "(単位：円)"
                outData(4) = MakeCSVRow(row1, row2, row3, row4)
                row1 = "科　目"
                row2 = "金　額"
                row3 = "科　目"
                row4 = "金　額"
                outData(5) = MakeCSVRow(row1, row2, row3, row4)

                ' Each grid row becomes one CSV line. The left half supplies fields 1 and 2, and
                ' the right half supplies fields 3 and 4.
                For CsvWriteCnt As Integer = 0 To TblSekssList.RowCount - 1
                    curRow = TblSekssList.Rows(CsvWriteCnt)
                    ' Code and name are merged into one field, separated by a full-width space,
                    ' and the field holds just one of them when only that one is present.
                    ' DisplayTblSekssList writes String.Empty rather than Nothing, so displayed
                    ' rows normally take the combined branch.
                    If (curRow.Cells("LbcKnjkmkCdL").Value Is Nothing) = True AndAlso (curRow.Cells("LbcKmkMeiL").Value Is Nothing) = True Then
                        row1 = ""
                    Else
                        If (curRow.Cells("LbcKnjkmkCdL").Value Is Nothing) = True Then
                            row1 = Trim(curRow.Cells("LbcKmkMeiL").Value.ToString)
                        Else
                            If (curRow.Cells("LbcKmkMeiL").Value Is Nothing) = True Then
                                row1 = Trim(curRow.Cells("LbcKnjkmkCdL").Value.ToString)
                            Else
                                row1 = Trim(curRow.Cells("LbcKnjkmkCdL").Value.ToString & "　" & curRow.Cells("LbcKmkMeiL").Value.ToString)
                            End If
                        End If
                    End If

                    ' A cell that is Nothing, or that holds String.Empty (as on the blank row
                    ' DisplayTblSekssList writes), yields an empty field. The row2 <> "" check
                    ' below keeps the parser away from empty text.
                    If (curRow.Cells("LbcKgkL").Value Is Nothing) = True Then
                        row2 = ""
                    Else
                        row2 = curRow.Cells("LbcKgkL").Value.ToString
                        If row2 <> "" Then
                            ' The displayed amount is parsed back with the same pattern and symbol
                            ' arguments that DisplayTblSekssList uses to format the total rows.
                            ' For example, "1,234" becomes 1234.
                            Dim curKgkDec As Decimal = NXNumberFormat.Parse("-###,###,###,###,##0", "+△-,.\,.", row2)
                            ' Decimal.ToString gives plain digits with no group separators. This
                            ' matters because MakeCSVRow does not quote fields, so "1,234" would
                            ' otherwise split into two CSV fields.
                            row2 = curKgkDec.ToString()
                            ' Negative values use the triangle sign in the file as on screen. For
                            ' example, -1234 becomes "-1234" and then "△1234".
                            row2 = row2.Replace("-", "△")
                        End If
                    End If

                    ' The right half follows the same rules as the left half and fills the third
                    ' field.
                    If (curRow.Cells("LbcKnjkmkCdR").Value Is Nothing) = True AndAlso (curRow.Cells("LbcKmkMeiR").Value Is Nothing) = True Then
                        row3 = ""
                    Else
                        If (curRow.Cells("LbcKnjkmkCdR").Value Is Nothing) = True Then
                            row3 = Trim(curRow.Cells("LbcKmkMeiR").Value.ToString)
                        Else
                            If (curRow.Cells("LbcKmkMeiR").Value Is Nothing) = True Then
                                row3 = Trim(curRow.Cells("LbcKnjkmkCdR").Value.ToString)
                            Else
                                row3 = Trim(curRow.Cells("LbcKnjkmkCdR").Value.ToString & "　" & curRow.Cells("LbcKmkMeiR").Value.ToString)
                            End If
                        End If
                    End If

                    ' The same parse-and-reformat steps as for the left amount, writing into the
                    ' fourth field.
                    If (curRow.Cells("LbcKgkR").Value Is Nothing) = True Then
                        row4 = ""
                    Else
                        row4 = curRow.Cells("LbcKgkR").Value.ToString
                        If row4 <> "" Then
                            Dim curKgkDec As Decimal = NXNumberFormat.Parse("-###,###,###,###,##0", "+△-,.\,.", row4)
                            row4 = curKgkDec.ToString()
                            row4 = row4.Replace("-", "△")
                        End If
                    End If
                    ' Each CSV line is written at the next slot after the six heading lines, and
                    ' the slot index then advances by one.
                    outData(CsvSaveCnt) = MakeCSVRow(row1, row2, row3, row4)
                    CsvSaveCnt = CsvSaveCnt + 1
                Next


                ' A four-digit year value contributes its last two digits to the file name. For
                ' example, 1234 gives "34". If Kaik_nend has no value, the nullable's ToString
                ' returns an empty string, so kaik_nend stays "" and the name becomes "損益計算書.csv".
                kisyuHyoji = khnjhTbl.Kaik_nend
                If kisyuHyoji.ToString.Length = 4 Then
                    kaik_nend = khnjhTbl.Kaik_nend.ToString.Substring(2, 2)
                End If

                fileName = "損益計算書" & kaik_nend & ".csv"

                '成功時
                '出力情報を呼び出し元に戻すためにセッション情報に設定
                BRASession.SetAttribute("NCJ.NCJ_IF_CsvFileName", fileName)
                ' The file name and line array are stored under these keys before
                ' FL01Form.CsvOutput is called, because the two forms exchange the output only
                ' through session.
                BRASession.SetAttribute("NCJ.NCJ_IF_OutData", outData)

                'CSV処理呼出し画面作成
                Dim fl01f As New FL01Form
                ' CsvOutput receives this form's SaveFileDialog and is called on a new FL01Form
                ' that is never shown.
                fl01f.CsvOutput(SaveFileDialog)

            Catch ex As Exception
                '失敗時
                '例外ログ出力
                Me._logger.WriteErrorLog(currentMethodName, ex, "ZZM499E")

                '例外ハンドリング
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' Esc:閉じるボタン処理
        ''' </summary>
        ''' <param name="sender">sender</param>
        ''' <param name="e">イベントハンドラ</param>
        ''' <remarks></remarks>
        ''' <histries>
        ''' </histries>
        Private Sub CE01Form_ClickBtnEsc(sender As Object, e As EventArgs) Handles MyBase.ClickBtnEsc
            ' Removes the period and sub-account keys that UpdateForm reads and BtnStkk_Click
            ' writes, then closes the form. Any exception is logged and passed to the common
            ' handler instead of escaping the event.
            Dim currentMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            '機能：メニューに戻る
            '返り値：なし
            '引数：なし

            Try
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_START")

                ' NCJ.IF_HjkmkStrk, NCJ.IF_StkTermFrom and NCJ.IF_StkTermTo are the keys
                ' UpdateForm reads on load. NCJ.IF_StkTerm is the period string BtnStkk_Click
                ' stores for the settings dialog.
                BRASession.RemoveAttribute("NCJ.IF_HjkmkStrk")
                BRASession.RemoveAttribute("NCJ.IF_StkTermFrom")
                BRASession.RemoveAttribute("NCJ.IF_StkTermTo")
                BRASession.RemoveAttribute("NCJ.IF_StkTerm")

                Me.Close()

            Catch ex As Exception
                ' 失敗時
                ' 例外ログ出力
                Me._logger.WriteErrorLog(currentMethodName, ex, "ZZM499E")

                ' 例外ハンドリング
                BRAExceptionHandler.Execute(Me, ex)

            Finally
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_END")

            End Try

        End Sub
        ''' <summary>
        ''' F1:印刷ボタン処理
        ''' </summary>
        ''' <param name="sender">sender</param>
        ''' <param name="e">イベントハンドラ</param>
        ''' <remarks></remarks>
        ''' <histries>
        ''' </histries>
        Private Sub CE01Form_ClickBtnF1(sender As Object, e As EventArgs) Handles MyBase.ClickBtnF1
            ' Works out the page count, opens FF01Form modally, and then reads the user's print
            ' options back from session. It turns every grid row into a PAB06Data for PAB06Report
            ' and either prints or previews through PrintCommon, then removes all the
            ' print-exchange keys.
            Dim currentMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            '機能：プレビュー画面へ切り替える
            '返り値：なし
            '引数：なし

            Dim totalPage As Integer
            Dim ff01Form1 As FF01Form
            Try
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_START")

                'フォーカスの設定
                BtnF1.Focus()

                '全体の件数を調べる
                Dim CountAll As Integer = TblSekssList.Rows.Count + 1

                ' Rounds up the page count. The count includes one row beyond the grid rows, so if
                ' the per-page constant were 40, 79 grid rows (count 80) would give 2 pages and 80
                ' grid rows (count 81) would give 3 pages.
                If CountAll Mod NCJConst.NCJ_PAB06_RECORD_COUNT_PER_PAGE = 0 Then
                    totalPage = CountAll \ NCJConst.NCJ_PAB06_RECORD_COUNT_PER_PAGE
                Else
                    totalPage = (CountAll \ NCJConst.NCJ_PAB06_RECORD_COUNT_PER_PAGE) + 1
                End If

                '件数が1件もない場合は印刷対象なしで終了
                If totalPage = 0 Then
                    BRAMsgBox.Show(Me, "AZM004E")
                    Return
                End If

                'フォーム起動元画面ID（CE01)をセッション情報へ設定
                BRASession.SetAttribute("NCJ.IF_FF01SenimotoGamen", "CE01")

                '印刷設定フォーム初期化
                ff01Form1 = New FF01Form
                'フォーム表示
                ff01Form1.ShowDialog()
                ff01Form1.Dispose()
                ' FF01Form reports how it closed through this key. "4" means print, "3" means
                ' preview, and any other value skips straight to the session cleanup below.
                Dim tmpClose As String = BRASession.GetAttribute("NCJ.IF_FF01_CloseKbn").ToString
                '印刷フォームより[キャンセル ]ボタンクリック以外の場合（印刷またはプレビュー)
                If String.Equals(tmpClose, "4") OrElse String.Equals(tmpClose, "3") Then

                    'プリンター情報がNULLの場合(プリンタが選択されていない状態)の場合
                    Dim printerSetting As System.Drawing.Printing.PrinterSettings = CType(BRASession.GetAttribute("NCJ.IF_Printer"), System.Drawing.Printing.PrinterSettings)
                    ' Printing needs valid printer settings from the dialog. Otherwise a message
                    ' is shown and the handler returns.
                    If printerSetting.IsValid = False Then
                        BRAMsgBox.Show(Me, "ZZM002E")
                        Return
                    End If

                    ' These are the dialog's choices. They are the page-range mode and page
                    ' bounds, whether to print a date and with what text, and whether to print
                    ' account codes, the owner name and the member number.
                    Dim hani As String = BRASession.GetAttribute("NCJ.IF_PrintHani").ToString
                    Dim pageStart As Integer = CType(BRASession.GetAttribute("NCJ.IF_PrintPageStart"), Integer)
                    Dim pageEnd As Integer = CType(BRASession.GetAttribute("NCJ.IF_PrintPageEnd"), Integer)
                    Dim dpDateFlg As Boolean = CType(BRASession.GetAttribute("NCJ.IF_PrintDateFlg"), Boolean)
                    Dim dpDateStr As String = BRASession.GetAttribute("NCJ.IF_PrintDateString").ToString
                    Dim dpKmkCdFlg As Boolean = CType(BRASession.GetAttribute("NCJ.IF_PrintKmkCdFlg"), Boolean)
                    Dim dpJgynusiFlg As Boolean = CType(BRASession.GetAttribute("NCJ.IF_PrintJgynusiMeiFlg"), Boolean)
                    Dim dpKainNoFlg As Boolean = CType(BRASession.GetAttribute("NCJ.IF_PrintKainNoFlg"), Boolean)

                    '印刷対象データを作成する
                    Dim printDat As New List(Of PAB06Data)
                    ' One print record is built per grid row, including the profit, blank and
                    ' total rows at the end, so the report layout matches the screen line for
                    ' line.
                    For Cnt As Integer = 0 To TblSekssList.Rows.Count - 1
                        Dim prDatH As New PAB06Data
                        Dim curRow As Row = TblSekssList.Rows(Cnt)
                        '科目コード
                        If dpKmkCdFlg = True Then
                            If (curRow.Cells("LbcKnjkmkCdL").Value Is Nothing) Then
                                prDatH.KmkCdLeft = ""
                            Else
                                prDatH.KmkCdLeft = curRow.Cells("LbcKnjkmkCdL").Value.ToString
                            End If
                        Else
                            prDatH.KmkCdLeft = ""
                        End If

                        '科目名
                        If (curRow.Cells("LbcKmkMeiL").Value Is Nothing) Then
                            prDatH.KmkMeiLeft = ""
                        Else
                            prDatH.KmkMeiLeft = curRow.Cells("LbcKmkMeiL").Value.ToString
                        End If

                        '額
                        If (curRow.Cells("LbcKgkL").Value Is Nothing) Then
                            prDatH.KgkLeft = ""
                        Else
                            prDatH.KgkLeft = curRow.Cells("LbcKgkL").Value.ToString
                        End If
                        ' Each row Tag is the two-digit string written by DisplayTblSekssList: the
                        ' left kind, then the right kind. Every kind set in this class is a single
                        ' digit, so the first character is the left kind and the second character
                        ' is the right kind.
                        prDatH.RowTagLeft = Integer.Parse(curRow.Tag.ToString.Substring(0, 1))

                        '科目コード
                        If dpKmkCdFlg = True Then
                            If (curRow.Cells("LbcKnjkmkCdR").Value Is Nothing) Then
                                prDatH.KmkCdRight = ""
                            Else
                                prDatH.KmkCdRight = curRow.Cells("LbcKnjkmkCdR").Value.ToString
                            End If
                        Else
                            prDatH.KmkCdRight = ""
                        End If

                        '科目名
                        If (curRow.Cells("LbcKmkMeiR").Value Is Nothing) Then
                            prDatH.KmkMeiRight = ""
                        Else
                            prDatH.KmkMeiRight = curRow.Cells("LbcKmkMeiR").Value.ToString
                        End If

                        '額
                        If (curRow.Cells("LbcKgkR").Value Is Nothing) Then
                            prDatH.KgkRight = ""
                        Else
                            prDatH.KgkRight = curRow.Cells("LbcKgkR").Value.ToString
                        End If
                        ' The second Tag digit carries the right half's row kind into the report.
                        ' For example, a total row tagged "77" gives 7 for both halves.
                        prDatH.RowTagRight = Integer.Parse(curRow.Tag.ToString.Substring(1, 1))

                        printDat.Add(prDatH)

                    Next

                    '印刷情報(PrintCommon)作成
                    Dim pComm As New Cylelix.BRA.Nichijou.Common.PrintCommon
                    '帳票を表すIDをセット
                    pComm.GamenId = "CE01"
                    '印刷帳票クラスを表すインスタンスをセット
                    pComm.ReportDoc = New PAB06Report
                    '印刷データセット
                    pComm.MeisaiData = printDat
                    'ヘッダー部データ作成
                    Dim gh As New System.Collections.Specialized.StringDictionary

                    ' When the date option is on, the date text is printed as entered, and it is
                    ' wrapped in asterisks when khnjhTbl.Ksnswkhasezm_flg is True. For example,
                    ' "X" becomes "*X*".
                    If dpDateFlg = True Then
                        If khnjhTbl.Ksnswkhasezm_flg = True Then
                            gh.Add("TxtPrintDate", "*" & dpDateStr & "*")
                        Else
                            gh.Add("TxtPrintDate", dpDateStr)
                        End If
                    Else
                        gh.Add("TxtPrintDate", String.Empty)
                    End If

                    Dim bh As New StringBuilder
                    ' The report header shows the period in "yyyy年M月d日" form, unlike the
                    ' "yyyy/M/d" form in TxtStkk.
                    bh.Append(NXDateFormat.Format("yyyy年M月d日", stkkFrom))
                    gh.Add("StkTermFrom", bh.ToString())

                    bh = New StringBuilder
                    bh.Append(NXDateFormat.Format("yyyy年M月d日", stkkTo))
                    gh.Add("StkTermTo", bh.ToString())

                    ' The owner name and member number depend on the dialog options, while the
                    ' office name is always printed.
                    If dpJgynusiFlg = True Then
                        gh.Add("TxtJgynusiMei", khnjhTbl.Jgynusi_mei)
                    Else
                        gh.Add("TxtJgynusiMei", String.Empty)
                    End If
                    gh.Add("TxtJgyshoMei", khnjhTbl.Jgysho_mei)
                    If dpKainNoFlg = True Then
                        gh.Add("TxtKainNo", khnjhTbl.Kain_no)
                    Else
                        gh.Add("TxtKainNo", String.Empty)
                    End If
                    pComm.HeaderData = gh
                    '印刷設定を表すインスタンスをセット
                    pComm.Printer = printerSetting
                    'ページ印刷範囲をセット
                    If String.Equals(hani, "1") Then
                        pComm.StartPage = 0
                        pComm.EndPage = 0
                    Else
                        pComm.StartPage = pageStart
                        pComm.EndPage = pageEnd
                    End If

                    '印刷設定フォーム[印刷ボタン]よりおされた場合（印刷実行)
                    If String.Equals(tmpClose, "4") Then
                        pComm.Print()
                        '印刷設定フォーム[プレビューボタン]よりおされた場合（プレビュー表示)
                    Else
                        pComm.Preview()
                    End If

                End If

                ' Every key used in the exchange with FF01Form is removed on the normal path,
                ' whether the user printed, previewed or cancelled.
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
                '失敗時
                '例外ログ出力
                Me._logger.WriteErrorLog(currentMethodName, ex, "ZZM499E")

                '例外ハンドリング
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_END")
            End Try
        End Sub

#End Region

        ''' <summary>
        ''' Loadイベント
        ''' </summary>
        ''' <param name="sender">sender</param>
        ''' <param name="e">イベントハンドラ</param>
        ''' <remarks></remarks>
        ''' <histries>
        ''' </histries>
        Private Sub CE01Form_Load(sender As Object, e As EventArgs) Handles Me.Load
            ' Sets up the function keys, loads and displays the data through UpdateForm, then
            ' maximises the window and scales fonts to the screen DPI. A BRASystemException goes
            ' straight to the common handler, while other exceptions are logged first.
            Dim currentMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim baseuserxml As UserXmlList = BRAUserXml.GetUserXml()
            Try
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_START")

                ' Only F1 (print), Enter (CSV output) and Esc (back to the menu) are enabled. The
                ' period text box cannot be edited and changes only through BtnStkk.
                TxtStkk.ReadOnly = True
                BtnF1.Enabled = True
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

                ' UpdateForm rethrows its exceptions, so a failure in reading the session keys or
                ' querying data ends up in the catch blocks below.
                Me.UpdateForm()

                Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me)

                Me.WindowState = FormWindowState.Maximized

                TblSekssList.Focus()

                '---MultiRowのスタイル設定  begin--2023/08/14
                Dim maxfont As Double = 11.25

                ' The base font size is 11.25 points, or 14.25 when the user settings ask for
                ' large fonts.
                If baseuserxml.UseLargeFont = True Then
                    maxfont = 14.25
                End If

                Dim dpiX As Single
                Using g As System.Drawing.Graphics = Me.CreateGraphics()
                    dpiX = g.DpiX
                End Using

                Dim style As CellStyle
                For Each style In TblSekssList.NamedCellStyles.Values
                    ' Point sizes are scaled by 96/DPI so the grid keeps a similar apparent size.
                    ' At 120 DPI, 11.25 becomes 9.0 and 14.25 becomes 11.4, and at 96 DPI they
                    ' stay the same.
                    style.Font = New System.Drawing.Font("MS UI Gothic", CSng(maxfont * 96 / dpiX), System.Drawing.FontStyle.Regular)
                Next
                ' The period box and the combo box use 9×104/DPI instead. That gives 9.75 points
                ' at 96 DPI and 7.8 points at 120 DPI.
                TxtStkk.Font = New System.Drawing.Font(TxtStkk.Font.FontFamily, CSng(9 * 104 / dpiX), TxtStkk.Font.Style)
                CmbKmkHjkmkHyoji.Font = New System.Drawing.Font(CmbKmkHjkmkHyoji.Font.FontFamily, CSng(9 * 104 / dpiX), CmbKmkHjkmkHyoji.Font.Style)
                '---MultiRowのスタイル設定  end

            Catch be As BRASystemException

                '例外ハンドリング
                BRAExceptionHandler.Execute(Me, be)

            Catch ex As Exception
                '失敗時
                '例外ログ出力
                Me._logger.WriteErrorLog(currentMethodName, ex, "ZZM499E")

                '例外ハンドリング
                BRAExceptionHandler.Execute(Me, ex)

            Finally
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_END")
            End Try
        End Sub


        ''' <summary>
        ''' フォームを更新する
        ''' </summary>
        ''' <remarks>
        ''' </remarks>
        ''' <histories>
        ''' </histories>
        Private Sub UpdateForm()
            ' Reads the period and the sub-account choice from session, queries the journal rows
            ' and the combo codes, and fills the period text and the combo. It then rebuilds and
            ' redraws the statement. Load and BtnStkk_Click both call it, so every data refresh
            ' goes through here.
            Dim currentMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim dateFormat As NXDateFormatAttribute = Nothing
            Try
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_START")

                ' DirectCast needs these keys to hold a boxed Boolean and boxed Dates. Any other
                ' value throws, and the exception is rethrown to the calling handler.
                hjkmkStrk = DirectCast(BRASession.GetAttribute("NCJ.IF_HjkmkStrk"), Boolean)

                stkkFrom = DirectCast(BRASession.GetAttribute("NCJ.IF_StkTermFrom"), Date)
                stkkTo = DirectCast(BRASession.GetAttribute("NCJ.IF_StkTermTo"), Date)

                '共通クラスより仕訳データ、コードデータを検索する
                Dim nichijouFLayer As New NichijouCommonFLayer
                ' Journal rows are fetched only for the From–To period and are kept in swkList for
                ' the amount calculations. cdList fills the combo box.
                swkList = nichijouFLayer.SearchSwkList(stkkFrom, stkkTo, "CE01")
                cdList = nichijouFLayer.SearchCdList("015", "CE01")
                Dim stkkFromToStr As New StringBuilder
                stkkFromToStr.Append(NXDateFormat.Format("yyyy/M/d", stkkFrom))
                stkkFromToStr.Append("～")
                stkkFromToStr.Append(NXDateFormat.Format("yyyy/M/d", stkkTo))
                ' For example, the period becomes "yyyy/M/d～yyyy/M/d". The Enter handler copies
                ' this exact text into the fourth CSV line.
                TxtStkk.Text = stkkFromToStr.ToString()
                CmbKmkHjkmkHyoji.DataSource = cdList
                CmbKmkHjkmkHyoji.DisplayMember = "out_cd"
                CmbKmkHjkmkHyoji.ValueMember = "in_cd"

                ' Index 0 stands for hjkmkStrk True and index 1 for False.
                ' CmbKmkHjkmkHyoji_SelectionChangeCommitted and BtnStkk_Click map the index back
                ' the same way.
                If hjkmkStrk = True Then
                    CmbKmkHjkmkHyoji.SelectedIndex = 0
                Else
                    CmbKmkHjkmkHyoji.SelectedIndex = 1

                End If

                ' DisplayTblSekssList reads the two row lists and the tkReki, hySum and syuekiSum
                ' totals, so it has to run after UpdateTblSekssList.
                UpdateTblSekssList()
                DisplayTblSekssList()

            Catch ex As Exception
                ' Only rethrows. Logging and the user message are left to the event handler that
                ' called this method.
                Throw

            Finally
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' TblSekssListのヘッダ行をつくる
        ''' </summary>
        ''' <param name="headname">ヘッダ行名称</param>
        ''' <param name="rlkbn">左右区分</param>
        ''' <remarks></remarks>
        ''' <histories>
        ''' </histories>
        Private Function MakeHeaderRow(ByVal headname As String, ByVal rlkbn As String) As PAB06Data
            ' Returns a row whose given side ("L" for left, any other value for right) holds the
            ' heading name with kind 0, which MakeLeftRowColor and MakeRightRowColor colour as a
            ' heading. The opposite side gets kind 1, which they leave unstyled.
            Dim currentMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_START")
                Dim MakeLine As New PAB06Data
                If rlkbn = "L" Then
                    '先頭行の場合の処理
                    MakeLine.KmkMeiLeft = headname
                    MakeLine.RowTagLeft = 0
                    MakeLine.RowTagRight = 1
                Else
                    '先頭行の場合の処理
                    MakeLine.KmkMeiRight = headname
                    MakeLine.RowTagRight = 0
                    MakeLine.RowTagLeft = 1
                End If
                Return MakeLine

            Catch ex As Exception
                Throw
            Finally
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_END")
            End Try
        End Function

        ''' <summary>
        ''' TblSekiKssListのフッター行をつくる
        ''' </summary>
        ''' <param name="footerName">フッター名称</param>
        ''' <param name="kgk">金額</param>
        ''' <param name="rlkbn">左右区分</param>
        ''' <remarks></remarks>
        ''' <histories>
        ''' </histories>
        Private Function MakeFooterRow(ByVal footerName As String, ByVal kgk As String, ByVal rlkbn As String) As PAB06Data
            ' Returns a row whose given side ("L" for left, any other value for right) holds a
            ' caption and an amount string with kind 5. The colour methods style kind 5 as a
            ' subtotal with the name right-aligned. The opposite side gets kind 1.
            Dim currentMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_START")
                Dim makeLine As New PAB06Data
                If rlkbn = "L" Then
                    makeLine.KmkMeiLeft = footerName
                    makeLine.KgkLeft = kgk
                    makeLine.RowTagLeft = 5
                    makeLine.RowTagRight = 1
                Else
                    makeLine.KmkMeiRight = footerName
                    makeLine.KgkRight = kgk
                    makeLine.RowTagRight = 5
                    makeLine.RowTagLeft = 1
                End If
                Return makeLine

            Catch ex As Exception
                Throw
            Finally
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_END")
            End Try
        End Function
        ''' <summary>
        ''' 明細行左半分作成(金額)
        ''' </summary>
        ''' <param name="tmptblSekssRc">一時情報テーブル書出し行バッファ</param>
        ''' <remarks></remarks>
        '''  <histories>
        '''  </histories>
        Private Sub MakeDetailRowLeft(ByRef tmptblSekssRc As PAB06Data, ByVal curKmkRc As T002_knjkmk)
            ' Fills the left half of a row from one account-master record. The record is passed
            ' ByRef, so the caller's row receives the values even if PAB06Data is a value type.
            ' The amount combines this period's journal sums with opening balances, and its sign
            ' depends on the account's type.
            Dim currentMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim swkTogetuZen As Decimal = 0    '科目マスタの借方開始残高合計
            Dim swkTogetuTog As Decimal = 0   '科目マスタの貸方開始残高合計
            Dim swkKainZen As Decimal = 0    '仕訳データの借方金額合計
            Dim swkKainTog As Decimal = 0    '仕訳データの貸方金額合計
            Try
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_START")
                ' A sub-account code of three spaces marks a main-account record. Any other code
                ' is treated as a sub-account line.
                If curKmkRc.Hj_kmk_cd = "   " Then
                    '科目コードが補助科目コード空白の場合
                    '科目コード
                    tmptblSekssRc.KmkCdLeft = curKmkRc.Kmk_cd
                    'テーブルへ金額をセットする
                    Dim addcheck As Integer = 1

                    ' Main accounts whose Hj_kmk_umu_kbn is 1 get kind 2, which is coloured. Other
                    ' main accounts get kind 1, which is not. The right side of the row is marked
                    ' 6.
                    If curKmkRc.Hj_kmk_umu_kbn = addcheck Then
                        tmptblSekssRc.RowTagLeft = 2
                        tmptblSekssRc.RowTagRight = 6
                    Else
                        tmptblSekssRc.RowTagLeft = 1
                        tmptblSekssRc.RowTagRight = 6
                    End If

                    '累計計算 begin 2023/08/03
                    swkKainZen = (From k In swkList Where k.Krkt_kmk_cd = curKmkRc.Kmk_cd Select k.Krkt_kmk_kngk).Sum
                    swkKainTog = (From k In swkList Where k.Kskt_kmk_cd = curKmkRc.Kmk_cd Select k.Kskt_kmk_kngk).Sum
                    swkTogetuZen = (From k In knjkmkList Where k.Kmk_cd = curKmkRc.Kmk_cd Select k.Krkt_kaiszndk_kngk).Sum
                    swkTogetuTog = (From k In knjkmkList Where k.Kmk_cd = curKmkRc.Kmk_cd Select k.Kskt_kaiszndk_kngk).Sum
                    ' The sign rule follows from FskKbnChecker's result compared with the record's
                    ' own Fsk_kbn. If the result is neither 1 nor 2, KgkLeft is left unset.
                    Dim fsk_kbnKainZ As Byte = FskKbnChecker.Check(curKmkRc)
                    If fsk_kbnKainZ = 1 Then
                        If curKmkRc.Fsk_kbn = fsk_kbnKainZ Then
                            ' Debit-side formula. With 500 of debits, 100 of opening debit and 200
                            ' of credits, the amount is 500+100−200 = 400. When Fsk_kbn differs,
                            ' with an opening credit of 30, the amount is −(200+30−500) = 270.
                            tmptblSekssRc.KgkLeft = Convert.ToString(swkKainZen + swkTogetuZen - swkKainTog)
                        Else
                            tmptblSekssRc.KgkLeft = Convert.ToString(-1 * (swkKainTog + swkTogetuTog - swkKainZen))
                        End If
                    ElseIf fsk_kbnKainZ = 2 Then
                        If curKmkRc.Fsk_kbn = fsk_kbnKainZ Then
                            ' Credit-side formula, the mirror image of the debit-side one. With
                            ' the same numbers it gives 200+30−500 = −270, or −(500+100−200) =
                            ' −400 when Fsk_kbn differs.
                            tmptblSekssRc.KgkLeft = Convert.ToString(swkKainTog + swkTogetuTog - swkKainZen)
                        Else
                            tmptblSekssRc.KgkLeft = Convert.ToString(-1 * (swkKainZen + swkTogetuZen - swkKainTog))
                        End If
                    End If
                    '累計計算 end 2023/08/03

                Else
                    '科目コードと補助科目コード前に半角スペース設置し補助科目コードの前に-記号追加
                    Dim kmkCdsb As New StringBuilder
                    ' Sub-account lines show the code as a space, a hyphen and the sub-account
                    ' code. For example, "001" is shown as " -001".
                    kmkCdsb.Append(" ")
                    kmkCdsb.Append("-")
                    kmkCdsb.Append(curKmkRc.Hj_kmk_cd)
                    tmptblSekssRc.KmkCdLeft = kmkCdsb.ToString

                    ' Sub-account lines get kind 4, which the colour methods leave unstyled, and
                    ' the right side of the row is marked 6.
                    tmptblSekssRc.RowTagLeft = 4
                    tmptblSekssRc.RowTagRight = 6

                    ' Journal amounts are matched on both the account code and the sub-account
                    ' code, so each sub-account line shows only its own share.
                    swkKainZen = (From k In swkList Where k.Krkt_kmk_cd = curKmkRc.Kmk_cd And k.Krkt_hj_kmk_cd = curKmkRc.Hj_kmk_cd Select k.Krkt_kmk_kngk).Sum
                    swkKainTog = (From k In swkList Where k.Kskt_kmk_cd = curKmkRc.Kmk_cd And k.Kskt_hj_kmk_cd = curKmkRc.Hj_kmk_cd Select k.Kskt_kmk_kngk).Sum


                    'テーブルへ金額をセットする
                    rcHjCountLeft = rcHjCountLeft + 1
                    ' The sub-account counter for the left side has already been raised by one for
                    ' this line. The amount rules are the same as for main accounts, but the
                    ' opening balance comes from this record alone rather than from a sum over
                    ' knjkmkList.
                    Dim fsk_kbnKainZ As Byte = FskKbnChecker.Check(curKmkRc)
                    If fsk_kbnKainZ = 1 Then
                        If curKmkRc.Fsk_kbn = fsk_kbnKainZ Then
                            tmptblSekssRc.KgkLeft = Convert.ToString(swkKainZen + curKmkRc.Krkt_kaiszndk_kngk - swkKainTog)
                        Else
                            tmptblSekssRc.KgkLeft = Convert.ToString(-1 * (swkKainTog + curKmkRc.Kskt_kaiszndk_kngk - swkKainZen))
                        End If
                    ElseIf fsk_kbnKainZ = 2 Then
                        If curKmkRc.Fsk_kbn = fsk_kbnKainZ Then
                            tmptblSekssRc.KgkLeft = Convert.ToString(swkKainTog + curKmkRc.Kskt_kaiszndk_kngk - swkKainZen)
                        Else
                            tmptblSekssRc.KgkLeft = Convert.ToString(-1 * (swkKainZen + curKmkRc.Krkt_kaiszndk_kngk - swkKainTog))
                        End If
                    End If
                End If

                '科目名設定
                If curKmkRc.Kmk_mei Is Nothing Then
                    ' A missing account name is shown as an empty string so that the grid cell
                    ' never receives Nothing from this row.
                    tmptblSekssRc.KmkMeiLeft = String.Empty
                Else
                    tmptblSekssRc.KmkMeiLeft = curKmkRc.Kmk_mei
                End If

            Catch ex As Exception
                Throw
            Finally
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' 明細行右半分作成(金額)
        ''' </summary>
        ''' <param name="tmptblSekssRc">一時情報テーブル書出し行バッファ</param>
        ''' <remarks></remarks>
        '''  <histories>
        '''  </histories>
        Private Sub MakeDetailRowRight(ByRef tmptblSekssRc As PAB06Data, ByVal curKmkRc As T002_knjkmk, newRcFlg As Boolean)
            ' Mirrors MakeDetailRowLeft for the right half and uses the same formulas and kinds.
            ' It leaves the left half alone unless newRcFlg is True, and it raises rcHjCountRight
            ' for sub-account lines.
            Dim currentMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Dim swkTogetuZen As Decimal = 0    '科目マスタの借方開始残高合計
            Dim swkTogetuTog As Decimal = 0   '科目マスタの貸方開始残高合計
            Dim swkKainZen As Decimal = 0    '仕訳データの借方金額合計
            Dim swkKainTog As Decimal = 0    '仕訳データの貸方金額合計
            Try
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_START")
                If curKmkRc.Hj_kmk_cd = "   " Then
                    '科目コードが補助科目コード空白の場合
                    '科目コード
                    tmptblSekssRc.KmkCdRight = curKmkRc.Kmk_cd
                    Dim addcheck As Integer = 1
                    If curKmkRc.Hj_kmk_umu_kbn = addcheck Then
                        tmptblSekssRc.RowTagRight = 2
                    Else
                        tmptblSekssRc.RowTagRight = 1
                    End If
                    ' Only when newRcFlg is True is the left kind stamped as 6. A row that already
                    ' carries a left-half entry keeps that side's kind.
                    If newRcFlg = True Then
                        tmptblSekssRc.RowTagLeft = 6
                    End If
                    '累計計算 begin 2023/08/03
                    swkKainZen = (From k In swkList Where k.Krkt_kmk_cd = curKmkRc.Kmk_cd Select k.Krkt_kmk_kngk).Sum
                    swkKainTog = (From k In swkList Where k.Kskt_kmk_cd = curKmkRc.Kmk_cd Select k.Kskt_kmk_kngk).Sum
                    swkTogetuZen = (From k In knjkmkList Where k.Kmk_cd = curKmkRc.Kmk_cd Select k.Krkt_kaiszndk_kngk).Sum
                    ' As on the left, main-account opening balances are summed over every master
                    ' row with the same account code.
                    swkTogetuTog = (From k In knjkmkList Where k.Kmk_cd = curKmkRc.Kmk_cd Select k.Kskt_kaiszndk_kngk).Sum
                    Dim fsk_kbnKainZ As Byte = FskKbnChecker.Check(curKmkRc)
                    If fsk_kbnKainZ = 1 Then
                        If curKmkRc.Fsk_kbn = fsk_kbnKainZ Then
                            ' For example, with 500 of debits, 100 of opening debit and 200 of
                            ' credits, this gives 400.
                            tmptblSekssRc.KgkRight = Convert.ToString(swkKainZen + swkTogetuZen - swkKainTog)
                        Else
                            tmptblSekssRc.KgkRight = Convert.ToString(-1 * (swkKainTog + swkTogetuTog - swkKainZen))
                        End If
                    ElseIf fsk_kbnKainZ = 2 Then
                        If curKmkRc.Fsk_kbn = fsk_kbnKainZ Then
                            tmptblSekssRc.KgkRight = Convert.ToString(swkKainTog + swkTogetuTog - swkKainZen)
                        Else
                            tmptblSekssRc.KgkRight = Convert.ToString(-1 * (swkKainZen + swkTogetuZen - swkKainTog))
                        End If
                    End If
                    '累計計算 end 2023/08/03

                Else
                    '科目コードと補助科目コード前に半角スペース設置し補助科目コードの前に-記号追加
                    Dim kmkCdsb As New StringBuilder
                    kmkCdsb.Append(" ")
                    kmkCdsb.Append("-")
                    kmkCdsb.Append(curKmkRc.Hj_kmk_cd)
                    tmptblSekssRc.KmkCdRight = kmkCdsb.ToString
                    tmptblSekssRc.RowTagRight = 4
                    ' As on main-account lines, the left kind is overwritten only when newRcFlg is
                    ' True.
                    If newRcFlg = True Then
                        tmptblSekssRc.RowTagLeft = 6
                    End If
                    swkKainZen = (From k In swkList Where k.Krkt_kmk_cd = curKmkRc.Kmk_cd And k.Krkt_hj_kmk_cd = curKmkRc.Hj_kmk_cd Select k.Krkt_kmk_kngk).Sum
                    swkKainTog = (From k In swkList Where k.Kskt_kmk_cd = curKmkRc.Kmk_cd And k.Kskt_hj_kmk_cd = curKmkRc.Hj_kmk_cd Select k.Kskt_kmk_kngk).Sum

                    'テーブルへ金額をセットする
                    rcHjCountRight = rcHjCountRight + 1
                    ' The sub-account counter for the right side has already been raised by one
                    ' for this line. OutputSpaceColumn uses that count to compare the two sides
                    ' without sub-account lines.
                    Dim fsk_kbnKainZ As Byte = FskKbnChecker.Check(curKmkRc)
                    If fsk_kbnKainZ = 1 Then
                        If curKmkRc.Fsk_kbn = fsk_kbnKainZ Then
                            tmptblSekssRc.KgkRight = Convert.ToString(swkKainZen + curKmkRc.Krkt_kaiszndk_kngk - swkKainTog)
                        Else
                            tmptblSekssRc.KgkRight = Convert.ToString(-1 * (swkKainTog + curKmkRc.Kskt_kaiszndk_kngk - swkKainZen))
                        End If
                    ElseIf fsk_kbnKainZ = 2 Then
                        If curKmkRc.Fsk_kbn = fsk_kbnKainZ Then
                            tmptblSekssRc.KgkRight = Convert.ToString(swkKainTog + curKmkRc.Kskt_kaiszndk_kngk - swkKainZen)
                        Else
                            tmptblSekssRc.KgkRight = Convert.ToString(-1 * (swkKainZen + curKmkRc.Krkt_kaiszndk_kngk - swkKainTog))
                        End If
                    End If

                End If

                '科目名設定
                If curKmkRc.Kmk_mei Is Nothing Then
                    tmptblSekssRc.KmkMeiRight = String.Empty
                Else
                    tmptblSekssRc.KmkMeiRight = curKmkRc.Kmk_mei
                End If

            Catch ex As Exception
                Throw
            Finally
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_END")
            End Try
        End Sub
        ''' <summary>
        ''' CSV行の作成
        ''' </summary>
        ''' <param name="kmk1">1列目</param>
        ''' <param name="kmk2">2列目</param>
        ''' <param name="kmk3">3列目</param>
        ''' <param name="kmk4">4列目</param>
        ''' <remarks></remarks>
        ''' <histories>
        ''' </histories>
        Private Function MakeCSVRow(ByVal kmk1 As String, ByVal kmk2 As String,
                                    ByVal kmk3 As String, ByVal kmk4 As String) As String
            ' Joins exactly four values with commas and adds no quoting or escaping. For example,
            ' ("a", "1234", "", "") gives "a,1234,,". Values containing commas therefore add
            ' fields, which is why the Enter handler strips separators from amounts.
            Dim currentMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_START")
                Dim csvRow As String = kmk1 & "," & kmk2 & "," & kmk3 & "," & kmk4

                Return csvRow

            Catch ex As Exception
                Throw
            Finally
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_END")
            End Try
        End Function

        ''' <summary>
        ''' 概要/明細情報(TblSekssList)マルチラインに表示を行う。
        ''' </summary>
        ''' <remarks></remarks>
        ''' <histories>
        ''' </histories>
        Private Sub DisplayTblSekssList()
            ' Rebuilds the grid from whichever row list hjkmkStrk selects. It copies both halves
            ' of each entry with Nothing turned into String.Empty, colours each half by its kind,
            ' and stores the two kinds in the row Tag. It then writes three fixed rows: profit,
            ' blank and totals.
            Dim currentMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim rowBg As Row
            Dim curTblSekiKssKmk As PAB06Data
            Dim Cnt As Integer = 0
            Dim cntList As Integer = 0
            Dim k As Integer = 0

            Try
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_START")

                ' All rows are cleared first, so switching the combo or changing the period never
                ' leaves rows from an earlier layout behind.
                TblSekssList.Rows.Clear()

                ' Three rows are added for the fixed trailing lines. For example, 10 list entries
                ' give 13 rows: detail rows 0–9, the profit row at 10, the blank row at 11 and the
                ' total row at 12.
                If hjkmkStrk = True Then
                    TblSekssList.RowCount = tblSekiKssKmkList.Count + 3
                Else
                    TblSekssList.RowCount = tblSekiKssKmkHjList.Count + 3
                End If
                If hjkmkStrk = True Then

                    ' The loop stops at RowCount − 4, which is the last list index, so each list
                    ' entry fills exactly one row.
                    For Cnt = 0 To TblSekssList.RowCount - 4
                        rowBg = TblSekssList.Rows(Cnt)
                        curTblSekiKssKmk = tblSekiKssKmkList(Cnt)

                        '科目コード
                        If (curTblSekiKssKmk.KmkCdLeft Is Nothing) Then
                            rowBg.Cells("LbcKnjkmkCdL").Value = String.Empty
                        Else
                            rowBg.Cells("LbcKnjkmkCdL").Value = curTblSekiKssKmk.KmkCdLeft
                        End If

                        '科目名
                        If (curTblSekiKssKmk.KmkMeiLeft Is Nothing) Then
                            rowBg.Cells("LbcKmkMeiL").Value = String.Empty
                        Else
                            rowBg.Cells("LbcKmkMeiL").Value = curTblSekiKssKmk.KmkMeiLeft
                        End If

                        '額
                        If (curTblSekiKssKmk.KgkLeft Is Nothing) Then
                            rowBg.Cells("LbcKgkL").Value = String.Empty
                        Else
                            rowBg.Cells("LbcKgkL").Value = curTblSekiKssKmk.KgkLeft
                        End If

                        '行背景色制御などを行う
                        MakeLeftRowColor(rowBg, curTblSekiKssKmk.RowTagLeft)

                        '科目コード
                        If (curTblSekiKssKmk.KmkCdRight Is Nothing) Then
                            rowBg.Cells("LbcKnjkmkCdR").Value = String.Empty
                        Else
                            rowBg.Cells("LbcKnjkmkCdR").Value = curTblSekiKssKmk.KmkCdRight
                        End If

                        '科目名
                        If (curTblSekiKssKmk.KmkMeiRight Is Nothing) Then
                            rowBg.Cells("LbcKmkMeiR").Value = String.Empty
                        Else
                            rowBg.Cells("LbcKmkMeiR").Value = curTblSekiKssKmk.KmkMeiRight
                        End If

                        '額
                        If (curTblSekiKssKmk.KgkRight Is Nothing) Then
                            rowBg.Cells("LbcKgkR").Value = String.Empty
                        Else
                            rowBg.Cells("LbcKgkR").Value = curTblSekiKssKmk.KgkRight
                        End If

                        '行背景色制御などを行う
                        MakeRightRowColor(rowBg, curTblSekiKssKmk.RowTagRight)

                        ' The left and right kinds are concatenated, for example "20" or "16". The
                        ' F1 handler splits this string back into two digits for the report.
                        rowBg.Tag = curTblSekiKssKmk.RowTagLeft.ToString & curTblSekiKssKmk.RowTagRight.ToString

                    Next
                Else
                    ' Same row copying as the branch above, but reading from tblSekiKssKmkHjList.
                    For Cnt = 0 To TblSekssList.RowCount - 4
                        rowBg = TblSekssList.Rows(Cnt)
                        curTblSekiKssKmk = tblSekiKssKmkHjList(Cnt)

                        '科目コード
                        If (curTblSekiKssKmk.KmkCdLeft Is Nothing) Then
                            rowBg.Cells("LbcKnjkmkCdL").Value = String.Empty
                        Else
                            rowBg.Cells("LbcKnjkmkCdL").Value = curTblSekiKssKmk.KmkCdLeft
                        End If

                        '科目名
                        If (curTblSekiKssKmk.KmkMeiLeft Is Nothing) Then
                            rowBg.Cells("LbcKmkMeiL").Value = String.Empty
                        Else
                            rowBg.Cells("LbcKmkMeiL").Value = curTblSekiKssKmk.KmkMeiLeft
                        End If

                        '額
                        If (curTblSekiKssKmk.KgkLeft Is Nothing) Then
                            rowBg.Cells("LbcKgkL").Value = String.Empty
                        Else
                            rowBg.Cells("LbcKgkL").Value = curTblSekiKssKmk.KgkLeft
                        End If

                        '行背景色制御などを行う
                        MakeLeftRowColor(rowBg, curTblSekiKssKmk.RowTagLeft)

                        '科目コード
                        If (curTblSekiKssKmk.KmkCdRight Is Nothing) Then
                            rowBg.Cells("LbcKnjkmkCdR").Value = String.Empty
                        Else
                            rowBg.Cells("LbcKnjkmkCdR").Value = curTblSekiKssKmk.KmkCdRight
                        End If

                        '科目名
                        If (curTblSekiKssKmk.KmkMeiRight Is Nothing) Then
                            rowBg.Cells("LbcKmkMeiR").Value = String.Empty
                        Else
                            rowBg.Cells("LbcKmkMeiR").Value = curTblSekiKssKmk.KmkMeiRight
                        End If

                        '額
                        If (curTblSekiKssKmk.KgkRight Is Nothing) Then
                            rowBg.Cells("LbcKgkR").Value = String.Empty
                        Else
                            rowBg.Cells("LbcKgkR").Value = curTblSekiKssKmk.KgkRight
                        End If

                        '行背景色制御などを行う
                        MakeRightRowColor(rowBg, curTblSekiKssKmk.RowTagRight)

                        rowBg.Tag = curTblSekiKssKmk.RowTagLeft.ToString & curTblSekiKssKmk.RowTagRight.ToString

                    Next
                End If


                ' The profit row is written only on the left side and gets kind 7 there. Its Tag
                ' is "71", so the right side is treated as an unstyled kind.
                rowBg = TblSekssList.Rows(TblSekssList.RowCount - 3)
                rowBg.Cells("LbcKnjkmkCdL").Value = String.Empty
                rowBg.Cells("LbcKmkMeiL").Value = "当　期　利　益"
                ' Amounts are formatted with group separators, and the symbol argument handles
                ' negatives. The Enter handler parses them back using the same two arguments.
                rowBg.Cells("LbcKgkL").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", tkReki)
                rowBg.Tag = "71"
                MakeLeftRowColor(rowBg, 7)

                ' The blank spacer row sets every cell to String.Empty, so the CSV output treats
                ' both of its halves as empty fields.
                rowBg = TblSekssList.Rows(TblSekssList.RowCount - 2)
                rowBg.Cells("LbcKnjkmkCdL").Value = String.Empty
                rowBg.Cells("LbcKmkMeiL").Value = String.Empty
                rowBg.Cells("LbcKgkL").Value = String.Empty
                rowBg.Cells("LbcKnjkmkCdR").Value = String.Empty
                rowBg.Cells("LbcKmkMeiR").Value = String.Empty
                rowBg.Cells("LbcKgkR").Value = String.Empty
                rowBg.Tag = "11"
                MakeLeftRowColor(rowBg, 1)

                rowBg = TblSekssList.Rows(TblSekssList.RowCount - 1)
                rowBg.Cells("LbcKnjkmkCdL").Value = String.Empty
                rowBg.Cells("LbcKmkMeiL").Value = "合　計"
                rowBg.Cells("LbcKgkL").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", hySum)
                rowBg.Cells("LbcKnjkmkCdR").Value = String.Empty
                rowBg.Cells("LbcKmkMeiR").Value = "合　計"
                rowBg.Cells("LbcKgkR").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", syuekiSum)
                rowBg.Tag = "77"
                MakeLeftRowColor(rowBg, 7)
                MakeRightRowColor(rowBg, 7)
                ' Focus returns to the grid so that keyboard use continues there after a refresh.
                TblSekssList.Focus()

            Catch ex As Exception
                Throw
            Finally
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' セルの活性制御を行う
        ''' </summary>
        ''' <param name="currentRow">現在表示中の行バッファ</param>
        ''' <param name="rowKbn">行フラグ区分</param>
        ''' <remarks></remarks>
        ''' <histries>
        ''' </histries>
        Private Sub MakeLeftRowColor(ByRef currentRow As Row, rowKbn As Integer)
            ' Colours the left three cells by row kind. Kind 0 gets heading colours, kinds 5 and 7
            ' get subtotal colours with the name right-aligned, and kind 2 gets detail colours.
            ' Any other kind (1, 4 or 6 here) leaves the cell styles as they are.
            Dim currentMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            '返り値：なし
            Try
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_START")

                Select Case rowKbn
                    Case 0
                        '中項目（編集不可）
                        currentRow.Cells("LbcKnjkmkCdL").Style.BackColor = System.Drawing.Color.FromArgb(200, 200, 252)
                        currentRow.Cells("LbcKmkMeiL").Style.BackColor = System.Drawing.Color.FromArgb(200, 200, 252)
                        currentRow.Cells("LbcKgkL").Style.BackColor = System.Drawing.Color.FromArgb(200, 200, 252)
                    Case 5, 7
                        '小計項目（編集不可）
                        currentRow.Cells("LbcKnjkmkCdL").Style.BackColor = System.Drawing.Color.FromArgb(100, 149, 237)
                        currentRow.Cells("LbcKmkMeiL").Style.BackColor = System.Drawing.Color.FromArgb(100, 149, 237)
                        currentRow.Cells("LbcKmkMeiL").Style.TextAlign = MultiRowContentAlignment.MiddleRight
                        currentRow.Cells("LbcKgkL").Style.BackColor = System.Drawing.Color.FromArgb(100, 149, 237)
                    Case 2
                        '小項目（編集可能）
                        currentRow.Cells("LbcKnjkmkCdL").Style.BackColor = System.Drawing.Color.FromArgb(180, 223, 242)
                        currentRow.Cells("LbcKmkMeiL").Style.BackColor = System.Drawing.Color.FromArgb(180, 223, 242)
                        currentRow.Cells("LbcKgkL").Style.BackColor = System.Drawing.Color.FromArgb(180, 223, 242)
                End Select

            Catch ex As Exception
                Throw
            Finally
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' セルの活性制御を行う
        ''' </summary>
        ''' <param name="currentRow">現在表示中の行バッファ</param>
        ''' <param name="rowKbn">行フラグ区分</param>
        ''' <remarks></remarks>
        ''' <histries>
        ''' </histries>
        Private Sub MakeRightRowColor(ByRef currentRow As Row, rowKbn As Integer)
            ' Mirrors MakeLeftRowColor for the right-hand cells, using the same kinds and the same
            ' colours.
            Dim currentMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            '返り値：なし
            Try
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_START")

                Select Case rowKbn
                    Case 0
                        '中項目（編集不可）
                        currentRow.Cells("LbcKnjkmkCdR").Style.BackColor = System.Drawing.Color.FromArgb(200, 200, 252)
                        currentRow.Cells("LbcKmkMeiR").Style.BackColor = System.Drawing.Color.FromArgb(200, 200, 252)
                        currentRow.Cells("LbcKgkR").Style.BackColor = System.Drawing.Color.FromArgb(200, 200, 252)
                    Case 5, 7
                        '小計項目（編集不可）
                        currentRow.Cells("LbcKnjkmkCdR").Style.BackColor = System.Drawing.Color.FromArgb(100, 149, 237)
                        currentRow.Cells("LbcKmkMeiR").Style.BackColor = System.Drawing.Color.FromArgb(100, 149, 237)
                        currentRow.Cells("LbcKmkMeiR").Style.TextAlign = MultiRowContentAlignment.MiddleRight
                        currentRow.Cells("LbcKgkR").Style.BackColor = System.Drawing.Color.FromArgb(100, 149, 237)
                    Case 2
                        '小項目（編集可能）
                        currentRow.Cells("LbcKnjkmkCdR").Style.BackColor = System.Drawing.Color.FromArgb(180, 223, 242)
                        currentRow.Cells("LbcKmkMeiR").Style.BackColor = System.Drawing.Color.FromArgb(180, 223, 242)
                        currentRow.Cells("LbcKgkR").Style.BackColor = System.Drawing.Color.FromArgb(180, 223, 242)
                End Select

            Catch ex As Exception
                Throw
            Finally
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' 設定ボタン
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub BtnStkk_Click(sender As Object, e As EventArgs) Handles BtnStkk.Click
            ' Passes the current period and sub-account choice to CD01Form through session and
            ' shows that form modally. Afterwards it reads the possibly changed keys and rebuilds
            ' everything through UpdateForm.
            Dim currentMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim aryDatesk As String
            Dim ckhFromStr As String
            Dim ckhToStr As String
            Dim CD01F As CD01Form


            Try
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_START")

                BRASession.SetAttribute("NCJ.IF_GamenID", "CE01") '呼出元画面ID
                '切り替え前の期間をセット

                ckhFromStr = NXDateFormat.Format("yyyyMMdd", stkkFrom)
                ' The dialog receives the period as "yyyyMMdd～yyyyMMdd", a different form from the
                ' slash format shown in TxtStkk.
                ckhToStr = NXDateFormat.Format("yyyyMMdd", stkkTo)
                aryDatesk = ckhFromStr & "～" & ckhToStr '期間セット
                BRASession.SetAttribute("NCJ.IF_StkTerm", aryDatesk)
                ' The current combo choice is sent as well, so the dialog starts from what the
                ' user sees rather than from the value stored at load time.
                If CmbKmkHjkmkHyoji.SelectedIndex = 0 Then
                    BRASession.SetAttribute("NCJ.IF_HjkmkStrk", True)
                Else
                    BRASession.SetAttribute("NCJ.IF_HjkmkStrk", False)
                End If
                ' The dialog is modal and is disposed right after it closes, so its results are
                ' available only through the session keys read below.
                CD01F = New CD01Form(Me.MdiParent)
                CD01F.ShowDialog()
                CD01F.Dispose()

                '設定画面で選択された条件を取得し、画面データを作成する
                hjkmkStrk = DirectCast(BRASession.GetAttribute("NCJ.IF_HjkmkStrk"), Boolean)
                ' The period keys must hold boxed Dates, as in UpdateForm, or DirectCast throws
                ' and the error reaches the catch below.
                stkkFrom = DirectCast(BRASession.GetAttribute("NCJ.IF_StkTermFrom"), Date)
                stkkTo = DirectCast(BRASession.GetAttribute("NCJ.IF_StkTermTo"), Date)

                ' UpdateForm reads the same keys again, queries the journal for the new period and
                ' redraws the grid.
                UpdateForm()


            Catch ex As Exception
                ' 失敗時
                ' 例外ログ出力
                Me._logger.WriteErrorLog(currentMethodName, ex, "ZZM499E")

                ' 例外ハンドリング
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_END")
            End Try
        End Sub
        ''' <summary>
        ''' Pressing Enter in the combo box applies the selection at once, through the same handler
        ''' that a committed selection uses.
        ''' </summary>
        Private Sub CmbHjkmkHyoji_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbKmkHjkmkHyoji.KeyDown
            If e.KeyCode = Keys.Enter Then
                CmbKmkHjkmkHyoji_SelectionChangeCommitted(sender, e)
            End If

        End Sub

        ''' <summary>
        ''' Handles both a committed selection and Validated, so leaving the combo also redraws the
        ''' grid. It only switches which prepared list is shown and does not query the data again.
        ''' </summary>
        Private Sub CmbKmkHjkmkHyoji_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles CmbKmkHjkmkHyoji.SelectionChangeCommitted, CmbKmkHjkmkHyoji.Validated
            Dim currentMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name


            Try
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_START")

                ' Index 0 selects tblSekiKssKmkList, and any other index selects
                ' tblSekiKssKmkHjList, the same mapping used in UpdateForm.
                If CmbKmkHjkmkHyoji.SelectedIndex = 0 Then
                    hjkmkStrk = True
                Else
                    hjkmkStrk = False
                End If
                DisplayTblSekssList()
                TblSekssList.Focus()
            Catch ex As Exception
                ' 失敗時
                ' 例外ログ出力
                Me._logger.WriteErrorLog(currentMethodName, ex, "ZZM499E")

                ' 例外ハンドリング
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_END")
            End Try


        End Sub

        ''' <summary>
        ''' Appends a fully blank line (empty strings, both kinds 1, so no colouring) to
        ''' tblSekiKssKmkList when UpdateKbn is True and to tblSekiKssKmkHjList when hjUpdateKbn is
        ''' True. Each flag acts on its own list.
        ''' </summary>
        Private Sub SetSpaceColumn(UpdateKbn As Boolean, hjUpdateKbn As Boolean)
            Dim currentMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim curTblSekiKssKmk As PAB06Data
            Try
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_START")
                If UpdateKbn = True Then
                    curTblSekiKssKmk = New PAB06Data
                    curTblSekiKssKmk.KmkCdLeft = ""
                    curTblSekiKssKmk.KmkMeiLeft = ""
                    curTblSekiKssKmk.KgkLeft = ""
                    curTblSekiKssKmk.RowTagLeft = 1
                    curTblSekiKssKmk.KmkCdRight = ""
                    curTblSekiKssKmk.KmkMeiRight = ""
                    curTblSekiKssKmk.KgkRight = ""
                    curTblSekiKssKmk.RowTagRight = 1

                    tblSekiKssKmkList.Add(curTblSekiKssKmk)
                End If
                If hjUpdateKbn = True Then
                    curTblSekiKssKmk = New PAB06Data
                    curTblSekiKssKmk.KmkCdLeft = ""
                    curTblSekiKssKmk.KmkMeiLeft = ""
                    curTblSekiKssKmk.KgkLeft = ""
                    curTblSekiKssKmk.RowTagLeft = 1
                    curTblSekiKssKmk.KmkCdRight = ""
                    curTblSekiKssKmk.KmkMeiRight = ""
                    curTblSekiKssKmk.KgkRight = ""
                    curTblSekiKssKmk.RowTagRight = 1
                    tblSekiKssKmkHjList.Add(curTblSekiKssKmk)
                End If
            Catch ex As Exception
                Throw
            Finally
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' Decides which lists get a blank line from two per-side row counts. The main list is
        ''' padded only when the right count is not below the left count. The other list is padded
        ''' when the right side, minus its sub-account lines, is at least the left side minus its
        ''' sub-account lines.
        ''' </summary>
        Private Sub OutputSpaceColumn(ByVal rcCountRight As Integer, ByVal rcCountLeft As Integer)
            Dim currentMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_START")
                ' For example, right 5 and left 7 with sub-account counts 1 and 4 compare 4 ≥ 3,
                ' so only tblSekiKssKmkHjList gets a blank line. With right 7 and left 5 and the
                ' same sub-account counts, the comparison is 6 ≥ 1, so both lists get one.
                If rcCountRight < rcCountLeft Then
                    If rcCountRight - rcHjCountRight >= rcCountLeft - rcHjCountLeft Then
                        SetSpaceColumn(False, True)
                    Else
                        SetSpaceColumn(False, False)
                    End If
                Else
                    If rcCountRight - rcHjCountRight >= rcCountLeft - rcHjCountLeft Then
                        SetSpaceColumn(True, True)
                    Else
                        SetSpaceColumn(True, False)
                    End If
                End If

            Catch ex As Exception
                Throw
            Finally
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' Resizes the grid only after the form has first been shown, which happens after Load has
        ''' maximised the window and rebuilt the rows.
        ''' </summary>
        Private Sub CE01Form_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
            Dim currentMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_START")


                BRACommonPlayer.ResizeMultiRow(TblSekssList)

            Catch ex As Exception
                ' 失敗時
                ' 例外ログ出力
                Me._logger.WriteErrorLog(currentMethodName, ex, "ZZM499E")

                ' 例外ハンドリング
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' Each time a grid cell is entered, the form's context menu is set again from
        ''' BRACommonPlayer.GetContextMenu, the same call Load makes.
        ''' </summary>
        Private Sub TblSekssList_CellEnter(sender As Object, e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblSekssList.CellEnter
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me)
        End Sub
    End Class

End Namespace
