Imports System.Drawing.Printing
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
''' <summary>[FF01]印刷設定</summary>
''' <remarks>
''' 印刷する画面（NCJ.IF_FF01SenimotoGamen）から開かれ、選んだ印刷設定をセッションに置いて閉じる。
''' 呼び出し元は NCJ.IF_FF01_CloseKbn（"4"：印刷、"3"：プレビュー、"1"：閉じる）と
''' NCJ.IF_Printer・NCJ.IF_Print* を読み、使い終わったキーを削除する。
''' </remarks>
Public Class FF01Form

#Region "定数"
    ''' <summary>閉じる区分：閉じる（印刷しない）</summary>
    Private Const CLOSE_KBN_CLOSE As String = "1"
    ''' <summary>閉じる区分：プレビュー</summary>
    Private Const CLOSE_KBN_PREVIEW As String = "3"
    ''' <summary>閉じる区分：印刷</summary>
    Private Const CLOSE_KBN_PRINT As String = "4"
    ''' <summary>印刷範囲：すべてのページ</summary>
    Private Const PRINT_HANI_ALL As String = "1"
    ''' <summary>印刷範囲：ページ指定</summary>
    Private Const PRINT_HANI_PAGE As String = "2"
    ''' <summary>科目コードの印刷を選べる画面（NCJ.IF_PrintKmkCdFlg を読む画面）</summary>
    Private Shared ReadOnly KMK_CD_GAMEN As String() = {"BA01", "BB01", "CA02", "CC02", "CD02", "CE01", "CF01", "CG01"}
    ''' <summary>月単位の改ページを選べる画面（NCJ.IF_PageBreakTsukitaniFlg を読む画面）</summary>
    Private Shared ReadOnly TSUKITANI_GAMEN As String() = {"BA01", "BB01", "BG01", "BC01"}
    ''' <summary>元帳の印刷項目を選べる画面（総勘定元帳・補助元帳・出納帳）</summary>
    Private Shared ReadOnly MOTOCHO_GAMEN As String() = {"BG01", "BC01"}
#End Region

