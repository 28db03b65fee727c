' Handles the F2, F4, F5, F6 and F7 buttons of the BB01 journal-entry grid (TblSwkList). F2
' switches the IME mode of the current cell. F4 and F5 open the FH01 and FH02 dialogs, and F6 and
' F7 open the AB01 and FG02 dialogs. Data goes to and comes back from those dialogs through
' BRASession attribute keys, so the key names and the values written before each ShowDialog must
' stay consistent with those screens. The handlers share form state: _knjkmkList, _knjkmkMstList,
' _keyWordSeted, _isLoad and each row's MultiRowTagInfoSwk Tag. Every handler logs start and end,
' and sends any exception to the ZZM499E error log and BRAExceptionHandler.
Imports Hitachi.Cocktail.NXpand.Util

Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Player

Namespace Player
Partial Public Class BB01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

#Region "フィールド"


#End Region

#Region "F２エンターキー押下処理"
    ''' -----------------------------------------------------------------------------------------------------
    ''' <summary>
    '''   F2ボタン押下時の処理です。
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">イベント引数</param>
    ''' -----------------------------------------------------------------------------------------------------
    Private Sub BB01Form_ClickBtnF2(ByVal sender As System.Object, ByVal e As EventArgs) Handles Me.ClickBtnF2

        ' メソッド名の取得
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' セルの変数設定
        Dim cel As GrapeCity.Win.MultiRow.Cell = Nothing

        '編集しているコントロール
        Dim editingControl As Control = Nothing

        ' F2 works as a toggle. If the mode is anything other than Hiragana (Off included), it
        ' becomes Hiragana. If it is already Hiragana, it becomes Off. Account-code combo cells
        ' (CmcKrktKmkCd, CmcKsktKmkCd) toggle between KatakanaHalf and Off instead. Disable is
        ' never changed. The cell style and the live editing control are handled in separate
        ' blocks so that both change. A text cell in Off goes to Hiragana on the first press and
        ' back to Off on the second.
        Try
            ' 開始ログ
            _logger.WriteInfoLog(MethodName, "METHOD_START", Nothing, Nothing)

            '現在のセルを取得
            cel = TblSwkList.CurrentCell

            '現在入力中のコントロールを取得
            editingControl = TblSwkList.EditingControl

            '入力中のコントロールがテキストボックスに変わった場合
            If cel IsNot Nothing AndAlso TypeOf cel Is GrapeCity.Win.MultiRow.TextBoxCell Then

                'IMEモードが変更できる場合
                If cel.Style.ImeMode <> System.Windows.Forms.ImeMode.Disable Then

                    '直前のIMEモードがひらがなでない場合
                    If cel.Style.ImeMode <> System.Windows.Forms.ImeMode.Hiragana Then

                        'ひらがな・全角のIMEモードにする
                        cel.Style.ImeMode = System.Windows.Forms.ImeMode.Hiragana

                        '全角モードにする
                        cel.Style.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)

                    Else

                        'IMEモードをオフにする
                        cel.Style.ImeMode = System.Windows.Forms.ImeMode.Off
                    End If
                End If

            End If


            '編集しているコントロールがテキストボックスに変わった場合
            If editingControl IsNot Nothing AndAlso TypeOf editingControl Is GrapeCity.Win.MultiRow.TextBoxEditingControl Then

                'IMEモードが変更できる場合
                If editingControl.ImeMode <> System.Windows.Forms.ImeMode.Disable Then

                    '直前のIMEモードがひらがなでない場合
                    If editingControl.ImeMode <> System.Windows.Forms.ImeMode.Hiragana Then

                        '初期IMEモードをひらがな・全角に設定
                        editingControl.ImeMode = System.Windows.Forms.ImeMode.Hiragana

                        '全角モードにする
                        cel.Style.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)

                    Else
                        'IMEモードをオフにする
                        editingControl.ImeMode = System.Windows.Forms.ImeMode.Off
                    End If
                End If
            End If

            '現在のセルを取得
            If cel IsNot Nothing AndAlso TypeOf cel Is GrapeCity.Win.MultiRow.ComboBoxCell Then

                '科目コードに該当の処理
                If cel.Name = "CmcKrktKmkCd" OrElse cel.Name = "CmcKsktKmkCd" Then

                    'IMEモードが変更できる場合
                    If cel.Style.ImeMode <> System.Windows.Forms.ImeMode.Disable Then

                        '直前のIMEモードがカタカナ・半角でない場合
                        If cel.Style.ImeMode <> System.Windows.Forms.ImeMode.KatakanaHalf Then

                            ' 直前の入力モードがカタカナ・半角ではない場合
                            cel.Style.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf

                        Else
                            ' IME モードをオフに設定する。
                            cel.Style.ImeMode = System.Windows.Forms.ImeMode.Off
                        End If
                    End If

                Else
                    'ほか項目


                    'IMEモードが変更できる場合
                    If cel.Style.ImeMode <> System.Windows.Forms.ImeMode.Disable Then

                        '直前のIMEモードがひらがなでない場合
                        If cel.Style.ImeMode <> System.Windows.Forms.ImeMode.Hiragana Then

                            'IMEモードをひらがな・全角にする
                            cel.Style.ImeMode = System.Windows.Forms.ImeMode.Hiragana

                            '全角モードにする
                            cel.Style.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
                        Else

                            ' IMEモードをオフにする
                            cel.Style.ImeMode = System.Windows.Forms.ImeMode.Off
                        End If
                    End If

                End If
            End If


            '編集しているコントロールがコンボボックスコントロールに変わった場合
            If editingControl IsNot Nothing AndAlso TypeOf editingControl Is GrapeCity.Win.MultiRow.ComboBoxEditingControl Then

                '科目コードに該当の処理
                If cel.Name = "CmcKrktKmkCd" OrElse cel.Name = "CmcKsktKmkCd" Then

                    'IMEモードが変更できる場合
                    If editingControl.ImeMode <> System.Windows.Forms.ImeMode.Disable Then

                        '直前のIMEモードがカタカナ・半角でない場合
                        If editingControl.ImeMode <> System.Windows.Forms.ImeMode.KatakanaHalf Then

                            ' 直前の入力モードがカタカナ・半角ではない場合
                            editingControl.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf

                        Else
                            ' IME モードをオフに設定する。
                            editingControl.ImeMode = System.Windows.Forms.ImeMode.Off
                        End If
                    End If

                Else
                    'ほか項目

                    'IMEモードが変更できる場合
                    If editingControl.ImeMode <> System.Windows.Forms.ImeMode.Disable Then

                        '直前のIMEモードがひらがなでない場合
                        If editingControl.ImeMode <> System.Windows.Forms.ImeMode.Hiragana Then

                            'IMEモードをひらがな・全角にする
                            editingControl.ImeMode = System.Windows.Forms.ImeMode.Hiragana

                            '全角モードにする
                            cel.Style.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)

                        Else

                            ' IMEモードをオフにする
                            editingControl.ImeMode = System.Windows.Forms.ImeMode.Off
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            '例外が発生した時
            ' エラーログを出力
            _logger.WriteErrorLog(MethodName, ex, "ZZM499E", Nothing)
            ' The Finally block runs after this handler too, so METHOD_END is logged on success,
            ' on failure and on an early exit.
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' 終了ログ
            _logger.WriteInfoLog(MethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region "F4自動仕訳押下処理"
    ''' -----------------------------------------------------------------------------------------------------
    ''' <summary>
    '''   F4ボタン押下時の処理です。
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">イベント引数</param>
    ''' -----------------------------------------------------------------------------------------------------
    Private Sub BB01Form_ClickBtnF4(ByVal sender As System.Object, ByVal e As EventArgs) Handles Me.ClickBtnF4
        ' メソッド名の取得
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' F4 checks the summary text and loads the BB01 case records. It stops unless
        ' CheckOnBtnJireiSetteiClick returns True. It then copies the selected row into one
        ' T003_swkjr and shows FH01 modally.
        Try
            ' 開始ログ
            _logger.WriteInfoLog(MethodName, "METHOD_START", Nothing, Nothing)

            ' Focus moves to the F4 button before the grid values are read. BeginEdit at the end
            ' puts editing back into the grid.
            BtnF4.Focus()
            '共通フラクレスをインスタンス化
            Dim commonFLayer As NichijouCommonFLayer = New NichijouCommonFLayer()
            ' Used here only for the surrogate-character check of the summary.
            Dim commonPLayer As New NichijouCommonPLayer()

            '摘要妥当性チェック
            Dim tekiyou As String = ConverNullToEmpty(TblSwkList.CurrentRow.Cells("TbcTkyMei").Value)
            ' The summary is read from the current row's committed Value. When it holds a
            ' surrogate character, message AZM022E is shown and the handler returns before
            ' anything is stored in the session.
            If (commonPLayer.IsStringSurrogate(tekiyou)) Then
                'サロゲート文字入力エラーの場合
                ' メッセージを表示する
                BRAMsgBox.Show(Me, "AZM022E")
                'エラー時終了
                Return
            End If

            '新スキーマ作成
            Dim shinki As List(Of T003_swkjr) = commonFLayer.GetSwkjr("BB01")
            ' The case-record list is stored under NCJ.NCJ_IF_SwkjrTbl before the check runs. F5
            ' writes the same key.
            BRASession.SetAttribute("NCJ.NCJ_IF_SwkjrTbl", shinki)

            '自動仕訳設定画面遷移
            Dim flag As Boolean = CheckOnBtnJireiSetteiClick()

            ' Only a True result goes on to build the record and open FH01.
            If Not flag Then
                ' Exit Try jumps straight to Finally, so no dialog opens and only the end log is
                ' written.
                Exit Try
            End If

            ' shinki is replaced by a new list that will hold exactly one record. The earlier list
            ' stays in the session under NCJ.NCJ_IF_SwkjrTbl.
            shinki = New List(Of T003_swkjr)
            ' Every field below is read from SelectedRows(0), the first selected row. Account and
            ' sub-account codes use EditedFormattedValue, so text still being typed is included.
            Dim swkjr As New T003_swkjr

            '画面値からスキーマへ値設定

            '借方要素区分
            Dim k_z_kbn As DisplayItem(Of ZeikubunCode) = TryCast(TblSwkList.SelectedRows(0).Cells("CmcKrktZeiKbn").Value, DisplayItem(Of ZeikubunCode))
            ' IsEmpty False means a real tax-kind item is chosen. Otherwise Krkt_z_kbn keeps the
            ' default from the T003_swkjr constructor.
            If k_z_kbn.IsEmpty = False Then
                ' Only the IDNumber of the chosen ZeikubunCode is stored, not the display item.
                swkjr.Krkt_z_kbn = k_z_kbn.Value.IDNumber
            End If
            '借方科目
            swkjr.Krkt_kmk_cd = ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("CmcKrktKmkCd").EditedFormattedValue)
            '借方補助科目
            swkjr.Krkt_hj_kmk_cd = ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("TbcKrktHjKmkCd").EditedFormattedValue)
            '摘要名
            swkjr.Tky_mei = ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("TbcTkyMei").EditedFormattedValue)
            '貸方要素区分
            Dim s_z_kbn As DisplayItem(Of ZeikubunCode) = TryCast(TblSwkList.SelectedRows(0).Cells("CmcKsktZeiKbn").Value, DisplayItem(Of ZeikubunCode))
            ' The credit side follows the same rule: an empty tax-kind item leaves Kskt_z_kbn
            ' unset.
            If s_z_kbn.IsEmpty = False Then
                swkjr.Kskt_z_kbn = s_z_kbn.Value.IDNumber
            End If
            '貸方科目
            swkjr.Kskt_kmk_cd = ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("CmcKsktKmkCd").EditedFormattedValue)
            '貸方補助科目
            swkjr.Kskt_hj_kmk_cd = ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("TbcKsktHjKmkCd").EditedFormattedValue)

            '新スキーマに追加
            shinki.Add(swkjr)

            ' The one-record list is passed to FH01 under NCJ.IF_FH01SwkList.
            BRASession.SetAttribute("NCJ.IF_FH01SwkList", shinki)

            ' IF_SwkKbn is set to 1 before FH01 opens. F5 sets the same key to 1 before FH02.
            BRASession.SetAttribute("NCJ.IF_SwkKbn", 1)

            '自動仕訳確認(貸借反転)画面遷移
            Dim frmFh01 As New FH01Form
            ' ShowDialog blocks until FH01 closes.
            frmFh01.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            frmFh01.Dispose()
            ' Editing of the current cell restarts with its whole text selected.
            TblSwkList.BeginEdit(True)
        Catch ex As Exception
            '例外が発生した時
            ' エラーログを出力
            _logger.WriteErrorLog(MethodName, ex, "ZZM499E", Nothing)
            ' The error is logged first, then shown by BRAExceptionHandler, and the end log
            ' follows in Finally.
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' 終了ログ
            _logger.WriteInfoLog(MethodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub
#End Region

#Region "F5事例参照押下処理"
    ''' -----------------------------------------------------------------------------------------------------
    ''' <summary>
    '''   F5ボタン押下時の処理です。
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">イベント引数</param>
    ''' -----------------------------------------------------------------------------------------------------
    Private Sub BB01Form_ClickBtnF5(ByVal sender As System.Object, ByVal e As EventArgs) Handles Me.ClickBtnF5

        ' メソッド名の取得
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' F5 loads the case records, stops unless CheckOnBtnJireiSanshoClick returns True, and
        ' opens FH02. If a record list is then found in the session, the first record is written
        ' into the selected row.
        Try
            ' 開始ログ
            _logger.WriteInfoLog(MethodName, "METHOD_START", Nothing, Nothing)

            '共通フラクレスをインスタンス化
            Dim commonFLayer As NichijouCommonFLayer = New NichijouCommonFLayer()

            ' 新・旧スキーマ取得
            Dim swkjrList As List(Of T003_swkjr) = commonFLayer.GetSwkjrByKbn("BB01", 1, 1)

            ' 新スキーマを引数に設定
            BRASession.SetAttribute("NCJ.NCJ_IF_SwkjrTbl", swkjrList)

            '事例参照画面遷移
            Dim flag As Boolean = CheckOnBtnJireiSanshoClick()

            ' A False result ends the handler before any session flag is set or FH02 opens.
            If Not flag Then
                ' Exit Try skips to Finally, so only the end log is written.
                Exit Try
            End If

            ' Both flags are set to 1 only after the check passes and before FH02 is shown.
            BRASession.SetAttribute("NCJ.NCJ_IF_FkgKbn", 1)
            BRASession.SetAttribute("NCJ.IF_SwkKbn", 1)

            'FH02画面起動
            Dim form As New FH02Form
            ' ShowDialog blocks until FH02 closes. The session is read only after that.
            form.ShowDialog()
            ' The modal form is disposed explicitly because closing it does not dispose it.
            form.Dispose()


            ' The row is updated only when a list is still stored under NCJ.NCJ_IF_SwkjrTbl after
            ' FH02 closes. The key is removed further down once the values are applied.
            If BRASession.GetAttribute("NCJ.NCJ_IF_SwkjrTbl") IsNot Nothing Then
                ' _keyWordSeted is set True here and also in F7 whenever a value is brought back
                ' into the grid.
                _keyWordSeted = True
                ' 各項目にセット
                swkjrList = CType(BRASession.GetAttribute("NCJ.NCJ_IF_SwkjrTbl"), List(Of T003_swkjr))
                Dim swkjr As T003_swkjr
                ' Only the first record of the returned list is used.
                swkjr = swkjrList(0)

                ' Any edit in progress is ended before cell values are written directly.
                TblSwkList.EndEdit()

                ' The debit account code is written into the combo cell's Value. The name labels
                ' are not set in this handler.
                TblSwkList.SelectedRows(0).Cells("CmcKrktKmkCd").Value = swkjr.Krkt_kmk_cd
                TblSwkList.SelectedRows(0).Cells("TbcKrktHjKmkCd").Value = swkjr.Krkt_hj_kmk_cd


                ' The credit account and sub-account codes come from the same record.
                TblSwkList.SelectedRows(0).Cells("CmcKsktKmkCd").Value = swkjr.Kskt_kmk_cd
                TblSwkList.SelectedRows(0).Cells("TbcKsktHjKmkCd").Value = swkjr.Kskt_hj_kmk_cd


                ' コンボボックスセルへ要素区分をセット
                If swkjr.Krkt_z_kbn Is Nothing Then
                    ' A Nothing tax kind selects item 0 of the combo.
                    TblSwkList.SelectedRows(0).ComboBoxCell("CmcKrktZeiKbn").SelectComboItem(0)
                Else
                    ' Otherwise the combo item whose ZeikubunCode IDNumber equals the stored
                    ' tax-kind value is selected.
                    TblSwkList.SelectedRows(0).ComboBoxCell("CmcKrktZeiKbn").SelectComboItem(Of DisplayItem(Of ZeikubunCode))(Function(swk) swk.Value.IDNumber = swkjr.Krkt_z_kbn)
                End If

                ' The credit tax kind uses the same rule: Nothing selects item 0, and any other
                ' value is matched by IDNumber.
                If swkjr.Kskt_z_kbn Is Nothing Then
                    TblSwkList.SelectedRows(0).ComboBoxCell("CmcKsktZeiKbn").SelectComboItem(0)
                Else
                    TblSwkList.SelectedRows(0).ComboBoxCell("CmcKsktZeiKbn").SelectComboItem(Of DisplayItem(Of ZeikubunCode))(Function(swk) swk.Value.IDNumber = swkjr.Kskt_z_kbn)
                End If

                ' The summary text is written last, after both tax kinds are set.
                TblSwkList.SelectedRows(0).Cells("TbcTkyMei").Value = swkjr.Tky_mei

                ' _isLoad is True only while the four check routines below run, and is then set
                ' back to False.
                _isLoad = True

                '科目チェック
                CmcKrktCd_CellEditedFormattedValueChanged(TblSwkList.SelectedRows(0).Index)
                ' Each check routine gets the index of the selected row. The debit routine runs
                ' before the credit routine.
                CmcKsktCd_CellEditedFormattedValueChanged(TblSwkList.SelectedRows(0).Index)

                '補助科目チェック
                TbcKrkthjkmkCd_CellEditedFormattedValueChanged(TblSwkList.SelectedRows(0).Index)
                ' The sub-account checks run after both account checks.
                TbcKskthjkmkCd_CellEditedFormattedValueChanged(TblSwkList.SelectedRows(0).Index)

                _isLoad = False

                ' 事例参照処理で設定した引数を削除
                BRASession.RemoveAttribute("NCJ.NCJ_IF_SwkjrTbl")

                '登録ボタン制御
                BtnEnter.Enabled = True
                ' The row Tag must be a MultiRowTagInfoSwk. It is marked as changed and as not
                ' empty.
                DirectCast(TblSwkList.SelectedRows(0).Tag, MultiRowTagInfoSwk).IsChanged = True
                DirectCast(TblSwkList.SelectedRows(0).Tag, MultiRowTagInfoSwk).IsRowNothing = False
                ' IF_KoshinFlg True is stored in the session after a case is applied. F7 sets the
                ' same flag.
                BRASession.SetAttribute("NCJ.IF_KoshinFlg", True)
                '更新
                TblSwkList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(TblSwkList.CurrentRow.Index, "TbcDenpdateDay")
            End If

        Catch ex As Exception
            '例外が発生した時
            ' エラーログを出力
            _logger.WriteErrorLog(MethodName, ex, "ZZM499E", Nothing)
            ' The error is shown through BRAExceptionHandler, and the end log follows in Finally.
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' 終了ログ
            _logger.WriteInfoLog(MethodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub
#End Region

#Region "F6科目一覧押下処理"
    ''' -----------------------------------------------------------------------------------------------------
    ''' <summary>
    '''   F6ボタン押下時の処理です。
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">イベント引数</param>
    ''' -----------------------------------------------------------------------------------------------------
    Private Sub BB01Form_ClickBtnF6(ByVal sender As System.Object, ByVal e As EventArgs) Handles Me.ClickBtnF6

        ' メソッド名の取得
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '共通PLクレスをインスタンス
        Dim commonPLayer As New NichijouCommonPLayer()
        ' Both layer objects are created before the Try block starts.
        Dim commonFLayer As New NichijouCommonFLayer()

        ' F6 opens AB01. After it closes, the account master lists are reloaded and each row's two
        ' account combos are refilled. A sub-account cell is made editable where its account uses
        ' sub-accounts.
        Try
            ' 開始ログ
            _logger.WriteInfoLog(MethodName, "METHOD_START", Nothing, Nothing)
            ' Focus moves to the F6 button and then back to the grid before AB01 opens.
            BtnF6.Focus()
            TblSwkList.Focus()
            Dim frmAb01 As New AB01Form
            ' The lists are reloaded only after AB01 closes.
            frmAb01.ShowDialog()
            ' The modal form is disposed explicitly after it closes.
            frmAb01.Dispose()

            '科目コードコンボリストの更新(AB01で編集された内容の反映のため)
            _knjkmkMstList = commonPLayer.InitKamokuCdCmb()

            ' 勘定科目マスタ取得
            _knjkmkList = commonFLayer.SearchKnjkmkList(_khnjhTbl.Gysh_kbn, _khnjhTbl.Fdsnchntikng_flg,
                                                                _khnjhTbl.Nogykng_flg, _khnjhTbl.Szgenkaksn_flg, "BA01")

            ' Holds the trimmed account text of one side of the current row during the loop.
            Dim kamokuDate As String = Nothing

            ' Editing ends before the combo item lists are cleared and refilled.
            TblSwkList.EndEdit()

            '全行繰り返し
            For idxSwk As Integer = 0 To TblSwkList.RowCount - 1

                ' Each row is handled on its own: its combos are refilled and its sub-account
                ' cells are re-checked.
                Dim swkRow As GrapeCity.Win.MultiRow.Row = TblSwkList.Rows(idxSwk)

                '科目初期化
                DirectCast(swkRow.Cells("CmcKrktKmkCd"), GrapeCity.Win.MultiRow.ComboBoxCell).Items.Clear()
                ' Both account combos of the row are cleared, then refilled below with the same
                ' DisplayMember entries in master-list order.
                DirectCast(swkRow.Cells("CmcKsktKmkCd"), GrapeCity.Win.MultiRow.ComboBoxCell).Items.Clear()

                '勘定科目マスタリストから科目見出しをセット
                For idxMst As Integer = 0 To _knjkmkMstList.Count - 1
                    Dim mst As KnjkmkMst = _knjkmkMstList(idxMst)
                    ' The debit and credit combos get identical item lists.
                    DirectCast(swkRow.Cells("CmcKrktKmkCd"), GrapeCity.Win.MultiRow.ComboBoxCell).Items.Add(mst.DisplayMember)
                    DirectCast(swkRow.Cells("CmcKsktKmkCd"), GrapeCity.Win.MultiRow.ComboBoxCell).Items.Add(mst.DisplayMember)
                Next

                '借方科目コード

                '借方科目が入力されているか判定
                kamokuDate = NXStringUtil.Trim(ConverNullToEmpty(swkRow.Cells("CmcKrktKmkCd").EditedFormattedValue))

                ' The displayed account text, trimmed, is matched against Kmk_mei in _knjkmkList,
                ' and only the first match is checked. If the text "現金" matches a record with
                ' Hj_kmk_umu_kbn 1, the debit sub-account cell becomes editable. No match, or any
                ' other value, leaves its ReadOnly setting as it was.
                Dim karikata As List(Of T002_knjkmk) = _knjkmkList.Where(Function(aKnjkmk) aKnjkmk.Kmk_mei = kamokuDate).ToList

                'レコードが存在する場合
                If karikata.Count > 0 Then

                    '補助科目使用区分が１:使用(補助科目あり)の場合
                    If karikata(0).Hj_kmk_umu_kbn = 1 Then
                        '補助科目コードを入力可能にする
                        swkRow.Cells("TbcKrktHjKmkCd").ReadOnly = False
                    End If
                End If

                '貸方科目コード

                '貸方科目が入力されているか判定
                kamokuDate = NXStringUtil.Trim(ConverNullToEmpty(swkRow.Cells("CmcKsktKmkCd").EditedFormattedValue))

                ' The credit side uses the same rule: the first Kmk_mei match with Hj_kmk_umu_kbn
                ' 1 unlocks TbcKsktHjKmkCd.
                Dim kasikata As List(Of T002_knjkmk) = _knjkmkList.Where(Function(aKnjkmk) aKnjkmk.Kmk_mei = kamokuDate).ToList

                'レコードが存在する場合
                If kasikata.Count > 0 Then

                    '補助科目使用区分が１:使用(補助科目あり)の場合
                    If kasikata(0).Hj_kmk_umu_kbn = 1 Then
                        '補助科目を入力可能にする
                        swkRow.Cells("TbcKsktHjKmkCd").ReadOnly = False
                    End If
                End If

            Next idxSwk

            ' Editing of the current cell restarts without selecting its text.
            TblSwkList.BeginEdit(False)

        Catch ex As Exception
            '例外が発生した時
            ' エラーログを出力
            _logger.WriteErrorLog(MethodName, ex, "ZZM499E", Nothing)
            ' The error is logged and shown, and the end log follows in Finally.
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' 終了ログ
            _logger.WriteInfoLog(MethodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub
#End Region

#Region "F7科目検索押下処理"
    ''' -----------------------------------------------------------------------------------------------------
    ''' <summary>
    '''   F7ボタン押下時の処理です。
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">イベント引数</param>
    ''' -----------------------------------------------------------------------------------------------------
    Private Sub BB01Form_ClickBtnF7(ByVal sender As System.Object, ByVal e As EventArgs) Handles Me.ClickBtnF7

        ' メソッド名の取得
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' F7 passes the caller ID, a button flag and the account list to FG02 through the session.
        ' After FG02 closes, the chosen account is written into the debit or credit side of the
        ' current row.
        Try
            ' 開始ログ
            _logger.WriteInfoLog(MethodName, "METHOD_START", Nothing, Nothing)

            ' 共通領域に値を設定
            BRASession.SetAttribute("NCJ.IF_FG02SenimotoGamen", "BB01")
            ' IF_ButtonKbnFlag is set to 3 for this call.
            BRASession.SetAttribute("NCJ.IF_ButtonKbnFlag", 3)
            ' FG02 gets the whole _knjkmkList held by this form.
            BRASession.SetAttribute("NCJ.IF_ToFg02KmkList", _knjkmkList)

            '代替科目選択画面へ遷移
            Dim frmFg02 As New FG02Form
            ' ShowDialog blocks until FG02 closes. The selection is read from the session
            ' afterward.
            frmFg02.ShowDialog()
            ' The modal form is disposed explicitly after it closes.
            frmFg02.Dispose()


            ' The selection comes back under NCJ.IF_FG02SelectedKmkList. Only element 0 is used
            ' below.
            Dim selectedKmkList As List(Of T002_knjkmk) = CType(BRASession.GetAttribute("NCJ.IF_FG02SelectedKmkList"), List(Of T002_knjkmk))
            ' Nothing means no account was chosen. Focus goes back to the grid and nothing in the
            ' row changes.
            If selectedKmkList Is Nothing Then
                TblSwkList.Focus()
                ' Exit Try skips every row update and goes to the end log in Finally.
                Exit Try
            End If


            ' _keyWordSeted is set True only when an account was actually chosen.
            _keyWordSeted = True

            ' The side is chosen from the current cell's name. The debit account or debit
            ' sub-account cell fills the debit side. Any other current cell, including cells that
            ' are not account cells, fills the credit side.
            If TblSwkList.CurrentCell.Name = "CmcKrktKmkCd" OrElse TblSwkList.CurrentCell.Name = "TbcKrktHjKmkCd" Then
                ' Any edit in progress is ended before the cell values are overwritten.
                TblSwkList.EndEdit()
                ' 選択された科目の設定
                TblSwkList.CurrentRow.Cells("CmcKrktKmkCd").Value = selectedKmkList(0).Kmk_cd
                '補助科目コードの設定
                TblSwkList.CurrentRow.Cells("TbcKrktHjKmkCd").Value = selectedKmkList(0).Hj_kmk_cd

                '科目名の設定
                If "   ".Equals(selectedKmkList(0).Hj_kmk_cd) Then
                    ' A Hj_kmk_cd of three spaces marks a plain account. Its Kmk_mei goes into the
                    ' account-name label and the sub-account name is cleared.
                    TblSwkList.CurrentRow.Cells("LbcKrktKmkMei").Value = selectedKmkList(0).Kmk_mei
                    TblSwkList.CurrentRow.Cells("LbcKrktHjKmkMei").Value = ""
                Else

                    ' Otherwise the selected entry is a sub-account, and the parent name is looked
                    ' up. The parent is the first entry with the same Kmk_cd, Hj_kmk_umu_kbn 1 and
                    ' a three-space Hj_kmk_cd. If code 100 with sub-code 001 is chosen, the entry
                    ' for 100 with three spaces gives the account label.
                    Dim kamokumei As String = _knjkmkList.Where(Function(k) k.Hj_kmk_umu_kbn = 1 _
                      AndAlso k.Kmk_cd = selectedKmkList(0).Kmk_cd _
                      AndAlso k.Hj_kmk_cd = "   ").ToList()(0).Kmk_mei

                    ' The parent's name goes into the account label, and the selected entry's own
                    ' name goes into the sub-account label.
                    TblSwkList.CurrentRow.Cells("LbcKrktKmkMei").Value = kamokumei
                    TblSwkList.CurrentRow.Cells("LbcKrktHjKmkMei").Value = selectedKmkList(0).Kmk_mei
                End If

                '相互データチェック処理(CmcKrkTKmkCd)
                CmcKrktCd_CellEditedFormattedValueChanged(TblSwkList.CurrentRow.Index)

            Else

                TblSwkList.EndEdit()
                ' 選択された科目の設定
                TblSwkList.CurrentRow.Cells("CmcKsktKmkCd").Value = selectedKmkList(0).Kmk_cd
                '補助科目コードの設定
                TblSwkList.CurrentRow.Cells("TbcKsktHjKmkCd").Value = selectedKmkList(0).Hj_kmk_cd

                '科目名の設定
                If "   ".Equals(selectedKmkList(0).Hj_kmk_cd) Then
                    ' The credit side follows the same rule: a three-space sub-code writes the
                    ' account name and clears the sub-account name.
                    TblSwkList.CurrentRow.Cells("LbcKsktKmkMei").Value = selectedKmkList(0).Kmk_mei
                    TblSwkList.CurrentRow.Cells("LbcKsktHjKmkMei").Value = ""
                Else

                    ' The parent lookup for the credit side uses the same three conditions as the
                    ' debit side.
                    Dim kamokumei As String = _knjkmkList.Where(Function(k) k.Hj_kmk_umu_kbn = 1 _
                      AndAlso k.Kmk_cd = selectedKmkList(0).Kmk_cd _
                      AndAlso k.Hj_kmk_cd = "   ").ToList()(0).Kmk_mei

                    ' The parent's name goes into the credit account label, and the selected
                    ' entry's name goes into the credit sub-account label.
                    TblSwkList.CurrentRow.Cells("LbcKsktKmkMei").Value = kamokumei
                    TblSwkList.CurrentRow.Cells("LbcKsktHjKmkMei").Value = selectedKmkList(0).Kmk_mei
                End If

                '相互データチェック処理(CmcKsktKmkCd)
                CmcKsktCd_CellEditedFormattedValueChanged(TblSwkList.CurrentRow.Index)
            End If

            '科目選択画面引数クリア
            BRASession.RemoveAttribute("NCJ.NCJ_IF_KmkList")

            '登録ボタン制御
            BtnEnter.Enabled = True
            ' The current row is marked as changed. IsRowNothing is then cleared on the first
            ' selected row.
            DirectCast(TblSwkList.CurrentRow.Tag, MultiRowTagInfoSwk).IsChanged = True
            DirectCast(TblSwkList.SelectedRows(0).Tag, MultiRowTagInfoSwk).IsRowNothing = False
            ' IF_KoshinFlg True is stored in the session, the same way as after F5.
            BRASession.SetAttribute("NCJ.IF_KoshinFlg", True)

        Catch ex As Exception
            '例外が発生した時
            ' エラーログを出力
            _logger.WriteErrorLog(MethodName, ex, "ZZM499E", Nothing)
            ' The error is logged and shown through BRAExceptionHandler, and METHOD_END is still
            ' written in Finally.
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' 終了ログ
            _logger.WriteInfoLog(MethodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub
#End Region

End Class
End Namespace
