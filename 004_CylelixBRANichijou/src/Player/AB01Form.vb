' Maintains the account list on the master screen. It loads accounts, sub-accounts, heading rows
' and related code lists through AB01FLayer into BRASession, then draws them as a collapsible tree
' in the MultiRow grid TblKnjkmkList. It opens AB02, AB03 and AB04 as modal dialogs for creating,
' editing and batch tax setting, and FF01 for print settings. Those dialogs exchange data with
' this form only through BRASession keys: the caller sets inputs such as NCJ.IF_AB01SelectedKmk
' and NCJ.IF_ShoriKbn, reads NCJ.IF_CloseKbn after the dialog closes, then removes the keys. A
' close value of "1" triggers UpdateForm, which queries again, rebuilds the grid with
' UpdateTblKnjkmkList and restores the selection. Each row's Tag holds a MultiRowTagInfo whose
' RootIconState (0 no toggle, 1 collapsed, 2 expanded) drives expand and collapse, and
' TblKnjkmkList_SelectionChanged recomputes the enabled buttons for the selected row.
#Region "インポート"

Imports System.Collections.Generic
Imports System.Linq
Imports System.Reflection
Imports GrapeCity.Win
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Player

#End Region

Namespace Player

#Region "AB01 科目マスタメンテナンス"

