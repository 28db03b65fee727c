' Fills a Crystal Reports document with header text and detail rows, then either sends it to a
' printer or shows it in a modal preview window. Callers set ReportDoc, HeaderData, MeisaiData and
' GamenId, and for printing also Printer, StartPage and EndPage, before calling Print or Preview.
' Both go through SetReport, which copies each header entry into the report text object of the
' same name, binds the detail data and applies margins that getPageMargin picks from the screen
' id. Only the print path copies the PrinterSettings onto the report's print options. Preview ends
' with Destroy, which closes the report and clears the instance's data, so a new report and new
' data must be set before the next call; Print only closes the report.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Common

Namespace Common
''' <summary>
''' 印刷処理に関する機能を提供します。
''' </summary>
Public Class PrintCommon

#Region " メンバー変数 "
    ''' <summary>レポートデータ</summary>
    Private _reportDoc As ReportDocument
    ''' <summary>ヘッダーデータ</summary>
    Private _headerData As Specialized.StringDictionary
    ''' <summary>明細データ</summary>
    Private _meisaiData As Collections.IEnumerable
    ''' <summary>プリンタ設定</summary>
    Private _printer As PrinterSettings
    ''' <summary>印刷開始ページ番号</summary>
    Private _startPage As Integer
    ''' <summary>印刷終了ページ番号</summary>
    Private _endPage As Integer
    ''' <summary>
    ''' Screen id that decides which margin set getPageMargin uses; an id not listed there leaves
    ''' the report's own margins in place. Destroy does not clear it.
    ''' </summary>
    Private _gamenId As String

#End Region

#Region " プロパティ "
    ''' <summary>レポートデータ</summary>
    Public Property ReportDoc() As ReportDocument
        Get
            Return _reportDoc
        End Get
        Set(ByVal value As ReportDocument)
            _reportDoc = value
        End Set
    End Property
    ''' <summary>ヘッダーデータ</summary>
    Public Property HeaderData() As Specialized.StringDictionary
        Get
            Return _headerData
        End Get
        Set(ByVal value As Specialized.StringDictionary)
            _headerData = value
        End Set
    End Property
    ''' <summary>明細データ</summary>
    Public Property MeisaiData() As Collections.IEnumerable
        Get
            Return _meisaiData
        End Get
        Set(ByVal value As Collections.IEnumerable)
            _meisaiData = value
        End Set
    End Property
    ''' <summary>プリンタ設定</summary>
    Public Property Printer() As PrinterSettings
        Get
            Return _printer
        End Get
        Set(ByVal value As PrinterSettings)
            _printer = value
        End Set
    End Property
    ''' <summary>印刷開始ページ番号</summary>
    Public Property StartPage() As Integer
        Get
            ' StartPage and EndPage go to PrintToPrinter unchanged as the page range; Preview
            ' never reads them.
            Return _startPage
        End Get
        Set(ByVal value As Integer)
            _startPage = value
        End Set
    End Property
    ''' <summary>印刷終了ページ番号</summary>
    Public Property EndPage() As Integer
        Get
            Return _endPage
        End Get
        Set(ByVal value As Integer)
            _endPage = value
        End Set
    End Property
    ''' <summary>画面ID</summary>
    Public Property GamenId() As String
        Get
            Return _gamenId
        End Get
        Set(ByVal value As String)
            _gamenId = value
        End Set
    End Property
#End Region

