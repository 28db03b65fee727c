Imports System.Reflection
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
''' <summary>
''' ============================================================================
''' 機能概要：HA01Form クラス
'''
'''     【用途】
'''         メニュー画面（MDI 親画面）
'''         業務名（NCJConst.NCJ_GYOUMUMEI_nn）ごとのボタンから各画面を開く。
'''         一括処理の画面（IB01E/IB01F/IB01I）へはこの画面をアプリケーション
'''         （IBRAApplication）として渡す。
'''
''' ============================================================================
''' </summary>
''' <remarks></remarks>
Public Class HA01Form
    Implements IBRAApplication

#Region "定数・変数"
    ''' <summary>画面ID</summary>
    Private Const CON_PGID As String = "HA01"

    ''' <summary>ロガー</summary>
    Private _logger As New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)

    ''' <summary>データファイルを開いている時だけ使えるボタン</summary>
    Private _sdfControls As Control()

    ''' <summary>セッションを読み込んだデータファイル（インデックス）</summary>
    Private _loadedIdxTbl As T500_idx
#End Region

#Region "コンストラクタ"
    '==========================================================================
    '   コンストラクタ処理
    '==========================================================================
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()

        ' この呼び出しは，Windows フォーム デザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        SetMenuCaption()
        ' These groups and buttons are enabled by UpdateMenu only while basic info is in the
        ' session. GrpGyoumu07, 14 and 15 are not listed, so UpdateMenu never disables them.
        _sdfControls = New Control() {GrpGyoumu01, GrpGyoumu02, GrpGyoumu03, GrpGyoumu04, GrpGyoumu05, _
                                      GrpGyoumu06, GrpGyoumu09, GrpGyoumu13, BtnDD01, BtnDB01}

        ' 子画面を閉じた時にメニューを戻す
        For Each mdiClient As MdiClient In Me.Controls.OfType(Of MdiClient)()
            ' ControlRemoved on the MdiClient is routed to the child-activation handler, so
            ' closing a child also schedules a menu refresh. The loop only finds MdiClient
            ' controls that exist after InitializeComponent.
            AddHandler mdiClient.ControlRemoved, AddressOf HA01Form_MdiChildActivate
        Next
    End Sub
#End Region

#Region "画面ロード・終了"
    '==========================================================================
    '   画面ロード処理
    '==========================================================================
    ''' <summary>
    ''' 画面ロード処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub HA01Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' 各画面の親画面（MDI 親）として登録
            BRASession.SetAttribute("NCJ.IF_PARENT_Form", Me)

            ' _loadedIdxTbl starts as Nothing, so any file already open at load has a different
            ' index object, and its session is loaded here.
            UpdateMenu()

        Catch ex As Exception
            ' ロジック例外
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'エラーハンドラー呼出
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    '==========================================================================
    '   画面終了処理
    '==========================================================================
    ''' <summary>
    ''' 画面終了処理（アプリケーション終了の確認、データファイルの書き戻し）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub HA01Form_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' 子画面が閉じるのをやめた場合
            If e.Cancel Then
                ' A child that refused to close has already set Cancel, so the exit confirmation
                ' is skipped.
                Return
            End If

            Dim frmIE01 As New IE01Form
            ' The answer comes back through the session. Any value other than 1, including a
            ' missing attribute (CInt gives 0), cancels the close. If this block throws, Cancel
            ' stays unset and the form closes.
            frmIE01.CloseDiaglog()

            '終了区分が1以外の場合は終了しない
            If CInt(BRASession.GetAttribute("NCJ.IF_IE01_CloseKbn")) <> 1 Then
                e.Cancel = True
            End If

        Catch ex As Exception
            ' ロジック例外
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'エラーハンドラー呼出
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    '==========================================================================
    '   終了メニュー
    '==========================================================================
    ''' <summary>
    ''' 終了メニュー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MnuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuExit.Click
        ' Close runs through FormClosing, so the menu item gets the same exit confirmation as the
        ' window's close box.
        Me.Close()
    End Sub

    '==========================================================================
    '   子画面の切り替え
    '==========================================================================
    ''' <summary>
    ''' 子画面の切り替え（子画面を閉じた時・別の子画面へ移った時）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub HA01Form_MdiChildActivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MdiChildActivate
        ' 子画面の切り替えが終わってから更新する
        If Me.IsHandleCreated Then
            ' BeginInvoke defers UpdateMenu until the current switch or removal has finished, so
            ' the child list it reads is settled. BeginInvoke needs a window handle, so events
            ' raised before the handle exists are skipped.
            Me.BeginInvoke(New MethodInvoker(AddressOf UpdateMenu))
        End If
    End Sub
#End Region

#Region "ファイル"
    ''' <summary>
    ''' データを開く（IB01A）
    ''' </summary>
    ''' <remarks>
    ''' 起動画面（IT01）と同じく一覧から選ばせる（IB01A は IT01 以外から開かれると、開いている
    ''' データファイルを開き直して閉じる）。
    ''' </remarks>
    Private Sub MnuIB01A_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuIB01A.Click
        ' After the dialog closes, UpdateMenu sets IF_GamenID back to HA01 whenever no child is
        ' visible.
        BRASession.SetAttribute("NCJ.IF_GamenID", NCJGamenId.IT01)
        ShowDialogForm(Function() New IB01AForm())
    End Sub

    ''' <summary>
    ''' データ更新（IB01B）
    ''' </summary>
    Private Sub MnuIB01B_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuIB01B.Click
        ShowDialogForm(Function() New IB01BForm())
    End Sub

    ''' <summary>
    ''' 新規作成（AA01）
    ''' </summary>
    ''' <remarks>呼出元の画面ID が HA01 以外の場合、AA01 は新規作成になる。</remarks>
    Private Sub MnuAA01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuAA01.Click
        ' BtnAA01 opens the same form without setting IF_GamenID. It relies on UpdateMenu having
        ' left HA01 there, which makes AA01 edit the open file.
        BRASession.SetAttribute("NCJ.IF_GamenID", NCJGamenId.IT01)
        ShowDialogForm(Function() New AA01Form())
    End Sub

    ''' <summary>
    ''' 決算書新規作成（AA03）
    ''' </summary>
    Private Sub MnuAA03_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuAA03.Click
        ShowDialogForm(Function() New AA03Form())
    End Sub

    ''' <summary>
    ''' 一括ファイル検索（EA01）
    ''' </summary>
    Private Sub MnuEA01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuEA01.Click
        ShowDialogForm(Function() New EA01Form())
    End Sub

    ''' <summary>
    ''' 参照・印刷（一括印刷）（IB01F）
    ''' </summary>
    Private Sub MnuIB01F_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuIB01F.Click
        ' IB01F gets this form through its constructor. IB01E is given the form the same way
        ' below.
        ShowDialogForm(Function() New IB01FForm(Me))
    End Sub
