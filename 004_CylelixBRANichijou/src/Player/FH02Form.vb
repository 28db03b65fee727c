' Shows a pick list of journal example entries, where several rows can share one entry number,
' lets the user filter them by keyword, and hands the chosen entry back through the session. The
' search handler builds _swkjrTblShow from _swkjrTbl and calls UpdateForm, which rebuilds the
' grid, stores each entry in its row's Tag and then calls the selection handler so that every row
' of the entry is highlighted together. The Enter button, a grid double-click and the Enter key
' all end in BtnEnter_Click. It stores the chosen rows under a session key, saves them through
' FH02FLayer and closes the form, while the cancel button removes that key instead. The account
' list, the settings record and both entry lists are fields filled before the grid is shown;
' UpdateForm reads them without checking for Nothing.
#Region "Imports句"
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Flayer
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Nichijou.Common
Imports Hitachi.Cocktail
#End Region

Namespace Player
Public Class FH02Form
#Region "定数宣言"

#End Region

#Region "メンバ変数宣言"
    ''' <summary>
    ''' The log source name comes from the declaring type by reflection, so it follows the class
    ''' name if the class is renamed.
    ''' </summary>
    Dim _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    ''' <summary>
    ''' UpdateForm reads only Tndshhiz_flg and Tndshhiz_kbn from this record, to decide whether the
    ''' tax category columns are filled.
    ''' </summary>
    Private _khnjhTbl As T000_khnjh                             '決算方法テーブル

    Private _t006CodeRecordList As List(Of T006_cd)             '税区分コードテーブル
    Private _fkgKbn As Integer                                  '画面区分
    Private _swkKbn As Integer                                  '処理区分
    ''' <summary>
    ''' Account list matched on the pair of account code and sub-account code, both for display
    ''' names and for the Knikz_flg used by tax category mode 2; it is set to Nothing when the form
    ''' closes.
    ''' </summary>
    Private _knjkmkTbl As List(Of T002_knjkmk)                  '勘定科目テーブル

    ''' <summary>
    ''' Full list that each search filters; its order is kept in the shown list, and the row
    ''' numbering in UpdateForm depends on rows of one entry being adjacent.
    ''' </summary>
    Private _swkjrTbl As List(Of T003_swkjr)                    '摘要テーブル
    ''' <summary>
    ''' Rows currently in the grid, with list index equal to grid row index; it is Nothing after
    ''' Enter or cancel, which BtnEnter_Click checks for.
    ''' </summary>
    Private _swkjrTblShow As List(Of T003_swkjr)                '摘要テーブル(画面表示用)
    ''' <summary>
    ''' UpdateForm clears and focuses the keyword box only when this is 1; a search sets it to 2 so
    ''' the typed keyword stays.
    ''' </summary>
    Private _eventKbn As Integer                                '区分
    ''' <summary>
    ''' Chooses the window title in UpdateForm: 1, 2 and 4 have their own titles and any other value
    ''' gets the agricultural one.
    ''' </summary>
    Private _swkKbnShow As Integer                              '処理区分

#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        InitializeComponent()
        ' The handler is attached here rather than with Handles, so the form's setup on load runs
        ' after InitializeComponent has built the controls.
        AddHandler Me.Load, AddressOf FH02Form_Load
    End Sub

#End Region

#Region "イベント"
    ''' <summary>
    ''' 検索ボタンクリック
    ''' </summary>
    ''' <param name="sender">ボタン</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub BtnSearch_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        Dim strKwdMei As String = String.Empty

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Any failure is logged and shown through BRAExceptionHandler, and the Finally block
        ' writes the end log even on the early returns.
        Try
            ' 処理の開始をログに出力
            _logger.WriteInfoLog(methodName, "METHOD_START")
            Me.Cursor = Cursors.WaitCursor

            '' 文字列に外字が含まれるときエラー
            Dim commonPlayer = New NichijouCommonPLayer()
            ' The keyword is checked for surrogate characters before any filtering, and the search
            ' stops with a message if one is found.
            If commonPlayer.IsStringSurrogate(TxtKwdMei.Text) Then
                BRAMsgBox.Show(Me, "AZM022E")        '摘要に入力できない文字(JIS第3水準漢字)を使用しています。
                Me.Cursor = Cursors.Default
                Return
            End If
            ' The trimmed keyword is a plain substring match, so an empty keyword matches every
            ' row because IndexOf of an empty string returns 0.
            strKwdMei = NXpand.Util.NXStringUtil.Trim(TxtKwdMei.Text)          '検索キーワード

            ' Only the entry numbers whose rows contain the keyword are collected here, each
            ' number once because of Distinct.
            Dim matchHideNo = (From dataSwkjr In _swkjrTbl
                               Where dataSwkjr.Kwd_mei.IndexOf(strKwdMei) >= 0
                               Select dataSwkjr.Swkjr_no).Distinct().ToList()

            ' Joining back on the entry number brings in every row of a matching entry, not only
            ' the matching line. For example, rows numbered 5, 5, 7 where only the second 5
            ' matches give {5} and show both rows of entry 5, in their original order.
            _swkjrTblShow = (From dataSwkjr In _swkjrTbl
                             Join hideNo In matchHideNo
                                    On dataSwkjr.Swkjr_no Equals hideNo
                             Select dataSwkjr
                            ).ToList()

            ' UpdateForm runs before the empty check so that the grid is cleared even when nothing
            ' matches.
            _eventKbn = 2

            'フォーム更新
            UpdateForm()

            ' With no match, Enter is disabled so that BtnEnter_Click cannot read a row that no
            ' longer exists.
            If _swkjrTblShow.Count = 0 Then

                BRAMsgBox.Show(Me, "FHM002E")        '検索条件に該当するデータがありません。
                TxtKwdMei.Focus()
                BtnEnter.Enabled = False
                Me.Cursor = Cursors.Default
                Exit Sub

            End If

            BtnEnter.Enabled = True
            ' Selecting row 0 raises the selection handler, which extends the selection to all
            ' rows of the first entry.
            TblJriList.Rows(0).Selected = True
            TblJriList.Focus()

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' 処理の終了をログに出力
            _logger.WriteInfoLog(methodName, "METHOD_END")

        End Try

    End Sub

    ''' <summary>
    ''' 列選択ボタンクリック
    ''' </summary>
    ''' <param name="sender">ボタン</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub BtnEnter_Click(sender As Object, e As EventArgs) Handles BtnEnter.Click
        Dim selectedRow As Row
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name


        Try
            ' 処理の開始をログに出力
            _logger.WriteInfoLog(methodName, "METHOD_START")
            Me.Cursor = Cursors.WaitCursor

            ' Guards calls made after the form has already passed through Enter or cancel, when
            ' the shown list is Nothing.
            If _swkjrTblShow Is Nothing Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            Dim selectedSwkjrNo As Integer

            ' The entry number comes from the hidden cell of the current row, and every row of
            ' that entry is then taken from the shown list.
            selectedRow = TblJriList.CurrentRow
            selectedSwkjrNo = CInt(selectedRow.Cells("LbcHideNo").Value)
            Dim swkjrReturn = (From swkjr In _swkjrTblShow
                                Where swkjr.Swkjr_no = selectedSwkjrNo
                               Select swkjr).ToList()

            '入力画面に渡す摘要をセッションに設定
            BRASession.SetAttribute("NCJ.NCJ_IF_SwkjrTbl", swkjrReturn)

            '入力処理者をユーザIDに上書き
            For i As Integer = 0 To swkjrReturn.Count - 1
                ' The user ID is written into the rows after they have been stored in the session,
                ' so these are the objects the session holds and the same ones passed to
                ' UpdateSwkJrList.
                swkjrReturn(i).Sishksnusr_mei = UserInfo.UserId
            Next

            'Session開放
            'セッションは全ての処理が成功した最後に解放する 
            Dim updateFlayer As New FH02FLayer()

            ' The rows are saved before the session keys are removed and the form closes, so a
            ' failure here leaves the form open with its state unchanged.
            updateFlayer.UpdateSwkJrList(swkjrReturn)

            '入力画面に渡すセッションを解除
            BRASession.RemoveAttribute("NCJ.NCJ_IF_FkgKbn")
            ' Only the two input keys are removed; the selected rows stay under
            ' NCJ.NCJ_IF_SwkjrTbl for the screen that opened this form.
            BRASession.RemoveAttribute("NCJ.IF_SwkKbn")

            _knjkmkTbl = Nothing
            _swkjrTbl = Nothing
            _swkjrTblShow = Nothing

            Me.Cursor = Cursors.Default

            ' Closing is the last step, reached only when saving succeeded.
            Me.Close()

        Catch ex As BRASystemException
            ' A BRASystemException goes straight to the handler without the error log written for
            ' other exceptions.
            Me.Cursor = Cursors.Default
            BRAExceptionHandler.Execute(Me, ex)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' 処理の終了をログに出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

    End Sub

    ''' <summary>
    ''' 中止ボタンクリック
    ''' </summary>
    ''' <param name="sender">ボタン</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub BtnEsc_Click(sender As Object, e As EventArgs) Handles BtnEsc.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            ' 処理の開始をログに出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            '入力画面に渡すセッションを解除
            BRASession.RemoveAttribute("NCJ.NCJ_IF_FkgKbn")
            BRASession.RemoveAttribute("NCJ.IF_SwkKbn")
            ' Unlike Enter, cancel also removes the selected-rows key, so the calling screen
            ' receives no rows.
            BRASession.RemoveAttribute("NCJ.NCJ_IF_SwkjrTbl")

            _knjkmkTbl = Nothing
            _swkjrTbl = Nothing
            _swkjrTblShow = Nothing


            Me.Close()

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' 処理の終了をログに出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

    End Sub

    ''' <summary>
    ''' 摘要一覧のダブルクリックイベント
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub TblJriList_CellMouseDoubleClick(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellMouseEventArgs) Handles TblJriList.CellMouseDoubleClick
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' 処理の開始をログに出力
            _logger.WriteInfoLog(methodName, "METHOD_START")
            '明細行以外はClickEvent無効
            If e.Scope <> CellScope.Row Then
                Exit Sub
            End If
            '0件の場合
            If _swkjrTblShow.Count = 0 Then
                ' With an empty result there is no row to pass back.
                Exit Sub
            End If

            ' The double-click reuses the Enter path, with null sender and args that
            ' BtnEnter_Click does not read; clicks on header or other non-row cells were ignored
            ' above.
            BtnEnter_Click(Nothing, Nothing)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' 処理の終了をログに出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

#End Region

#Region "内部処理"
    ''' <summary>
    ''' 画面表示処理を行います。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateForm()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            ' 処理の開始をログに出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            If _eventKbn = 1 Then
                TxtKwdMei.Text = ""
                TxtKwdMei.Focus()
            End If
            '処理区分により画面タイトルを設定
            If _swkKbnShow = 1 Then
                ' Window title chosen by processing type; values other than 1, 2 and 4 fall
                ' through to the last title.
                Me.Text = "事例参照"
            ElseIf _swkKbnShow = 2 Then

                Me.Text = "一般決算事例参照"

            ElseIf _swkKbnShow = 4 Then
                Me.Text = "農業兼業決算事例参照"
            Else
                Me.Text = "農業決算事例参照"
            End If

            ' The grid is cleared on every refresh, so an empty result leaves no rows from an
            ' earlier search.
            TblJriList.Rows.Clear()

            If _swkjrTblShow.Count = 0 Then
                Exit Sub
            End If

            '行数セット
            TblJriList.RowCount = _swkjrTblShow.Count

            Dim beforeHideNo = _swkjrTblShow(0).Swkjr_no
            Dim lbcNoInt As Integer = 1

            Dim selectedRow As Row
            Dim krktZeiKbnItem As DisplayItem(Of ZeikubunCode)
            Dim ksktZeiKbnItem As DisplayItem(Of ZeikubunCode)
            ' Grid rows and list items share the same index, since RowCount was just set to the
            ' list size.
            For rowIdx As Integer = 0 To TblJriList.RowCount - 1
                selectedRow = TblJriList.Rows(rowIdx)
                Dim item As T003_swkjr = _swkjrTblShow(rowIdx)

                '*****No*****
                If rowIdx = 0 Then
                    selectedRow.Cells("LbcNo").Value = lbcNoInt
                Else
                    '同一摘要Noの場合ブランク
                    Dim nowHideNo As Integer = item.Swkjr_no
                    ' The number column shows a running entry count only on the first row of each
                    ' entry and is blank on the rows that follow. For example, entry numbers 5, 5,
                    ' 7, 9, 9 give 1, blank, 2, 3, blank.
                    If nowHideNo.Equals(_swkjrTblShow(rowIdx - 1).Swkjr_no) = True Then
                        selectedRow.Cells("LbcNo").Value = ""
                    Else
                        lbcNoInt += 1
                        selectedRow.Cells("LbcNo").Value = lbcNoInt
                    End If
                End If

                '*****隠番号*****
                selectedRow.Cells("LbcHideNo").Value = item.Swkjr_no

                '*****摘要名*****
                selectedRow.Cells("LbcKwdMei").Value = NXpand.Util.NXStringUtil.Trim(item.Kwd_mei)

                ' The tax category is shown only when Tndshhiz_flg is set. Tndshhiz_kbn 1 shows it
                ' for every account, and 2 shows it only when the account's Knikz_flg is True.
                If _khnjhTbl.Tndshhiz_flg = True Then      '設定している場合
                    ' For a non-blank code, First() and .Value require a matching account with a
                    ' Knikz_flg value; otherwise they throw, and the exception goes back to the
                    ' caller through the Catch.
                    If String.IsNullOrWhiteSpace(item.Krkt_kmk_cd) Then
                        '科目コードがnullや空文字の場合、税区分表示をしない
                        krktZeiKbnItem = DisplayItem(Of ZeikubunCode).Empty
                    Else

                        '借方相手科目の区分フラグ
                        Dim belongKrkt As Boolean = (From kmk In _knjkmkTbl
                                                     Where kmk.Kmk_cd = item.Krkt_kmk_cd AndAlso kmk.Hj_kmk_cd = item.Krkt_hj_kmk_cd
                                                     Select kmk.Knikz_flg).First().Value

                        '税区分（表示／印字）
                        '1：常に表示する
                        '2：区分フラグが立っている科目のみ表示する
                        If _khnjhTbl.Tndshhiz_kbn = 1 OrElse (_khnjhTbl.Tndshhiz_kbn = 2 AndAlso belongKrkt) Then
                            '税区分を表示する
                            Dim enmKrktZeikubunCode As ZeikubunCode = ZeikubunCode.Create(item.Krkt_z_kbn)

                            '税区分がNullの場合,税区分表示しない
                            If enmKrktZeikubunCode Is Nothing Then
                                ' A tax value that ZeikubunCode.Create cannot map gives Nothing
                                ' and leaves the cell empty.
                                krktZeiKbnItem = DisplayItem(Of ZeikubunCode).Empty
                            Else
                                Dim nichijouFm As New NichijouCommonPLayer()
                                krktZeiKbnItem = nichijouFm.Create税区分DisplayItem(enmKrktZeikubunCode)
                            End If
                        Else
                            '税区分を表示しない
                            krktZeiKbnItem = DisplayItem(Of ZeikubunCode).Empty
                        End If

                    End If

                    ' The credit side repeats the debit logic with the Kskt fields.
                    If String.IsNullOrWhiteSpace(item.Kskt_kmk_cd) Then
                        '科目コードがnullや空文字の場合、税区分表示をしない
                        ksktZeiKbnItem = DisplayItem(Of ZeikubunCode).Empty
                    Else

                        '貸方相手科目の区分フラグ
                        Dim belongKskt As Boolean = (From kmk In _knjkmkTbl
                                                     Where kmk.Kmk_cd = item.Kskt_kmk_cd AndAlso kmk.Hj_kmk_cd = item.Kskt_hj_kmk_cd
                                                     Select kmk.Knikz_flg).First().Value

                        '税区分（表示／印字）
                        '1：常に表示する
                        '2：区分フラグが立っている科目のみ表示する
                        If _khnjhTbl.Tndshhiz_kbn = 1 OrElse (_khnjhTbl.Tndshhiz_kbn = 2 AndAlso belongKskt) Then
                            '税区分を表示する
                            Dim enmKsktZeikubunCode As ZeikubunCode = ZeikubunCode.Create(item.Kskt_z_kbn)

                            '税区分がNullの場合,税区分表示しない
                            If enmKsktZeikubunCode Is Nothing Then
                                ksktZeiKbnItem = DisplayItem(Of ZeikubunCode).Empty
                            Else
                                Dim nichijouFm As New NichijouCommonPLayer()
                                ksktZeiKbnItem = nichijouFm.Create税区分DisplayItem(enmKsktZeikubunCode)
                            End If

                        Else
                            '税区分を表示しない
                            ksktZeiKbnItem = DisplayItem(Of ZeikubunCode).Empty
                        End If

                    End If
                Else
                    krktZeiKbnItem = DisplayItem(Of ZeikubunCode).Empty
                    ksktZeiKbnItem = DisplayItem(Of ZeikubunCode).Empty
                End If

                selectedRow.Cells("LbcKkrktZKbn").Value = krktZeiKbnItem
                selectedRow.Cells("LbcKsktZKbn").Value = ksktZeiKbnItem

                '*****借方相手科目・補助科目*****
                '科目名取得用勘定科目毎
                Dim kmkNameList As String()

                'null判断が必要
                If item.Krkt_kmk_cd Is Nothing OrElse "".Equals(NXpand.Util.NXStringUtil.Trim(item.Krkt_kmk_cd)) Then

                    selectedRow.Cells("LbcKrktKmkCd").Value = ""
                    selectedRow.Cells("LbcKrktKmkMei").Value = ""
                Else

                    '借方相手科目コードを設定
                    selectedRow.Cells("LbcKrktKmkCd").Value = item.Krkt_kmk_cd

                    '借方相手科目名を取得し設定
                    kmkNameList = (From kmk In _knjkmkTbl
                                   Where kmk.Kmk_cd = item.Krkt_kmk_cd AndAlso kmk.Hj_kmk_cd = "   "
                                   Select kmk.Kmk_mei).ToArray()

                    'null判断が必要
                    If kmkNameList Is Nothing OrElse kmkNameList.Length = 0 Then

                        ' The account name comes from the account row whose sub-account code is
                        ' three spaces; a code with no such row shows a blank name.
                        selectedRow.Cells("LbcKrktKmkMei").Value = ""
                    Else

                        selectedRow.Cells("LbcKrktKmkMei").Value = NXpand.Util.NXStringUtil.Trim(kmkNameList(0))

                    End If

                End If

                If item.Krkt_hj_kmk_cd Is Nothing OrElse "".Equals(NXpand.Util.NXStringUtil.Trim(item.Krkt_hj_kmk_cd)) Then

                    selectedRow.Cells("LbcKrktHjKmkCd").Value = ""
                    selectedRow.Cells("LbcKrktHjKmkMei").Value = ""
                Else

                    '借方相手補助科目コードを設定
                    selectedRow.Cells("LbcKrktHjKmkCd").Value = item.Krkt_hj_kmk_cd

                    '借方相手補助科目名を取得し設定
                    kmkNameList = (From kmk In _knjkmkTbl
                                   Where kmk.Kmk_cd = item.Krkt_kmk_cd AndAlso kmk.Hj_kmk_cd = item.Krkt_hj_kmk_cd
                                   Select kmk.Kmk_mei).ToArray()

                    'null判断が必要
                    If kmkNameList Is Nothing OrElse kmkNameList.Length = 0 Then

                        selectedRow.Cells("LbcKrktHjKmkMei").Value = ""
                    Else

                        ' The sub-account name needs an exact match on both codes.
                        selectedRow.Cells("LbcKrktHjKmkMei").Value = NXpand.Util.NXStringUtil.Trim(kmkNameList(0))

                    End If

                End If

                '*****会計・取引先名*****

                selectedRow.Cells("LbcTkyMei").Value = NXpand.Util.NXStringUtil.Trim(item.Tky_mei)

                '*****貸方相手科目・補助科目*****
                If item.Kskt_kmk_cd Is Nothing OrElse "".Equals(NXpand.Util.NXStringUtil.Trim(item.Kskt_kmk_cd)) Then

                    ' Blank or missing credit account codes clear both the code and the name
                    ' cells.
                    selectedRow.Cells("LbcKsktKmkCd").Value = ""
                    selectedRow.Cells("LbcKsktKmkMei").Value = ""
                Else

                    '貸方相手科目コードを設定
                    selectedRow.Cells("LbcKsktKmkCd").Value = item.Kskt_kmk_cd

                    '貸方相手科目名を取得し設定
                    kmkNameList = (From kmk In _knjkmkTbl
                                   Where kmk.Kmk_cd = item.Kskt_kmk_cd AndAlso kmk.Hj_kmk_cd = "   "
                                   Select kmk.Kmk_mei).ToArray()

                    'null判断が必要
                    If kmkNameList Is Nothing OrElse kmkNameList.Length = 0 Then

                        selectedRow.Cells("LbcKsktKmkMei").Value = ""
                    Else

                        selectedRow.Cells("LbcKsktKmkMei").Value = NXpand.Util.NXStringUtil.Trim(kmkNameList(0))

                    End If

                End If


                ' The credit sub-account uses the same exact two-code match as the debit
                ' sub-account.
                If item.Kskt_hj_kmk_cd Is Nothing OrElse "".Equals(NXpand.Util.NXStringUtil.Trim(item.Kskt_hj_kmk_cd)) Then

                    selectedRow.Cells("LbcKsktHjKmkCd").Value = ""
                    selectedRow.Cells("LbcKsktHjKmkMei").Value = ""
                Else

                    '貸方相手補助科目コードを設定
                    selectedRow.Cells("LbcKsktHjKmkCd").Value = item.Kskt_hj_kmk_cd

                    '貸方相手補助科目名を取得し設定
                    kmkNameList = (From kmk In _knjkmkTbl
                                   Where kmk.Kmk_cd = item.Kskt_kmk_cd AndAlso kmk.Hj_kmk_cd = item.Kskt_hj_kmk_cd
                                   Select kmk.Kmk_mei).ToArray()

                    'null判断が必要
                    If kmkNameList Is Nothing OrElse kmkNameList.Length = 0 Then

                        selectedRow.Cells("LbcKsktHjKmkMei").Value = ""
                    Else

                        selectedRow.Cells("LbcKsktHjKmkMei").Value = NXpand.Util.NXStringUtil.Trim(kmkNameList(0))

                    End If
                End If

                'TAG
                selectedRow.Tag = item

            Next

            ' Calling the selection handler directly makes the whole first entry appear selected
            ' after every refresh.
            TblJriList.Rows(0).Selected = True
            TblJriList_SelectionChanged(Nothing, Nothing)

        Catch ex As Exception
            '呼び元でエラーメッセージ表示するため投げる
            Throw ex
        Finally
            ' 処理の終了をログに出力
            _logger.WriteInfoLog(methodName, "METHOD_END")

        End Try

    End Sub

    ''' <summary>
    ''' グリッドを初期化する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeMultiRow()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' 処理の開始をログに出力
            _logger.WriteInfoLog(methodName, "METHOD_START")


            'タブの挙動をカスタマイズ
            TblJriList.ShortcutKeyManager.Unregister(Keys.Tab)
            ' The default Tab action of the grid is replaced by FH02CustomNext.
            TblJriList.ShortcutKeyManager.Register(New FH02CustomNext(Keys.Tab), Keys.Tab)

        Catch ex As Exception
            Throw ex
        Finally
            ' 処理の終了をログに出力
            _logger.WriteInfoLog(methodName, "METHOD_END")

        End Try

    End Sub

    ''' <summary>
    ''' 一覧エンターキー処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TblJriList_KeyDown(sender As Object, e As KeyEventArgs) Handles TblJriList.KeyDown

        'リターンキーの場合、F7処理を行う
        If e.KeyCode = Keys.Enter And Not TblJriList.CurrentRow Is Nothing Then
            '列選択ボタン処理呼出
            BtnEnter_Click(Nothing, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' 一覧行選択イベント
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub TblJriList_SelectionChanged(sender As Object, e As EventArgs) Handles TblJriList.SelectionChanged

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' 処理の開始をログに出力
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' Rows without a Tag are skipped; UpdateForm sets a Tag on every row it fills.
            If TblJriList.SelectedRows.Count <= 0 OrElse
                TblJriList.SelectedRows(0).Tag Is Nothing Then
                Exit Sub
            End If

            Dim selectedHideNo As Integer

            ' The Tag holds the T003_swkjr record for the row, so its entry number identifies the
            ' group that was clicked.
            selectedHideNo = DirectCast(TblJriList.SelectedRows(0).Tag, T003_swkjr).Swkjr_no

            For idx As Integer = 0 To TblJriList.Rows.Count - 1

                Dim _selectedRow As Row = TblJriList.Rows(idx)
                ' Every row whose entry number matches is selected and all others are cleared, so
                ' one click on any row highlights the whole entry.
                If DirectCast(_selectedRow.Tag, T003_swkjr).Swkjr_no = selectedHideNo Then
                    _selectedRow.Selected = True
                Else
                    _selectedRow.Selected = False
                End If
            Next

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' 処理の終了をログに出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

    End Sub

    ''' <summary>
    ''' 検索キーワードKeyDown
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub TxtKwdMei_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtKwdMei.KeyDown

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            'データが無い場合カーソル移動処理を行わない
            If TblJriList Is Nothing OrElse TblJriList.RowCount = 0 Then
                ' Without rows there is nothing to move to, and SelectedRows(0) below would fail.
                Exit Sub
            End If

            ' The arrow keys in the keyword box move the grid selection by one row without moving
            ' focus.
            Dim selectedIndex As Integer = TblJriList.SelectedRows(0).Index
            If e.KeyCode = Keys.Up Then
                ' The move is clamped at both ends. For example, in a grid of 3 rows with row 2
                ' selected, Down does nothing.
                If selectedIndex > 0 Then
                    SelectionActions.MoveToPreviousRow.Execute(TblJriList)
                End If
            ElseIf e.KeyCode = Keys.Down Then
                If selectedIndex < TblJriList.RowCount - 1 Then
                    SelectionActions.MoveToNextRow.Execute(TblJriList)
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' 処理の終了をログに出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

    End Sub

#End Region

End Class
End Namespace
