' Handles the F1, F2 and F6 keys of BG01Form. F1 reloads the ledger data from BRASession and opens
' FF01Form for print options, which come back through session attributes. It then gathers detail
' rows per account into a PrintCommon, splits them into 25-row pages, and prints or previews them.
' F2 toggles the IME mode of the current grid cell and its editing control. F6 opens AB01Form,
' then refreshes the account lists, the code combo boxes and the title account, which it shares
' with F1 through the form fields and BRASession.
Imports System.Reflection
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Namespace Player
Partial Public Class BG01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

#Region "メンバー変数"

    'BRALogger
    '合計順
    'タイトル科目
    'タイトル科目部門

    '各月ごと決算
    '勘定科目(予金区分の科目のみ)
    '対象取引リスト(該当科目部門の取引)
    '科目部門取引リスト

    '勘定科目マスタ

    'エラーがあったか
    '日常業務共通プレイヤー

    '中止ボタンクリックフラグ
#End Region

    ''' <summary>
    ''' F1キー押下（印刷）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overridable Sub BG01Form_ClickBtnF1(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ClickBtnF1

        Dim methodName As String = MethodBase.GetCurrentMethod().Name
        Dim printDate As Date = Nothing
        Dim closeKbn As String
        Dim yokinSuitochoFlg As Boolean
        Dim nxprinterSettings As System.Drawing.Printing.PrinterSettings
        Dim pmCmn As PrintCommon
        Dim hasPage As Boolean = False
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing)
            BtnF1.Focus()
            TblSkjmtList.Focus()
            'エラーフラグを初期化
            _hasError = False
            '変更確認チェック
            If Me.HenkoKakunin() = DialogResult.No Then
                ' Answering No to the change confirmation reloads the form, which discards unsaved
                ' grid edits before printing starts.
                BG01Form_Load(Nothing, Nothing)
            End If
            '中止ボタンが押された場合
            If _hasCanceled Then
                '中止フラグを解除
                _hasCanceled = False
                Return
            End If

            ' _hasError was reset above and nothing else in this method sets it, so a True value
            ' here can only come from HenkoKakunin or BG01Form_Load.
            If _hasError Then
                Return
            End If
            '各月ごと決算
            _khnjhTbl = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            '勘定科目(予金区分の科目のみ)
            _knjkmkList = DirectCast(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))
            '対象取引リスト(該当科目部門の取引)
            _swkList = DirectCast(BRASession.GetAttribute("NCJ.IF_SwkTbl"), List(Of T001_swk))

            ' Printing reads every list from session attributes rather than from the grid.
            ' _skjmtList is the row list used when only the title account is printed.
            _skjmtList = DirectCast(BRASession.GetAttribute("NCJ.IF_SkjmtList"), List(Of T001_swk))

            _titleKmk = DirectCast(BRASession.GetAttribute("NCJ.IF_TitleKmk"), T002_knjkmk)
            _titleKmkList = DirectCast(BRASession.GetAttribute("NCJ.IF_TitleKmkList"), List(Of T002_knjkmk))
            ' Mode 0 later limits the deposit-ledger print to accounts whose Hj_kmk_cd is
            ' "0000000"; any other value selects the remaining accounts.
            _hojokmkMode = DirectCast(BRASession.GetAttribute("NCJ.IF_HojoKmkMode"), Integer)

            '先入先出画面へ遷移し、次の処理に移る。
            '先入先出画面クラスのインスタンスを生成する。
            BRASession.SetAttribute("NCJ.IF_FF01SenimotoGamenMei", Me.Text)
            ' FF01Form is told which screen opened it. Its results come back through session
            ' attributes such as NCJ.IF_FF01_CloseKbn, the printer, the page range and the layout
            ' flags.
            BRASession.SetAttribute("NCJ.IF_FF01SenimotoGamen", _gamenId)
            Dim csnsd As FF01Form = New FF01Form
            '先入先出を開く
            csnsd.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
            ' explicitly here.
            csnsd.Dispose()
            'ローディング画面表示
            showLoadingScreen("")
            ' The form stays disabled while the loading screen is up. The Finally block re-enables
            ' it on every exit path, including early Return and exceptions.
            Me.Enabled = False

            ' Only "4" (print) and "3" (preview) produce output. Any other value, such as closing
            ' FF01 without choosing, goes straight to the session cleanup.
            closeKbn = ConverNullToEmpty(BRASession.GetAttribute("NCJ.IF_FF01_CloseKbn"))

            pmCmn = New PrintCommon()
            pmCmn.GamenId = "BG01"

            If closeKbn = "4" OrElse closeKbn = "3" Then ' 4:印刷 # 3:プレビュー
                yokinSuitochoFlg = DirectCast(BRASession.GetAttribute("NCJ.IF_YokinSuitochoFlg"), Boolean)
                nxprinterSettings = DirectCast(BRASession.GetAttribute("NCJ.IF_Printer"), System.Drawing.Printing.PrinterSettings)
                ' An invalid printer shows ZZM002E and returns. That Return also skips the session
                ' cleanup at the end of the Try block.
                If nxprinterSettings.IsValid = False Then
                    BRAMsgBox.Show(Me, "ZZM002E")
                    Return
                End If
                Dim printHaniTo As String = ConverNullToEmpty(BRASession.GetAttribute("NCJ.IF_PrintHani"))
                ' The start and end pages are used only when the print range is not "1".
                Dim printPageStart As Integer = CInt(BRASession.GetAttribute("NCJ.IF_PrintPageStart"))

                Dim printPageEnd As Integer = CInt(BRASession.GetAttribute("NCJ.IF_PrintPageEnd"))
                Dim PrintAiteKmkCdFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintAiteKmkCdFlg"))
                ' The flag picks between two report layouts. Both are fed the same PAB01Data rows.
                If PrintAiteKmkCdFlg Then
                    pmCmn.ReportDoc = New PAB01Report
                Else
                    pmCmn.ReportDoc = New PAB01Report_01
                End If

                Dim sumPrint As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_SntkKmkAllPrintFlg"))
                Dim pageBreakTsukitani As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PageBreakTsukitaniFlg"))
                Dim pageBreakKmktani As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PageBreakKmktaniFlg"))

                Dim GekkeiOutputFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_GekkeiOutputFlg"))

                Dim printList As List(Of T002_knjkmk)
                ' The branches are checked in order: the deposit-ledger flag first, then
                ' print-all, and otherwise only the current title account with the grid's row
                ' list.
                If yokinSuitochoFlg Then
                    If _hojokmkMode = 0 Then
                        ' For example, with mode 0 an account whose Hj_kmk_cd is "0000000" is
                        ' kept. With mode 1 the same account is dropped and only accounts with a
                        ' real sub-account code are printed.
                        printList = (From lst In _knjkmkList Where lst.Hj_kmk_cd = "0000000" Select lst).ToList()
                    Else
                        printList = (From lst In _knjkmkList Where lst.Hj_kmk_cd <> "0000000" Select lst).ToList()
                    End If

                    _printTitle = "預金出納帳"
                    For i As Integer = 0 To printList.Count - 1
                        ' Each account gets its own transaction list built from _swkList. hasPage
                        ' becomes True if any printOneKmk call reports output.
                        Dim swklist As List(Of T001_swk) = _nchjCmmn.CreateSwkListByKmk(_swkList, printList(i), _gmhjJun, _hojokmkMode)
                        Dim hasPrint As Boolean = printOneKmk(pmCmn, printList(i), swklist)
                        If hasPrint Then
                            hasPage = True
                        End If
                    Next
                ElseIf sumPrint Then
                    For i As Integer = 0 To _titleKmkList.Count() - 1
                        Dim swklist As List(Of T001_swk) = _nchjCmmn.CreateSwkListByKmk(_swkList, _titleKmkList(i), _gmhjJun, _hojokmkMode)
                        Dim hasPrint As Boolean = printOneKmk(pmCmn, _titleKmkList(i), swklist)
                        If hasPrint Then
                            hasPage = True
                        End If
                    Next
                Else

                    Dim hasPrint As Boolean = printOneKmk(pmCmn, _titleKmk, _skjmtList)
                    If hasPrint Then
                        hasPage = True
                    End If

                End If
                ' If no account produced output, CheckOnBtnPrintClick(0) decides whether to stop
                ' or to carry on with whatever rows exist.
                If hasPage = False Then

                    If Not CheckOnBtnPrintClick(0) Then
                        Return
                    End If

                End If

                ' These are the rows that the printOneKmk calls left in pmCmn.MeisaiData. Nothing
                ' else in this method fills it.
                Dim results As List(Of PAB01Data) = CType(pmCmn.MeisaiData, List(Of PAB01Data))

                Dim tmpResults As List(Of PAB01Data) = New List(Of PAB01Data)
                Dim firstLine As PAB01Data = New PAB01Data
                Dim secondLine As PAB01Data = New PAB01Data
                ' Header repetition applies only to multi-account prints without page breaks.
                ' There, each 25-row page must start with a copy of the current account's two
                ' heading rows.
                If sumPrint OrElse yokinSuitochoFlg Then
                    If Not pageBreakTsukitani AndAlso Not pageBreakKmktani Then
                        ' Trace: rows [T1, T2, d1 … d30] copy T1, T2 and d1–d23 unchanged (count
                        ' 25). Before d24, copies of T1 and T2 are inserted (count 27), then d24
                        ' is added. The second page therefore also opens with the heading pair.
                        For i As Integer = 0 To results.Count - 1
                            If results.Item(i).RowTag = 1 Then
                                firstLine = PAB01DataClone(results.Item(i))
                                ' A row tagged 1 must be followed by at least one more row, since
                                ' the next row is captured as the second heading line.
                                secondLine = PAB01DataClone(results.Item(i + 1))
                            End If
                            ' Count Mod 25 = 0 is also true at count 0. The RowTag <> 1 test keeps
                            ' the pair from being inserted in front of a real heading row, which
                            ' starts the page by itself.
                            If tmpResults.Count Mod 25 = 0 AndAlso
                                results.Item(i).RowTag <> 1 Then
                                tmpResults.Add(PAB01DataClone(firstLine))
                                tmpResults.Add(PAB01DataClone(secondLine))
                                ' A tag 2 row landing on a page start is already covered by the
                                ' inserted second heading copy, so the original is skipped.
                                If results.Item(i).RowTag = 2 Then
                                    Continue For
                                End If
                            End If

                            tmpResults.Add(results.Item(i))

                        Next
                    Else
                        ' With page breaks by month or by account, rows are passed through
                        ' unchanged.
                        tmpResults = results
                    End If
                Else
                    tmpResults = results
                End If
                '残高の違う項目を25行ごとに区分する
                For i As Integer = 24 To tmpResults.Count - 1 Step 25

                    ' Index i runs 24, 49, 74…, the last row of each 25-row page. Tags on that row
                    ' are remapped: 4 becomes 3, 5 becomes 7, and a heading (1 or 2) becomes 1
                    ' with its text blanked.
                    If tmpResults.Item(i).RowTag = 4 Then
                        tmpResults.Item(i).RowTag = 3
                    End If
                    If tmpResults.Item(i).RowTag = 5 Then
                        tmpResults.Item(i).RowTag = 7
                    End If
                    If tmpResults.Item(i).RowTag = 1 OrElse tmpResults.Item(i).RowTag = 2 Then
                        tmpResults.Item(i).RowTag = 1
                        tmpResults.Item(i).TkyuJoub = ""
                        tmpResults.Item(i).TkyuKb = ""
                    End If
                    ' If a heading starts on the second-to-last row, its text is blanked too, so
                    ' no heading text is left stranded at the bottom of the page.
                    If tmpResults.Item(i - 1).RowTag = 1 Then
                        tmpResults.Item(i - 1).TkyuJoub = ""
                        tmpResults.Item(i - 1).TkyuKb = ""
                    End If
                Next
                If Not GekkeiOutputFlg Then
                    ' A VB For loop evaluates its end bound only once. The guard below stops the
                    ' loop after removals have shortened the list.
                    For daip As Integer = 0 To tmpResults.Count - 1
                        If daip > tmpResults.Count - 1 Then
                            Exit For
                        End If
                        If tmpResults.Item(daip).TkyuJoub.IndexOf("月計") >= 0 Then
                            ' A monthly total at position 2 of a page sits right after the two
                            ' heading rows. Trace: daip=27 with 100 rows gives Min(24, 74)=24, so
                            ' 25 removals at index 25, dropping the whole page. Near the end,
                            ' daip=27 with 30 rows gives Min(24, 4)=4, so 5 removals leave 25
                            ' rows.
                            If daip Mod 25 = 2 Then
                                For i As Integer = 0 To Math.Min(24, tmpResults.Count - daip + 1)
                                    tmpResults.RemoveAt(daip - 2)
                                Next
                                ' Subtracting 1 cancels the loop's own increment, so the index
                                ' that now holds the following page's row is checked again.
                                daip = daip - 1
                            Else
                                ' Elsewhere the total row is blanked instead of removed, so every
                                ' later row keeps its place in the 25-row grid.
                                tmpResults.Item(daip).TkyuJoub = ""
                                tmpResults.Item(daip).KrktKngk = ""
                                tmpResults.Item(daip).KsktKngk = ""
                            End If
                        End If
                    Next
                End If
                '継続紙に出力時、ページの境目の区別を行う
                For i As Integer = 0 To tmpResults.Count - 1
                    ' The last row of every 25-row page is flagged, e.g. indexes 24 and 49. The
                    ' report can then tell page boundaries on continuous paper.
                    If (i + 1) Mod 25 = 0 Then
                        tmpResults(i).LastLowTag = 1
                    Else
                        tmpResults(i).LastLowTag = 0
                    End If

                Next

                pmCmn.MeisaiData = tmpResults
                pmCmn.Printer = nxprinterSettings
                ' A range of "1" means all pages, which is passed to PrintCommon as start and end
                ' page 0.
                If printHaniTo = "1" Then '全ての場合
                    pmCmn.StartPage = 0
                    pmCmn.EndPage = 0
                Else
                    pmCmn.StartPage = printPageStart
                    pmCmn.EndPage = printPageEnd

                End If
                '印刷の場合
                If closeKbn = "4" Then
                    pmCmn.Print()
                Else
                    '印刷プレビューの場合
                    pmCmn.Preview()
                End If

            End If
            ' These keys are removed only when the Try block runs to this point. Early returns
            ' leave them set for the next run.
            BRASession.RemoveAttribute("NCJ.IF_FF01SenimotoGamen")
            BRASession.RemoveAttribute("NCJ.IF_ReportPages")
            BRASession.RemoveAttribute("NCJ.IF_FF01_CloseKbn")
            BRASession.RemoveAttribute("NCJ.IF_Printer")
            BRASession.RemoveAttribute("NCJ.IF_PrintHani")
            BRASession.RemoveAttribute("NCJ.IF_PrintPageStart")
            BRASession.RemoveAttribute("NCJ.IF_PrintPageEnd")
            BRASession.RemoveAttribute("NCJ.IF_PrintDateFlg")
            BRASession.RemoveAttribute("NCJ.IF_PrintDateString")
            BRASession.RemoveAttribute("NCJ.IF_PrintJgynusiMeiFlg")
            BRASession.RemoveAttribute("NCJ.IF_PrintKainNoFlg")
            BRASession.RemoveAttribute("NCJ.IF_PrintAiteKmkCdFlg")
            BRASession.RemoveAttribute("NCJ.IF_ChkKaiszndkNashiFlg")
            BRASession.RemoveAttribute("NCJ.IF_KaiszndkAriFlg")
            BRASession.RemoveAttribute("NCJ.IF_PageBreakTsukitaniFlg")
            BRASession.RemoveAttribute("NCJ.IF_PageBreakKmktaniFlg")
            BRASession.RemoveAttribute("NCJ.IF_SntkKmkAllPrintFlg")

        Catch ex As Exception
            ' The exception is logged and handed to the common handler. The Finally block still
            ' closes the loading screen and re-enables the form.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            ' closeLoadingScreen also runs on the early returns taken before the loading screen
            ' was shown.
            closeLoadingScreen()
            'ローディングイメージのリソースを解放する
            Me.Enabled = True
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing)

        End Try


    End Sub

    ''' <summary>
    ''' Copies the listed fields into a new PAB01Data, which keeps inserted heading rows as separate
    ''' objects. Each copy can then be retagged or blanked by the page loops without changing the
    ''' other pages. LastLowTag is not copied and is set later for every row.
    ''' </summary>
    Public Function PAB01DataClone(ByVal pAB01Data As PAB01Data) As PAB01Data
        Dim Tmp As New PAB01Data
        Tmp.AitZikbn = pAB01Data.AitZikbn
        Tmp.AitZikbnMei = pAB01Data.AitZikbnMei
        Tmp.DenpDay = pAB01Data.DenpDay
        Tmp.DenpMonth = pAB01Data.DenpMonth
        Tmp.DenpYear = pAB01Data.DenpYear
        Tmp.DnpyuNo = pAB01Data.DnpyuNo
        Tmp.DnpyuNo = pAB01Data.DnpyuNo
        Tmp.KnjouHjoKmkMi = pAB01Data.KnjouHjoKmkMi
        Tmp.KnjouKmkCd = pAB01Data.KnjouKmkCd
        Tmp.KnjouKmkHjoCd = pAB01Data.KnjouKmkHjoCd
        Tmp.KnjouKmkMi = pAB01Data.KnjouKmkMi

        Tmp.KrktKngk = pAB01Data.KrktKngk
        Tmp.KrktZikbnMi = pAB01Data.KrktZikbnMi
        Tmp.KsktKngk = pAB01Data.KsktKngk
        Tmp.KsktZikbnMi = pAB01Data.KsktZikbnMi

        Tmp.RowTag = pAB01Data.RowTag
        Tmp.SshkZndk = pAB01Data.SshkZndk
        Tmp.TkyuJoub = pAB01Data.TkyuJoub

        Tmp.TkyuKb = pAB01Data.TkyuKb

        Return Tmp
    End Function
    ''' <summary>
    ''' F2 toggles the IME of the current cell's style and of the active editing control separately.
    ''' Each one flips according to its own current mode. Cells whose IME is Disable are never
    ''' changed.
    ''' </summary>
    Private Sub BG01Form_ClickBtnF2(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ClickBtnF2

        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing)

            Dim sl As GrapeCity.Win.MultiRow.Cell = TblSkjmtList.CurrentCell
            Dim cl As Control = TblSkjmtList.EditingControl
            If Not sl Is Nothing AndAlso TypeOf sl Is GrapeCity.Win.MultiRow.TextBoxCell AndAlso
                sl.Style.ImeMode <> System.Windows.Forms.ImeMode.Disable Then
                ' Text boxes switch between Hiragana, which also turns on the Active sentence
                ' mode, and Off.
                If sl.Style.ImeMode <> System.Windows.Forms.ImeMode.Hiragana Then
                    sl.Style.ImeMode = System.Windows.Forms.ImeMode.Hiragana
                    sl.Style.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Active
                Else
                    sl.Style.ImeMode = System.Windows.Forms.ImeMode.Off
                End If
            End If
            If Not cl Is Nothing AndAlso TypeOf cl Is GrapeCity.Win.MultiRow.TextBoxEditingControl AndAlso
                cl.ImeMode <> System.Windows.Forms.ImeMode.Disable Then
                If cl.ImeMode <> System.Windows.Forms.ImeMode.Hiragana Then
                    cl.ImeMode = System.Windows.Forms.ImeMode.Hiragana
                    sl.Style.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Active
                Else
                    cl.ImeMode = System.Windows.Forms.ImeMode.Off
                End If
            End If
            If Not sl Is Nothing AndAlso TypeOf sl Is GrapeCity.Win.MultiRow.ComboBoxCell Then
                ' The CmcKmkCd combo toggles between half-width Katakana and Off; every other
                ' combo toggles between Hiragana and Off.
                If sl.Name = "CmcKmkCd" Then
                    If sl.Style.ImeMode <> System.Windows.Forms.ImeMode.Disable Then
                        If sl.Style.ImeMode <> System.Windows.Forms.ImeMode.KatakanaHalf Then
                            sl.Style.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
                        Else
                            sl.Style.ImeMode = System.Windows.Forms.ImeMode.Off
                        End If
                    End If
                Else
                    If sl.Style.ImeMode <> System.Windows.Forms.ImeMode.Disable Then
                        If sl.Style.ImeMode <> System.Windows.Forms.ImeMode.Hiragana Then
                            sl.Style.ImeMode = System.Windows.Forms.ImeMode.Hiragana
                            sl.Style.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Active
                        Else
                            sl.Style.ImeMode = System.Windows.Forms.ImeMode.Off
                        End If
                    End If
                End If
            End If
            If Not cl Is Nothing AndAlso TypeOf cl Is GrapeCity.Win.MultiRow.ComboBoxEditingControl Then
                ' The choice for a combo editing control is made from the current cell's name.
                ' This needs the current cell to be set whenever a combo editor is active.
                If sl.Name = "CmcKmkCd" Then
                    If cl.ImeMode <> System.Windows.Forms.ImeMode.Disable Then
                        If cl.ImeMode <> System.Windows.Forms.ImeMode.KatakanaHalf Then
                            cl.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
                        Else
                            cl.ImeMode = System.Windows.Forms.ImeMode.Off
                        End If
                    End If
                Else
                    If cl.ImeMode <> System.Windows.Forms.ImeMode.Disable Then
                        If cl.ImeMode <> System.Windows.Forms.ImeMode.Hiragana Then
                            cl.ImeMode = System.Windows.Forms.ImeMode.Hiragana
                            sl.Style.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Active
                        Else
                            cl.ImeMode = System.Windows.Forms.ImeMode.Off
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing)

        End Try
    End Sub
    ''' <summary>
    ''' F6 lets the user pick accounts in AB01Form and then rebuilds the data that depends on that
    ''' choice. The rebuilt data covers the account lists, the combo items and editability of each
    ''' grid row, and the title account and title list shared with F1 through BRASession.
    ''' </summary>
    Private Sub BG01Form_ClickBtnF6(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ClickBtnF6

        Dim methodName As String = MethodBase.GetCurrentMethod().Name
        Dim nichijouFLayer As NichijouCommonFLayer = New NichijouCommonFLayer()
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing)
            BtnF6.Focus()
            TblSkjmtList.Focus()
            'AB01計上科目選択画面へ遷移し、次の処理に移る。
            'AB01計上科目選択画面クラスのインスタンスを生成する。
            Dim swkMk As AB01Form = New AB01Form

            ' Only in mode 0 is the current title account code handed to AB01Form.
            If _hojokmkMode = 0 Then
                BRASession.SetAttribute("NCJ.IF_BCBG_TitleKmkCd", _titleKmk.Kmk_cd)
            End If

            'AB01計上科目選択を開く
            swkMk.ShowDialog()
            ' Disposed explicitly because ShowDialog does not dispose the form on close.
            swkMk.Dispose()

            '勘定科目マスタリスート再設定
            _knjkmkMstList = _nchjCmmn.InitKamokuCdCmb()
            '勘定科目(予金区分の科目のみ)
            _knjkmkList = nichijouFLayer.SearchKnjkmkList(_khnjhTbl.Gysh_kbn, _khnjhTbl.Fdsnchntikng_flg, _khnjhTbl.Nogykng_flg, _khnjhTbl.Szgenkaksn_flg, "BA01")

            '終了処理
            TblSkjmtList.EndEdit()

            'セル初期化
            For i As Integer = 0 To TblSkjmtList.RowCount - 1
                ' Editing was ended just before, so the combo items can be replaced without an
                ' open editor holding the old list.
                Dim row As GrapeCity.Win.MultiRow.Row = TblSkjmtList.Rows(i)
                ' Each row's combo is cleared and refilled from the refreshed master, so accounts
                ' added or removed in AB01Form show up in every row.
                CType(row.Cells("CmcKmkCd"), GrapeCity.Win.MultiRow.ComboBoxCell).Items.Clear()
                For j As Integer = 0 To _knjkmkMstList.Count - 1
                    Dim knkMst As KnjkmkMst = _knjkmkMstList(j)
                    CType(row.Cells("CmcKmkCd"), GrapeCity.Win.MultiRow.ComboBoxCell).Items.Add(knkMst.DisplayMember)
                Next

                ' The row's displayed code is trimmed and matched against Kmk_cd in the refreshed
                ' list.
                Dim cocde As String = NXStringUtil.Trim(ConverNullToEmpty(row.Cells("CmcKmkCd").EditedFormattedValue))
                '勘定科目(予金区分の科目のみ)
                Dim lst As List(Of T002_knjkmk) = (From knjc In _knjkmkList Where knjc.Kmk_cd = cocde).ToList()
                If lst.Count > 0 Then
                    ' A sub-account flag of 1 makes the sub-account cell editable. This loop only
                    ' unlocks cells; it never sets one back to read-only.
                    If lst(0).Hj_kmk_umu_kbn = 1 Then
                        row.Cells("TbcHjKmkCd").ReadOnly = False
                    End If
                End If
            Next
            '更新が必要なのみのっTO科目
            Dim updateTaishou As List(Of T002_knjkmk) = New List(Of T002_knjkmk)
            '予金区分の科目
            Dim titekmklist As List(Of T002_knjkmk) = (From knjk In _knjkmkList Where knjk.Yiknkbn_flg = True).ToList()
            ' With no deposit-type account left, AZM030E is shown and Application_Idle is attached
            ' before returning. The title account and list stay as they were, and editing is not
            ' restarted.
            If titekmklist.Count = 0 Then
                BRAMsgBox.Show(Me, "AZM030E")
                AddHandler System.Windows.Forms.Application.Idle, AddressOf Application_Idle
                Return
            End If

            ' The first deposit-type account becomes the new title account for both this form and
            ' the print screen.
            _titleKmk = titekmklist(0)
            BRASession.SetAttribute("NCJ.IF_TitleKmk", _titleKmk)
            For Each knk As T002_knjkmk In _titleKmkList
                ' Entries matching the new title on all four codes are replaced by the refreshed
                ' object. All other entries are carried over as they are, so the list keeps its
                ' length and order.
                If _titleKmk.Kmk_main_cd = knk.Kmk_main_cd AndAlso _titleKmk.Kmk_sub_cd = knk.Kmk_sub_cd AndAlso
                    _titleKmk.Kmk_cd = knk.Kmk_cd AndAlso _titleKmk.Hj_kmk_cd = knk.Hj_kmk_cd Then
                    updateTaishou.Add(_titleKmk)
                Else
                    updateTaishou.Add(knk)
                End If
            Next
            _titleKmkList = updateTaishou
            BRASession.SetAttribute("NCJ.IF_TitleKmkList", _titleKmkList)

            ' Editing resumes on the current cell after the rebuild, with its contents not
            ' selected.
            TblSkjmtList.BeginEdit(False)

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing)

        End Try

    End Sub

End Class
End Namespace
