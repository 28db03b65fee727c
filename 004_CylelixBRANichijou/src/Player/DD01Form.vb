' Shows the system-set journal entries for screen DD01 in a MultiRow grid, lets the user narrow
' them by period and display type, and prints them as an LAB03 report. Init reads the T000_khnjh
' record and code table from the session, then fetches and sorts the entry list, and returns False
' when that list is empty. The Load handler refreshes the grid through UpdateTblSwkSysSkjList and
' scales its fonts for the screen DPI. The display button passes dates to the FK01 dialog through
' the session and refilters the list, and F1 gets printer settings from the FF01 dialog the same
' way before building report rows. Printing reads the grid and _swkSysSkjList at the same index,
' so both must hold the same rows in the same order.
Imports System.Drawing.Printing
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports GrapeCity.Win.MultiRow
Namespace Player
''' <summary>
''' Most handlers follow one pattern: log METHOD_START, do the work, log ZZM499E and pass unexpected
''' exceptions to BRAExceptionHandler, and log METHOD_END in Finally so the end entry is written
''' even after an early Return or Exit Sub.
''' </summary>
Public Class DD01Form : Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

#Region "定数"

    ''' <summary>
    ''' 日時表示のフォーム書式
    ''' </summary>
    ''' <remarks></remarks>
    Private Const DATE_FORMAT As String = "yyyy年M月d日"


#End Region

#Region "変数"

    ''' <summary>ロガー</summary>
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    ''' <summary>業態テーブル</summary>
    Private _khnjhTbl As T000_khnjh

    ''' <summary>画面ID</summary>
    Private _gamenId As String

    ''' <summary>選択された開始年月</summary>
    Private _selectDateStart As Date

    ''' <summary>選択された終了年月日</summary>
    Private _selectDateEnd As Date

    ''' <summary>科目マスタデータテーブル</summary>
    Private _knjkmkTbl As List(Of T002_knjkmk)

    ''' <summary>コードテーブル</summary>
    Private _t006CodeRecordList As List(Of T006_cd)

    ''' <summary>仕分データテーブル</summary>
    Private _swkSysSkjList As List(Of T010_swksysskj)

    ''' <summary>検索する仕訳データの範囲</summary>
    Private _ksnSwk As Integer

    ''' <summary>仕訳係数集計表データテーブル</summary>
    ''' <remarks></remarks>
    Private _swkList As List(Of T001_swk)

#End Region