#Region "メンバー変数"
    ''' <summary>ログ</summary>
    Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name)
    ''' <summary>遷移元画面ID</summary>
    Private _senimotoGamen As String = String.Empty
    ''' <summary>帳票のページ数（不明の場合 0）</summary>
    Private _reportPages As Integer = 0
#End Region

#Region "イベント"
    ''' <summary>印刷設定ロード処理</summary>
    ''' <param name="sender">イベントの送り元</param>
    ''' <param name="e">イベントデータを格納しているクラス</param>
    Private Sub FF01Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The method name comes from reflection, so the START and END entries, the latter written
        ' in Finally even after an error, carry the handler's own name.
        Dim methodName = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' [×]で閉じた場合も呼び出し元が閉じる区分を読めるように、初期値は「閉じる」
            BRASession.SetAttribute("NCJ.IF_FF01_CloseKbn", CLOSE_KBN_CLOSE)

            '遷移元画面
            If BRASession.GetAttribute("NCJ.IF_FF01SenimotoGamen") IsNot Nothing Then
                ' When the key is absent, _senimotoGamen stays an empty string, which is in none
                ' of the three screen lists, so every screen-specific option below stays hidden
                ' and later resolves to False.
                _senimotoGamen = BRASession.GetAttribute("NCJ.IF_FF01SenimotoGamen").ToString
            End If
            If BRASession.GetAttribute("NCJ.IF_FF01SenimotoGamenMei") IsNot Nothing Then
                ' The caller's screen name replaces the label text only when the caller supplied
                ' one; otherwise the designer text remains.
                LblGamenMei.Text = BRASession.GetAttribute("NCJ.IF_FF01SenimotoGamenMei").ToString
            End If

            '帳票のページ数（設定しない画面もある）
            If BRASession.GetAttribute("NCJ.IF_ReportPages") IsNot Nothing Then
                ' Zero means the page count is unknown, which removes the upper-bound check on the
                ' end page in SetPrintSetting.
                _reportPages = CInt(BRASession.GetAttribute("NCJ.IF_ReportPages"))
            End If

            'プリンタ一覧
            SetPrinterList()

            '印刷範囲
            RdiAllPage.Checked = True
            ' The range boxes are prefilled with the whole report, e.g. a page count of 12 gives 1
            ' to 12; with an unknown count both boxes hold 1.
            TxtPageStart.Text = "1"
            If _reportPages > 0 Then
                TxtPageEnd.Text = _reportPages.ToString
            Else
                TxtPageEnd.Text = "1"
            End If
            ' This is called directly because setting Checked to True raises CheckedChanged only
            ' when the value actually changes, so the boxes would otherwise keep their designer
            ' state.
            SetPageEnabled()

            '印刷項目
            ChkPrintDate.Checked = True
            ' The date is written as year, month and day without zero padding; the user may edit
            ' it, and the edited text is what SetPrintSetting stores.
            TxtPrintDate.Text = DateTime.Today.ToString("yyyy年M月d日")
            ChkJgynusiMei.Checked = True
            ChkKainNo.Checked = True

            '画面ごとの印刷項目
            Dim kmkCd As Boolean = KMK_CD_GAMEN.Contains(_senimotoGamen)
            Dim motocho As Boolean = MOTOCHO_GAMEN.Contains(_senimotoGamen)
            ChkKmkCd.Visible = kmkCd
            ChkKmkCd.Checked = kmkCd
            ' The monthly page-break box is only shown here and starts unchecked, so monthly
            ' breaks are opt-in.
            ChkPageBreakTsukitani.Visible = TSUKITANI_GAMEN.Contains(_senimotoGamen)
            ChkAiteKmkCd.Visible = motocho
            ChkAiteKmkCd.Checked = motocho
            ChkPageBreakKmktani.Visible = motocho
            ChkSntkKmkAllPrint.Visible = motocho
            ChkGekkeiOutput.Visible = motocho
            ChkGekkeiOutput.Checked = motocho
            ' The two Kaiszndk boxes are shown but never pre-checked, unlike the account-code and
            ' monthly-total boxes above.
            ChkKaiszndkNashi.Visible = motocho
            ChkKaiszndkAri.Visible = motocho

            ' After Load, the print button has focus rather than the first input.
            BtnPrint.Focus()
        Catch ex As Exception
            ' A failure during Load is logged with the method name and handed to
            ' BRAExceptionHandler with this form; the close code has already been set to "1" by
            ' then.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>印刷範囲の切替処理</summary>
    ''' <param name="sender">イベントの送り元</param>
    ''' <param name="e">イベントデータを格納しているクラス</param>
    Private Sub RdiPrintHani_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles RdiAllPage.CheckedChanged, RdiPage.CheckedChanged
        ' Both radio buttons share this handler, so one switch fires it twice, once for the button
        ' losing its check and once for the button gaining it; SetPageEnabled only copies
        ' RdiPage.Checked, so the repeat is harmless.
        SetPageEnabled()
    End Sub

    ''' <summary>日付印刷チェックの切替処理</summary>
    ''' <param name="sender">イベントの送り元</param>
    ''' <param name="e">イベントデータを格納しているクラス</param>
    Private Sub ChkPrintDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkPrintDate.CheckedChanged
        ' When the box is unchecked, the date text is kept but disabled, and SetPrintSetting
        ' stores an empty date string instead.
        TxtPrintDate.Enabled = ChkPrintDate.Checked
    End Sub

    ''' <summary>印刷ボタンクリック処理</summary>
    ''' <param name="sender">イベントの送り元</param>
    ''' <param name="e">イベントデータを格納しているクラス</param>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Dim methodName = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' The close code changes only after every setting has been written; on a validation
            ' error the form stays open and the code remains "1", so closing with [×] afterwards
            ' still means no print.
            If SetPrintSetting() Then
                BRASession.SetAttribute("NCJ.IF_FF01_CloseKbn", CLOSE_KBN_PRINT)
                Me.Close()
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>プレビューボタンクリック処理</summary>
    ''' <param name="sender">イベントの送り元</param>
    ''' <param name="e">イベントデータを格納しているクラス</param>
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        Dim methodName = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Preview follows the same validation and session path as print and differs only in
            ' the close code "3".
            If SetPrintSetting() Then
                BRASession.SetAttribute("NCJ.IF_FF01_CloseKbn", CLOSE_KBN_PREVIEW)
                Me.Close()
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>閉じるボタンクリック処理</summary>
    ''' <param name="sender">イベントの送り元</param>
    ''' <param name="e">イベントデータを格納しているクラス</param>
    Private Sub BtnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEsc.Click
        Dim methodName = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' The code is rewritten even though Load already set "1", so the value stays "1" no
            ' matter what happened before on this form.
            BRASession.SetAttribute("NCJ.IF_FF01_CloseKbn", CLOSE_KBN_CLOSE)
            Me.Close()
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region "メソッド"
    ''' <summary>
    ''' プリンタ一覧を設定します。
    ''' </summary>
    ''' <remarks>インストールされているプリンタを並べ、既定のプリンタを選ぶ。</remarks>
    Private Sub SetPrinterList()
        ' The list is cleared first so that a repeated call does not duplicate entries.
        CmbPrinter.Items.Clear()
        For Each printerName As String In PrinterSettings.InstalledPrinters
            CmbPrinter.Items.Add(printerName)
        Next
        ' If the default printer is not among the installed names, the first installed printer is
        ' selected; with no printers there is no selection, and SelectedItem stays Nothing.
        Dim defaultName As String = PrintCommon.GetDefaultPrinter().PrinterName
        If CmbPrinter.Items.Contains(defaultName) Then
            CmbPrinter.SelectedItem = defaultName
        ElseIf CmbPrinter.Items.Count > 0 Then
            CmbPrinter.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' ページ指定の入力可否を設定します。
    ''' </summary>
    Private Sub SetPageEnabled()
        ' The page boxes keep their text while disabled; only SetPrintSetting decides whether that
        ' text is used.
        TxtPageStart.Enabled = RdiPage.Checked
        TxtPageEnd.Enabled = RdiPage.Checked
    End Sub

    ''' <summary>
    ''' 入力内容をチェックし、印刷設定をセッションに設定します。
    ''' </summary>
    ''' <returns>設定した場合 True、入力エラーの場合 False</returns>
    Private Function SetPrintSetting() As Boolean
        ' Both values stay 0 in all-pages mode, and 0 is what gets stored for the start and end
        ' keys then.
        Dim pageStart As Integer = 0
        Dim pageEnd As Integer = 0

        'ページ指定のチェック
        If RdiPage.Checked Then
            ' Blank input is rejected here, before CInt runs, with the field name passed to the
            ' message.
            If TxtPageStart.Text.Trim().Equals("") Then
                BRAMsgBox.Show(Me, "AZM000E", "開始ページ")
                TxtPageStart.Focus()
                Return False
            End If
            If TxtPageEnd.Text.Trim().Equals("") Then
                BRAMsgBox.Show(Me, "AZM000E", "終了ページ")
                TxtPageEnd.Focus()
                Return False
            End If
            ' The range check below rejects a start page below 1 or after the end page. It also
            ' rejects an end page beyond a known page count. E.g. with 10 pages, 3 to 12 fails on
            ' the end page and 5 to 2 fails on the order. With an unknown count of 0, 3 to 12
            ' passes.
            pageStart = CInt(TxtPageStart.Text)
            pageEnd = CInt(TxtPageEnd.Text)
            ' 開始 ≦ 終了、かつページ数がわかる場合はその範囲内
            If pageStart < 1 OrElse pageStart > pageEnd _
            OrElse (_reportPages > 0 AndAlso pageEnd > _reportPages) Then
                BRAMsgBox.Show(Me, "AZM016E", "印刷ページ")
                TxtPageStart.Focus()
                Return False
            End If
        End If

        '選択したプリンタ（プリンタがない場合は既定の設定のまま。呼び出し元が有効性をチェックする）
        Dim printer As PrinterSettings = PrintCommon.GetDefaultPrinter()
        ' The default printer's settings are the base; only the name is replaced by the user's
        ' choice, so the other default settings carry over.
        If CmbPrinter.SelectedItem IsNot Nothing Then
            printer.PrinterName = CmbPrinter.SelectedItem.ToString
        End If

        ' The PrinterSettings object itself is stored under the key, not just the printer name.
        BRASession.SetAttribute("NCJ.IF_Printer", printer)
        ' Range code "2" tells the caller to use the stored start and end pages; "1" means all
        ' pages.
        If RdiPage.Checked Then
            BRASession.SetAttribute("NCJ.IF_PrintHani", PRINT_HANI_PAGE)
        Else
            BRASession.SetAttribute("NCJ.IF_PrintHani", PRINT_HANI_ALL)
        End If
        ' The start and end pages are written in both modes, so a caller in all-pages mode reads 0
        ' and 0.
        BRASession.SetAttribute("NCJ.IF_PrintPageStart", pageStart)
        BRASession.SetAttribute("NCJ.IF_PrintPageEnd", pageEnd)
        BRASession.SetAttribute("NCJ.IF_PrintDateFlg", ChkPrintDate.Checked)
        ' The date string key is always written, either the edited text or an empty string, so no
        ' value from an earlier run remains.
        If ChkPrintDate.Checked Then
            BRASession.SetAttribute("NCJ.IF_PrintDateString", TxtPrintDate.Text)
        Else
            BRASession.SetAttribute("NCJ.IF_PrintDateString", String.Empty)
        End If
        BRASession.SetAttribute("NCJ.IF_PrintJgynusiMeiFlg", ChkJgynusiMei.Checked)
        BRASession.SetAttribute("NCJ.IF_PrintKainNoFlg", ChkKainNo.Checked)

        '画面ごとの印刷項目（その画面で選べない項目は False）
        Dim kmkCd As Boolean = KMK_CD_GAMEN.Contains(_senimotoGamen)
        Dim tsukitani As Boolean = TSUKITANI_GAMEN.Contains(_senimotoGamen)
        Dim motocho As Boolean = MOTOCHO_GAMEN.Contains(_senimotoGamen)
        BRASession.SetAttribute("NCJ.IF_PrintKmkCdFlg", kmkCd AndAlso ChkKmkCd.Checked)
        BRASession.SetAttribute("NCJ.IF_PageBreakTsukitaniFlg", tsukitani AndAlso ChkPageBreakTsukitani.Checked)
        BRASession.SetAttribute("NCJ.IF_PrintAiteKmkCdFlg", motocho AndAlso ChkAiteKmkCd.Checked)
        BRASession.SetAttribute("NCJ.IF_PageBreakKmktaniFlg", motocho AndAlso ChkPageBreakKmktani.Checked)
        BRASession.SetAttribute("NCJ.IF_SntkKmkAllPrintFlg", motocho AndAlso ChkSntkKmkAllPrint.Checked)
        BRASession.SetAttribute("NCJ.IF_GekkeiOutputFlg", motocho AndAlso ChkGekkeiOutput.Checked)
        BRASession.SetAttribute("NCJ.IF_ChkKaiszndkNashiFlg", motocho AndAlso ChkKaiszndkNashi.Checked)
        BRASession.SetAttribute("NCJ.IF_KaiszndkAriFlg", motocho AndAlso ChkKaiszndkAri.Checked)
        ' This flag is always stored as False from this form.
        BRASession.SetAttribute("NCJ.IF_YokinSuitochoFlg", False)
        ' True is returned only after every key has been written, which is what lets the button
        ' handlers set the close code and close.
        Return True
    End Function
#End Region

End Class
End Namespace