#Region " メソッド "
    ''' <summary>
    ''' 印刷を行います。
    ''' </summary>
    Public Sub Print()
        Try
            ' SetReport(True) needs Printer to be set, because the true flag copies orientation,
            ' duplex, printer name, tray and paper size from it.
            SetReport(True)
            '印刷：指定した開始から終了部数分、指定した部数印刷
            '印刷部数に関しては通常１にしておく
            ReportDoc.PrintToPrinter(1, True, Me.StartPage, Me.EndPage)
            ' Closes the report but leaves every property as it is, unlike Preview, which clears
            ' them through Destroy.
            ReportDoc.Close()
        Catch ex As System.ComponentModel.Win32Exception
            '用紙サイズエラーをキャッチする
            'マージンを取る時、すでに用紙サイズがない時に使える
            BRAMsgBox.Show(Nothing, "AZM047E")
        Catch           'ComponentModel.Win32Exception 以外
            ' Any other exception is rethrown unchanged; in the Win32Exception case above, the
            ' message box is shown and Print returns normally.
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' プレビューの実行を行います。
    ''' </summary>
    Public Sub Preview()
        Try
            ' False skips the printer block, so Printer may be Nothing here; the margins chosen by
            ' GamenId are still applied.
            SetReport(False)
            Dim previewForm As New PreviewForm
            previewForm.ReportDoc = ReportDoc
            previewForm.ShowDialog()
            ' ShowDialog blocks until the window closes, so the form is disposed and the report
            ' released only after the user has finished viewing.
            previewForm.Dispose()
            ' After this the report, header, detail data and printer are gone, and reusing the
            ' instance means setting them all again.
            Destroy()
        Catch
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' レポートの設定を行います。
    ''' </summary>
    ''' <param name="printFlg">プリンタの設定を行う？(設定を行わない場合False)</param>
    Private Sub SetReport(ByVal printFlg As Boolean)
        Try
            'ヘッダー
            Dim txtobj As TextObject
            ' Each key must match the name of an object in the report, and HeaderData must not be
            ' Nothing, or the loop fails before any data is bound.
            For Each Key As String In HeaderData.Keys
                ' The object found is held as a TextObject, so a key that names a non-text report
                ' object fails at this point and the exception reaches the caller through the
                ' rethrow below.
                txtobj = ReportDoc.ReportDefinition.ReportObjects(Key)
                txtobj.Text = HeaderData(Key)
            Next
            '明細
            ReportDoc.SetDataSource(MeisaiData)

            'プリンタ設定（プレビューの時はシカトする。）
            If printFlg Then
                'Crystalの印刷はPrinterの設定を適用しないのでレポートのプロパティにプリンタの設定をしてやらないといけない。
                'そうしないと実印刷の時、設定が使用されない。（びっくりするよ。）
                '実際の印刷の時はPrinterSettingsが存在するのでこっちを使う
                'プレビューの時はプリンタ用紙制御を行わないデフォルトの印刷用紙、マージン、向きが適用される
                '印刷向きの設定を行う
                If Printer.DefaultPageSettings.Landscape Then
                    ' Orientation is taken only from the printer's default page settings, not from
                    ' the report design.
                    ReportDoc.PrintOptions.PaperOrientation = PaperOrientation.Landscape
                Else
                    ReportDoc.PrintOptions.PaperOrientation = PaperOrientation.Portrait
                End If
                '両面設定
                If Printer.CanDuplex Then
                    ' Duplex is copied only when the printer reports duplex support; otherwise the
                    ' report keeps its own duplex setting.
                    ReportDoc.PrintOptions.PrinterDuplex = Printer.Duplex
                End If
                'プリンタ
                ReportDoc.PrintOptions.PrinterName = Printer.PrinterName
                'トレイ
                ReportDoc.PrintOptions.CustomPaperSource = Printer.DefaultPageSettings.PaperSource
                '用紙サイズ
                ReportDoc.PrintOptions.PaperSize = Printer.DefaultPageSettings.PaperSize.RawKind

            End If
            ' Runs for preview and print alike. getPageMargin starts from the report's current
            ' margins, so for an unlisted GamenId this reapplies them unchanged.
            ReportDoc.PrintOptions.ApplyPageMargins(Me.getPageMargin(Me.GamenId))

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' デフォルトプリンタを取得します。
    ''' </summary>
    ''' <remarks>アプリケーション開始起動時に一度行えばよい</remarks>
    Public Shared Function GetDefaultPrinter() As Printing.PrinterSettings
        ' デフォルトプリンタの取得
        Dim default_printer As New PrintDocument()
        ' A new PrintDocument starts with the system default printer's settings, so each call
        ' returns a fresh settings object for that printer.
        Return default_printer.PrinterSettings
    End Function
    ''' <summary>
    ''' 終了処理を行います。
    ''' </summary>
    Public Sub Destroy()
        ' The guard lets Destroy run again after an earlier Destroy, or before any report has been
        ' set.
        If _reportDoc IsNot Nothing Then
            '終了処理
            ReportDoc.Close()
            ReportDoc.Dispose()
        End If
        _headerData = Nothing
        _reportDoc = Nothing
        _meisaiData = Nothing
        _printer = Nothing
        ' GamenId is not reset, so an instance reused for the same screen keeps its margin
        ' selection.
        _startPage = 0
        _endPage = 0
    End Sub
#End Region
    ''' <summary>
    ''' 余白設定に従って余白を設定する
    ''' </summary>
    ''' <param name="gamenId">画面を一意にする為、GamenIDを渡す。</param>
    Private Function getPageMargin(ByVal gamenId As String) As PageMargins
        ' Top and left come from the saved margin settings. Bottom and right are derived so that
        ' top plus bottom equals the top maximum plus MERGENUP, and left plus right equals the
        ' left maximum, which moves the printed area instead of resizing it.
        Dim marginSetting As MarginSettings = BRAMarginSetting.GetMarginSetting
        Dim nowMargin As PageMargins = ReportDoc.PrintOptions.PageMargins
        '単純にマージン最大値-自分の設定で求まった値に手動設定マージンを足せるじゃん
        'マージンUPPER+マージンLower≧330
        'マージンLeft+マージンRight≧260
        Const MERGENUP As Decimal = 5
        ' Turns a margin setting into the integer values PageMargins holds; a setting of 1 gives
        ' 56.69, which CInt rounds to 57.
        Const CM_TO_POINT As Double = 56.69291338582678

        Dim marginTop As Decimal = 0
        Dim marginLeft As Decimal = 0
        Dim marginBottom As Decimal = 0
        Dim marginRight As Decimal = 0
        Select Case gamenId
            Case "AB01"
                marginTop = marginSetting.LAB01MarginTop
                marginLeft = marginSetting.LAB01MarginLeft
                ' Example: with a top maximum of 20 and a saved top of 3, bottom = 20 + 5 - 3 =
                ' 22, so top plus bottom stays 25 whatever top is chosen.
                marginBottom = MarginSettings.LAB01MARGINTOPMAX + MERGENUP - marginTop
                marginRight = MarginSettings.LAB01MARGINLEFTMAX - marginLeft
            Case "AC01"
                marginTop = marginSetting.LAB02MarginTop
                marginLeft = marginSetting.LAB02MarginLeft
                marginBottom = MarginSettings.LAB02MARGINTOPMAX + MERGENUP - marginTop
                marginRight = MarginSettings.LAB02MARGINLEFTMAX - marginLeft
            ' BA01, BB01 and IP02 share the LAB10 settings, and BC01 and BG01 share PAB01, so
            ' changing one of those saved values moves every screen in its group.
            Case "BA01"
                marginTop = marginSetting.LAB10MarginTop
                marginLeft = marginSetting.LAB10MarginLeft
                marginBottom = MarginSettings.LAB10MARGINTOPMAX + MERGENUP - marginTop
                marginRight = MarginSettings.LAB10MARGINLEFTMAX - marginLeft
            Case "BB01"
                marginTop = marginSetting.LAB10MarginTop
                marginLeft = marginSetting.LAB10MarginLeft
                marginBottom = MarginSettings.LAB10MARGINTOPMAX + MERGENUP - marginTop
                marginRight = MarginSettings.LAB10MARGINLEFTMAX - marginLeft
            Case "BC01"
                marginTop = marginSetting.PAB01MarginTop
                marginLeft = marginSetting.PAB01MarginLeft
                marginBottom = MarginSettings.PAB01MARGINTOPMAX + MERGENUP - marginTop
                marginRight = MarginSettings.PAB01MARGINLEFTMAX - marginLeft
            Case "BG01"
                marginTop = marginSetting.PAB01MarginTop
                marginLeft = marginSetting.PAB01MarginLeft
                marginBottom = MarginSettings.PAB01MARGINTOPMAX + MERGENUP - marginTop
                marginRight = MarginSettings.PAB01MARGINLEFTMAX - marginLeft
            Case "CA02"
                marginTop = marginSetting.PAB02MarginTop
                marginLeft = marginSetting.PAB02MarginLeft
                marginBottom = MarginSettings.PAB02MARGINTOPMAX + MERGENUP - marginTop
                marginRight = MarginSettings.PAB02MARGINLEFTMAX - marginLeft
            Case "CB02"
                marginTop = marginSetting.PAB03MarginTop
                marginLeft = marginSetting.PAB03MarginLeft
                marginBottom = MarginSettings.PAB03MARGINTOPMAX + MERGENUP - marginTop
                marginRight = MarginSettings.PAB03MARGINLEFTMAX - marginLeft
            Case "CC02"
                marginTop = marginSetting.PAB04MarginTop
                marginLeft = marginSetting.PAB04MarginLeft
                marginBottom = MarginSettings.PAB04MARGINTOPMAX + MERGENUP - marginTop
                marginRight = MarginSettings.PAB04MARGINLEFTMAX - marginLeft
            Case "CD02"
                marginTop = marginSetting.PAB05MarginTop
                marginLeft = marginSetting.PAB05MarginLeft
                marginBottom = MarginSettings.PAB05MARGINTOPMAX + MERGENUP - marginTop
                marginRight = MarginSettings.PAB05MARGINLEFTMAX - marginLeft
            Case "CE01"
                marginTop = marginSetting.PAB06MarginTop
                marginLeft = marginSetting.PAB06MarginLeft
                marginBottom = MarginSettings.PAB06MARGINTOPMAX + MERGENUP - marginTop
                marginRight = MarginSettings.PAB06MARGINLEFTMAX - marginLeft
            Case "CF01"
                marginTop = marginSetting.PAB07MarginTop
                marginLeft = marginSetting.PAB07MarginLeft
                marginBottom = MarginSettings.PAB07MARGINTOPMAX + MERGENUP - marginTop
                marginRight = MarginSettings.PAB07MARGINLEFTMAX - marginLeft
            Case "CG01"
                marginTop = marginSetting.PAB08MarginTop
                marginLeft = marginSetting.PAB08MarginLeft
                marginBottom = MarginSettings.PAB08MARGINTOPMAX + MERGENUP - marginTop
                marginRight = MarginSettings.PAB08MARGINLEFTMAX - marginLeft
            Case "DD01"
                marginTop = marginSetting.LAB03MarginTop
                marginLeft = marginSetting.LAB03MarginLeft
                marginBottom = MarginSettings.LAB03MARGINTOPMAX + MERGENUP - marginTop
                marginRight = MarginSettings.LAB03MARGINLEFTMAX - marginLeft
            Case "GA03"
                marginTop = marginSetting.LAB04MarginTop
                marginLeft = marginSetting.LAB04MarginLeft
                marginBottom = MarginSettings.LAB04MARGINTOPMAX + MERGENUP - marginTop
                marginRight = MarginSettings.LAB04MARGINLEFTMAX - marginLeft
            Case "IK01"
                marginTop = marginSetting.LAB05MarginTop
                marginLeft = marginSetting.LAB05MarginLeft
                marginBottom = MarginSettings.LAB05MARGINTOPMAX + MERGENUP - marginTop
                marginRight = MarginSettings.LAB05MARGINLEFTMAX - marginLeft
            Case "IL01"
                marginTop = marginSetting.LAB06MarginTop
                marginLeft = marginSetting.LAB06MarginLeft
                marginBottom = MarginSettings.LAB06MARGINTOPMAX + MERGENUP - marginTop
                marginRight = MarginSettings.LAB06MARGINLEFTMAX - marginLeft
            Case "IM01"
                marginTop = marginSetting.LAB07MarginTop
                marginLeft = marginSetting.LAB07MarginLeft
                marginBottom = MarginSettings.LAB07MARGINTOPMAX + MERGENUP - marginTop
                marginRight = MarginSettings.LAB07MARGINLEFTMAX - marginLeft
            Case "IN01"
                marginTop = marginSetting.LAB08MarginTop
                marginLeft = marginSetting.LAB08MarginLeft
                marginBottom = MarginSettings.LAB08MARGINTOPMAX + MERGENUP - marginTop
                marginRight = MarginSettings.LAB08MARGINLEFTMAX - marginLeft
            Case "IP02"
                marginTop = marginSetting.LAB10MarginTop
                marginLeft = marginSetting.LAB10MarginLeft
                marginBottom = MarginSettings.LAB10MARGINTOPMAX + MERGENUP - marginTop
                marginRight = MarginSettings.LAB10MARGINLEFTMAX - marginLeft
        End Select
        ' An id not in the list leaves all four at 0, and the report's existing margins are
        ' returned as they are rather than being set to zero.
        If marginTop = 0 AndAlso marginLeft = 0 AndAlso marginBottom = 0 AndAlso marginRight = 0 Then
            'ボタンID追加による差異フェールセーフ
        Else
            ' Example: a top of 1.5 gives 56.6929 * 1.5 = 85.04, which CInt rounds to 85.
            nowMargin.topMargin = CInt(CM_TO_POINT * marginTop)
            nowMargin.leftMargin = CInt(CM_TO_POINT * marginLeft)
            nowMargin.bottomMargin = CInt(CM_TO_POINT * marginBottom)
            nowMargin.rightMargin = CInt(CM_TO_POINT * marginRight)
        End If
        Return nowMargin
    End Function

End Class
End Namespace
