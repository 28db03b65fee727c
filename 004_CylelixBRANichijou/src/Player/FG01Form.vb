' Lets the user pick one row of description text from the records returned by
' FG01FLayer.SearchTblTkyList, then hands the chosen text back through BRASession and closes. Load
' reads four account and sub-account codes from the session and sorts every record into numbered
' lists by how closely its codes match them. It joins those lists, closest matches first, and
' shows the result in TblTkyList. The radio-button handlers reuse those lists to rebuild the grid
' in another order, so Load must fill them first. The row is chosen by typing its four-digit
' number in NumTxtNo or by double-clicking, and BtnEnter_Click writes the row's text to
' "NCJ.NCJ_IF_TkYo".
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
''' <summary>
''' 年次決算　貸方・借方科目画面
''' </summary>
Public Class FG01Form

    ''' <summary>
    ''' Logs under the class name, found by reflection from the field initializer's declaring type.
    ''' </summary>
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    'パラメータ　貸方科目コード
    Private _krktCode As String
    'パラメータ　借方科目コード
    Private _ksktCode As String
    'パラメータ　貸方補助科目コード
    Private _krktHjCode As String
    'パラメータ　借方補助科目コード
    Private _ksktHjCode As String

    ''' <summary>
    ''' 摘要リスト１
    ''' </summary>
    Private _tkyList1 As List(Of T004_tkyjr)


    ''' <summary>
    ''' 摘要リスト２
    ''' </summary>
    Private _tkyList2 As List(Of T004_tkyjr)

    ''' <summary>
    ''' 摘要リスト３
    ''' </summary>
    Private _tkyList3 As List(Of T004_tkyjr)

    ''' <summary>
    ''' 摘要リスト４
    ''' </summary>
    Private _tkyList4 As List(Of T004_tkyjr)

    ''' <summary>
    ''' 摘要リスト５
    ''' </summary>
    Private _tkyList5 As List(Of T004_tkyjr)

    ''' <summary>
    ''' 摘要リスト６
    ''' </summary>
    Private _tkyList6 As List(Of T004_tkyjr)

    ''' <summary>
    ''' 摘要リスト
    ''' </summary>
    Private _tkyList As List(Of T004_tkyjr)

    ''' <summary>
    ''' 全摘要リスト
    ''' </summary>
    Private _AlltkyList As New List(Of T004_tkyjr)

    ''' <summary>
    ''' 摘要リスト７
    ''' </summary>
    Private _tkyList7 As List(Of T004_tkyjr)

    ''' <summary>
    ''' 摘要リスト８
    ''' </summary>
    Private _tkyList8 As List(Of T004_tkyjr)

    ''' <summary>
    ''' 摘要リスト９
    ''' </summary>
    Private _tkyList9 As List(Of T004_tkyjr)

    ''' <summary>
    ''' 摘要リスト１０
    ''' </summary>
    Private _tkyList10 As List(Of T004_tkyjr)

    ''' <summary>
    '''キーダウンイベントを行います。
    ''' </summary>
    Private Sub FG01Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter confirms the same way as clicking BtnEnter, but only while the button is enabled;
        ' Load disables it when no records exist.
        If e.KeyCode = Keys.Enter Then
            If BtnEnter.Enabled = True Then
                BtnEnter_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    '''ロードイベントを行います。
    ''' </summary>
    Private Sub FG01Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            '=================================
            '前処理
            '=================================
            '-------------------------------------
            '貸方科目コード取得
            '-------------------------------------
            _krktCode = CType(BRASession.GetAttribute("NCJ.IF_KrktKmkCode"), String)
            ' Each session code goes through replaceKmkCd, so an empty string becomes three
            ' spaces. The Space(3) tests below then treat that value as "no code given".
            _krktCode = replaceKmkCd(_krktCode)

            '-------------------------------------
            '借方科目コード
            '-------------------------------------
            _ksktCode = CType(BRASession.GetAttribute("NCJ.IF_KsktKmkCode"), String)
            _ksktCode = replaceKmkCd(_ksktCode)
            '-------------------------------------
            '貸方科目コード
            '-------------------------------------
            _krktHjCode = CType(BRASession.GetAttribute("NCJ.IF_KrktHjoKmkCode"), String)
            _krktHjCode = replaceKmkCd(_krktHjCode)
            '-------------------------------------
            '借方科目コード
            '-------------------------------------
            _ksktHjCode = CType(BRASession.GetAttribute("NCJ.IF_KsktHjoKmkCode"), String)
            _ksktHjCode = replaceKmkCd(_ksktHjCode)

            '-------------------------------------
            '利益金処分入力以外の場合
            '-------------------------------------
            If _krktCode <> Space(3) AndAlso _ksktCode <> Space(3) Then
                ' The radio group is only shown when both main codes are present. Setting Checked
                ' here can raise CheckedChanged before any list exists, which is why both radio
                ' handlers exit while _tkyList1 is Nothing.
                RdiKrkt.Checked = True
            Else
                ' If either main code is blank, the group is hidden and the grid keeps the order
                ' built below.
                RdiKrkt.Visible = False
                RdiKskt.Visible = False
                groupBoxKamoku.Visible = False
            End If

            '-------------------------------------
            ' データベース作成処理
            '-------------------------------------
            Dim fLayer As New FG01FLayer()
            ' Every list below is a subset of this single result. _tkyList7 to _tkyList10 hold
            ' rows whose two main codes both match, split by sub-codes: both match, only the
            ' second differs, only the first differs, both differ. _tkyList1 joins them in that
            ' order, each part sorted by Knr_no.
            Dim tkyList = fLayer.SearchTblTkyList()

            '-------------------------------------
            ' 貸方科目・借方科目パターン１
            '-------------------------------------
            _tkyList7 = (From k As T004_tkyjr In tkyList _
                       Where k.Krkt_kmk_cd = _krktCode And _
                             k.Krkt_hj_kmk_cd = _krktHjCode And _
                             k.Kskt_kmk_cd = _ksktCode And _
                             k.Kskt_hj_kmk_cd = _ksktHjCode Order By k.Knr_no _
                       Select k).ToList()

            '-------------------------------------
            ' 貸方科目・借方科目パターン２
            '-------------------------------------
            _tkyList8 = (From k As T004_tkyjr In tkyList _
                         Where k.Krkt_kmk_cd = _krktCode And _
                               k.Krkt_hj_kmk_cd = _krktHjCode And _
                               k.Kskt_kmk_cd = _ksktCode And _
                               k.Kskt_hj_kmk_cd <> _ksktHjCode Order By k.Knr_no _
                         Select k).ToList()

            '-------------------------------------
            ' 貸方科目・借方科目パターン３
            '-------------------------------------
            _tkyList9 = (From k As T004_tkyjr In tkyList _
                         Where k.Krkt_kmk_cd = _krktCode And _
                               k.Krkt_hj_kmk_cd <> _krktHjCode And _
                               k.Kskt_kmk_cd = _ksktCode And _
                               k.Kskt_hj_kmk_cd = _ksktHjCode Order By k.Knr_no _
                         Select k).ToList()

            '-------------------------------------
            ' 貸方科目・借方科目パターン４
            '-------------------------------------
            _tkyList10 = (From k As T004_tkyjr In tkyList _
                          Where k.Krkt_kmk_cd = _krktCode And _
                                k.Krkt_hj_kmk_cd <> _krktHjCode And _
                                k.Kskt_kmk_cd = _ksktCode And _
                                k.Kskt_hj_kmk_cd <> _ksktHjCode Order By k.Knr_no _
                          Select k).ToList()
            '-------------------------------------
            '   貸方科目ボタン押下（貸方）
            '-------------------------------------
            _tkyList1 = (_tkyList7.Union(_tkyList8)).Union(_tkyList9).Union(_tkyList10).ToList()
            '-------------------------------------
            '   貸方科目ボタン押下（借方）
            '-------------------------------------
            'パターン改行なし貸方補助なし借方補助なし
            If _ksktHjCode.Equals(Space(3)) Then
                ' With a blank second sub-code, list 2 takes rows whose first code and sub-code
                ' match but whose second code differs.
                _tkyList2 = (From k As T004_tkyjr In tkyList _
                             Where k.Krkt_kmk_cd = _krktCode And _
                                   k.Krkt_hj_kmk_cd = _krktHjCode And _
                                   k.Kskt_kmk_cd <> _ksktCode Order By k.Knr_no _
                             Select k).ToList()
            Else
                ' With a real second sub-code, rows with the same second code but a different
                ' sub-code are also taken. Some of them are already in _tkyList8; the later Union
                ' calls drop such duplicates.
                _tkyList2 = (From k As T004_tkyjr In tkyList _
                            Where k.Krkt_kmk_cd = _krktCode And _
                                  k.Krkt_hj_kmk_cd = _krktHjCode And _
                                  (k.Kskt_kmk_cd <> _ksktCode Or _
                                   (k.Kskt_kmk_cd = _ksktCode And k.Kskt_hj_kmk_cd <> _ksktHjCode)) Order By k.Knr_no _
                            Select k).ToList()
            End If

            'パターン改行あり貸方補助あり借方補助なし
            Dim TempList As List(Of T004_tkyjr)
            If _ksktHjCode.Equals(Space(3)) Then
                ' Rows with the same first code but a different first sub-code, built with the
                ' same blank/non-blank split as above.
                TempList = (From K As T004_tkyjr In tkyList _
                 Where K.Krkt_kmk_cd = _krktCode And _
                       K.Krkt_hj_kmk_cd <> _krktHjCode And _
                       K.Kskt_kmk_cd <> _ksktCode Order By K.Knr_no _
                 Select K).ToList()
            Else
                TempList = (From K As T004_tkyjr In tkyList _
                            Where K.Krkt_kmk_cd = _krktCode And _
                                  K.Krkt_hj_kmk_cd <> _krktHjCode And _
                                  (K.Kskt_kmk_cd <> _ksktCode Or _
                                   (K.Kskt_kmk_cd = _ksktCode And K.Kskt_hj_kmk_cd <> _ksktHjCode)) Order By K.Knr_no _
                            Select K).ToList()
            End If

            ' Union keeps _tkyList2's order and appends only rows not already present, so exact
            ' first-sub-code matches stay ahead.
            _tkyList2 = _tkyList2.Union(TempList).ToList()

            ' List 3 takes rows where the first code appears on the other side (the Kskt columns).
            ' Rows whose sub-code also matches come first, and the rest follow at 237.
            _tkyList3 = (From k As T004_tkyjr In tkyList _
                         Where k.Kskt_kmk_cd = _krktCode And _
                               k.Kskt_hj_kmk_cd = _krktHjCode Order By k.Knr_no _
                         Select k).ToList()
            TempList = (From K As T004_tkyjr In tkyList _
                        Where K.Kskt_kmk_cd = _krktCode And _
                              K.Kskt_hj_kmk_cd <> _krktHjCode Order By K.Knr_no _
                         Select K).ToList()
            _tkyList3 = _tkyList3.Union(TempList).ToList()

            'パターン改行あり貸方補助なし借方補助あり
            If _krktHjCode.Equals(Space(3)) Then
                _tkyList4 = (From k As T004_tkyjr In tkyList _
                             Where k.Krkt_kmk_cd <> _krktCode And _
                                   k.Kskt_kmk_cd = _ksktCode And _
                                   k.Kskt_hj_kmk_cd = _ksktHjCode Order By k.Knr_no _
                             Select k).ToList()
            Else
                _tkyList4 = (From k As T004_tkyjr In tkyList _
                             Where (k.Krkt_kmk_cd <> _krktCode Or _
                                    (k.Krkt_kmk_cd = _krktCode And k.Krkt_hj_kmk_cd <> _krktHjCode)) And _
                                   k.Kskt_kmk_cd = _ksktCode And _
                                   k.Kskt_hj_kmk_cd = _ksktHjCode Order By k.Knr_no _
                             Select k).ToList()
            End If

            If _krktHjCode.Equals(Space(3)) Then
                ' Same split again, for rows whose second sub-code differs.
                TempList = (From K As T004_tkyjr In tkyList _
                              Where K.Krkt_kmk_cd <> _krktCode And _
                                    K.Kskt_kmk_cd = _ksktCode And _
                                    K.Kskt_hj_kmk_cd <> _ksktHjCode Order By K.Knr_no _
                              Select K).ToList()
            Else
                TempList = (From K As T004_tkyjr In tkyList _
                            Where (K.Krkt_kmk_cd <> _krktCode Or _
                                   (K.Krkt_kmk_cd = _krktCode And K.Krkt_hj_kmk_cd <> _krktHjCode)) And _
                                  K.Kskt_kmk_cd = _ksktCode And _
                                  K.Kskt_hj_kmk_cd <> _ksktHjCode Order By K.Knr_no _
                            Select K).ToList()
            End If
            _tkyList4 = _tkyList4.Union(TempList).ToList()

            ' List 5 mirrors list 3: rows where the second code appears in the Krkt columns, with
            ' matching sub-codes first.
            _tkyList5 = (From k As T004_tkyjr In tkyList _
                         Where k.Krkt_kmk_cd = _ksktCode And _
                               k.Krkt_hj_kmk_cd = _ksktHjCode Order By k.Knr_no _
                         Select k).ToList()
            TempList = (From K As T004_tkyjr In tkyList _
                        Where K.Krkt_kmk_cd = _ksktCode And _
                              K.Krkt_hj_kmk_cd <> _ksktHjCode Order By K.Knr_no _
                         Select K).ToList()
            _tkyList5 = _tkyList5.Union(TempList).ToList()

            ' Worked example with first code "100"/"001" and second code "200" with a blank
            ' sub-code. (100,001,200,blank) lands in list 7. (100,001,200,"005") lands in list 8.
            ' (100,"002",300,x) lands in list 2. (300,x,100,001) lands in list 3. (200,x,…) lands
            ' in list 5. (400,x,500,x) lands in list 6 at the end.
            If Not _krktCode.Equals(Space(3)) AndAlso Not _ksktCode.Equals(Space(3)) Then
                _tkyList = _tkyList1.Union(_tkyList2).Union(_tkyList3).Union(_tkyList4).Union(_tkyList5).ToList()
                '全レコード－（１から５まですべて）
                _tkyList6 = tkyList.Except(_tkyList).ToList()
                ' _tkyList6 holds every record in no earlier list. It is appended sorted by
                ' Knr_no, so the grid always shows every record exactly once.
                _AlltkyList = _tkyList.Union((From k As T004_tkyjr In _tkyList6 Order By k.Knr_no Select k)).ToList()

            ElseIf Not _krktCode.Equals(Space(3)) AndAlso _ksktCode.Equals(Space(3)) Then
                ' With only the first code given, only the lists based on it (1 to 3) are placed
                ' ahead of the remainder.
                _tkyList = _tkyList1.Union(_tkyList2).Union(_tkyList3).ToList()
                '全レコード－（１から５まですべて）
                _tkyList6 = tkyList.Except(_tkyList).ToList()
                _AlltkyList = _tkyList.Union((From k As T004_tkyjr In _tkyList6 Order By k.Knr_no Select k)).ToList()

            ElseIf _krktCode.Equals(Space(3)) AndAlso Not _ksktCode.Equals(Space(3)) Then
                ' With only the second code given, lists 1, 4 and 5 go ahead of the remainder.
                _tkyList = _tkyList1.Union(_tkyList4).Union(_tkyList5).ToList()
                '全レコード－（１から５まですべて）
                _tkyList6 = tkyList.Except(_tkyList).ToList()
                _AlltkyList = _tkyList.Union((From k As T004_tkyjr In _tkyList6 Order By k.Knr_no Select k)).ToList()

            ElseIf _krktCode.Equals(Space(3)) AndAlso _ksktCode.Equals(Space(3)) Then
                ' With both codes blank, the fetch order is used as is and _tkyList6 stays
                ' Nothing. The radio group is hidden in this case, so the handlers that read
                ' _tkyList6 are not offered.
                _AlltkyList = tkyList
            End If

            '-------------------------------------
            ' 表示
            '-------------------------------------
            Me.setTblTkyList(_AlltkyList)

            If _AlltkyList.Count = 0 Then
                ' An empty list leaves nothing to confirm, which also stops the Enter key path.
                Me.BtnEnter.Enabled = False
            End If

            If TblTkyList.RowCount > 0 Then
                ' Seeds the number box with the first row's index-0 cell value, matching the
                ' grid's initial row.
                Me.NumTxtNo.Text = CStr(Me.TblTkyList.GetValue(0, 0))
            End If
            ' An empty menu replaces the text box's default right-click menu, so that menu offers
            ' no paste that could bypass the digit filter in NumTxtNo_KeyPress.
            Me.NumTxtNo.ContextMenuStrip = New ContextMenuStrip
            Me.NumTxtNo.Focus()

            Using g As Graphics = Me.CreateGraphics
                ' The point size is 1080 divided by the horizontal DPI, so the pixel height stays
                ' at 15 whatever the DPI. For example, 96 DPI gives 11.25 pt and 144 DPI gives 7.5
                ' pt.
                Me.TblTkyList.DefaultCellStyle.Font = New Font("MS UI Gothic", CSng(1080.0 / (g.DpiX)), FontStyle.Regular)
                Me.TblTkyList.ColumnHeadersDefaultHeaderCellStyle.Font = New Font("MS UI Gothic", CSng(1080.0 / (g.DpiX)), FontStyle.Regular)
            End Using


        Catch ex As BRASystemException
            ' BRASystemException goes straight to the handler without an error-log entry, while
            ' any other exception is logged first with ZZM499E.
            BRAExceptionHandler.Execute(Me, ex)

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            BRAExceptionHandler.Execute(Me, ex)

        Finally
            ' The end entry is written whether loading succeeded or failed.
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' 貸方科目ボタン押下イベント
    ''' </summary>
    Private Sub RdiKrkt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdiKrkt.CheckedChanged
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Nothing means Load has not built the lists yet, as when Load sets RdiKrkt.Checked.
            If _tkyList1 Is Nothing Then
                Exit Sub
            End If

            If Me.RdiKrkt.Checked = True Then
                ' Order of the first-code view: main-code matches (7, 8, 9, 10), then lists 2 to
                ' 5, then the sorted remainder from _tkyList6.
                _tkyList1 = (_tkyList7.Union(_tkyList8)).Union(_tkyList9).Union(_tkyList10).ToList()
                _AlltkyList = (_tkyList1.Union(_tkyList2).Union(_tkyList3).Union(_tkyList4).Union(_tkyList5).Union( _
                   (From k As T004_tkyjr In _tkyList6 Order By k.Knr_no Select k))).ToList()
                setTblTkyList(_AlltkyList)
            End If

            ' Called directly so NumTxtNo shows the current row's number after the rows were
            ' rebuilt.
            TblTkyList_SelectionChanged(Nothing, Nothing)
            NumTxtNo.Focus()

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 借方科目ボタン押下イベント
    ''' </summary>
    Private Sub RdiKskt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdiKrkt.CheckedChanged
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            If _tkyList1 Is Nothing Then
                Exit Sub
            End If
            ' _tkyList1 is rebuilt with second-side sub-code matches (list 9) ahead of list 8, and
            ' this happens before the Checked test. RdiKrkt_Click rebuilds it from 7, 8, 9, 10
            ' again, so each view sets its own order.
            _tkyList1 = (_tkyList7.Union(_tkyList9).Union(_tkyList8).Union(_tkyList10)).ToList()
            If Me.RdiKskt.Checked = True Then
                ' Order of the second-code view: list 1, then the second-code lists 4 and 5, then
                ' 2 and 3, then the remainder.
                _AlltkyList = (_tkyList1.Union(_tkyList4).Union(_tkyList5).Union(_tkyList2).Union(_tkyList3).Union( _
                        (From k As T004_tkyjr In _tkyList6 Order By k.Knr_no Select k))).ToList()

                setTblTkyList(_AlltkyList)
            End If

            TblTkyList_SelectionChanged(Nothing, Nothing)
            ' Focus goes to the grid here, while RdiKrkt_Click returns it to the number box.
            TblTkyList.Focus()

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 摘要一覧を設定します。
    ''' </summary>
    ''' <param name="tkyList">摘要List</param>
    Private Sub setTblTkyList(ByVal tkyList As List(Of T004_tkyjr))
        Dim row As GrapeCity.Win.MultiRow.Row
        Dim rec As T004_tkyjr
        Dim MaxRecord As Integer = 0
        Dim tempKnr_no As String = ""
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            '-------------------------------------
            ' 全行をクリア
            '-------------------------------------
            TblTkyList.Rows.Clear()

            '-------------------------------------
            ' 摘要リストから行を設定する。
            '-------------------------------------
            MaxRecord = tkyList.Count
            ' RowCount creates exactly one empty row per record before the loop fills the LbcNo
            ' and LbcTky cells.
            TblTkyList.RowCount = MaxRecord

            For i As Integer = 0 To MaxRecord - 1
                row = TblTkyList.Rows(i)
                rec = tkyList(i)
                ' Numbers shorter than four characters are left-padded with zeros, for example "7"
                ' becomes "0007". Longer numbers are shown unchanged, and NumTxtNo_TextChanged
                ' then compares only their first four characters.
                If CStr(rec.Knr_no).Length() < 4 Then
                    tempKnr_no = rec.Knr_no
                    row.Cells("LbcNo").Value = tempKnr_no.PadLeft(4, "0")
                Else
                    row.Cells("LbcNo").Value = rec.Knr_no
                End If
                row.Cells("LbcTky").Value = rec.Tky_mei
            Next

        Catch
            ' Rethrows to the caller, whose own Catch logs and reports the exception; this method
            ' only records the start and end.
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    '''確定ボタンクリックイベントを行います。
    ''' </summary>
    Private Sub BtnEnter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEnter.Click

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' The default cursor is restored in Finally, even when validation exits early or an
            ' exception occurs.
            Me.Cursor = Cursors.WaitCursor

            '=================================
            '前処理
            '=================================
            Me.BtnEnter.Focus()
            ' BtnEnter takes focus first so that NumTxtNo_LostFocus pads the typed number ("12"
            ' becomes "0012") before it is compared with the current row's formatted LbcNo cell.
            If Me.NumTxtNo.Text.Equals(TblTkyList.CurrentRow.Cells("LbcNo").FormattedValue) Then

            Else
                ' A number that does not match the current row is cleared and the form stays open.
                ' The session keys are not touched on this path.
                Me.NumTxtNo.Text = ""
                Me.NumTxtNo.Focus()
                Exit Sub
            End If

            ' The four input codes are removed only after the number has matched, just before the
            ' result is stored.
            BRASession.RemoveAttribute("NCJ.IF_KrktKmkCode")
            BRASession.RemoveAttribute("NCJ.IF_KsktKmkCode")
            BRASession.RemoveAttribute("NCJ.IF_KrktHjoKmkCode")
            BRASession.RemoveAttribute("NCJ.IF_KsktHjoKmkCode")

            'グリッドの選択項目を設定
            Dim returnTky As String = CType(TblTkyList.SelectedRows(0).Cells("LbcTky").Value, String)
            ' The selected row's LbcTky text is the value handed back through the session.
            BRASession.SetAttribute("NCJ.NCJ_IF_TkYo", returnTky)
            Me.Close()

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            BRAExceptionHandler.Execute(Me, ex)

        Finally
            Me.Cursor = Cursors.Default
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    '摘要データグリッドのダブルクリックイベントを行います。
    ''' </summary>
    ''' <param name="sender">イベントの生成元</param>
    ''' <param name="e">イベント</param>
    Private Sub TblTkyList_CellDoubleClick(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblTkyList.CellDoubleClick

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            '=================================
            '前処理
            '=================================

            If e.RowIndex < 0 Then
                ' Negative row indexes, such as header cells, are ignored so that only a data row
                ' confirms.
                Exit Sub
            End If

            '-------------------------------------
            ' 確定処理
            '-------------------------------------
            BtnEnter_Click(Nothing, Nothing)

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub

    ''' <summary>
    '科目設定退避
    ''' </summary>
    ''' <param name="sender">イベントの生成元</param>
    ''' <param name="e">イベント</param>
    Private Sub BtnEsc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEsc.Click

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Cancelling clears the same four input keys as confirming.
            BRASession.RemoveAttribute("NCJ.IF_KrktKmkCode")
            BRASession.RemoveAttribute("NCJ.IF_KsktKmkCode")
            BRASession.RemoveAttribute("NCJ.IF_KrktHjoKmkCode")
            BRASession.RemoveAttribute("NCJ.IF_KsktHjoKmkCode")
            Dim returnTky As String = ""
            ' An empty string is stored under the same key BtnEnter_Click uses for the chosen
            ' text.
            BRASession.SetAttribute("NCJ.NCJ_IF_TkYo", returnTky)
            Me.Close()

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' 科目コードを置換
    ''' </summary>
    ''' <param name="cd">科目コード</param>
    ''' <returns>科目コード</returns>
    Private Function replaceKmkCd(ByVal cd As String) As String
        ' Only the empty string is replaced; a Nothing argument makes the Equals call throw, which
        ' the Load Catch then reports.
        If cd.Equals("") Then
            cd = Space(3)
        End If
        Return cd
    End Function

    ''' <summary>
    ''' 見出番号を入力するテキストボックスのキープレスイベントを行います。
    ''' </summary>
    ''' <param name="sender">イベントの生成元</param>
    ''' <param name="e">イベント</param>
    Private Sub NumTxtNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumTxtNo.KeyPress

        '数字以外ならイベントをキャンセルする
        If (e.KeyChar < "0"c Or "9"c < e.KeyChar) And _
                e.KeyChar <> vbBack Then
            ' Any key press other than the digits 0 to 9 or backspace is cancelled, so only digits
            ' can be typed into the box.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' 見出番号テキストボックスフォーカス解除イベントを行います。
    ''' </summary>
    ''' <param name="sender">イベントの生成元</param>
    ''' <param name="e">イベント</param>
    Private Sub NumTxtNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumTxtNo.LostFocus
        ' Pads the number to four digits when focus leaves the box: "5" becomes "0005" and an
        ' empty box becomes "0000".
        If Me.NumTxtNo.Text.Length < 4 Then
            Me.NumTxtNo.Text = Me.NumTxtNo.Text.PadLeft(4, "0")
        End If
    End Sub

    ''' <summary>
    ''' 見出コードテキストボックスのテキストチェンジイベントを行います。
    ''' </summary>
    ''' <param name="sender">イベントの生成元</param>
    ''' <param name="e">イベント</param>
    Private Sub NumTxtNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumTxtNo.TextChanged
        '----------------------------------
        'FG01の見出コードの横where
        '----------------------------------

        Dim searchCode As String = Me.NumTxtNo.Text
        ' A search runs only once exactly four characters are present. Shorter input, such as the
        ' "001" from the selection handler, is left as typed.
        If searchCode.Length <> 4 Then
            Exit Sub
        End If

        For i As Integer = 0 To Me.TblTkyList.RowCount - 1
            ' Rows are checked top to bottom against the first four characters of each row's
            ' index-0 value; setTblTkyList pads those values to at least four.
            If searchCode.Equals(Me.TblTkyList.GetValue(i, 0).ToString().Substring(0, searchCode.Length)) Then
                ' Only the first matching row becomes current; later rows with the same prefix are
                ' skipped.
                Me.TblTkyList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(i, 0)
                Exit For
            End If
        Next
    End Sub


    ''' <summary>
    ''' Keeps NumTxtNo in step with the grid's current row, and the radio handlers also call it
    ''' directly after rebuilding the rows.
    ''' </summary>
    Private Sub TblTkyList_SelectionChanged(sender As Object, e As EventArgs) Handles TblTkyList.SelectionChanged

        If Me.TblTkyList.CurrentRow Is Nothing Then
            ' With no current row, the box gets "001". Its three characters skip the search in
            ' NumTxtNo_TextChanged.
            NumTxtNo.Text = "001"
        Else
            NumTxtNo.Text = CStr(Me.TblTkyList.GetValue(Me.TblTkyList.CurrentRow.Index, 0))
        End If
    End Sub

End Class
End Namespace