#Region "初期処理"

    ''' <summary>
    ''' 初期処理
    ''' </summary>
    ''' <returns>処理結果（成否）</returns>
    ''' <remarks></remarks>
    Public Function Init() As Boolean
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' Created before the Try, so a failure while constructing it is not followed by the
        ' METHOD_END log.
        Dim nichijouCmnFLayer As New NichijouCommonFLayer()
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

            '業態テーブルからデータ取得
            Me.BtnF1.Caption = "印刷"
            Me.BtnEsc.Caption = "メニューへ"
            ' The F1 handler later reads the owner name, office name and member number from this
            ' record, and the period used to fetch _swkList below also comes from it.
            _khnjhTbl = BRASession.GetAttribute("NCJ.IF_KhnjhTbl")

            'コードテーブルからデータ取得
            _t006CodeRecordList = BRASession.GetAttribute("NCJ.IF_CdTbl")
            '-------------------------------------
            'システム設定仕訳テーブルからデータ取得
            Me._swkSysSkjList = nichijouCmnFLayer.SearchTblSwkSysSkjList("DD01")
            ' Orders by system-set date, then main and sub slip number; BtnHyjKk_Click applies the
            ' same order after filtering, so the list has one order whichever path filled it.
            Me._swkSysSkjList = (From record In Me._swkSysSkjList
                                Order By record.Sysskj_date _
                                      , record.Dnpy_main_no _
                                      , record.Dnpy_sub_no).ToList()
            ' An empty result shows DDM000E and returns False before _swkList is fetched.
            If Me._swkSysSkjList.Count() = 0 Then
                '対象データが無かった場合
                BRAMsgBox.Show(Nothing, "DDM000E")
                Return False
            End If

            _swkList = nichijouCmnFLayer.SearchSwkList(_khnjhTbl.Kaikkknstr_date.Value, _khnjhTbl.Kaikkknend_date.Value, "DD01")

            Return True

        Catch ex As Exception
            ' Throw with no argument rethrows with the original stack trace, so the caller handles
            ' the error; Finally still logs METHOD_END.
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
        End Try

    End Function

#End Region

#Region "フォームイベントー処理"

    ''' <summary>
    ''' フォームロードイベント
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントの内容</param>
    ''' <remarks></remarks>
    Private Sub DD01Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")
            ' The print loop relies on the grid filled here having one row per entry of
            ' _swkSysSkjList, in the same order.
            UpdateTblSwkSysSkjList()

            '最大化
            Me.WindowState = FormWindowState.Maximized

            'コンテキストメニュー設定
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)

            TblSwkSysSkjList.Focus()

            'ヘッダ情報その他の文字の拡大
            Dim dpiX As Single
            ' DPI is read from a temporary Graphics that the Using block disposes right away.
            Using g As Graphics = CreateGraphics()
                dpiX = g.DpiX
            End Using
            For Each StSt As CellStyle In Me.TblSwkSysSkjList.NamedCellStyles.Values
                ' Size is 16*66/dpiX points, so it shrinks as DPI rises: 11 points at 96 DPI and
                ' 8.8 points at 120 DPI; each named style of the grid gets its own new MS UI
                ' Gothic font.
                StSt.Font = New Font("MS UI Gothic", CSng(16 * 66 / dpiX), FontStyle.Regular)
            Next

            ' Same scaling with a 58.5 factor and the current family and style: 16*58.5/96 gives
            ' 9.75 points at 96 DPI.
            TxtHyjKk.Font = New Font(TxtHyjKk.Font.FontFamily, CSng(16 * 58.5 / dpiX), TxtHyjKk.Font.Style)
        Catch ex As BRASystemException
            'システムエラー時メッセージ出力
            BRAExceptionHandler.Execute(Me, ex)

        Catch ex As Exception
            '想定外の例外発生時はエラーログを出力してからエラー画面に遷移
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
            ' BRASystemException is caught above and handled without an error log; only other
            ' exceptions log ZZM499E first.
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' Shownイベント
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントの内容</param>
    ''' <remarks></remarks>
    Private Sub DD01Form_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

            ' Runs on Shown, after the Load handler has maximized the window.
            BRACommonPlayer.ResizeMultiRow(Me.TblSwkSysSkjList)

        Catch ex As Exception
            '想定外の例外発生時はエラーログを出力してからエラー画面に遷移
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' F1キーイベント
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントの内容</param>
    ''' <remarks></remarks>
    Private Sub DD01Form_ClickBtnF1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ClickBtnF1
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")
            ' Tells FF01 which screen opened it; this key and all of the dialog's results are
            ' removed at the end of this handler.
            BRASession.SetAttribute("NCJ.IF_FF01SenimotoGamen", "DD01")

            Dim ff01Dialog As FF01Form = New FF01Form
            ff01Dialog.ShowDialog()
            ' Dispose is called explicitly because a form shown with ShowDialog is not disposed
            ' when it closes.
            ff01Dialog.Dispose()
            Dim closeKbn As String = CStr(BRASession.GetAttribute("NCJ.IF_FF01_CloseKbn"))

            ' Close code 4 prints at once and 3 opens a preview; any other code builds no report
            ' and goes straight to clearing the session keys.
            If String.Equals(closeKbn, "4") OrElse String.Equals(closeKbn, "3") Then
                'プリンタ選択後処理方法が印刷プレビュー・即時印刷の場合、一覧表の印刷を行う
                Dim _Printer As System.Drawing.Printing.PrinterSettings = DirectCast(BRASession.GetAttribute("NCJ.IF_Printer"), PrinterSettings)

                'プリンタの有効確認
                If Not _Printer.IsValid Then
                    'プリンタが選択されていない場合
                    BRAMsgBox.Show(Me, "ZZM002E")
                    ' Return still runs Finally, so METHOD_END is logged.
                    Return
                End If

                Dim _PrintHani As String = DirectCast(BRASession.GetAttribute("NCJ.IF_PrintHani"), String)
                ' DirectCast to Integer or Boolean needs the session to hold a boxed value of
                ' exactly that type; Nothing gives the type's default, 0 or False.
                Dim _PrintPageStart As Integer = DirectCast(BRASession.GetAttribute("NCJ.IF_PrintPageStart"), Integer)
                Dim _PrintPageEnd As Integer = DirectCast(BRASession.GetAttribute("NCJ.IF_PrintPageEnd"), Integer)

                Dim _PrintDateFlg As Boolean = DirectCast(BRASession.GetAttribute("NCJ.IF_PrintDateFlg"), Boolean)
                Dim _PrintDateString As String = DirectCast(BRASession.GetAttribute("NCJ.IF_PrintDateString"), String)
                Dim _PrintJgynusiMeiFlg As Boolean = DirectCast(BRASession.GetAttribute("NCJ.IF_PrintJgynusiMeiFlg"), Boolean)
                Dim _PrintKainNoFlg As Boolean = DirectCast(BRASession.GetAttribute("NCJ.IF_PrintKainNoFlg"), Boolean)

                Dim printCom As New PrintCommon()
                printCom.GamenId = "DD01"
                printCom.ReportDoc = New LAB03Report()
                Dim meisai As New List(Of LAB03Data)

                Dim printData As LAB03Data

                Dim checkDay As DateTime               '伝票日付
                Dim searchDay As DateTime               'システム設定仕訳日付

                ' Loops over grid rows but reads the dates and kind from _swkSysSkjList at the
                ' same index; amounts, codes and names come from grid cells, with the two tax-code
                ' columns taken as DisplayText and the rest as Value.
                For row As Integer = 0 To TblSwkSysSkjList.Rows.Count() - 1
                    printData = New LAB03Data()

                    ' Denp_date fills the slip-date columns and Sysskj_date the system-set-date
                    ' columns, each split into year, month and day.
                    checkDay = Convert.ToDateTime(_swkSysSkjList(row).Denp_date)

                    searchDay = Convert.ToDateTime(_swkSysSkjList(row).Sysskj_date)

                    printData.DenpDateY = checkDay.Year
                    printData.DenpDateM = DateTimeCommon.CovertMonth(checkDay.Month)
                    printData.DenpDateD = DateTimeCommon.CovertDay(checkDay.Day)

                    printData.SysskjDateY = searchDay.Year
                    printData.SysskjDateM = DateTimeCommon.CovertMonth(searchDay.Month)
                    printData.SysskjDateD = DateTimeCommon.CovertDay(searchDay.Day)

                    '仕訳区分が”0：仕訳”であれば仕訳情報-仕訳件数をセット
                    If Me._swkSysSkjList(row).Sysskj_kbn = 0 Then
                        printData.ShseCnt = CStr(Me._swkSysSkjList(row).Shse_cnt)
                    Else
                        printData.ShseCnt = ""

                    End If

                    If Me._swkSysSkjList(row).Sysskj_kbn = 1 Then
                        printData.SkjoKisu = "1"
                    Else
                        printData.SkjoKisu = ""
                    End If

                    '伝票番号
                    printData.DenpyoNo = CStr(TblSwkSysSkjList.Rows(row).Cells("LbcDenpNo").Value)

                    '借方金額
                    printData.KrktKmkKngk = CStr(TblSwkSysSkjList.Rows(row).Cells("LbcKrktMoney").Value)

                    '借方コード名
                    printData.KrktCodeMei = TblSwkSysSkjList.Rows(row).Cells("LbcKkrktZKbn").DisplayText

                    '借方勘定科目コード
                    printData.KrktKmkCd = CStr(TblSwkSysSkjList.Rows(row).Cells("LbcKrktKmkCd").Value)

                    '借方勘定科目名称
                    printData.KrktKmkMei = CStr(TblSwkSysSkjList.Rows(row).Cells("LbcKrktKmkMei").Value)

                    '貸方勘定科目コード
                    printData.KsktKmkCd = CStr(TblSwkSysSkjList.Rows(row).Cells("LbcKsktKmkCd").Value)

                    '貸方勘定科目名称
                    printData.KsktKmkMei = CStr(TblSwkSysSkjList.Rows(row).Cells("LbcKsktKmkMei").Value)

                    '借方補助科目コード
                    printData.KrktHjKmkCd = CStr(TblSwkSysSkjList.Rows(row).Cells("LbcKrktHjKmkCd").Value)

                    '借方補助科目名称
                    printData.KrktHjKmkMei = CStr(TblSwkSysSkjList.Rows(row).Cells("LbcKrktHjKmkMei").Value)

                    '貸方補助科目コード
                    printData.KsktHjKmkCd = CStr(TblSwkSysSkjList.Rows(row).Cells("LbcKsktHjKmkCd").Value)

                    '貸方補助科目名称
                    printData.KsktHjKmkMei = CStr(TblSwkSysSkjList.Rows(row).Cells("LbcKsktHjKmkMei").Value)
                    printData.TkyMei = CStr(TblSwkSysSkjList.Rows(row).Cells("LbcSummary").Value)

                    '貸方金額
                    printData.KsktKmkKngk = CStr(TblSwkSysSkjList.Rows(row).Cells("LbcKsktMoney").Value)

                    '貸方コード名
                    printData.KsktCodeMei = TblSwkSysSkjList.Rows(row).Cells("LbcKsktZKbn").DisplayText

                    printData.FkguKbn = CStr(TblSwkSysSkjList.Rows(row).Cells("LbcFkgKbn").Value)

                    meisai.Add(printData)
                Next

                printCom.MeisaiData = meisai

                ' StringDictionary.Add throws on a duplicate key, so each header key is added
                ' exactly once on every path below.
                Dim _HeaderData As New System.Collections.Specialized.StringDictionary()

                ' An unchecked option still adds its key with an empty value, so the report gets
                ' all six header fields whatever was chosen in FF01.
                If _PrintDateFlg = True Then
                    _HeaderData.Add("TxtPrintDate", _PrintDateString)
                Else
                    _HeaderData.Add("TxtPrintDate", String.Empty)
                End If

                If _PrintJgynusiMeiFlg = True Then
                    _HeaderData.Add("TxtJgynusiMei", _khnjhTbl.Jgynusi_mei)
                Else
                    _HeaderData.Add("TxtJgynusiMei", "")
                End If
                _HeaderData.Add("TxtJgyshoMei", _khnjhTbl.Jgysho_mei)

                If _PrintKainNoFlg = True Then
                    ' The member number is cut to its first 8 characters: a 10-character value
                    ' keeps characters 1 to 8, and a value of 8 or fewer is used whole.
                    If _khnjhTbl.Kain_no.Length > 8 Then
                        _HeaderData.Add("TxtKainNo", _khnjhTbl.Kain_no.Substring(0, 8))
                    Else
                        _HeaderData.Add("TxtKainNo", _khnjhTbl.Kain_no)
                    End If
                Else
                    _HeaderData.Add("TxtKainNo", String.Empty)
                End If

                ' Formatted with DATE_FORMAT, so month and day have no leading zero; both dates
                ' hold whatever the display button last stored, and keep the Date default until
                ' that button has been used.
                _HeaderData.Add("StkTermFrom", Hitachi.Cocktail.NXpand.Util.NXDateFormat.Format(DD01Form.DATE_FORMAT, _selectDateStart, Hitachi.Cocktail.NXpand.Util.NXDateFormatAttribute.DEFAULT))
                _HeaderData.Add("StkTermTo", Hitachi.Cocktail.NXpand.Util.NXDateFormat.Format(DD01Form.DATE_FORMAT, _selectDateEnd, Hitachi.Cocktail.NXpand.Util.NXDateFormatAttribute.DEFAULT))

                printCom.HeaderData = _HeaderData
                printCom.Printer = _Printer

                ' Range kind "1" sends 0 for both pages; any other value passes the start and end
                ' pages chosen in FF01.
                If String.Equals(_PrintHani, "1") Then
                    printCom.StartPage = 0
                    printCom.EndPage = 0
                Else
                    printCom.StartPage = _PrintPageStart
                    printCom.EndPage = _PrintPageEnd
                End If

                If String.Equals(closeKbn, "4") Then
                    printCom.Print()
                Else
                    printCom.Preview()
                End If

            End If

            ' Removed whether or not anything printed, so the next F1 press does not find a
            ' previous dialog's close code or settings.
            BRASession.RemoveAttribute("NCJ.IF_FF01SenimotoGamen")
            BRASession.RemoveAttribute("NCJ.IF_FF01_CloseKbn")
            BRASession.RemoveAttribute("NCJ.IF_Printer")        'プリンタ選択結果
            BRASession.RemoveAttribute("NCJ.IF_PrintHani")      '印刷範囲
            BRASession.RemoveAttribute("NCJ.IF_PrintPageStart") '印刷開始ページ
            BRASession.RemoveAttribute("NCJ.IF_PrintPageEnd")   '印刷終了ページ
            BRASession.RemoveAttribute("NCJ.IF_PrintDateFlg")   '出力日時チェック有無
            BRASession.RemoveAttribute("NCJ.IF_PrintDateString")   '出力日時
            BRASession.RemoveAttribute("NCJ.IF_PrintJgynusiMeiFlg") '事業主名チェック有無
            BRASession.RemoveAttribute("NCJ.IF_PrintKainNoFlg") '会員番号チェック有無

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
        End Try

    End Sub

    ''' <summary>
    ''' ESCキーイベント
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントの内容</param>
    ''' <remarks></remarks>
    Private Sub DD01Form_ClickBtnEsc(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ClickBtnEsc
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

            '画面を閉じる
            Me.Close()

            '各情報を取り除く
            BRASession.RemoveAttribute("NCJ.IF_GamenID")
            ' These are the keys BtnHyjKk_Click writes before opening FK01; they are removed after
            ' Close, which does not stop the rest of this handler from running.
            BRASession.RemoveAttribute("NCJ.IF_SetKknStrDate")
            BRASession.RemoveAttribute("NCJ.IF_SetKknEndDate")
            BRASession.RemoveAttribute("NCJ.NCJ_IF_GymKbn")

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 表示区分ボタンイベント
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントの内容</param>
    ''' <remarks></remarks>
    Private Sub BtnHyjKk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHyjKk.Click
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        'NichijouCommonFLayer呼び出し
        Dim nichijouCmnFLayer As New NichijouCommonFLayer()
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

            ' FK01 gets its inputs and returns its results through the session; the same period
            ' keys are read back below once it closes.
            BRASession.SetAttribute("NCJ.IF_SetKknStrDate", _selectDateStart)
            BRASession.SetAttribute("NCJ.IF_SetKknEndDate", _selectDateEnd)
            BRASession.SetAttribute("NCJ.NCJ_IF_GymKbn", 2)

            '表示区分（仕訳データか？仮データか？）の選択入力を行いたい。表示区分ボタンが押されたら選択画面へ遷移する。
            Dim fk01Dialog As FK01Form = New FK01Form
            fk01Dialog.ShowDialog()

            ' A missing result key counts as cancel: focus returns to the grid and the current
            ' list, period and display type stay as they were.
            If BRASession.GetAttribute("NCJ.IF_SelKsnSriswk") Is Nothing Then
                TblSwkSysSkjList.Focus()
                Exit Sub
            End If

            ' CInt and CDate convert whatever FK01 stored, so the period read back can differ from
            ' the one written above.
            _ksnSwk = CInt(BRASession.GetAttribute("NCJ.IF_SelKsnSriswk"))
            _selectDateStart = CDate(BRASession.GetAttribute("NCJ.IF_SetKknStrDate"))
            _selectDateEnd = CDate(BRASession.GetAttribute("NCJ.IF_SetKknEndDate"))
            '--------------------------------------------------------------------------------------
            'システム設定仕訳テーブルからデータ取得
            Me._swkSysSkjList = nichijouCmnFLayer.SearchTblSwkSysSkjList("DD01")
            ' Type 1 keeps every entry whose slip date is inside the period, bounds included; type
            ' 2 also needs Fti_jh_kbn 1 or 2, and any other type needs 3 or 4. For a period from
            ' the 1st to the 30th, an entry dated the 30th passes type 1, and passes type 2 only
            ' if its Fti_jh_kbn is 1 or 2.
            If Me._ksnSwk = 1 Then
                Me._swkSysSkjList = (From record In Me._swkSysSkjList
                                     Where _selectDateStart <= record.Denp_date _
                                        AndAlso record.Denp_date <= _selectDateEnd
                                     Order By record.Sysskj_date _
                                       , record.Dnpy_main_no _
                                       , record.Dnpy_sub_no).ToList()
            ElseIf Me._ksnSwk = 2 Then
                Me._swkSysSkjList = (From record In Me._swkSysSkjList
                                     Where _selectDateStart <= record.Denp_date _
                                        AndAlso record.Denp_date <= _selectDateEnd _
                                        AndAlso (record.Fti_jh_kbn = 1 OrElse record.Fti_jh_kbn = 2)
                                     Order By record.Sysskj_date _
                                      , record.Dnpy_main_no _
                                      , record.Dnpy_sub_no).ToList()
            Else

                Me._swkSysSkjList = (From record In Me._swkSysSkjList
                                         Where _selectDateStart <= record.Denp_date _
                                            AndAlso record.Denp_date <= _selectDateEnd _
                                            AndAlso (record.Fti_jh_kbn = 3 OrElse record.Fti_jh_kbn = 4)
                                         Order By record.Sysskj_date _
                                          , record.Dnpy_main_no _
                                          , record.Dnpy_sub_no).ToList()

            End If
            ' The grid is refreshed from the new list even when the filter leaves it empty; unlike
            ' Init, there is no count check here.
            UpdateTblSwkSysSkjList()
            TblSwkSysSkjList.Focus()

        Catch ex As BRASystemException
            'システムエラー時メッセージ出力
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' CellEnterイベント
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントの内容</param>
    ''' <remarks></remarks>
    Private Sub TblSwkSysSkjList_CellEnter(sender As Object, e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblSwkSysSkjList.CellEnter
        'コンテキストメニュー設定
        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
    End Sub
#End Region

End Class
End Namespace