''' <summary> AB01 科目マスタメンテナンス </summary>
Public Class AB01Form

#Region "定数定義"

    '選択行アイコン1
    Private Const IMC_ICON1 As String = "ImcIcon1"
    '選択行アイコン2
    Private Const IMC_ICON2 As String = "ImcIcon2"
    '選択行アイコン3
    Private Const IMC_ICON3 As String = "ImcIcon3"
    '選択行アイコン4
    Private Const IMC_ICON4 As String = "ImcIcon4"
    '科目コード
    Private Const LBC_LEFT As String = "LbcLeft"
    '補助科目コード
    Private Const LBC_RIGHT As String = "LbcRight"
    '科目名
    Private Const LBC_KMK_MEI As String = "LbcKmkMei"
    '略称ローマ字
    Private Const LBC_KWD_ROMAN_MEI As String = "LbcKwdRomanMei"
    '略称カナ
    Private Const LBC_KWD_KANA_MEI As String = "LbcKwdKanaMei"
    '補助区分
    Private Const LBC_HJ_KBN As String = "LbcHjKbn"
    '税区分
    Private Const LBC_ZEIKUBUN As String = "LbcZeikubun"

#End Region

#Region "メンバ変数定義"

    'DELキー表示フラグ
    Private _DelkeyDiplay As Boolean = False

    '使用可能な税区分codeを保持するコレクション
    Private _available税区分CodeCollection As SortedZeikubunCodeCollection

    'ロガー
    Private _logger As New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)

#End Region

#Region "イベント処理"

    '''-----------------------------------------------------------------------
    ''' <summary>
    '''     画面ロード処理の処理を行います。</summary>
    '''
    ''' <param name="sender">
    '''     イベントを発生させたコントロール</param>
    ''' <param name="e">
    '''     イベントデータを格納しているクラス</param>
    '''-----------------------------------------------------------------------
    Private Sub AB01Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'メソッド名を取得
        Dim strMethodName As String = MethodBase.GetCurrentMethod().Name

        '科目検索結果
        Dim kmkjhResult As KmkjhList

        ' The Finally block re-enables the form and restores the cursor on every exit path,
        ' including the early Return after a failed search, so the wait state cannot stay on the
        ' screen.
        Try
            'メソッド開始ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            'カーソルを変更する
            Me.Cursor = Cursors.WaitCursor

            'コントロールを無効にする
            Me.Enabled = False

            '科目初期処理
            Try
                'フラット登録を行う
                Dim ab01Layer As New Flayer.AB01FLayer

                '科目検索
                kmkjhResult = ab01Layer.SearchKmkjhList()

                'デルキー表示検索
                If BRASession.GetAttribute("NCJ.IF_AB01DelkeyDiplay") IsNot Nothing Then

                    'DELキー表示フラグをONにする
                    _DelkeyDiplay = True
                Else

                    'DELキー表示フラグをOFFにする
                    _DelkeyDiplay = False
                End If

            Catch e1 As BRAApplicationException
                'フォームクローズ
                BRAMsgBox.Show(Me, e1.MessageID, e1.GetMessageArgs)
                ' A search failure is fatal for the screen: the exception's message is shown and
                ' the form closes before any session key is written or the grid is built.
                Me.Close()
                ' Returning here still runs the outer Finally, which re-enables the form and
                ' writes the end log.
                Return
            End Try

            'セッション追加
            BRASession.SetAttribute("NCJ.IF_KhnjhTbl", kmkjhResult.KhnjhTbl)

            'セッション追加
            BRASession.SetAttribute("NCJ.IF_AB01KnjkmkTbl", kmkjhResult.KnjkmkTbl)

            'セッション追加
            BRASession.SetAttribute("NCJ.IF_HjknjkmkTbl", kmkjhResult.HjKnjkmkTbl)

            'セッション追加
            BRASession.SetAttribute("NCJ.IF_SkjfkKmkCdList", kmkjhResult.SkjfkKmkCdList)

            'セッション追加
            BRASession.SetAttribute("NCN.IF_HisuKmkCdList", kmkjhResult.HisuKmkCdList)

            'セッション追加
            BRASession.SetAttribute("NCJ.IF_EmptyKnjkmkCdList", kmkjhResult.EmptyKnjkmkCdList)

            'セッション追加
            BRASession.SetAttribute("NCJ.IF_KmkSubCdList", kmkjhResult.KmkSubCdList)

            '「財務諸表作成機能」が有効の場合
            If kmkjhResult.KhnjhTbl.Tndshhiz_flg = True _
            OrElse kmkjhResult.KhnjhTbl.Jndshhiz_flg = True Then

                '税区分一括設定ボタンを表示する
                BtnZeikuBatch.Visible = True

                '科目一覧をタイトル一覧から作成する
                TblKnjkmkList.Template = TmpTblKnjkmkList2

            End If

            ' The tax-code setup below must finish before UpdateTblKnjkmkList runs, because that
            ' method looks up each row's tax class in _available税区分CodeCollection; the same
            ' collection instance is later passed to AB02, AB03 and AB04.
            Dim commonFlayer As New NichijouCommonFLayer

            '制御チェックしない税区分を保持する
            Dim T000_khnjh As T000_khnjh = commonFlayer.GetKhnjh(Nothing)

            '初期処理(消費税区分インスタンス作成・税区分制御内容保持)
            commonFlayer.InitializeShohizei10pc(T000_khnjh)

            '税区分制御リスト読込
            Dim T014_zeikubun_seigyoList As List(Of T014_zeikubun_seigyo) = commonFlayer.GetT014税区分制御List()

            'インスタンス生成
            _available税区分CodeCollection = _
                 New SortedZeikubunCodeCollection(T000_khnjh, T014_zeikubun_seigyoList)

            '科目メイン検索コンボボックスにプロパティをセット
            CmbKmkMainCd.DisplayMember = "Kmk_mei"
            ' DisplayMember and ValueMember are set before DataSource so the bound list shows
            ' Kmk_mei and yields Kmk_main_cd from the first binding.
            CmbKmkMainCd.ValueMember = "Kmk_main_cd"
            ' The combo's bound list is reused later: UpdateTblKnjkmkList casts
            ' CmbKmkMainCd.DataSource back to List(Of T002_knjkmk) and merges its entries into the
            ' grid as heading rows, so this binding must happen before the grid is built.
            CmbKmkMainCd.DataSource = kmkjhResult.KmkMainCdList
            ' Picks the first main-account entry; an empty KmkMainCdList would throw here, and the
            ' generic Exception catch below would hand it to BRAExceptionHandler.
            CmbKmkMainCd.SelectedValue = kmkjhResult.KmkMainCdList(0).Kmk_main_cd

            '一覧作成
            UpdateTblKnjkmkList()

            '1件目選択
            TblKnjkmkList.Rows(0).Selected = True

            '選択行に応じたボタン制御
            Me.TblKnjkmkList_SelectionChanged(Nothing, Nothing)

            ' Row 0 was selected and the selection handler called directly, so the buttons match
            ' the first row even if no event fired; this step assumes the rebuilt list has at
            ' least one row.
            TblKnjkmkList.Focus()

        Catch e2 As BRASystemException
            'エラーハンドラクラスに処理を依頼
            BRAExceptionHandler.Execute(Me, e2)
        Catch e3 As Exception
            'ログ出力（スタックトレースも出力する）
            _logger.WriteErrorLog(strMethodName, e3, "ZZM499E", Nothing)
            'エラーハンドラクラスに処理を依頼
            BRAExceptionHandler.Execute(Me, e3)
        Finally
            'コントロールの使用を可能とする
            Me.Enabled = True

            'カーソルを戻す
            Me.Cursor = Cursors.Default

            'メソッド終了ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    '''-----------------------------------------------------------------------
    ''' <summary>
    '''     科目メイン検索コンボボックスValueChanged処理を行います。</summary>
    '''
    ''' <param name="sender">
    '''     イベントを発生させたコントロール</param>
    ''' <param name="e">
    '''     イベントデータを格納しているクラス</param>
    '''-----------------------------------------------------------------------
    Private Sub CmbKmkMainCd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbKmkMainCd.SelectedIndexChanged

        'メソッド名を取得
        Dim strMethodName As String = MethodBase.GetCurrentMethod().Name

        ' Scrolls the grid to the heading row of the main account chosen in the combo.
        ' TblKnjkmkList_SelectionChanged detaches this handler while it syncs the combo to a
        ' clicked row, so that programmatic change does not start this search.
        Try
            'メソッド開始ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            '科目メイン
            Dim strKmkCd As String = CmbKmkMainCd.SelectedValue.ToString()

            '該当行を検索、選択、そしてフォーカスを設定
            For i = 0 To TblKnjkmkList.Rows.Count - 1

                ' Every row's Tag is the MultiRowTagInfo assigned in UpdateTblKnjkmkList, so the
                ' cast holds for all rows built there.
                Dim stinf As MultiRowTagInfo = DirectCast(TblKnjkmkList.Rows(i).Tag,  _
                Cylelix.BRA.Nichijou.Common.MultiRowTagInfo)

                ' The match needs both the chosen main code and a Kmk_cd of three spaces, so
                ' account and sub-account rows of that main code are skipped and only its heading
                ' row qualifies.
                If String.Equals(stinf.CurrentKmk.Kmk_main_cd, strKmkCd) = True AndAlso _
                   String.Equals(stinf.CurrentKmk.Kmk_cd, "   ") = True Then

                    '一致する場合該当行を選択
                    TblKnjkmkList.Rows(i).Selected = True

                    '選択行を一覧の先頭まで移動
                    TblKnjkmkList.FirstDisplayedCellPosition = _
                    New CellPosition(i, 0)

                    ' Only the first matching row is used; if none matches, the selection and
                    ' scroll position stay as they were.
                    Exit For

                End If
            Next

            '使用可能セルへフォーカスを設定
            TblKnjkmkList.Focus()

        Catch ex As Exception
            'ログ出力（スタックトレースも出力する）
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            'エラーハンドラクラスに処理を依頼
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'メソッド終了ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    '''-----------------------------------------------------------------------
    ''' <summary>
    '''     閉じるボタン押下時の処理を行います。</summary>
    '''
    ''' <param name="sender">
    '''     イベントを発生させたコントロール</param>
    ''' <param name="e">
    '''     イベントデータを格納しているクラス</param>
    '''-----------------------------------------------------------------------
    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click


        'メソッド名を取得
        Dim strMethodName As String = MethodBase.GetCurrentMethod().Name
        ' Clears the list-related session keys this screen set, then stores a freshly searched
        ' account list under NCJ.IF_KnjkmkTbl before closing. NCJ.IF_KhnjhTbl is left in place
        ' because it is read just below.
        Try
            'メソッド開始ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            'セッション解放
            '科目一覧
            BRASession.RemoveAttribute("NCJ.IF_AB01KnjkmkTbl")

            '補助科目一覧を削除
            BRASession.RemoveAttribute("NCJ.IF_HjknjkmkTbl")

            '既使用科目コードリストを削除
            BRASession.RemoveAttribute("NCJ.IF_SkjfkKmkCdList")

            '必須科目コードリストを削除
            BRASession.RemoveAttribute("NCN.IF_HisuKmkCdList")

            '実用空行コードリストを削除
            BRASession.RemoveAttribute("NCJ.IF_EmptyKnjkmkCdList")

            '科目種別一覧を削除
            BRASession.RemoveAttribute("NCJ.IF_KmkSubCdList")

            '共通科目表示一覧を削除
            BRASession.RemoveAttribute("NCJ.IF_BCBG_TitleKmkCd")

            ' The base-info record cached at load supplies the division code and flags that select
            ' which accounts SearchKnjkmkList returns.
            Dim commFlayer As New NichijouCommonFLayer

            '科目マスタ取得
            Dim T000_khnjh As T000_khnjh = _
                DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            ' Called with Gysh_kbn, three flags from T000_khnjh and the screen id "AB01"; the
            ' result goes under NCJ.IF_KnjkmkTbl, a key separate from NCJ.IF_AB01KnjkmkTbl, which
            ' is used only inside this screen.
            Dim T002_knjkmkList As List(Of T002_knjkmk) = _
                commFlayer.SearchKnjkmkList(T000_khnjh.Gysh_kbn, _
                                            T000_khnjh.Fdsnchntikng_flg, _
                                            T000_khnjh.Nogykng_flg, _
                                            T000_khnjh.Szgenkaksn_flg, _
                                            "AB01")

            '科目一覧を格納する
            BRASession.SetAttribute("NCJ.IF_KnjkmkTbl", T002_knjkmkList)

            'フォームクローズ
            Me.Close()

        Catch ex As Exception
            'ログ出力（スタックトレースも出力する）
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            'エラーハンドラクラスに処理を依頼
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'メソッド終了ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    '''-----------------------------------------------------------------------
    ''' <summary>
    '''     科目作成ボタン押下時の処理を行います。</summary>
    '''
    ''' <param name="sender">
    '''     イベントを発生させたコントロール</param>
    ''' <param name="e">
    '''     イベントデータを格納しているクラス</param>
    '''-----------------------------------------------------------------------
    Private Sub BtnKmkSakusei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKmkSakusei.Click

        'メソッド名を取得
        Dim strMethodName As String = MethodBase.GetCurrentMethod().Name
        ' Opens AB02 in mode "1" (NCJ.IF_ShoriKbn), passing the selected row through
        ' NCJ.IF_AB01SelectedKmk, and refreshes the grid only if AB02 leaves "1" in
        ' NCJ.IF_CloseKbn.
        Try
            'メソッド開始ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            ' With nothing selected there is no row to pass on, so the dialog is not opened.
            If TblKnjkmkList.SelectedRows.Count = 0 Then
                ' Exit Sub inside Try still runs the Finally block and writes the end log.
                Exit Sub
            End If

            '選択行のタグから情報取得
            Dim multiInfo = DirectCast(TblKnjkmkList.SelectedRows(0).Tag, MultiRowTagInfo)
            ' The T002_knjkmk object held by the row's tag is placed in the session as is; this
            ' method makes no copy of it.
            Dim currentKmk As T002_knjkmk = multiInfo.CurrentKmk

            'セッション追加
            BRASession.SetAttribute("NCJ.IF_AB01SelectedKmk", currentKmk)

            '処理区分
            'セッション追加
            BRASession.SetAttribute("NCJ.IF_ShoriKbn", "1")

            'AB02画面表示
            Dim AB02Form As AB02Form = New AB02Form(_available税区分CodeCollection)
            ' ShowDialog blocks until AB02 closes, so NCJ.IF_CloseKbn is read only after the
            ' dialog has finished.
            AB02Form.ShowDialog()
            ' Disposed right away because a form shown with ShowDialog is not disposed
            ' automatically when it closes.
            AB02Form.Dispose()

            'クローズ区分
            Dim strCloseKbn As String = DirectCast(BRASession.GetAttribute("NCJ.IF_CloseKbn"), String)

            '登録の場合
            If String.Equals(strCloseKbn, "1") Then
                '画面更新
                UpdateForm()
            End If

            '選択科目
            BRASession.RemoveAttribute("NCJ.IF_AB01SelectedKmk")

            '処理区分
            BRASession.RemoveAttribute("NCJ.IF_ShoriKbn")

            'クローズ区分
            BRASession.RemoveAttribute("NCJ.IF_CloseKbn")

        Catch ex As Exception
            'ログ出力（スタックトレースも出力する）
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            'エラーハンドラクラスに処理を依頼
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'メソッド終了ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    '''-----------------------------------------------------------------------
    ''' <summary>
    '''     科目＋補助科目作成ボタン押下時の処理を行います。</summary>
    '''
    ''' <param name="sender">
    '''     イベントを発生させたコントロール</param>
    ''' <param name="e">
    '''     イベントデータを格納しているクラス</param>
    '''-----------------------------------------------------------------------
    Private Sub BtnHjkmkSakusei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHjkmkSakusei.Click

        'メソッド名を取得
        Dim strMethodName As String = MethodBase.GetCurrentMethod().Name
        ' Same flow as BtnKmkSakusei_Click, but it opens AB03, the dialog that BtnHenko_Click also
        ' uses for sub-account rows, again in mode "1" with the selected row in
        ' NCJ.IF_AB01SelectedKmk.
        Try
            'メソッド開始ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            ' With no selected row there is nothing to hand to AB03; the Finally block still logs
            ' the end.
            If TblKnjkmkList.SelectedRows.Count = 0 Then
                Exit Sub
            End If

            '選択行のタグから情報取得
            Dim multiInfo = DirectCast(TblKnjkmkList.SelectedRows(0).Tag, MultiRowTagInfo)
            Dim currentKmk As T002_knjkmk = multiInfo.CurrentKmk

            'セッション追加
            BRASession.SetAttribute("NCJ.IF_AB01SelectedKmk", currentKmk)

            '処理区分
            'セッション追加
            BRASession.SetAttribute("NCJ.IF_ShoriKbn", "1")

            'AB03画面表示
            Dim AB03Form As AB03Form = New AB03Form(_available税区分CodeCollection)
            ' AB03 receives the same tax-code collection as AB02, so both dialogs work from the
            ' list built at load.
            AB03Form.ShowDialog()
            ' Disposed after ShowDialog returns, as with AB02.
            AB03Form.Dispose()

            'クローズ区分
            Dim strCloseKbn As String = DirectCast(BRASession.GetAttribute("NCJ.IF_CloseKbn"), String)

            '登録の場合
            If String.Equals(strCloseKbn, "1") Then
                '画面更新
                UpdateForm()
            End If

            '選択科目
            BRASession.RemoveAttribute("NCJ.IF_AB01SelectedKmk")

            '処理区分
            BRASession.RemoveAttribute("NCJ.IF_ShoriKbn")

            'クローズ区分
            BRASession.RemoveAttribute("NCJ.IF_CloseKbn")

        Catch ex As Exception
            'ログ出力（スタックトレースも出力する）
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            'エラーハンドラクラスに処理を依頼
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'メソッド終了ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    '''-----------------------------------------------------------------------
    ''' <summary>
    '''     削除ボタン押下時の処理を行います。</summary>
    '''
    ''' <param name="sender">
    '''     イベントを発生させたコントロール</param>
    ''' <param name="e">
    '''     イベントデータを格納しているクラス</param>
    '''-----------------------------------------------------------------------
    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click


        'メソッド名を取得
        Dim strMethodName As String = MethodBase.GetCurrentMethod().Name
        ' Deletes the selected row after confirmation and selects whatever row holds the same
        ' index after the rebuild.
        Try
            'メソッド開始ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            '削除確認メッセージ
            Dim msgdia As DialogResult = _
            BRAMsgBox.Show(Me, "ABM000I")

            ' The confirmation comes first, before the selection is checked; any answer other than
            ' Yes ends the handler.
            If msgdia = Windows.Forms.DialogResult.Yes Then
                '処理を続行

            Else
                'メソッドを抜ける
                Exit Sub

            End If

            ' Checked after the dialog so that SelectedRows(0) below cannot fail.
            If TblKnjkmkList.SelectedRows.Count = 0 Then
                Exit Sub
            End If

            '選択行のタグから情報取得
            Dim multiInfo = DirectCast(TblKnjkmkList.SelectedRows(0).Tag, MultiRowTagInfo)
            Dim currentKmk As T002_knjkmk = multiInfo.CurrentKmk

            '削除可能チェック
            Dim isDeletable As Boolean = CheckOnBtnDeleteClick()

            ' CheckOnBtnDeleteClick shows its own error message when it refuses, so this branch
            ' only leaves the method.
            If isDeletable = True Then

            Else
                'メソッドを抜ける
                Exit Sub

            End If


            '一覧を取得
            Dim T002_knjkmkList As List(Of T002_knjkmk) = _
                DirectCast(BRASession.GetAttribute("NCJ.IF_AB01KnjkmkTbl"), List(Of T002_knjkmk))

            ' Filled inside the inner Try only after DeleteKmk succeeds; UpdateForm rebuilds every
            ' row, so the old selection is lost and this index is what restores it.
            Dim RowIndex As Integer '削除時の削除項目の行Index

            ' Only BRAApplicationException from the flayer is caught here; as at load it closes
            ' the screen. Other exceptions reach the outer handlers.
            Try
                'フラット登録を行う
                Dim ab01Layer As New Flayer.AB01FLayer

                '科目削除
                ab01Layer.DeleteKmk(currentKmk)

                RowIndex = TblKnjkmkList.SelectedRows(0).Index

            Catch e1 As BRAApplicationException
                'フォームクローズ
                BRAMsgBox.Show(Me, e1.MessageID, e1.GetMessageArgs)
                ' The form is closed and the handler returns; the outer Finally still writes the
                ' end log.
                Me.Close()
                Return
            End Try

            '画面更新
            UpdateForm()

            ' After the rebuild, RowIndex names whatever row now has the old position. If the
            ' deleted row was last, e.g. index 19 and now only 19 rows, 18 >= 19 is false and
            ' UpdateForm's own selection stays.
            If TblKnjkmkList.Rows.Count - 1 >= RowIndex Then
                TblKnjkmkList.Rows(RowIndex).Selected = True

                ' Scrolls so the selected row appears six rows below the top: RowIndex 10 gives
                ' first displayed row 4, while RowIndex 3 gives -3, which falls to the else branch
                ' and row 0.
                If RowIndex - 6 > -1 Then
                    TblKnjkmkList.FirstDisplayedCellPosition = New CellPosition(RowIndex - 6, 0)
                Else
                    TblKnjkmkList.FirstDisplayedCellPosition = New CellPosition(0, 0)
                End If

            End If

          
        Catch ex As BRASystemException
            'エラーハンドラクラスに処理を依頼
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            'ログ出力（スタックトレースも出力する）
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            'エラーハンドラクラスに処理を依頼
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'メソッド終了ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    '''-----------------------------------------------------------------------
    ''' <summary>
    '''     印刷ボタン押下時の処理を行います。</summary>
    '''
    ''' <param name="sender">
    '''     イベントを発生させたコントロール</param>
    ''' <param name="e">
    '''     イベントデータを格納しているクラス</param>
    '''-----------------------------------------------------------------------
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click

        'メソッド名を取得
        Dim strMethodName As String = MethodBase.GetCurrentMethod().Name
        ' Prints or previews the account list. The page count is computed here and passed to FF01
        ' through the session; FF01's choices come back in NCJ.IF_FF01_CloseKbn and the
        ' NCJ.IF_Print* keys, which are read only when print or preview was chosen.
        Try
            'メソッド開始ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            '基本情報を取得
            Dim T000_khnjh As T000_khnjh = _
                DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            '科目一覧を取得
            Dim T002_knjkmkList As List(Of T002_knjkmk) = _
                DirectCast(BRASession.GetAttribute("NCJ.IF_AB01KnjkmkTbl"), List(Of T002_knjkmk))

            '補助科目一覧を取得
            Dim HT002_knjkmkList As List(Of T002_knjkmk) = _
                DirectCast(BRASession.GetAttribute("NCJ.IF_HjknjkmkTbl"), List(Of T002_knjkmk))

            Dim ReportPages As Integer

            ' Ceiling division: with 85 rows and 40 rows per page, 85 Mod 40 = 5, so pages = 85 \
            ' 40 + 1 = 3; with 80 rows the remainder is 0 and pages = 2. The count is taken from
            ' the full account list, before setHjKmk filters it.
            If T002_knjkmkList.Count Mod NCJConst.NCJ_LAB01_RECORD_COUNT_PER_PAGE = 0 Then
                ReportPages = T002_knjkmkList.Count \ NCJConst.NCJ_LAB01_RECORD_COUNT_PER_PAGE
            Else
                ReportPages = T002_knjkmkList.Count \ NCJConst.NCJ_LAB01_RECORD_COUNT_PER_PAGE + 1
            End If

            '印刷ページが999を超える場合
            If ReportPages > 999 Then
                ' More than 999 pages is rejected with a message before FF01 is opened.
                BRAMsgBox.Show(Me, "AZM005E")
                Exit Sub
            End If

            'セッションにFF01で使用するための情報を設定
            BRASession.SetAttribute("NCJ.IF_FF01SenimotoGamen", "AB01")
            BRASession.SetAttribute("NCJ.IF_ReportPages", ReportPages)

            'FF01画面表示
            Dim FF01Form As New FF01Form
            ' Modal; when it returns, the close code and print settings are in the session.
            FF01Form.ShowDialog()
            FF01Form.Dispose()

            '印刷設定

            'プレビュー・印刷を行っていた場合
            Dim print_CLs As String = BRASession.GetAttribute("NCJ.IF_FF01_CloseKbn").ToString
            ' "4" means print and "3" means preview, as the branch at the end shows; any other
            ' value skips building the report and only clears the session keys.
            If String.Equals(print_CLs, "4") = True _
            OrElse String.Equals(print_CLs, "3") = True Then

                'プリンタ設定取得
                Dim ps As System.Drawing.Printing.PrinterSettings = _
                               BRASession.GetAttribute("NCJ.IF_Printer")

                '--------------------------------------------------
                '選択プリンタが無効の場合はエラーとする
                '--------------------------------------------------
                If ps.IsValid = False Then
                    ' An invalid printer aborts with a message before any report object is built.
                    BRAMsgBox.Show(Me, "ZZM002E")
                    Exit Sub
                End If

                ' Range "1" means all pages; otherwise the start and end pages below are used.
                ' These typed assignments from GetAttribute's Object results rely on VB's implicit
                ' late-bound conversion.
                Dim range As String = BRASession.GetAttribute("NCJ.IF_PrintHani").ToString
                Dim pStart As Integer = BRASession.GetAttribute("NCJ.IF_PrintPageStart")
                Dim pEnd As Integer = BRASession.GetAttribute("NCJ.IF_PrintPageEnd")
                ' The three flags decide whether the date, owner name and member number appear in
                ' the page header; the date text is used only when dateFlg is True.
                Dim dateFlg As Boolean = BRASession.GetAttribute("NCJ.IF_PrintDateFlg")
                Dim dateString As String = BRASession.GetAttribute("NCJ.IF_PrintDateString").ToString
                Dim jigyoMeiFlg As Boolean = BRASession.GetAttribute("NCJ.IF_PrintJgynusiMeiFlg")
                Dim kainNoFlg As Boolean = BRASession.GetAttribute("NCJ.IF_PrintKainNoFlg")

                '帳票オブジェクト生成
                Dim report As New PrintCommon

                ' The report class is chosen by the same two flags that switched the grid template
                ' at load.
                report.GamenId = "AB01"

                '財務諸表作成機能のいずれかが有効の場合
                If (T000_khnjh.Tndshhiz_flg = True) _
                OrElse (T000_khnjh.Jndshhiz_flg = True) Then

                    '貸借対照表内訳一覧表
                    report.ReportDoc = New LAB01Report_01()

                Else
                    '科目一覧表
                    report.ReportDoc = New LAB01Report()

                End If

                ' Header fields are keyed by the report's text box names, and each of the four
                ' keys is added on every path, with an empty string when the box is unchecked or
                ' the value is null.
                Dim headerData As New Collections.Specialized.StringDictionary

                '処理日付フラグを判定、「レ」が選択されている場合
                If dateFlg = True Then
                    headerData.Add("TxtPrintDate", dateString)
                Else
                    headerData.Add("TxtPrintDate", String.Empty)
                End If

                '事業主情報事業主名印刷チェック
                If jigyoMeiFlg = True Then
                    '科目一覧.事業主氏名がNullの場合、ブランク
                    If T000_khnjh.Jgynusi_mei Is Nothing Then
                        headerData.Add("TxtJgynusiMei", String.Empty)
                    Else
                        headerData.Add("TxtJgynusiMei", T000_khnjh.Jgynusi_mei)
                    End If
                Else
                    headerData.Add("TxtJgynusiMei", String.Empty)
                End If

                '科目一覧.事業所名
                If T000_khnjh.Jgysho_mei Is Nothing Then
                    ' The office name has no checkbox of its own and is printed whenever it is
                    ' set.
                    headerData.Add("TxtJgyshoMei", String.Empty)
                Else
                    headerData.Add("TxtJgyshoMei", T000_khnjh.Jgysho_mei)
                End If

                '事業主情報会員番号印刷チェック
                If kainNoFlg = True Then
                    '科目一覧.会員NO
                    headerData.Add("TxtKainNo", T000_khnjh.Kain_no)
                Else
                    headerData.Add("TxtKainNo", String.Empty)
                End If

                report.HeaderData = headerData

                '補助科目を科目の下に設定する
                Dim convKmList As List(Of T002_knjkmk) = setHjKmk(T002_knjkmkList, HT002_knjkmkList)

                ' setHjKmk has already dropped rows without a matching sub-account-table entry and
                ' ordered the rest by Kmk_cd and Hj_kmk_cd; one LAB01Data is built per remaining
                ' row, in that order.
                Dim meisaiData As New List(Of LAB01Data)()

                For i As Integer = 0 To convKmList.Count - 1

                    Dim data As New LAB01Data()

                    '項目セット
                    '科目コード
                    data.KmkCd = convKmList(i).Kmk_cd
                    '補助科目コード
                    data.HjkmkCd = convKmList(i).Hj_kmk_cd

                    '科目名
                    If convKmList(i).Kmk_mei Is Nothing Then
                        ' The three name fields are turned from Nothing into empty strings before
                        ' they reach the report; the code fields are copied as they are.
                        data.KmkMei = String.Empty
                    Else
                        data.KmkMei = convKmList(i).Kmk_mei
                    End If

                    '略称ローマ字
                    If convKmList(i).Kwd_roman_mei Is Nothing Then
                        data.KwdRomanMei = String.Empty
                    Else
                        data.KwdRomanMei = convKmList(i).Kwd_roman_mei
                    End If

                    '略称カナ
                    If convKmList(i).Kwd_kana_mei Is Nothing Then
                        data.KwdKanaMei = String.Empty
                    Else
                        data.KwdKanaMei = convKmList(i).Kwd_kana_mei
                    End If

                    '税区分
                    '税区分がNULLの場合、ブランク
                    If convKmList(i).Shhz_kbn.HasValue = False Then
                        ' A null tax class prints blank; otherwise ZeikubunCode.Create turns the
                        ' stored code into an object whose DisplayFullName is printed.
                        data.ZeiKubun = String.Empty
                    Else
                        Dim zeiCode As ZeikubunCode = ZeikubunCode.Create(convKmList(i).Shhz_kbn)
                        data.ZeiKubun = zeiCode.DisplayFullName
                    End If

                    meisaiData.Add(data)
                Next

                report.MeisaiData = meisaiData

                'プリンタセット
                report.Printer = ps

                '内部変数セット
                '全てページの場合は何も設定しない
                If String.Equals(range, "1") Then
                    ' Zero for both start and end is what this screen passes when the whole range,
                    ' "1", was chosen.
                    report.StartPage = 0
                    report.EndPage = 0
                Else
                    report.StartPage = pStart
                    report.EndPage = pEnd
                End If

                If String.Equals(print_CLs, "4") Then '印刷
                    ' Print sends the report to the PrinterSettings taken from the session;
                    ' preview opens it on screen instead.
                    report.Print()
                Else 'プレビュー
                    report.Preview()
                End If

            End If

            'セッション解放
            '帳票用
            BRASession.RemoveAttribute("NCJ.IF_FF01SenimotoGamen")
            ' The page-count and all NCJ.IF_Print* keys are removed on this path whether or not
            ' print or preview ran.
            BRASession.RemoveAttribute("NCJ.IF_ReportPages")

            'クローズ区分
            BRASession.RemoveAttribute("NCJ.IF_FF01_CloseKbn")

            '印刷用
            BRASession.RemoveAttribute("NCJ.IF_Printer")
            BRASession.RemoveAttribute("NCJ.IF_PrintHani")
            BRASession.RemoveAttribute("NCJ.IF_PrintPageStart")
            BRASession.RemoveAttribute("NCJ.IF_PrintPageEnd")
            BRASession.RemoveAttribute("NCJ.IF_PrintDateFlg")
            BRASession.RemoveAttribute("NCJ.IF_PrintDateString")
            BRASession.RemoveAttribute("NCJ.IF_PrintJgynusiMeiFlg")
            BRASession.RemoveAttribute("NCJ.IF_PrintKainNoFlg")

        Catch ex As Exception
            'ログ出力（スタックトレースも出力する）
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            'エラーハンドラクラスに処理を依頼
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'メソッド終了ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    '''-----------------------------------------------------------------------
    ''' <summary>
    '''     編集ボタン押下時の処理を行います。</summary>
    '''
    ''' <param name="sender">
    '''     イベントを発生させたコントロール</param>
    ''' <param name="e">
    '''     イベントデータを格納しているクラス</param>
    '''-----------------------------------------------------------------------
    Private Sub BtnHenko_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHenko.Click


        'メソッド名を取得
        Dim strMethodName As String = MethodBase.GetCurrentMethod().Name
        ' Edits the selected row. An account row (Hj_kmk_cd of three spaces) opens AB02 and a
        ' sub-account row opens AB03, both with NCJ.IF_ShoriKbn = "2"; the double-click handler
        ' also calls this method with Nothing arguments.
        Try
            'メソッド開始ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            'カーソルを砂時計にする
            Me.Cursor = Cursors.WaitCursor

            ' The cursor is reset here as well as in Finally, so the early exit leaves no wait
            ' cursor.
            If TblKnjkmkList.SelectedRows.Count = 0 Then
                'カーソルを元に戻す
                Me.Cursor = Cursors.Default

                Exit Sub
            End If

            '選択行のタグから情報取得
            Dim multiInfo = DirectCast(TblKnjkmkList.SelectedRows(0).Tag, MultiRowTagInfo)
            ' The tag's T002_knjkmk decides which dialog opens, by its Hj_kmk_cd.
            Dim currentKmk As T002_knjkmk = multiInfo.CurrentKmk

            'セッション追加
            BRASession.SetAttribute("NCJ.IF_AB01SelectedKmk", currentKmk)

            '処理区分
            'セッション追加
            BRASession.SetAttribute("NCJ.IF_ShoriKbn", "2")

            '科目の登録（修正）を行う
            '補助科目コードが"   "の場合、AB02画面を起動
            If String.Equals(currentKmk.Hj_kmk_cd, "   ") = True Then

                'AB02画面表示
                Dim AB02Form As AB02Form = New AB02Form(_available税区分CodeCollection)
                AB02Form.ShowDialog()
                ' Disposed after ShowDialog returns; NCJ.IF_CloseKbn is read below once either
                ' dialog has closed.
                AB02Form.Dispose()

            Else
                '補助科目コード<>"   "の場合、AB03画面を起動

                'AB03画面表示
                Dim AB03Form As AB03Form = New AB03Form(_available税区分CodeCollection)
                AB03Form.ShowDialog()
                AB03Form.Dispose()

            End If

            'クローズ区分
            Dim strCloseKbn As String = DirectCast(BRASession.GetAttribute("NCJ.IF_CloseKbn"), String)

            '登録の場合
            If String.Equals(strCloseKbn, "1") Then
                'クローズ区分=1のときだけ一覧を更新する
                UpdateForm()
            End If

            '選択科目
            BRASession.RemoveAttribute("NCJ.IF_AB01SelectedKmk")

            '処理区分
            BRASession.RemoveAttribute("NCJ.IF_ShoriKbn")

            'クローズ区分
            BRASession.RemoveAttribute("NCJ.IF_CloseKbn")

        Catch ex As Exception
            'ログ出力（スタックトレースも出力する）
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            'エラーハンドラクラスに処理を依頼
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'カーソルを戻す
            Me.Cursor = Cursors.Default
            'メソッド終了ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub


    '''-----------------------------------------------------------------------
    ''' <summary>
    '''     科目一覧コンテキストクリック時の処理を行います。</summary>
    '''
    ''' <param name="sender">
    '''     イベントを発生させたコントロール</param>
    ''' <param name="e">
    '''     イベントデータを格納しているクラス</param>
    '''-----------------------------------------------------------------------
    Private Sub TblKnjkmkList_CellContentClick(ByVal sender As Object, ByVal e As MultiRow.CellEventArgs) Handles TblKnjkmkList.CellContentClick

        'メソッド名を取得
        Dim strMethodName As String = MethodBase.GetCurrentMethod().Name
        ' Handles the expand and collapse icons. UpdateTblKnjkmkList orders rows by main code,
        ' account code and sub-account code, and the loops below rely on a group's members
        ' following its heading or account row in one run, stopping at the first row outside the
        ' group.
        Try
            'メソッド開始ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            ' Clicks outside a row's own cells are ignored.
            If e.Scope <> MultiRow.CellScope.Row Then
                Exit Sub
            End If

            ' The clicked row is selected first so SelectedRows(0) below refers to it, and the
            ' buttons follow the new selection through SelectionChanged.
            Me.TblKnjkmkList.Rows(e.RowIndex).Selected = True

            '選択行のタグから情報取得
            Dim multiInfo As MultiRowTagInfo = DirectCast(TblKnjkmkList.SelectedRows(0).Tag, MultiRowTagInfo)

            ' Heading rows (blank Kmk_cd) toggle only on the first icon column.
            If String.Equals(multiInfo.CurrentKmk.Kmk_cd, "   ") = True _
                AndAlso String.Equals(e.CellName, IMC_ICON1) = True Then
                'ルートアイコンクリック、科目マスタのシリーズのグループ化

                If multiInfo.RootIconState = 2 Then
                    'ルートアイコンが-の場合
                    multiInfo.RootIconState = 1

                    'ルートアイコンを"+"にする
                    TblKnjkmkList.SelectedRows(0).Cells(IMC_ICON1).Value = My.Resources.icnPlus

                    ' Collapsing hides every following row with the same Kmk_main_cd, accounts and
                    ' sub-accounts alike, and stops at the first row of another main code; the
                    ' account rows keep their own RootIconState.
                    For i As Integer = e.RowIndex + 1 To TblKnjkmkList.RowCount - 1

                        Dim multiInfo2 As MultiRowTagInfo = DirectCast(TblKnjkmkList.Rows(i).Tag,  _
                        Cylelix.BRA.Nichijou.Common.MultiRowTagInfo)
                        Dim tJkmk As T002_knjkmk = multiInfo2.CurrentKmk

                        If String.Equals(tJkmk.Kmk_main_cd, multiInfo.CurrentKmk.Kmk_main_cd) = False Then
                            Exit For
                        End If

                        '配下の行を非表示にする
                        TblKnjkmkList.Rows(i).Visible = False

                    Next

                ElseIf multiInfo.RootIconState = 1 Then
                    'ルートアイコンが+の場合
                    multiInfo.RootIconState = 2

                    'ルートアイコンを"-"にする
                    TblKnjkmkList.SelectedRows(0).Cells(IMC_ICON1).Value = My.Resources.icnMinus

                    ' Expanding shows every row of the main code again, including sub-accounts
                    ' under accounts that had been collapsed.
                    For i As Integer = e.RowIndex + 1 To TblKnjkmkList.RowCount - 1

                        Dim info As MultiRowTagInfo = DirectCast(TblKnjkmkList.Rows(i).Tag, _
                        Common.MultiRowTagInfo)

                        Dim jkmk As T002_knjkmk = info.CurrentKmk

                        If String.Equals(jkmk.Kmk_main_cd, multiInfo.CurrentKmk.Kmk_main_cd) = False Then
                            Exit For
                        End If

                        '配下の行を表示する
                        TblKnjkmkList.Rows(i).Visible = True

                        ' An account collapsed earlier (state 1) is forced back to state 2 with a
                        ' minus icon, because its sub-accounts have just been made visible;
                        ' without this the plus icon would sit over visible rows.
                        If String.Equals(jkmk.Kmk_cd, "   ") = False _
                            AndAlso String.Equals(jkmk.Hj_kmk_cd, "   ") = True _
                                AndAlso info.RootIconState = 1 Then

                            info.RootIconState = 2

                            '科目行のアイコンを"-"にする
                            TblKnjkmkList.Rows(i).Cells(IMC_ICON2).Value = My.Resources.icnMinus

                        End If

                    Next

                End If

            End If

            ' Account rows (Kmk_cd set, Hj_kmk_cd blank) toggle on the second icon column. A row
            ' with state 0 has no sub-accounts and matches neither branch below, so the click
            ' changes nothing.
            If String.Equals(multiInfo.CurrentKmk.Kmk_cd, "   ") = False _
                AndAlso String.Equals(multiInfo.CurrentKmk.Hj_kmk_cd, "   ") = True _
                    AndAlso String.Equals(e.CellName, IMC_ICON2) = True Then
                '科目のグループ化

                If multiInfo.RootIconState = 2 Then
                    'ルートアイコンが-の場合
                    multiInfo.RootIconState = 1

                    'ルートアイコンを"+"にする
                    TblKnjkmkList.SelectedRows(0).Cells(IMC_ICON2).Value = My.Resources.icnPlus

                    ' Collapse hides only the sub-account rows directly below. The loop stops at
                    ' the first row with another main, sub or account code, or at a row whose
                    ' Hj_kmk_cd is blank.
                    For i As Integer = e.RowIndex + 1 To TblKnjkmkList.RowCount - 1

                        Dim lkmk As T002_knjkmk = DirectCast(TblKnjkmkList.Rows(i).Tag,  _
                         Cylelix.BRA.Nichijou.Common.MultiRowTagInfo).CurrentKmk

                        If String.Equals(lkmk.Kmk_main_cd, multiInfo.CurrentKmk.Kmk_main_cd) = True AndAlso _
                           String.Equals(lkmk.Kmk_sub_cd, multiInfo.CurrentKmk.Kmk_sub_cd) = True AndAlso _
                            String.Equals(lkmk.Kmk_cd, multiInfo.CurrentKmk.Kmk_cd) = True Then

                            '補助科目以外の行に達した場合は終了する
                            If String.Equals(lkmk.Hj_kmk_cd, "   ") = True Then
                                Exit For
                            End If

                            TblKnjkmkList.Rows(i).Visible = False  '行の非表示

                        Else
                            Exit For
                        End If

                    Next

                ElseIf multiInfo.RootIconState = 1 Then
                    multiInfo.RootIconState = 2

                    'ルートアイコンを"-"にする
                    TblKnjkmkList.SelectedRows(0).Cells(IMC_ICON2).Value = My.Resources.icnMinus

                    ' Expand shows the same run of rows that collapse hid, with the same stop
                    ' conditions.
                    For i As Integer = e.RowIndex + 1 To TblKnjkmkList.RowCount - 1

                        Dim lkmk As T002_knjkmk = DirectCast(TblKnjkmkList.Rows(i).Tag,  _
                         Cylelix.BRA.Nichijou.Common.MultiRowTagInfo).CurrentKmk

                        If String.Equals(lkmk.Kmk_main_cd, multiInfo.CurrentKmk.Kmk_main_cd) = True AndAlso _
                           String.Equals(lkmk.Kmk_sub_cd, multiInfo.CurrentKmk.Kmk_sub_cd) = True AndAlso _
                            String.Equals(lkmk.Kmk_cd, multiInfo.CurrentKmk.Kmk_cd) = True Then

                            '補助科目以外の行に達した場合は終了する
                            If String.Equals(lkmk.Hj_kmk_cd, "   ") = True Then
                                Exit For
                            End If
                            TblKnjkmkList.Rows(i).Visible = True '非表示の解除
                        Else
                            Exit For
                        End If

                    Next

                End If

            End If

          
        Catch ex As Exception
            'ログ出力（スタックトレースも出力する）
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            'エラーハンドラクラスに処理を依頼
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'メソッド終了ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    '''-----------------------------------------------------------------------
    ''' <summary>
    '''     科目一覧ダブルクリック時の処理を行います。</summary>
    '''
    ''' <param name="sender">
    '''     イベントを発生させたコントロール</param>
    ''' <param name="e">
    '''     イベントデータを格納しているクラス</param>
    '''-----------------------------------------------------------------------
    Private Sub TblKnjkmkList_CellDoubleClick(ByVal sender As Object, ByVal e As MultiRow.CellEventArgs) Handles TblKnjkmkList.CellDoubleClick

        'メソッド名を取得
        Dim strMethodName As String = MethodBase.GetCurrentMethod().Name
        ' A double-click either toggles a group, like the icon click, or opens the editor through
        ' BtnHenko_Click. Heading rows react only on the first icon column.
        Try
            'メソッド開始ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            '行INDEXが0より小さい場合、ダブルクリックしたフィールドがタイトル行だと判断する
            If e.RowIndex < 0 Then
                ' Exit Try leaves the block and still runs Finally; a negative row index means the
                ' column header was clicked.
                Exit Try
            End If

            '選択行のタグから情報取得
            Dim multiInfo As MultiRowTagInfo = DirectCast(TblKnjkmkList.Rows(e.RowIndex).Tag, MultiRowTagInfo)

            '科目コードが"   "の場合
            If String.Equals(multiInfo.CurrentKmk.Kmk_cd, "   ") = True Then

                '選択カラムが１の場合
                If String.Equals(e.CellName, IMC_ICON1) = True Then
                    'クリックのロジックを実施
                    TblKnjkmkList_CellContentClick(TblKnjkmkList, e)
                End If

                '科目コードが"   "<>でかつ補助科目コードが"   "の場合
            ElseIf String.Equals(multiInfo.CurrentKmk.Kmk_cd, "   ") = False _
                AndAlso String.Equals(multiInfo.CurrentKmk.Hj_kmk_cd, "   ") = True Then

                '選択カラムが２の場合
                If String.Equals(e.CellName, IMC_ICON2) = True Then

                    'ルートアイコンが無い場合
                    If multiInfo.RootIconState = 0 Then

                        'グループ化できない（補助科目が存在しない）場合は
                        '「編集」ボタンを押されたとする
                        BtnHenko_Click(Nothing, Nothing)

                    Else
                        'クリックのロジックを実施
                        TblKnjkmkList_CellContentClick(TblKnjkmkList, e)
                    End If

                Else
                    ' Double-clicking any other cell of an account row opens the editor.
                    BtnHenko_Click(Nothing, Nothing)
                End If


                '科目コードが"   "<>かつ補助科目コード"   "でない場合
            Else
                ' Sub-account rows always open the editor on a double-click.
                BtnHenko_Click(Nothing, Nothing)
            End If

        Catch ex As Exception
            'ログ出力（スタックトレースも出力する）
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            'エラーハンドラクラスに処理を依頼
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'メソッド終了ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    '''-----------------------------------------------------------------------
    ''' <summary>
    '''     科目一覧セルフォーカス設定時の処理を行います。</summary>
    '''
    ''' <param name="sender">
    '''     イベントを発生させたコントロール</param>
    ''' <param name="e">
    '''     イベントデータを格納しているクラス</param>
    '''-----------------------------------------------------------------------
    Private Sub TblKnjkmkList_CellEnter(ByVal sender As System.Object, ByVal e As MultiRow.CellEventArgs) Handles TblKnjkmkList.CellEnter

        'カレント行にスタイル適用
        TblKnjkmkList.CurrentRow.DefaultCellStyle = _
                New MultiRow.NamedCellStyle("RowsDefaultCellSelectedStyle1")

        '略称ローマ字≠空　AND　補助科目欄にチェックがない場合　→　アイコンセルのバックカラーを選択色に設定
        If (TblKnjkmkList.CurrentRow.Cells(LBC_KWD_ROMAN_MEI).Value IsNot String.Empty) AndAlso _
        (TblKnjkmkList.CurrentRow.Cells(LBC_HJ_KBN).Value Is "") Then
            ' The selection colour goes on the four icon cells only for rows that
            ' UpdateTblKnjkmkList painted light grey; the test repeats the one used there, and
            ' TblKnjkmkList_CellLeave puts the grey back.
            TblKnjkmkList.CurrentRow.Cells(IMC_ICON1).Style.BackColor = Color.FromArgb(255, 230, 164)
            TblKnjkmkList.CurrentRow.Cells(IMC_ICON2).Style.BackColor = Color.FromArgb(255, 230, 164)
            TblKnjkmkList.CurrentRow.Cells(IMC_ICON3).Style.BackColor = Color.FromArgb(255, 230, 164)
            TblKnjkmkList.CurrentRow.Cells(IMC_ICON4).Style.BackColor = Color.FromArgb(255, 230, 164)
        End If

        'コンテキストメニューの設定
        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, True)

    End Sub

    '''-----------------------------------------------------------------------
    ''' <summary>
    '''     科目一覧セルフォーカス喪失時の処理を行います。</summary>
    '''
    ''' <param name="sender">
    '''     イベントを発生させたコントロール</param>
    ''' <param name="e">
    '''     イベントデータを格納しているクラス</param>
    '''-----------------------------------------------------------------------
    Private Sub TblKnjkmkList_CellLeave(ByVal sender As System.Object, ByVal e As MultiRow.CellEventArgs) Handles TblKnjkmkList.CellLeave

        'カレント行にスタイル適用
        TblKnjkmkList.CurrentRow.DefaultCellStyle = _
                New MultiRow.NamedCellStyle("RowsDefaultCellStyle2_White")

        '略称ローマ字≠空　AND　補助科目欄にチェックがない場合　→　アイコンセルのバックカラーをライトグレーに戻す
        If (TblKnjkmkList.CurrentRow.Cells(LBC_KWD_ROMAN_MEI).Value IsNot String.Empty) AndAlso _
        (TblKnjkmkList.CurrentRow.Cells(LBC_HJ_KBN).Value Is "") Then
            ' Restores the grey that UpdateTblKnjkmkList set on these rows, using the same test as
            ' CellEnter.
            TblKnjkmkList.CurrentRow.Cells(IMC_ICON1).Style.BackColor = Color.LightGray
            TblKnjkmkList.CurrentRow.Cells(IMC_ICON2).Style.BackColor = Color.LightGray
            TblKnjkmkList.CurrentRow.Cells(IMC_ICON3).Style.BackColor = Color.LightGray
            TblKnjkmkList.CurrentRow.Cells(IMC_ICON4).Style.BackColor = Color.LightGray
        End If

    End Sub

    '''-----------------------------------------------------------------------
    ''' <summary>
    '''     科目一覧選択変更時の処理を行います。</summary>
    '''
    ''' <param name="sender">
    '''     イベントを発生させたコントロール</param>
    ''' <param name="e">
    '''     イベントデータを格納しているクラス</param>
    '''-----------------------------------------------------------------------
    Private Sub TblKnjkmkList_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TblKnjkmkList.SelectionChanged

        'メソッド名を取得
        Dim strMethodName As String = MethodBase.GetCurrentMethod().Name
        ' Recomputes the button states for the selected row and keeps the main-account combo in
        ' step with it. Load and UpdateForm also call it directly with Nothing arguments.
        Try
            'メソッド開始ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            '選択行が無い場合は処理を抜ける
            If TblKnjkmkList.SelectedRows.Count = 0 Then
                ' Exit Sub still runs Finally; the buttons keep their previous states.
                Exit Sub
            End If

            '選択行のタグから情報取得
            Dim multiInfo As MultiRowTagInfo = DirectCast(TblKnjkmkList.SelectedRows(0).Tag, MultiRowTagInfo)
            ' A row without a tag leaves the buttons as they are.
            If multiInfo Is Nothing Then
                Exit Sub
            End If

            ' Sub-account creation is enabled only on account rows whose Hj_kmk_umu_kbn is not 3;
            ' heading and sub-account rows always disable it.
            Dim currentKmk As T002_knjkmk = multiInfo.CurrentKmk

            '既使用科目コード一覧を取得
            Dim SkjfkKmkCdList As List(Of T002_knjkmk) = _
                DirectCast(BRASession.GetAttribute("NCJ.IF_SkjfkKmkCdList"), List(Of T002_knjkmk))

            '科目一覧を取得
            Dim T002_knjkmkList As List(Of T002_knjkmk) = _
                DirectCast(BRASession.GetAttribute("NCJ.IF_AB01KnjkmkTbl"), List(Of T002_knjkmk))

            '科目選択時の制御
            If (Not String.Equals(currentKmk.Kmk_cd, "   ")) AndAlso _
              String.Equals(currentKmk.Hj_kmk_cd, "   ") Then


                '選択行.補助科目区分が「補助科目作成可」の場合、且つ補助科目コード="   "の場合、
                '補助科目作成ボタン押下可能とする

                If currentKmk.Hj_kmk_umu_kbn = 3 Then
                    '押下不能とする
                    BtnHjkmkSakusei.Enabled = False
                Else
                    '押下可能とする
                    BtnHjkmkSakusei.Enabled = True
                End If

            Else
                '選択行.補助科目区分が「補助科目作成可」以外の場合、
                '補助科目作成ボタン押下不能とする

                '押下不能とする
                BtnHjkmkSakusei.Enabled = False

            End If

            ' A further rule disables sub-account creation for the account whose code is stored
            ' under NCJ.IF_BCBG_TitleKmkCd when its Hj_kmk_umu_kbn is 2. TryCast yields Nothing
            ' when the key is absent, so the rule is then skipped.
            Dim TitleKmkCd As String = TryCast(BRASession.GetAttribute("NCJ.IF_BCBG_TitleKmkCd"), String)
            If TitleKmkCd IsNot Nothing AndAlso currentKmk.Kmk_cd.Equals(TitleKmkCd) Then
                '選択行がタイトル科目で補助科目区分が2の場合、
                '補助科目作成ボタン押下不能とする
                If currentKmk.Hj_kmk_umu_kbn = 2 Then
                    '押下不能とする
                    BtnHjkmkSakusei.Enabled = False
                End If
            End If

            'デルキー表示フラグ判定
            If _DelkeyDiplay = True Then
                '選択行.項目名が"    "の場合,削除ボタン押下不能とする
                If String.Equals(currentKmk.Kmk_cd, "   ") = True Then
                    ' Delete rules apply only in delete mode (_DelkeyDiplay); heading rows can
                    ' never be deleted.
                    BtnDelete.Enabled = False
                Else

                    ' A row whose four-part key (main, sub, account and sub-account code) appears
                    ' in NCJ.IF_SkjfkKmkCdList cannot be deleted; any other row can. Outside
                    ' delete mode none of this runs, and the button stays hidden and disabled as
                    ' UpdateTblKnjkmkList left it.
                    Dim kmklist As List(Of T002_knjkmk) = (From k In SkjfkKmkCdList _
                                                 Where k.Kmk_main_cd = currentKmk.Kmk_main_cd AndAlso _
                                                       k.Kmk_sub_cd = currentKmk.Kmk_sub_cd AndAlso _
                                                       k.Kmk_cd = currentKmk.Kmk_cd AndAlso _
                                                       k.Hj_kmk_cd = currentKmk.Hj_kmk_cd _
                                                 Select k).ToList

                    '選択行の科目コードが既使用科目コードリストの何れかと一致する場合、削除ボタン押下不能とする
                    If kmklist.Count = 0 Then
                        '既使用科目でない場合

                        '削除ボタン押下可能とする
                        BtnDelete.Enabled = True
                    Else
                        '押下不能とする
                        BtnDelete.Enabled = False
                    End If

                End If
            End If

            ' Heading rows cannot be edited; all other rows can.
            If String.Equals(currentKmk.Kmk_cd, "   ") = True Then
                '編集ボタン押下不能とする
                BtnHenko.Enabled = False
            Else
                '押下可能とする
                BtnHenko.Enabled = True
            End If

            ' Syncs the combo to the selected row's main code when they differ.
            If String.Equals(currentKmk.Kmk_main_cd, CmbKmkMainCd.SelectedValue.ToString()) = False Then

                ' The handler is detached while SelectedValue changes; otherwise
                ' CmbKmkMainCd_SelectedIndexChanged would move the selection to that main code's
                ' heading row and scroll it to the top, undoing the user's choice.
                RemoveHandler CmbKmkMainCd.SelectedIndexChanged, AddressOf CmbKmkMainCd_SelectedIndexChanged
                '科目メイン検索コンボボックスを選択行に合わせる
                CmbKmkMainCd.SelectedValue = currentKmk.Kmk_main_cd
                ' Reattached so that changes the user makes in the combo scroll the grid again.
                AddHandler CmbKmkMainCd.SelectedIndexChanged, AddressOf CmbKmkMainCd_SelectedIndexChanged

            End If

            'コンテキストメニューの設定
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, True)

        Catch e6 As Exception
            'ログ出力（スタックトレースも出力する）
            _logger.WriteErrorLog(strMethodName, e6, "ZZM499E", Nothing)
            'エラーハンドラクラスに処理を依頼
            BRAExceptionHandler.Execute(Me, e6)
        Finally
            'メソッド終了ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

