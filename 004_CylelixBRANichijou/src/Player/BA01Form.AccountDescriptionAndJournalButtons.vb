' Runs the function buttons of a grid of debit/credit entry rows: account setup, account search,
' saving a description pattern, description lookup, and switching to another list screen. Most
' handlers share one frame: log start, detach the grid's GotFocus handler, commit the pending cell
' edit, open a modal dialog or another form, then in Finally restart cell editing, reattach
' GotFocus once and log the end. Data moves to and from the dialogs through BRASession keys, which
' are set before ShowDialog and read after it returns. _knjkmkMstList fills the debit and credit
' code combos, and _knjkmkTbl resolves account names and whether a sub-account may be entered.
' BtnEnter and the NCJ.IF_Ba01Gamen_KoshinFlg key mark the screen as changed.
Imports System.Windows.Forms
Imports System.Reflection
Imports System.Collections.Generic
Imports System.Linq
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util

Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Player
Imports Cylelix.BRA.Nichijou.Flayer
Namespace Player
Partial Public Class BA01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm


    'Begin 2017/08/21 ADD
    ''' <summary>
    ''' [ファンクションボタン押下時]科目設定クリックイベントです。
    ''' </summary>
    ''' <param name="sender">イベントの呼び出し元</param>
    ''' <param name="e">イベント発生時に渡されたオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub BtnKamokuSettei_Click(sender As Object, e As EventArgs) Handles BtnKamokuSettei.Click

        ' The name from reflection tags the start, end and error log entries of this handler.
        Dim methodName As String = MethodBase.GetCurrentMethod.Name
        ' Both helpers are created on each click; logic builds the combo master list and
        ' commonFLayer loads the account table.
        Dim logic As New NichijouCommonPLayer
        Dim commonFLayer As New Flayer.NichijouCommonFLayer
        ' tmpkmkTbl is reused for the debit lookup and then the credit lookup of every row, and
        ' knjkmk holds the master entry being added to the combos.
        Dim tmpkmkTbl As List(Of T002_knjkmk)
        Dim knjkmk As KnjkmkMst
        Dim karikataKmkCd As String
        Dim kashikataKmkCd As String

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)  'ログ出力

            '2-4.未確定逆仕訳の場合、動きを一時停止
            RemoveHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus

            ' Commits any pending cell edit so the row holds it before the dialog opens. Because
            ' GotFocus was detached just above, focus coming back to the grid when the dialog
            ' closes does not run TblFrkeDnpyNyryList_GotFocus.
            TblFrkeDnpyNyryList.EndEdit()

            '2-4.科目設定画面を起動する。
            Dim kamokuSetteiForm As New AB01Form
            ' ShowDialog blocks until the setup screen closes, so the reloads below see whatever
            ' it changed. A form shown modally is not disposed when it closes, so it is disposed
            ' here.
            kamokuSetteiForm.ShowDialog()
            kamokuSetteiForm.Dispose()


            ' Both lists are reloaded after the dialog. _knjkmkMstList feeds the combo items, and
            ' _knjkmkTbl, filtered by the _khnjh flags and screen id BA01, drives the sub-account
            ' checks below and the name lookups in the search handler.
            _knjkmkMstList = logic.InitKamokuCdCmb() ' 2017/08/21 ADD

            'Begin 2017/08/21 Add
            ''2-5.科目情報（T002_knjkmk）を取得する。
            _knjkmkTbl = commonFLayer.SearchKnjkmkList(_khnjh.Gysh_kbn, _khnjh.Fdsnchntikng_flg, _khnjh.Nogykng_flg, _khnjh.Szgenkaksn_flg, "BA01")


            TblFrkeDnpyNyryList.EndEdit()

            '2-4.科目情報（借方）（貸方）Combo.Itemsを再設定する
            For i As Integer = 0 To TblFrkeDnpyNyryList.RowCount - 1
                ' For every row, the debit and credit combos are cleared and then refilled in
                ' master order. Example: with 3 master entries each cell ends with exactly 3
                ' items, however many times the button is pressed.
                Dim detailRow As Row = TblFrkeDnpyNyryList.Rows(i)

                '初期化
                CType(detailRow.Cells("CmcKarikataCode"), ComboBoxCell).Items.Clear()
                CType(detailRow.Cells("CmcKashikataCode"), ComboBoxCell).Items.Clear()


                For j As Integer = 0 To _knjkmkMstList.Count - 1
                    knjkmk = _knjkmkMstList(j)    '画面上に表示されている科目情報を取得する
                    CType(detailRow.Cells("CmcKarikataCode"), ComboBoxCell).Items.Add(knjkmk.DisplayMember)
                    CType(detailRow.Cells("CmcKashikataCode"), ComboBoxCell).Items.Add(knjkmk.DisplayMember)
                Next
                ' The debit code shown in the cell is trimmed and matched on Kmk_cd. Only the
                ' first match is checked, and when its Hj_kmk_umu_kbn is 1 the debit sub-account
                ' cell becomes editable. With no match, or any other flag value, ReadOnly is left
                ' as it was.
                karikataKmkCd = NXStringUtil.Trim(ConverNullToEmpty(detailRow.Cells("CmcKarikataCode").EditedFormattedValue))
                tmpkmkTbl = _knjkmkTbl.Where(Function(kmk) kmk.Kmk_cd = karikataKmkCd).ToList()
                If tmpkmkTbl.Count > 0 Then
                    'Begin 2018/12/03 #26929
                    If tmpkmkTbl(0).Hj_kmk_umu_kbn = 1 Then
                        'End 2018/12/03 #26929
                        detailRow.Cells("TbcKarikatahojokamokuCode").ReadOnly = False
                    End If
                End If
                ' The same rule is applied to the credit side, independently of the debit result.
                kashikataKmkCd = NXStringUtil.Trim(ConverNullToEmpty(detailRow.Cells("CmcKashikataCode").EditedFormattedValue))
                tmpkmkTbl = _knjkmkTbl.Where(Function(kmk) kmk.Kmk_cd = kashikataKmkCd).ToList()
                If tmpkmkTbl.Count > 0 Then
                    '2-4.の科目情報（借方）の補助科目コードの補助科目区分が使用している場合
                    'Begin 2018/12/03 #26929
                    If tmpkmkTbl(0).Hj_kmk_umu_kbn = 1 Then
                        'End 2018/12/03 #26929
                        '「補助科目コード」を入力可
                        detailRow.Cells("TbcKashikatahojokamokuCode").ReadOnly = False
                    End If
                End If
            Next
            'End 2017/08/21 Add

        Catch ex As Exception
            '共通例外処理クラスの呼び出し
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' The error is logged with ZZM499E and passed to the common handler. The Finally block
            ' still runs afterwards.
            BRAExceptionHandler.Execute(Me, ex)
            '例外が発生した時の処理終了
        Finally
            '2-4.動き再開
            TblFrkeDnpyNyryList.BeginEdit(False)
            ' Removing before adding leaves exactly one subscription, so the handler cannot fire
            ' twice even if it was already attached when this runs.
            RemoveHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus
            AddHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus

            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' [ファンクションボタン押下時]科目参照クリックイベントです。
    ''' </summary>
    ''' <param name="sender">イベントの呼び出し元</param>
    ''' <param name="e">イベント発生時に渡されたオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub BtnkamokuSansho_Click(sender As Object, e As EventArgs) Handles BtnkamokuSansho.Click

        Dim methodName As String = MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)  'ログ出力

            '３－3.科目情報一覧を設定する(I/F-002)
            BRASession.SetAttribute("NCJ.IF_FG02SenimotoGamen", "BA01")
            ' Inputs for the account search dialog go through the session: caller BA01, button
            ' flag 3, and the current _knjkmkTbl as the list to search.
            BRASession.SetAttribute("NCJ.IF_ButtonKbnFlag", 3)
            BRASession.SetAttribute("NCJ.IF_ToFg02KmkList", _knjkmkTbl)

            '３－4.科目検索画面を開く
            Dim kamokuKensakuForm As New FG02Form
            ' The dialog is modal, and its selection comes back under NCJ.IF_FG02SelectedKmkList.
            kamokuKensakuForm.ShowDialog()
            kamokuKensakuForm.Dispose()
            Dim selectedKmkList As List(Of T002_knjkmk)
            '３－4.科目情報を取得する(I/F-013)
            selectedKmkList = CType(BRASession.GetAttribute("NCJ.IF_FG02SelectedKmkList"), List(Of T002_knjkmk))
            ' Nothing means no selection was made. Focus returns to the grid and no cell is
            ' written. This handler never detaches GotFocus, so its Finally block only logs.
            If selectedKmkList Is Nothing Then
                'ファンクションボタン押下時は初期設定処理を実行しない
                TblFrkeDnpyNyryList.Focus()
                Exit Sub
            End If

            ' Set only after a selection has come back; the cancel path above leaves it unchanged.
            _keyWordSeted = True

            ' The current cell decides the side. The debit code cell or the debit sub-account cell
            ' selects the debit columns, and any other cell, including the description, falls to
            ' the credit branch. Only the first selected entry is used.
            If TblFrkeDnpyNyryList.CurrentCell.Name = "CmcKarikataCode" OrElse TblFrkeDnpyNyryList.CurrentCell.Name = "TbcKarikatahojokamokuCode" Then
                TblFrkeDnpyNyryList.EndEdit()
                '３－4.取消(空）以外の場合、科目コード、補助科目コード、科目名称を設定する。
                TblFrkeDnpyNyryList.CurrentRow.Cells("CmcKarikataCode").Value = selectedKmkList(0).Kmk_cd
                '３－4.補助科目コード
                TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKarikatahojokamokuCode").Value = selectedKmkList(0).Hj_kmk_cd
                ' When the selected sub-account code equals HJ_KMK_CD_NASHI, the entry is the
                ' account itself: its Kmk_mei becomes the account name and the sub-account name is
                ' blanked. Otherwise the account name comes from the _knjkmkTbl row with the same
                ' Kmk_cd and a sub-account code of Nothing or HJ_KMK_CD_NASHI, and the selected
                ' Kmk_mei goes to the sub-account name. If no such row exists, indexing with (0)
                ' throws and the Catch reports the error.
                If HJ_KMK_CD_NASHI.Equals(selectedKmkList(0).Hj_kmk_cd) Then
                    '３－4.補助科目コードの設定値 ＝ "   "の場合、科目名称、補助科目名称を設定する
                    TblFrkeDnpyNyryList.CurrentRow.Cells("LbcKarikatakamokuName").Value = selectedKmkList(0).Kmk_mei
                    TblFrkeDnpyNyryList.CurrentRow.Cells("LbcKarikatahojokamokuName").Value = ""
                Else
                    '科目
                    Dim karikatakmk As T002_knjkmk = _knjkmkTbl _
                        .Where(Function(obj) obj.Kmk_cd = selectedKmkList(0).Kmk_cd And
                                                (obj.Hj_kmk_cd Is Nothing OrElse obj.Hj_kmk_cd.Equals(HJ_KMK_CD_NASHI))).ToList()(0)

                    '３－4.補助科目コードの設定値 ≠ "   "の場合、科目名称、補助科目名称を設定する
                    TblFrkeDnpyNyryList.CurrentRow.Cells("LbcKarikatakamokuName").Value = karikatakmk.Kmk_mei
                    'Mod Start 2018/08/07 BRID-903
                    TblFrkeDnpyNyryList.CurrentRow.Cells("LbcKarikatahojokamokuName").Value = selectedKmkList(0).Kmk_mei
                    'Mod End 2018/08/07 BRID-903
                End If
                ' Called only after the code and name cells are written, so the change step sees
                ' the new debit code for this row index.
                Me.CmcKrktCd_CellEditedFormattedValueChanged(TblFrkeDnpyNyryList.CurrentRow.Index)

            Else
                '３－4.取消(空）以外の場合、科目コード、補助科目コード、科目名称を設定する。
                TblFrkeDnpyNyryList.EndEdit()
                TblFrkeDnpyNyryList.CurrentRow.Cells("CmcKashikataCode").Value = selectedKmkList(0).Kmk_cd
                '３－4.補助科目コード
                TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKashikatahojokamokuCode").Value = selectedKmkList(0).Hj_kmk_cd
                ' Same split as the debit side, writing the credit columns instead.
                If HJ_KMK_CD_NASHI.Equals(selectedKmkList(0).Hj_kmk_cd) Then
                    '３－4.補助科目コードの設定値 = "   "の場合、科目名称、補助科目名称を設定する
                    TblFrkeDnpyNyryList.CurrentRow.Cells("LbcKashikataName").Value = selectedKmkList(0).Kmk_mei
                    TblFrkeDnpyNyryList.CurrentRow.Cells("LbcKashikatahojokamokuName").Value = ""
                Else
                    ' The parent account row is looked up exactly as on the debit side, with the
                    ' same exception when it is absent.
                    Dim kashikatakmk As T002_knjkmk = _knjkmkTbl _
                        .Where(Function(obj) obj.Kmk_cd = selectedKmkList(0).Kmk_cd And
                                                (obj.Hj_kmk_cd Is Nothing OrElse obj.Hj_kmk_cd.Equals(HJ_KMK_CD_NASHI))).ToList()(0)
                    '３－4.補助科目コードの設定値 ≠ "   "の場合、科目名称、補助科目名称を設定する
                    TblFrkeDnpyNyryList.CurrentRow.Cells("LbcKashikataName").Value = kashikatakmk.Kmk_mei
                    'Mod Start 2018/08/07 BRID-903
                    TblFrkeDnpyNyryList.CurrentRow.Cells("LbcKashikatahojokamokuName").Value = selectedKmkList(0).Kmk_mei
                    'Mod End 2018/08/07 BRID-903
                End If
                ' Runs after the credit cells are written, so it works on the new values.
                Me.CmcKsktCd_CellEditedFormattedValueChanged(TblFrkeDnpyNyryList.CurrentRow.Index)
            End If

            ' These keys are cleared only after a selection has been applied; the cancel path
            ' exits before reaching here.
            BRASession.RemoveAttribute("NCJ.NCJ_IF_KmkList")
            BRASession.RemoveAttribute("NCJ.IF_ButtonKbnFlag")
            BRASession.RemoveAttribute("NCJ.IF_FG02SenimotoGamen")

            '変更有り
            BtnEnter.Enabled = True
            ' Each applied selection enables BtnEnter and sets the session change flag.
            BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", True)
        Catch ex As Exception
            '共通例外クラスの呼び出し
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
            '例外が発生した時の処理終了
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' [ファンクションボタン押下時]摘要設定クリックイベントです。
    ''' </summary>
    ''' <param name="sender">イベントの呼び出し元</param>
    ''' <param name="e">イベント発生時に渡されたオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub BtnTekiyouSettei_Click(sender As Object, e As EventArgs) Handles BtnTekiyoSettei.Click

        Dim methodName As String = MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)  'ログ出力

            '2-7.未確定逆仕訳の場合、動きを一時停止
            RemoveHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus

            ' Commits the edit so that the EditedFormattedValue reads below see the text currently
            ' in the cell.
            TblFrkeDnpyNyryList.EndEdit()

            Dim logic As New NichijouCommonPLayer
            '2-7.変換前の摘要パラメタ.摘要にサロゲート文字あり
            Dim hasSurrogate As Boolean = logic.IsStringSurrogate(ConverNullToEmpty(TblFrkeDnpyNyryList.SelectedRows()(0).Cells("TbcTekiyo").EditedFormattedValue))
            ' A description containing surrogate characters is rejected before any other check:
            ' message AZM022E is shown, then the current cell moves back to that row's description
            ' and editing starts there. Every read uses the first selected row, so a click with no
            ' row selected throws and ends in the Catch.
            If hasSurrogate Then
                'ワーニング-摘要にない文字が入力された場合に起こる
                BRAMsgBox.Show(Me, "AZM022E")
                TblFrkeDnpyNyryList.CurrentCellPosition = New CellPosition(TblFrkeDnpyNyryList.SelectedRows()(0).Index, "TbcTekiyo")
                TblFrkeDnpyNyryList.BeginEdit(False)
                ' The Finally block still runs after this exit and reattaches GotFocus.
                Exit Sub
            End If

            '2-7.未入力チェック処理
            Dim ret As Boolean = CheckOnBtnTekiyouSetteiClick(TblFrkeDnpyNyryList.SelectedRows()(0).Index)
            ' The input check receives the selected row index. A False result ends the click
            ' without any further message here.
            If Not ret Then
                Exit Sub
            End If
            '2-7.摘要追加確認メッセージを表示する
            If BRAMsgBox.Show(Me, "AZM036I") = DialogResult.Yes Then
                '2-7.摘要２
                Dim tkyjr As New T004_tkyjr
                ' Only on Yes is a T004_tkyjr record built. It holds the description and both
                ' account and sub-account codes, each trimmed, plus the user id as the registering
                ' user.
                tkyjr.Tky_mei = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.SelectedRows()(0).Cells("TbcTekiyo").EditedFormattedValue))
                tkyjr.Krkt_kmk_cd = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.SelectedRows()(0).Cells("CmcKarikataCode").EditedFormattedValue))
                tkyjr.Krkt_hj_kmk_cd = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.SelectedRows()(0).Cells("TbcKarikatahojokamokuCode").EditedFormattedValue))
                tkyjr.Kskt_kmk_cd = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.SelectedRows()(0).Cells("CmcKashikataCode").EditedFormattedValue))
                tkyjr.Kskt_hj_kmk_cd = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.SelectedRows()(0).Cells("TbcKashikatahojokamokuCode").EditedFormattedValue))
                tkyjr.Sishksnusr_mei = UserInfo.UserId

                Dim commonFLayer As New NichijouCommonFLayer
                ' Inserted with screen id BA01. The grid is not changed and BtnEnter keeps its
                ' state, because this only saves a pattern.
                commonFLayer.InsertTkyjr("BA01", tkyjr)
                '2-7.正常処理
            End If
        Catch ex As BRASystemException
            ' BRASystemException is handled first and passed on without the ZZM499E log. This
            ' Catch must stay above the general one, or it would never be reached.
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            '共通例外クラスの呼び出し
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
            '例外が発生した時の処理終了
        Finally
            '2-7.動き再開
            TblFrkeDnpyNyryList.BeginEdit(True)
            ' Same single-subscription restore as the other handlers. BeginEdit receives True
            ' here, where the others pass False.
            RemoveHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus
            AddHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus

            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' [ファンクションボタン押下時]摘要参照クリックイベントです。 
    ''' </summary>
    ''' <param name="sender">イベントの呼び出し元</param>
    ''' <param name="e">イベント発生時に渡されたオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub BtnTekiyouSansho_Click(sender As Object, e As EventArgs) Handles BtnTekiyoSansho.Click

        Dim methodName As String = MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)  'ログ出力
            'Begin 2017/09/19 ADD
            RemoveHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus
            'End 2017/09/19 ADD

            'Begin 2017/09/19 ADD
            TblFrkeDnpyNyryList.EndEdit()
            'End 2017/09/19 ADD


            'Add Start 2018/06/24 BRID-301
            '[摘要参照]画面を立ち上げる場合、以下の条件を満たす場合は
            '以下の値をセッションに設定して摘要参照画面を呼び出す
            '2-7.経費科目コード（借方）
            Dim krkt_kmk_cd As String = ConverNullToEmpty(TblFrkeDnpyNyryList.CurrentRow.Cells("CmcKarikataCode").EditedFormattedValue)
            '2-7.枝番コード（借方)
            Dim krkt_hjo_kmk_cd As String = ConverNullToEmpty(TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKarikatahojokamokuCode").Value)
            '2-7.経費科目コード（貸方）
            Dim ksktKmk_cd As String = ConverNullToEmpty(TblFrkeDnpyNyryList.CurrentRow.Cells("CmcKashikataCode").EditedFormattedValue)
            '2-7.枝番コード（貸方)
            Dim ksktHjoKmkCode As String = ConverNullToEmpty(TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKashikatahojokamokuCode").Value)

            ' The account codes come from EditedFormattedValue and the sub-account codes from
            ' Value. All four go into the session for the lookup dialog to use.
            BRASession.SetAttribute("NCJ.IF_KrktKmkCode", krkt_kmk_cd)
            '2-7.枝番コード（借方)
            BRASession.SetAttribute("NCJ.IF_KrktHjoKmkCode", krkt_hjo_kmk_cd)
            '2-7.経費科目コード（貸方）
            BRASession.SetAttribute("NCJ.IF_KsktKmkCode", ksktKmk_cd)
            '2-7.枝番コード（貸方)
            BRASession.SetAttribute("NCJ.IF_KsktHjoKmkCode", ksktHjoKmkCode)
            'Add End 2018/06/24 BRID-301

            '2-7.[摘要参照]画面を立ち上げる
            Dim tekiyoSanshoForm As New FG01Form
            ' The dialog is modal, and its result is read from the session after it closes.
            tekiyoSanshoForm.ShowDialog()
            tekiyoSanshoForm.Dispose()
            '2-7.動き再開
            TblFrkeDnpyNyryList.EndEdit()

            ' Any value other than an empty string under NCJ.NCJ_IF_TkYo replaces the current
            ' row's description. The key is then removed and the screen is marked changed. An
            ' empty string leaves the row untouched.
            If Not "".Equals(BRASession.GetAttribute("NCJ.NCJ_IF_TkYo")) Then
                TblFrkeDnpyNyryList.CurrentRow.Cells("TbcTekiyo").Value = CStr(BRASession.GetAttribute("NCJ.NCJ_IF_TkYo"))

                'NICへ送る摘要
                BRASession.RemoveAttribute("NCJ.NCJ_IF_TkYo")

                'ファンクションボタン機能制御
                '変更有り
                BtnEnter.Enabled = True
                BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", True)

            End If

        Catch ex As Exception
            '共通例外クラスの呼び出し
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
            '例外が発生した時の処理終了
        Finally
            'Begin 2017/09/19 ADD
            TblFrkeDnpyNyryList.BeginEdit(False)
            RemoveHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus
            AddHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus
            'End 2017/09/19 ADD

            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' [ファンクションボタン押下時]仕訳帳クリックイベントです。 
    ''' </summary>
    ''' <param name="sender">イベントの呼び出し元</param>
    ''' <param name="e">イベント発生時に渡されたオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub BtnShiwakeCho_Click(sender As Object, e As EventArgs) Handles BtnShiwakeCho.Click

        Dim methodName As String = MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)  'ログ出力

            '2-1.未確定逆仕訳の場合、動きを一時停止
            RemoveHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus

            ' Commits the current edit so that CheckOnChanged sees it.
            TblFrkeDnpyNyryList.EndEdit()

            '2-1.変更チェック処理
            CheckOnChanged()

            ' CheckOnChanged reports through two flags. On cancel, _hasCanceled is reset and the
            ' screen stays open. On error, the screen also stays open, but _hasError is not reset
            ' here.
            If _hasCanceled Then
                _hasCanceled = False
                Exit Sub
            ElseIf _hasError Then
                Exit Sub
            End If

            ' The parent form is read from the session while this form is still open, and the next
            ' screen is attached to it.
            Dim parentForm As Form = CType(BRASession.GetAttribute("NCJ.IF_PARENT_Form"), Form)
            'BA03 start 2019/04/25
            BRASession.SetAttribute("NCJ.NCJ_IF_Sni", True)

            ' NCJ.NCJ_IF_Sni has just been set to True on both paths. When _isClosing is set,
            ' BG01Form replaces this form only if Init returns True; otherwise nothing closes and
            ' the session data stays. The other path always closes this form and opens BB01Form.
            ' Both forms receive _available税区分CodeCollection.
            If _isClosing Then
                'BG01 start 2019/04/28 
                'BC01 start 2019/04/04
                ''2-1.出力指示がある場合、仕訳帳起動
                Dim form1 As New BG01Form(_available税区分CodeCollection)
                'BC01 end 2019/04/04

                If form1.Init() Then
                    'メニューは閉じてすべて削除
                    BRASession.RemoveAttribute("NCJ.IF_SwkTbl")
                    'Begin 2017/08/31 ADD
                    BRASession.RemoveAttribute("NCJ.IF_BA01SwkList")
                    'End 2017/08/31 ADD
                    BRASession.RemoveAttribute("NCJ.IF_GnkssnTbl")
                    ' Together with the keys above, this removes seven entry-related keys, the
                    ' same set as in the other branch.
                    BRASession.RemoveAttribute("NCJ.IF_KjbnTbl")
                    BRASession.RemoveAttribute("NCJ.IF_IN02ToBA01SwkList")
                    BRASession.RemoveAttribute("NCJ.IF_JD02ToBA01SwkList")
                    'BC01 start 2019/04/04
                    BRASession.RemoveAttribute("NCJ.NCJ_IF_SwkjrTbl")
                    'BC01 end 2019/04/04

                    Me.Close()
                    ' MdiParent is assigned after Me.Close, using the reference captured before
                    ' closing.
                    form1.MdiParent = parentForm

                    '2-1.メニュー画面への即時遷移を行うため、Bg01Form.TblSkjmtList.TabIndexを一時的に0にする
                    Dim tabIndexFocusTarget As Integer = form1.TblSkjmtList.TabIndex
                    ' The TabIndex is saved, set to 0 while Show runs so TblSkjmtList is first in
                    ' tab order, then restored. Example: saved 5, shown with 0, reset to 5.
                    form1.TblSkjmtList.TabIndex = 0

                    '2-1.「終了」ボタンキャプション値を「戻る」に設定する。
                    form1.BtnEsc.Caption = "戻る"
                    ' The Esc button caption is changed before Show, so the new screen opens with
                    ' it.
                    form1.Show()

                    '2-1.Bg01Form.TblSkjmtList.TabIndexをもとに戻す
                    form1.TblSkjmtList.TabIndex = tabIndexFocusTarget
                End If
                'BG01 end 2019/04/28 
                'BA03 end 2019/04/25
            Else
                'メニューは閉じてすべて削除
                BRASession.RemoveAttribute("NCJ.IF_SwkTbl")
                'Begin 2017/08/31 ADD
                BRASession.RemoveAttribute("NCJ.IF_BA01SwkList")
                'End 2017/08/31 ADD
                BRASession.RemoveAttribute("NCJ.IF_GnkssnTbl")
                ' Same key removal as the first branch, done before this form closes.
                BRASession.RemoveAttribute("NCJ.IF_KjbnTbl")
                BRASession.RemoveAttribute("NCJ.IF_IN02ToBA01SwkList")
                BRASession.RemoveAttribute("NCJ.IF_JD02ToBA01SwkList")
                'BC01 start 2019/04/04
                BRASession.RemoveAttribute("NCJ.NCJ_IF_SwkjrTbl")
                'BC01 end 2019/04/04

                Me.Close()
                '2-1.処理帳起動
                'BC01 start 2019/04/04
                Dim form1 As New BB01Form(_available税区分CodeCollection)
                'BC01 end 2019/04/04
                form1.MdiParent = parentForm

                '2-1.メニュー画面への即時遷移を行うため、Bb01Form.TblSwkList.TabIndexを一時的に0にする
                Dim tabIndexFocusTarget As Integer = form1.TblSwkList.TabIndex
                ' The same TabIndex swap is applied to TblSwkList of BB01Form.
                form1.TblSwkList.TabIndex = 0

                '2-1.「終了」ボタンキャプション値を「戻る」に設定する。
                form1.BtnEsc.Caption = "戻る"
                form1.Show()

                '2-1.Bb01Form.TblSwkList.TabIndexをもとに戻す
                form1.TblSwkList.TabIndex = tabIndexFocusTarget
            End If

        Catch ex As Exception
            '共通例外クラスの呼び出し
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
            '例外が発生した時の処理終了
        Finally
            '2-1.動き再開
            TblFrkeDnpyNyryList.BeginEdit(False)
            ' The Finally block runs even after Me.Close and restores the single GotFocus
            ' subscription.
            RemoveHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus
            AddHandler TblFrkeDnpyNyryList.GotFocus, AddressOf TblFrkeDnpyNyryList_GotFocus

            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    'End 20170804 Add

End Class
End Namespace