#End Region

#Region "業務ボタン"
    ''' <summary>
    ''' 振替伝票入力（BA01）
    ''' </summary>
    Private Sub BtnBA01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnBA01.Click
        ' Each factory builds a fresh tax code collection from the file open at click time, inside
        ' ShowMdiForm's error handling.
        ShowMdiForm(Function() BA01Form.CreateFuridenTanitsu(NCJConst.NCJBA01DisplayMode.Shinki, CON_PGID, CreateZeikubunCodeCollection()))
    End Sub

    ''' <summary>
    ''' 決算整理仕訳入力（BA01）
    ''' </summary>
    Private Sub BtnBA01Kessan_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnBA01Kessan.Click
        ShowMdiForm(Function() BA01Form.CreateKessanshiwakeTanitsu(NCJConst.NCJBA01DisplayMode.Shinki, CON_PGID, CreateZeikubunCodeCollection()))
    End Sub

    ''' <summary>
    ''' 仕訳帳入力（BB01）
    ''' </summary>
    Private Sub BtnBB01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnBB01.Click
        ShowMdiForm(Function() New BB01Form(CreateZeikubunCodeCollection()))
    End Sub

    ''' <summary>
    ''' 重複仕訳の検索（IP01）
    ''' </summary>
    Private Sub BtnIP01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnIP01.Click
        ShowDialogForm(Function() New IP01Form())
    End Sub

    ''' <summary>
    ''' 現金出納帳・普通預金出納帳・当座預金出納帳・売掛帳・買掛帳（BC01）
    ''' </summary>
    ''' <remarks>押したボタンの名前で帳簿を選ぶ（NCJ.IF_BC01ButtonKbnFlag）。</remarks>
    Private Sub BtnBC01_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles Btn22_1BC01.Click, Btn22_2BC01.Click, Btn22_3BC01.Click, Btn22_4BC01.Click, Btn22_5BC01.Click
        ' BC01 picks its ledger from the name of the pressed button, so renaming any of these five
        ' buttons changes what BC01 receives.
        BRASession.SetAttribute("NCJ.IF_BC01ButtonKbnFlag", DirectCast(sender, Control).Name)
        ShowMdiForm(Function() New BC01Form(CreateZeikubunCodeCollection()))
    End Sub

    ''' <summary>
    ''' 総勘定元帳（BG01）
    ''' </summary>
    ''' <remarks>Init で科目を選んだ場合のみ表示する。</remarks>
    Private Sub BtnBG01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnBG01.Click
        ' This runs inside ShowMdiForm's try block. The account list for the account lookup goes
        ' into the session before Init.
        ShowMdiForm(Function()
                        Dim frmBG01 As New BG01Form(CreateZeikubunCodeCollection())
                        ' 科目参照（FG02）が使う勘定科目をセッションに読む
                        Call New NichijouCommonPLayer().GetSwkLockKnjkmk(Me, CON_PGID)
                        ' When Init returns False, the form is disposed and Nothing is returned,
                        ' so ShowMdiForm shows nothing and the menu stays visible.
                        If frmBG01.Init() Then
                            Return frmBG01
                        End If
                        frmBG01.Dispose()
                        Return Nothing
                    End Function)
    End Sub

    ''' <summary>
    ''' メニュー入力（BI02）
    ''' </summary>
    Private Sub BtnBI02_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnBI02.Click
        ShowMdiForm(Function() New BI02Form(CreateZeikubunCodeCollection()))
    End Sub

    ''' <summary>
    ''' 合計残高試算表（CA01 → CA02）
    ''' </summary>
    Private Sub BtnCA02_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCA02.Click
        ' The period form is shown modally first, and CA02 is created only if it ends with OK. The
        ' second argument tells CA01 which screen follows. CB01 and CD01 pass Nothing.
        ShowMdiForm(Function() If(ShowStkForm(New CA01Form(Me), NCJGamenId.CA02), New CA02Form(), Nothing))
    End Sub

    ''' <summary>
    ''' 月別総括集計表（CB01 → CB02）
    ''' </summary>
    Private Sub BtnCB02_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCB02.Click
        ShowMdiForm(Function() If(ShowStkForm(New CB01Form(Me), Nothing), New CB02Form(), Nothing))
    End Sub

    ''' <summary>
    ''' 月別合計残高試算表（CA01 → CC02）
    ''' </summary>
    Private Sub BtnCC02_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCC02.Click
        ShowMdiForm(Function() If(ShowStkForm(New CA01Form(Me), NCJGamenId.CC02), New CC02Form(), Nothing))
    End Sub

    ''' <summary>
    ''' 消費税等区分計算書（CD01 → CD02）
    ''' </summary>
    Private Sub BtnCD02_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCD02.Click
        ' The destination id is set before CD01 is shown, and it is left in the session
        ' afterwards.
        BRASession.SetAttribute("NCJ.IF_SenisakiGameId", NCJGamenId.CD02)
        ShowMdiForm(Function() If(ShowStkForm(New CD01Form(Me), Nothing), New CD02Form(CreateZeikubunCodeCollection()), Nothing))
    End Sub

    ''' <summary>
    ''' 損益計算書（CD01 → CE01）
    ''' </summary>
    Private Sub BtnCE01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCE01.Click
        BRASession.SetAttribute("NCJ.IF_SenisakiGameId", NCJGamenId.CE01)
        ShowMdiForm(Function() If(ShowStkForm(New CD01Form(Me), Nothing), New CE01Form(), Nothing))
    End Sub

    ''' <summary>
    ''' 貸借対照表（CA01 → CF01）
    ''' </summary>
    Private Sub BtnCF01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCF01.Click
        ShowMdiForm(Function() If(ShowStkForm(New CA01Form(Me), NCJGamenId.CF01), New CF01Form(), Nothing))
    End Sub

    ''' <summary>
    ''' 年次対比表（CG01）
    ''' </summary>
    Private Sub BtnCG01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCG01.Click
        ShowMdiForm(Function() New CG01Form())
    End Sub

    ''' <summary>
    ''' データのバックアップ（DA01）
    ''' </summary>
    Private Sub BtnDA01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnDA01.Click
        ShowDialogForm(Function() New DA01Form())
    End Sub

    ''' <summary>
    ''' データの取込み・復元（IB01D）
    ''' </summary>
    Private Sub BtnIB01D_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnIB01D.Click
        ShowDialogForm(Function() New IB01DForm())
    End Sub

    ''' <summary>
    ''' 家事按分の設定（IN01）
    ''' </summary>
    Private Sub BtnIN01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnIN01.Click
        ShowMdiForm(Function() New IN01Form(CreateZeikubunCodeCollection()))
    End Sub

    ''' <summary>
    ''' 事業情報設定（AA01：開いているデータファイルの変更）
    ''' </summary>
    Private Sub BtnAA01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAA01.Click
        ShowDialogForm(Function() New AA01Form())
    End Sub

    ''' <summary>
    ''' 勘定科目設定（AB01：削除ボタンを表示する）
    ''' </summary>
    Private Sub BtnAB01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAB01.Click
        ' The delete-key flag lives only for this dialog. ShowDialogForm catches its own
        ' exceptions, so the removal after it runs even when the dialog fails.
        BRASession.SetAttribute("NCJ.IF_AB01DelkeyDiplay", True)
        ShowDialogForm(Function() New AB01Form())
        BRASession.RemoveAttribute("NCJ.IF_AB01DelkeyDiplay")
    End Sub

    ''' <summary>
    ''' 開始残高設定（AC01）
    ''' </summary>
    Private Sub BtnAC01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAC01.Click
        ShowMdiForm(Function() New AC01Form())
    End Sub

    ''' <summary>
    ''' 会計期間の設定（IH01）
    ''' </summary>
    Private Sub BtnIH01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnIH01.Click
        ShowDialogForm(Function() New IH01Form())
    End Sub

    ''' <summary>
    ''' 入力ロック（II01）
    ''' </summary>
    Private Sub BtnII01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnII01.Click
        ShowDialogForm(Function() New II01Form())
    End Sub

    ''' <summary>
    ''' パスワード設定（IJ01）
    ''' </summary>
    Private Sub BtnIJ01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnIJ01.Click
        ShowDialogForm(Function() New IJ01Form())
    End Sub

    ''' <summary>
    ''' 仕訳事例の設定（IK01）
    ''' </summary>
    Private Sub BtnIK01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnIK01.Click
        ShowMdiForm(Function() New IK01Form(CreateZeikubunCodeCollection()))
    End Sub

    ''' <summary>
    ''' 摘要辞書の設定（IL01）
    ''' </summary>
    Private Sub BtnIL01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnIL01.Click
        ShowMdiForm(Function() New IL01Form())
    End Sub

    ''' <summary>
    ''' メニュー入力の設定（IM01）
    ''' </summary>
    Private Sub BtnIM01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnIM01.Click
        ShowMdiForm(Function() New IM01Form())
    End Sub

    ''' <summary>
    ''' 動作環境設定（IG01）
    ''' </summary>
    Private Sub BtnIG01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnIG01.Click
        ShowDialogForm(Function() New IG01Form())
    End Sub

    ''' <summary>
    ''' 申告書動作設定（EH01）
    ''' </summary>
    Private Sub BtnEH01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnEH01.Click
        ShowDialogForm(Function() New EH01Form())
    End Sub

    ''' <summary>
    ''' 仕訳の修正・削除記録の出力（DD01）
    ''' </summary>
    ''' <remarks>Init で表示するデータが無い場合は開かない。</remarks>
    Private Sub BtnDD01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnDD01.Click
        ShowMdiForm(Function()
                        Dim frmDD01 As New DD01Form()
                        ' Same pattern as BG01: a form whose Init returns False is disposed and
                        ' never shown.
                        If frmDD01.Init() Then
                            Return frmDD01
                        End If
                        frmDD01.Dispose()
                        Return Nothing
                    End Function)
    End Sub

    ''' <summary>
    ''' 保守（EC01）
    ''' </summary>
    Private Sub BtnEC01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnEC01.Click
        ShowDialogForm(Function() New EC01Form())
    End Sub

    ''' <summary>
    ''' ネットワーク共有設定（EF01）
    ''' </summary>
    Private Sub BtnEF01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnEF01.Click
        ShowDialogForm(Function() New EF01Form())
    End Sub

    ''' <summary>
    ''' バージョン情報（IS01）
    ''' </summary>
    Private Sub BtnIS01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnIS01.Click
        ShowDialogForm(Function() New IS01Form())
    End Sub

    ''' <summary>
    ''' 翌年への繰り越し（DB01）
    ''' </summary>
    Private Sub BtnDB01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnDB01.Click
        ShowDialogForm(Function() New DB01Form())
    End Sub

    ''' <summary>
    ''' 一括繰越（IB01E）
    ''' </summary>
    Private Sub BtnIB01E_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnIB01E.Click
        ShowDialogForm(Function() New IB01EForm(Me))
    End Sub
#End Region

#Region "画面の表示"
    '==========================================================================
    '   子画面（MDI）として表示
    '==========================================================================
    ''' <summary>
    ''' 子画面（MDI）として表示する（メニューへ戻るまでメニューは隠れる）
    ''' </summary>
    ''' <param name="createForm">表示する画面を作成する処理（Nothing を返した場合は表示しない）</param>
    ''' <remarks></remarks>
    Private Sub ShowMdiForm(ByVal createForm As Func(Of Form))

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' The factory runs inside this try block, so its errors are logged and reported here.
            ' That includes those rethrown by ShowStkForm and CreateZeikubunCodeCollection.
            Dim frm As Form = createForm()
            If frm Is Nothing Then
                ' A factory returning Nothing means the user cancelled or there was nothing to
                ' show. Finally still refreshes the menu.
                Return
            End If
            ' 子画面はメニューを隠した領域に開く（画面は表示時の大きさで配置を決める）
            PnlMenu.Visible = False
            ' MdiParent is set and the child is maximized before Show, so it is laid out at its
            ' final size in the area the hidden menu panel left.
            frm.MdiParent = Me
            frm.WindowState = FormWindowState.Maximized
            frm.Show()

        Catch ex As Exception
            ' ロジック例外
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'エラーハンドラー呼出
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            ' Runs whether the child was shown, cancelled or failed. With a visible child,
            ' UpdateMenu keeps the panel hidden and the File menu disabled.
            UpdateMenu()
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    '==========================================================================
    '   ダイアログとして表示
    '==========================================================================
    ''' <summary>
    ''' ダイアログとして表示し、閉じた後にメニューを更新する
    ''' </summary>
    ''' <param name="createForm">表示する画面を作成する処理</param>
    ''' <remarks></remarks>
    Private Sub ShowDialogForm(ByVal createForm As Func(Of Form))

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Using disposes the dialog once ShowDialog returns, so each click builds a new
            ' instance.
            Using frm As Form = createForm()
                frm.ShowDialog(Me)
            End Using

        Catch ex As Exception
            ' ロジック例外
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'エラーハンドラー呼出
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            ' Refreshing after the dialog picks up a file that the dialog opened, created,
            ' switched or closed.
            UpdateMenu()
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    '==========================================================================
    '   集計期間入力（CA01/CB01/CD01）
    '==========================================================================
    ''' <summary>
    ''' 集計期間入力画面を表示する
    ''' </summary>
    ''' <param name="frm">集計期間入力画面</param>
    ''' <param name="stkKbn">集計種区分（CA01 の表示先画面）</param>
    ''' <returns>確定した場合 True</returns>
    ''' <remarks></remarks>
    Private Function ShowStkForm(ByVal frm As Form, ByVal stkKbn As String) As Boolean

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' The kind is written to the session before the dialog opens. Nothing is stored as-is
            ' for the forms that take no kind.
            BRASession.SetAttribute("NCJ.IF_StkKbn", stkKbn)
            ' Using disposes the period form on every path. Only OK returns True; Cancel or
            ' closing the window returns False.
            Using frm
                Return frm.ShowDialog(Me) = DialogResult.OK
            End Using

        Catch
            ' Errors are left to the caller's handler, so they are logged once, by ShowMdiForm.
            Throw

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    '==========================================================================
    '   税区分コレクションの作成
    '==========================================================================
    ''' <summary>
    ''' 開いているデータファイルで使える税区分のコレクションを作成する（AB01 と同じ）
    ''' </summary>
    ''' <returns>税区分コレクション</returns>
    ''' <remarks></remarks>
    Private Function CreateZeikubunCodeCollection() As SortedZeikubunCodeCollection

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Basic info is read, the consumption-tax initialisation runs with it, and then the
            ' control list is read. All three calls use one FLayer instance, in the order the
            ' comments below give.
            Dim commonFlayer As New NichijouCommonFLayer

            '制御チェックしない税区分を保持する
            Dim T000_khnjh As T000_khnjh = commonFlayer.GetKhnjh(Nothing)

            '初期処理(消費税区分インスタンス作成・税区分制御内容保持)
            commonFlayer.InitializeShohizei10pc(T000_khnjh)

            '税区分制御リスト読込
            Dim T014_zeikubun_seigyoList As List(Of T014_zeikubun_seigyo) = commonFlayer.GetT014税区分制御List()

            Return New SortedZeikubunCodeCollection(T000_khnjh, T014_zeikubun_seigyoList)

        Catch
            Throw

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function
#End Region

#Region "メニューの更新"
    '==========================================================================
    '   メニューの更新
    '==========================================================================
    ''' <summary>
    ''' メニューの更新（データファイルを開いた後のセッション、表示、使えるボタン）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateMenu()

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' DirectCast throws if either attribute holds another type; a missing attribute simply
            ' gives Nothing.
            Dim khnjhTbl As T000_khnjh = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            Dim idxTbl As T500_idx = DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)

            ' データファイルを開いた（開き直した・別のファイルに替わった）場合
            If CBool(BRASession.GetAttribute("NCJ.IF_HA01_Kousin_Flg")) OrElse idxTbl IsNot _loadedIdxTbl Then
                ' A reload happens when the update flag is set or the index object differs by
                ' reference from the one last loaded. So reopening the same file through the flag,
                ' switching files, and closing the file (index becomes Nothing) all reload. The
                ' flag is cleared before loading, so a failed load does not leave it set.
                BRASession.SetAttribute("NCJ.IF_HA01_Kousin_Flg", False)
                LoadSdfSession()
                ' This is recorded only after LoadSdfSession succeeds. After a failure the
                ' reference still differs, and the next refresh tries again.
                _loadedIdxTbl = idxTbl
            End If

            ' 開いているデータファイル
            Me.Text = GetApplicationName()
            If khnjhTbl IsNot Nothing AndAlso idxTbl IsNot Nothing Then
                ' Shows the year, the owner name and the file name. The label is cleared unless
                ' both tables are present.
                LblKhJh.Text = khnjhTbl.Kaik_nend & "年　" & khnjhTbl.Jgynusi_mei & "　（" & idxTbl.File_mei & "）"
            Else
                LblKhJh.Text = ""
            End If

            ' 子画面の表示中はメニューを隠す（子画面の「メニューへ」で戻る）
            Dim hasChild As Boolean = Me.MdiChildren.Any(Function(f) Not f.IsDisposed AndAlso f.Visible)
            ' Disposed or hidden children are ignored, because a closing child can still be listed
            ' when ControlRemoved fires.
            PnlMenu.Visible = Not hasChild
            MnuFile.Enabled = Not hasChild
            ' The caller id is reset to HA01 only at menu level. A child's own value is not
            ' overwritten while it is open, and values such as IT01 set for a dialog are replaced
            ' once it closes.
            If Not hasChild Then
                ' メニューから開く画面の呼出元画面ID
                BRASession.SetAttribute("NCJ.IF_GamenID", CON_PGID)
            End If
            ' The buttons depend only on basic info being in the session, not on the index table.
            For Each ctrl As Control In _sdfControls
                ctrl.Enabled = khnjhTbl IsNot Nothing
            Next

        Catch ex As Exception
            ' ロジック例外
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'エラーハンドラー呼出
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    '==========================================================================
    '   開いたデータファイルのセッション
    '==========================================================================
    ''' <summary>
    ''' 開いたデータファイルのコード表をセッションへ読み込む
    ''' （基本情報・インデックスは SdfFileCommonFLayer.OpenKkSdfFile が設定する）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadSdfSession()

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' The code table is dropped first, so a closed file, or one without a connection,
            ' never keeps the previous file's table.
            BRASession.RemoveAttribute("NCJ.IF_CdTbl")
            ' With no file open, or no connection available, the load stops here and the code
            ' table stays removed.
            If BRASession.GetAttribute("NCJ.IF_KhnjhTbl") Is Nothing OrElse Not DBConnection.CanGetConnection Then
                Return
            End If

            ' コードテーブル（IB01FLayer.CdTbl がデータファイルから読み、NCJ.IF_CdTbl に置く）
            Dim cdTbl As List(Of T006_cd) = New IB01FLayer(CON_PGID).CdTbl

            ' 過去の不具合の影響を修正する（一括処理と同じ）
            FixLegacyBugEffect(DBConnection.GetConnection, CON_PGID)

        Catch
            ' Errors from reading the code table or the fix step propagate to UpdateMenu, which
            ' logs and reports them.
            Throw

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    '==========================================================================
    '   アプリケーション名
    '==========================================================================
    ''' <summary>
    ''' 起動中のエディションのアプリケーション名
    ''' </summary>
    ''' <returns>アプリケーション名</returns>
    ''' <remarks>IE01/IS01 と同じ順に判定する。</remarks>
    Private Function GetApplicationName() As String
        ' A new checker is built on each call, and UpdateMenu calls this on every refresh.
        Dim checker As New EditionCheck()

        ' Editions are tested in a fixed order and the first match wins. When none matches, the
        ' product name is used, the same as the first case.
        If checker.GetProductEdition Then
            Return NCJConst.NCJ_APPLICATION_NAME_SEIHIN
        ElseIf checker.GetTrialEdition Then
            Return NCJConst.NCJ_APPLICATION_NAME_TAIKEN
        ElseIf checker.GetSingleCAEdition Then
            Return NCJConst.NCJ_APPLICATION_NAME_TANNEN_KS
        ElseIf checker.GetSingleREdition Then
            Return NCJConst.NCJ_APPLICATION_NAME_TANNEN_KT
        ElseIf checker.GetSecretariatNetEdition Then
            Return NCJConst.NCJ_APPLICATION_NAME_JIMU_NET
        ElseIf checker.GetProductACEdition Then
            Return NCJConst.NCJ_APPLICATION_NAME_AC
        End If
        Return NCJConst.NCJ_APPLICATION_NAME_SEIHIN
    End Function

    '==========================================================================
    '   メニューの名称
    '==========================================================================
    ''' <summary>
    ''' 業務名・メニューサブ機能名を設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetMenuCaption()
        ' Groups 07, 14 and 15 get captions here too, but they are not in _sdfControls.
        GrpGyoumu01.Text = NCJConst.NCJ_GYOUMUMEI_01
        GrpGyoumu02.Text = NCJConst.NCJ_GYOUMUMEI_02
        GrpGyoumu03.Text = NCJConst.NCJ_GYOUMUMEI_03
        GrpGyoumu04.Text = NCJConst.NCJ_GYOUMUMEI_04
        GrpGyoumu05.Text = NCJConst.NCJ_GYOUMUMEI_05
        GrpGyoumu06.Text = NCJConst.NCJ_GYOUMUMEI_06
        GrpGyoumu07.Text = NCJConst.NCJ_GYOUMUMEI_07
        GrpGyoumu09.Text = NCJConst.NCJ_GYOUMUMEI_09
        GrpGyoumu13.Text = NCJConst.NCJ_GYOUMUMEI_13
        GrpGyoumu14.Text = NCJConst.NCJ_GYOUMUMEI_14
        GrpGyoumu15.Text = NCJConst.NCJ_GYOUMUMEI_15

        ' Several buttons reuse a business name rather than a screen caption, such as BA01 with 01
        ' and BI02 with 04.
        BtnBA01.Text = NCJConst.NCJ_GYOUMUMEI_01
        BtnBB01.Text = NCJConst.NCJ_BB01_TITLE_SWKCHO
        Btn22_1BC01.Text = NCJConst.NCJ_CNT_BC01_GKSTT
        Btn22_2BC01.Text = NCJConst.NCJ_CNT_BC01_FTYKSTT
        Btn22_3BC01.Text = NCJConst.NCJ_CNT_BC01_TZYKSTT
        Btn22_4BC01.Text = NCJConst.NCJ_CNT_BC01_UKT
        Btn22_5BC01.Text = NCJConst.NCJ_CNT_BC01_KKT
        BtnBG01.Text = NCJConst.NCJ_CNT_BG01
        BtnBI02.Text = NCJConst.NCJ_GYOUMUMEI_04
        BtnCA02.Text = NCJConst.NCJ_CNT_CA01_GKZNDK
        BtnCB02.Text = NCJConst.NCJ_CNT_CB01
        BtnCC02.Text = NCJConst.NCJ_CNT_CA01_TBSKJYMTTY
        BtnCD02.Text = NCJConst.NCJ_CNT_CD01_SHZKBNKSSY
        BtnCE01.Text = NCJConst.NCJ_CNT_CD01_SEKSSY
        BtnCF01.Text = NCJConst.NCJ_CNT_CA01_TSTSYHY
        BtnCG01.Text = NCJConst.NCJ_CNT_CG01
        BtnDA01.Text = NCJConst.NCJ_GYOUMUMEI_06
        BtnBA01Kessan.Text = NCJConst.NCJ_GYOUMUMEI_09
        BtnAA01.Text = NCJConst.NCJ_CNT_AA01
        BtnAB01.Text = NCJConst.NCJ_CNT_AB01
        BtnAC01.Text = NCJConst.NCJ_CNT_AC01
        BtnDD01.Text = NCJConst.NCJ_CNT_DD01
        BtnDB01.Text = NCJConst.NCJ_GYOUMUMEI_15
    End Sub
#End Region

#Region "IBRAApplication"
    '==========================================================================
    '   過去の不具合の影響の修正
    '==========================================================================
    ''' <summary>
    ''' 開いたデータファイルに残る過去の不具合の影響を修正する
    ''' </summary>
    ''' <param name="connection">開いたデータファイルの接続</param>
    ''' <param name="gamenId">画面ID</param>
    ''' <remarks>
    ''' このプログラムが作成・変換するデータファイルには、修正の必要な過去の不具合の影響は
    ''' 知られていないため、変更は行わない。
    ''' </remarks>
    Public Sub FixLegacyBugEffect(ByVal connection As System.Data.IDbConnection, ByVal gamenId As String) _
        Implements IBRAApplication.FixLegacyBugEffect

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        ' The interface member only writes start and end log entries. connection and gamenId are
        ' not read, so the call from LoadSdfSession changes no data.
        _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
        _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
    End Sub
#End Region

End Class
End Namespace