#End Region

#Region "内部処理メソッド"

    '''-----------------------------------------------------------------------
    ''' <summary>
    '''     画面更新処理を行います。</summary>
    '''-----------------------------------------------------------------------
    Private Sub UpdateForm()


        'メソッド名を取得
        Dim strMethodName As String = MethodBase.GetCurrentMethod().Name
        ' Reloads everything after a save or delete, rebuilds the grid and restores the selection.
        ' NCJ.IF_FocusedKmk is read before the reload, used to find the row to select, and removed
        ' at the end; NCJ.IF_KhnjhTbl is not refreshed here.
        Try
            'メソッド開始ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            '基本情報
            Dim T000_khnjh As T000_khnjh = _
                DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            '修正元科目
            Dim T002_knjkmk As T002_knjkmk = _
                DirectCast(BRASession.GetAttribute("NCJ.IF_FocusedKmk"), T002_knjkmk)

            '科目検索結果
            Dim kmkjhResult As KmkjhList

            ' Same fatal handling as at load: on an application error the form closes and the
            ' method returns without rebuilding the grid.
            Try
                'フラット登録を行う
                Dim ab01Layer As New Flayer.AB01FLayer

                '科目検索
                kmkjhResult = ab01Layer.SearchKmkjhList()

            Catch e1 As BRAApplicationException
                'フォームクローズ
                BRAMsgBox.Show(Me, e1.MessageID, e1.GetMessageArgs)
                Me.Close()
                Return
            End Try

            '科目一覧をセッションに格納する
            BRASession.SetAttribute("NCJ.IF_AB01KnjkmkTbl", kmkjhResult.KnjkmkTbl)

            '補助科目一覧を格納する
            BRASession.SetAttribute("NCJ.IF_HjknjkmkTbl", kmkjhResult.HjKnjkmkTbl)

            '既使用科目コードリストをセッションに追加する
            BRASession.SetAttribute("NCJ.IF_SkjfkKmkCdList", kmkjhResult.SkjfkKmkCdList)

            '必須科目コードリストをセッションに追加する
            BRASession.SetAttribute("NCN.IF_HisuKmkCdList", kmkjhResult.HisuKmkCdList)

            '実用空行コードリストをセッションに追加する
            BRASession.SetAttribute("NCJ.IF_EmptyKnjkmkCdList", kmkjhResult.EmptyKnjkmkCdList)

            '科目種別一覧をセッションに追加する
            BRASession.SetAttribute("NCJ.IF_KmkSubCdList", kmkjhResult.KmkSubCdList)

            '一覧作成
            UpdateTblKnjkmkList()

            '該当行選択＆選択項目行先頭へ

            '修正元科目_nothing
            If T002_knjkmk Is Nothing Then
                ' With no focused account stored, the first row is selected.
                TblKnjkmkList.Rows(0).Selected = True
            Else
                '該当行を検索、選択
                For i = 0 To TblKnjkmkList.Rows.Count - 1

                    Dim stinf As MultiRowTagInfo = DirectCast(TblKnjkmkList.Rows(i).Tag,  _
                     Cylelix.BRA.Nichijou.Common.MultiRowTagInfo)
                    ' The tag set during the rebuild gives the row's key for comparison.
                    Dim cKmk As T002_knjkmk = stinf.CurrentKmk

                    ' All four key parts must match, so a sub-account row is found rather than the
                    ' account row above it.
                    If String.Equals(cKmk.Kmk_main_cd, T002_knjkmk.Kmk_main_cd) = True AndAlso _
                       String.Equals(cKmk.Kmk_sub_cd, T002_knjkmk.Kmk_sub_cd) = True AndAlso _
                       String.Equals(cKmk.Kmk_cd, T002_knjkmk.Kmk_cd) = True AndAlso _
                       String.Equals(cKmk.Hj_kmk_cd, T002_knjkmk.Hj_kmk_cd) = True Then
                        '一致する場合該当行を選択
                        TblKnjkmkList.Rows(i).Selected = True

                        ' Stops at the first match; if no row matches, this loop selects nothing.
                        Exit For

                    End If
                Next

            End If

            '選択行が表示されていない場合、先頭に表示されるように位置を移動する
            If TblKnjkmkList.SelectedRows(0).Displayed = False Then
                '選択行を一覧の先頭まで移動 (-10行)
                TblKnjkmkList.FirstDisplayedCellPosition = _
                New CellPosition(Math.Max(TblKnjkmkList.SelectedRows(0).Cells(0).RowIndex - 10, 0), 0)
            End If

            ' The step above scrolls an off-screen selected row to ten rows below the top, e.g.
            ' row 25 gives first row 15 and row 4 gives row 0; the button states are then
            ' recomputed for the restored selection.
            TblKnjkmkList_SelectionChanged(Nothing, Nothing)

            '修正元科目解放
            BRASession.RemoveAttribute("NCJ.IF_FocusedKmk")

        Catch e2 As BRASystemException
            'エラーハンドラクラスに処理を依頼
            BRAExceptionHandler.Execute(Me, e2)
        Catch e3 As Exception
            'ログ出力（スタックトレースも出力する）
            _logger.WriteErrorLog(strMethodName, e3, "ZZM499E", Nothing)
            'エラーハンドラクラスに処理を依頼
            BRAExceptionHandler.Execute(Me, e3)
        Finally
            'メソッド終了ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    '''-----------------------------------------------------------------------
    ''' <summary>
    '''     科目一覧を更新する処理を行います。</summary>
    '''-----------------------------------------------------------------------
    Private Sub UpdateTblKnjkmkList()

        'メソッド名を取得
        Dim strMethodName As String = MethodBase.GetCurrentMethod().Name
        ' Builds the grid from the session lists: account rows from NCJ.IF_AB01KnjkmkTbl plus
        ' heading rows from the combo's list, sorted by main code, account code and sub-account
        ' code. Each row gets a MultiRowTagInfo tag, icons for its level, a tax-class name and a
        ' check mark for the sub-account table.
        Try
            'メソッド開始ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            'コントロールを無効にする
            Me.Enabled = False

            '科目TBL
            Dim T002_knjkmkList As List(Of T002_knjkmk) = _
                DirectCast(BRASession.GetAttribute("NCJ.IF_AB01KnjkmkTbl"), List(Of T002_knjkmk))

            '補助科目TBL
            Dim hT002_knjkmkList As List(Of T002_knjkmk) = _
                DirectCast(BRASession.GetAttribute("NCJ.IF_HjknjkmkTbl"), List(Of T002_knjkmk))

            '科目リストと科目メインリストを結合
            Dim allKmkList As New List(Of T002_knjkmk)

            ' Account and sub-account rows come from the session list cached by Load or
            ' UpdateForm.
            allKmkList.AddRange(T002_knjkmkList)

            ' The combo entries are appended as heading rows, so CmbKmkMainCd.DataSource must be
            ' bound before the first call.
            allKmkList.AddRange(DirectCast(CmbKmkMainCd.DataSource, List(Of T002_knjkmk)))

            '科目メイン順でソート
            Dim kmkList As List(Of T002_knjkmk) = ( _
            From k In allKmkList _
            Order By k.Kmk_main_cd, k.Kmk_cd, k.Hj_kmk_cd _
            Select k _
            ).ToList

            'デルキー表示フラグ判定
            If _DelkeyDiplay = True Then
                '表示処理
                BtnDelete.Visible = True
                ' In delete mode the button starts enabled; TblKnjkmkList_SelectionChanged narrows
                ' this for each selected row.
                BtnDelete.Enabled = True

                'ボタンキャプション変更
                BtnClose.Caption = "メニューへ"

            Else
                '非表示処理
                BtnDelete.Visible = False
                ' Outside delete mode the button is both hidden and disabled, and SelectionChanged
                ' never changes it.
                BtnDelete.Enabled = False

                'ボタンキャプション変更
                BtnClose.Caption = "閉じる"

            End If

            ' Clearing and then setting RowCount creates one empty row per sorted entry, and row i
            ' is filled from kmkList(i).
            TblKnjkmkList.Rows.Clear()
            TblKnjkmkList.RowCount = kmkList.Count
            ' Layout is suspended only after the rows exist, and resumed after the loop.
            TblKnjkmkList.SuspendLayout()

            For i As Integer = 0 To TblKnjkmkList.RowCount - 1

                Dim gcRow As Row = TblKnjkmkList.Rows(i)

                '科目リスト(1件)
                Dim kmk As T002_knjkmk = kmkList(i)

                '選択行タグ情報
                Dim multiInfo As New MultiRowTagInfo
                '科目情報
                multiInfo.CurrentKmk = kmk
                '子フォルダ表示状態
                multiInfo.RootIconState = 0

                ' The tag carries the row's data for every other handler; RootIconState starts at
                ' 0 and is raised below for heading rows and for accounts with sub-accounts.
                gcRow.Tag = multiInfo

                '税区分を設定
                Dim zeikubun As ZeikubunCode = _
                    (From item As ZeikubunCode In _available税区分CodeCollection _
                    Where CByte(item.IDNumber) = kmk.Shhz_kbn).FirstOrDefault

                'IsNothing() 条件関数で NULL チェックを行う
                If Not IsNothing(zeikubun) Then
                    ' The tax entry is found by comparing each entry's IDNumber, converted to
                    ' Byte, with Shhz_kbn; when no entry matches, the cell is not set here.
                    gcRow.Cells(LBC_ZEIKUBUN).Value = zeikubun.DisplayFullName
                End If

                '制御対象外の場合は背景色を水色にする
                If kmk.Modifiable_zei_kbn_flg = False Then
                    ' Rows with Modifiable_zei_kbn_flg False get a light-blue tax cell; the grey
                    ' paint at the end of the loop can overwrite it.
                    gcRow.Cells(LBC_ZEIKUBUN).Style.BackColor = Color.LightBlue
                End If
                '科目コードが"   "の場合
                If String.Equals(kmk.Kmk_cd, "   ") = True Then

                    'アイコンの表示設定

                    multiInfo.RootIconState = 2

                    'ルートアイコンを"-"にする
                    gcRow.Cells(IMC_ICON1).Visible = True
                    ' Heading rows start expanded, with state 2 and a minus icon.
                    gcRow.Cells(IMC_ICON1).Value = My.Resources.icnMinus

                    '科目メインアイコンを設定する
                    gcRow.Cells(IMC_ICON2).Visible = True
                    gcRow.Cells(IMC_ICON2).Value = My.Resources.dbnr_subject_icon

                    '補助科目アイコンを空に設定する
                    gcRow.Cells(IMC_ICON3).Visible = True
                    gcRow.Cells(IMC_ICON3).Value = Nothing

                    '空行アイコンを非表示に設定する
                    gcRow.Cells(IMC_ICON4).Visible = False
                    gcRow.Cells(IMC_ICON4).Value = Nothing

                    '科目コードセルを表示に設定する
                    gcRow.Cells(LBC_LEFT).Visible = True

                    '補助科目コードセルを非表示に設定する
                    gcRow.Cells(LBC_RIGHT).Visible = False

                    '科目名＝空白の場合は空白、それ以外は【科目名】を設定する。
                    If kmk.Kmk_mei Is Nothing Then
                        gcRow.Cells(LBC_LEFT).Value = String.Empty
                    Else
                        ' A heading's name appears in brackets in the code column, e.g. a name X
                        ' shows as 【X】, and its separate name column stays empty.
                        gcRow.Cells(LBC_LEFT).Value = "【" + kmk.Kmk_mei + "】"
                    End If

                    '科目名等を空白に設定する
                    gcRow.Cells(LBC_KMK_MEI).Value = String.Empty
                    ' These are set to String.Empty, so the grey test at the end never matches a
                    ' heading row.
                    gcRow.Cells(LBC_KWD_ROMAN_MEI).Value = String.Empty
                    gcRow.Cells(LBC_KWD_KANA_MEI).Value = String.Empty
                    gcRow.Cells(LBC_HJ_KBN).Value = String.Empty

                ElseIf String.Equals(kmk.Kmk_cd, "   ") = False AndAlso _
                    String.Equals(kmk.Hj_kmk_cd, "   ") Then
                    '科目コード≠"   "AND補助科目コード="   "の時（科目行の場合）

                    '選択カラム、フォルダカラム表示に設定する
                    gcRow.Cells(IMC_ICON1).Visible = True
                    ' Account rows get no icon in the first column; their toggle lives in the
                    ' second.
                    gcRow.Cells(IMC_ICON1).Value = Nothing

                    '科目アイコンを設定する
                    '同じ科目の補助科目一覧を取得

                    Dim hT002_knjkmkSubList As List(Of T002_knjkmk) = ( _
                        From k In T002_knjkmkList Where _
                        k.Kmk_main_cd = kmk.Kmk_main_cd AndAlso _
                        k.Kmk_sub_cd = kmk.Kmk_sub_cd AndAlso _
                        k.Kmk_cd = kmk.Kmk_cd AndAlso _
                        k.Hj_kmk_cd <> "   " _
                        ).ToList

                    gcRow.Cells(IMC_ICON2).Visible = True
                    ' Sub-accounts are counted in the main account list (NCJ.IF_AB01KnjkmkTbl),
                    ' not in the sub-account table. With none, the row has no toggle icon and
                    ' state 0, so a click on it does nothing and a double-click edits instead.
                    If hT002_knjkmkSubList.Count = 0 Then
                        gcRow.Cells(IMC_ICON2).Value = Nothing
                        multiInfo.RootIconState = 0
                    Else
                        'アイコンを"－"に設定する
                        gcRow.Cells(IMC_ICON2).Value = My.Resources.icnMinus
                        multiInfo.RootIconState = 2
                    End If

                    '科目フォルダアイコンを設定する
                    gcRow.Cells(IMC_ICON3).Visible = True
                    ' The third column shows the folder icon that marks an account row.
                    gcRow.Cells(IMC_ICON3).Value = My.Resources.folder_icon

                    '空行アイコンを非表示に設定する
                    gcRow.Cells(IMC_ICON4).Visible = False
                    gcRow.Cells(IMC_ICON4).Value = Nothing

                    '科目コードセルを表示に設定する
                    gcRow.Cells(LBC_LEFT).Visible = True
                    ' Account rows show their code in the left column and hide the sub-account
                    ' code column.
                    gcRow.Cells(LBC_LEFT).Value = kmk.Kmk_cd

                    '補助科目コードセルを非表示に設定する
                    gcRow.Cells(LBC_RIGHT).Visible = False

                    '科目名
                    If kmk.Kmk_mei Is Nothing Then
                        gcRow.Cells(LBC_KMK_MEI).Value = String.Empty
                    Else
                        gcRow.Cells(LBC_KMK_MEI).Value = kmk.Kmk_mei
                    End If

                    '略称（ローマ字）
                    If kmk.Kwd_roman_mei Is Nothing Then
                        gcRow.Cells(LBC_KWD_ROMAN_MEI).Value = String.Empty
                    Else
                        gcRow.Cells(LBC_KWD_ROMAN_MEI).Value = kmk.Kwd_roman_mei
                    End If

                    '略称（カタカナ）
                    If kmk.Kwd_kana_mei Is Nothing Then
                        gcRow.Cells(LBC_KWD_KANA_MEI).Value = String.Empty
                    Else
                        gcRow.Cells(LBC_KWD_KANA_MEI).Value = kmk.Kwd_kana_mei
                    End If

                    ' The check mark shows whether the account itself is in the sub-account table,
                    ' as judged by T002KnjkmkComparer.
                    Dim disableRow As Boolean = hT002_knjkmkList.Contains(kmk, New T002KnjkmkComparer())

                    If disableRow = True Then
                        gcRow.Cells(LBC_HJ_KBN).Value = "レ"
                    Else
                        gcRow.Cells(LBC_HJ_KBN).Value = ""
                    End If

                    '補助科目区分が１の場合は税区分を空白にする
                    If kmk.Hj_kmk_umu_kbn = 1 Then
                        ' Accounts with Hj_kmk_umu_kbn 1 show no tax class even if one was found
                        ' above.
                        gcRow.Cells(LBC_ZEIKUBUN).Value = ""
                    End If

                Else
                    '補助科目の場合

                    'アイコンの表示設定
                    '選択カラム、フォルダカラム表示に設定する
                    gcRow.Cells(IMC_ICON1).Visible = True
                    ' Sub-account rows show only the fourth icon and the right-hand code column.
                    gcRow.Cells(IMC_ICON1).Value = Nothing

                    '科目アイコンを空に設定する
                    gcRow.Cells(IMC_ICON2).Visible = True
                    gcRow.Cells(IMC_ICON2).Value = Nothing

                    '科目フォルダアイコンを空に設定する
                    gcRow.Cells(IMC_ICON3).Visible = True
                    gcRow.Cells(IMC_ICON3).Value = Nothing

                    '補助科目アイコンを表示に設定する
                    gcRow.Cells(IMC_ICON4).Visible = True
                    gcRow.Cells(IMC_ICON4).Value = My.Resources.folder_icon

                    '科目コードセルを非表示に設定する
                    gcRow.Cells(LBC_LEFT).Visible = False

                    '補助科目コードを表示に設定する
                    gcRow.Cells(LBC_RIGHT).Visible = True
                    ' The right column holds Hj_kmk_cd; the account code column is hidden for
                    ' these rows.
                    gcRow.Cells(LBC_RIGHT).Value = kmk.Hj_kmk_cd

                    '科目名
                    If kmk.Kmk_mei Is Nothing Then
                        gcRow.Cells(LBC_KMK_MEI).Value = String.Empty
                    Else
                        gcRow.Cells(LBC_KMK_MEI).Value = kmk.Kmk_mei
                    End If

                    '略称（ローマ字）
                    If kmk.Kwd_roman_mei Is Nothing Then
                        gcRow.Cells(LBC_KWD_ROMAN_MEI).Value = String.Empty
                    Else
                        gcRow.Cells(LBC_KWD_ROMAN_MEI).Value = kmk.Kwd_roman_mei
                    End If

                    '略称（カタカナ）
                    If kmk.Kwd_kana_mei Is Nothing Then
                        gcRow.Cells(LBC_KWD_KANA_MEI).Value = String.Empty
                    Else
                        gcRow.Cells(LBC_KWD_KANA_MEI).Value = kmk.Kwd_kana_mei
                    End If

                    '補助科目区分を設定
                    '科目コードと補助科目コードがマッチする補助科目項目テーブルを取得
                    Dim hT002_knjkmkSubList As List(Of T002_knjkmk) = ( _
                     From k In hT002_knjkmkList _
                     Where _
                     k.Kmk_main_cd = kmk.Kmk_main_cd AndAlso _
                     k.Kmk_sub_cd = kmk.Kmk_sub_cd AndAlso _
                     k.Kmk_cd = kmk.Kmk_cd AndAlso _
                     k.Hj_kmk_cd = kmk.Hj_kmk_cd _
                     ).ToList

                    '一致する場合は、「レ」未一致の場合は「ブランク」
                    If hT002_knjkmkSubList.Count > 0 Then
                        ' The check mark is set when the sub-account table holds an entry with the
                        ' same four-part key.
                        gcRow.Cells(LBC_HJ_KBN).Value = "レ"
                    Else
                        gcRow.Cells(LBC_HJ_KBN).Value = ""
                    End If

                End If

                '略称ローマ字≠空　AND　「レ」でない場合　→　行全体のバックカラーをライトグレーに設定
                If (gcRow.Cells(LBC_KWD_ROMAN_MEI).Value IsNot String.Empty) AndAlso _
                (gcRow.Cells(LBC_HJ_KBN).Value Is "") Then
                    ' The test compares by reference (IsNot String.Empty, Is ""), the same test
                    ' that CellEnter and CellLeave repeat, so those handlers swap colours on the
                    ' rows painted here.
                    gcRow.Cells(IMC_ICON1).Style.BackColor = Color.LightGray
                    gcRow.Cells(IMC_ICON2).Style.BackColor = Color.LightGray
                    gcRow.Cells(IMC_ICON3).Style.BackColor = Color.LightGray
                    gcRow.Cells(IMC_ICON4).Style.BackColor = Color.LightGray
                    gcRow.Cells(LBC_LEFT).Style.BackColor = Color.LightGray
                    gcRow.Cells(LBC_RIGHT).Style.BackColor = Color.LightGray
                    gcRow.Cells(LBC_KMK_MEI).Style.BackColor = Color.LightGray
                    gcRow.Cells(LBC_KWD_ROMAN_MEI).Style.BackColor = Color.LightGray
                    gcRow.Cells(LBC_KWD_KANA_MEI).Style.BackColor = Color.LightGray
                    gcRow.Cells(LBC_HJ_KBN).Style.BackColor = Color.LightGray
                    gcRow.Cells(LBC_ZEIKUBUN).Style.BackColor = Color.LightGray
                End If

            Next

            ' Layout resumes after all rows are filled; Finally re-enables the form even if
            ' building failed.
            TblKnjkmkList.ResumeLayout()

        Catch e2 As Exception
            'ログ出力（スタックトレースも出力する）
            _logger.WriteErrorLog(strMethodName, e2, "ZZM499E", Nothing)
            'エラーハンドラクラスに処理を依頼
            BRAExceptionHandler.Execute(Me, e2)
        Finally
            'コントロールの使用を可能とする
            Me.Enabled = True

            'メソッド終了ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    '''-----------------------------------------------------------------------
    ''' <summary>
    '''     削除ボタン押下不能チェックを行います。</summary>
    '''
    ''' <returns>
    '''     押下可-True
    '''     押下不能-False</returns>
    '''-----------------------------------------------------------------------
    Private Function CheckOnBtnDeleteClick() As Boolean
       
        'メソッド名を取得
        Dim strMethodName As String = MethodBase.GetCurrentMethod().Name
        ' Decides whether the selected row may be deleted. Account rows always pass. For a
        ' sub-account row, R1 counts all sub-accounts of the same account in NCJ.IF_AB01KnjkmkTbl
        ' and R2 counts those coded "999".
        Try
            'メソッド開始ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            '選択行のタグから情報取得
            Dim multiInfo = DirectCast(TblKnjkmkList.SelectedRows(0).Tag, MultiRowTagInfo)
            Dim currentKmk As T002_knjkmk = multiInfo.CurrentKmk

            '科目一覧
            Dim T002_knjkmkList As List(Of T002_knjkmk) = _
                DirectCast(BRASession.GetAttribute("NCJ.IF_AB01KnjkmkTbl"), List(Of T002_knjkmk))

            '選択行が科目行の場合、削除OK
            If String.Equals(currentKmk.Hj_kmk_cd, "   ") Then
                ' An account row passes without further checks.
                Return True

            Else
                '同じ科目配下の補助科目件数を取得
                Dim tpKmkList As List(Of T002_knjkmk) = ( _
                From k In T002_knjkmkList Where _
                k.Kmk_main_cd = currentKmk.Kmk_main_cd AndAlso _
                k.Kmk_sub_cd = currentKmk.Kmk_sub_cd AndAlso _
                k.Kmk_cd = currentKmk.Kmk_cd AndAlso _
                k.Hj_kmk_cd <> "   " _
                Select k).ToList

                Dim R1 As Integer = tpKmkList.Count

                '空行分追加
                tpKmkList = ( _
                From k In T002_knjkmkList Where _
                k.Kmk_main_cd = currentKmk.Kmk_main_cd AndAlso _
                k.Kmk_sub_cd = currentKmk.Kmk_sub_cd AndAlso _
                k.Kmk_cd = currentKmk.Kmk_cd AndAlso _
                k.Hj_kmk_cd = "999" _
                Select k).ToList


                '空行以外の最後の補助科目の場合は、削除不可とする。
                Dim R2 As Integer = tpKmkList.Count
                ' Refuses only when exactly two sub-accounts exist, one is "999" and the selected
                ' one is the other. With 001 and 999, deleting 001 shows ABM001E and returns False
                ' while deleting 999 is allowed; with 001, 002 and 999, R1 = 3 and any of them may
                ' be deleted.
                If R1 = 2 AndAlso R2 = 1 _
                    AndAlso Not String.Equals(currentKmk.Hj_kmk_cd, "999") Then
                    'MsgBoxにて削除不可であることを返す
                    BRAMsgBox.Show(Me, "ABM001E")
                    Return False
                End If

            End If

            Return True

        Catch

            ' Rethrows with the original stack; the caller's handlers log and report it, and
            ' Finally still writes the end log here.
            Throw

        Finally
            'メソッド終了ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Function

    '''-----------------------------------------------------------------------
    ''' <summary>
    '''     科目TBLに補助科目TBLをセットするメソッド。</summary>
    ''' <param name="knjkmkTbl">
    '''     科目TBL</param>
    ''' <param name="hjKnjkmkTbl">
    '''     補助科目項目TBL</param>
    ''' <returns>
    '''     科目TBL(補助科目セット後)</returns>
    '''-----------------------------------------------------------------------
    Private Function setHjKmk(ByVal knjkmkTbl As List(Of T002_knjkmk), _
                              ByVal hjKnjkmkTbl As List(Of T002_knjkmk)) _
                                                        As List(Of T002_knjkmk)

        ' Builds the report rows from the account list sorted by account code, then sub-account
        ' code. It keeps account rows found in the sub-account table and sub-account rows whose
        ' four-part key is there; rows with a blank main, sub or account code fall through both
        ' tests and are always kept.
        Dim convKnjList As New List(Of T002_knjkmk)

        'ソート
        Dim convKmList As List(Of T002_knjkmk) = ( _
            From k In knjkmkTbl _
            Order By k.Kmk_cd, k.Hj_kmk_cd _
            Select k).ToList

        For i As Integer = 0 To convKmList.Count - 1

            Dim rec As T002_knjkmk = convKmList(i)

            '科目行の場合
            If rec.Kmk_main_cd <> "   " And _
            rec.Kmk_sub_cd <> "   " And _
            rec.Kmk_cd <> "   " And _
            rec.Hj_kmk_cd = "   " Then

                '補助科目項目TBLに該当の主キーがあるか確認
                Dim match As Boolean = ( _
                       hjKnjkmkTbl.Contains(rec, New T002KnjkmkComparer))

                ' Account rows are checked with T002KnjkmkComparer, and those not found are
                ' dropped from the report.
                If match = False Then
                    '該当レコードがない場合、処理を飛ばす
                    Continue For
                End If

            ElseIf rec.Kmk_main_cd <> "   " And _
            rec.Kmk_sub_cd <> "   " And _
            rec.Kmk_cd <> "   " And _
            rec.Hj_kmk_cd <> "   " Then

                '入力データの補助科目コードが空白でない場合

                '補助科目項目TBLに該当の主キーがあるか確認
                Dim hj_rec As List(Of T002_knjkmk) = ( _
                       From k In hjKnjkmkTbl _
                       Where _
                       k.Kmk_main_cd = rec.Kmk_main_cd AndAlso _
                       k.Kmk_sub_cd = rec.Kmk_sub_cd AndAlso _
                       k.Kmk_cd = rec.Kmk_cd AndAlso _
                       k.Hj_kmk_cd = rec.Hj_kmk_cd _
                       ).ToList

                ' Sub-account rows need an exact match on all four codes; those without one are
                ' dropped.
                If hj_rec.Count <= 0 Then
                    '該当レコード無し
                    Continue For
                End If

            End If

            convKnjList.Add(rec)

        Next

        Return convKnjList

    End Function

#End Region

    '''-----------------------------------------------------------------------
    ''' <summary>
    '''     一括設定ボタン押下処理を行います。</summary>
    '''
    ''' <param name="sender">
    '''     イベントを発生させたコントロール</param>
    ''' <param name="e">
    '''     イベントデータを格納しているクラス</param>
    '''-----------------------------------------------------------------------
    Private Sub BtnZeikuBatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZeikuBatch.Click

        'メソッド名を取得
        Dim strMethodName As String = MethodBase.GetCurrentMethod().Name
        ' Opens AB04 for the batch tax setting with the shared tax-code collection, and refreshes
        ' the grid when it closes with "1". The button is visible only when one of the two flags
        ' checked at load is set.
        Try
            'メソッド開始ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            'AB04画面表示
            Dim AB04Form As New AB04Form(_available税区分CodeCollection)
            AB04Form.ShowDialog()
            ' Disposed after ShowDialog returns; NCJ.IF_CloseKbn is then read and removed.
            AB04Form.Dispose()

            'クローズ区分
            Dim clsKbn As String = DirectCast(BRASession.GetAttribute("NCJ.IF_CloseKbn"), String)

            '登録の場合
            If String.Equals(clsKbn, "1") Then
                '画面更新
                UpdateForm()
            End If

            'セッション解放
            BRASession.RemoveAttribute("NCJ.IF_CloseKbn")

        Catch ex As Exception
            'ログ出力（スタックトレースも出力する）
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            'エラーハンドラクラスに処理を依頼
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'メソッド終了ログ
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

End Class


#End Region

End Namespace
