' Holds the checks, the change confirmation and the closing and first-display logic of the
' BB01Form journal grid TblSwkList. Data moves through BRASession keys with the NCJ prefix. The
' template list NCJ.NCJ_IF_SwkjrTbl is read by both button checks, and the update flag
' NCJ.IF_KoshinFlg decides whether HenkoKakunin and the Esc handler prompt before leaving. On Yes,
' both prompts run BB01Form_ClickBtnEnter, and the Esc path then reads _hasError to decide whether
' to stop. Leaving through Esc clears the screen's session keys twice: once explicitly and again
' in the FormClosed handler.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.Framework
Imports Cylelix.BRA.Common.Player.Control
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Common
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player
Partial Public Class BB01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

    ''' <summary>
    ''' 仕訳実例ボタンが押されるとチェックする
    ''' </summary>
    ''' <returns>True：正常、False：エラー</returns>
    Private Function CheckOnBtnJireiSetteiClick() As Boolean

        ' Collects the selected row's codes, tax categories and summary; its predicate methods
        ' then filter the stored template list.
        Dim joken As SwkjrJoken = New SwkjrJoken

        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim BizBase As NichijouCommonPLayer = New NichijouCommonPLayer

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' Template rows kept in the session. Only this list is searched, so a duplicate that
            ' is not in it is not detected.
            Dim SwkjrTbl As List(Of T003_swkjr) = BRASession.GetAttribute("NCJ.NCJ_IF_SwkjrTbl")

            ''貸借情報を収集
            joken.KrktKmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("CmcKrktKmkCd").EditedFormattedValue))
            ' The sub-account codes are read before any check runs. An empty string here later
            ' selects the "none" branch of the filters.
            joken.KrktHjKmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("TbcKrktHjKmkCd").EditedFormattedValue))
            joken.KsktHjKmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("TbcKsktHjKmkCd").EditedFormattedValue))

            Dim tmpItem As DisplayItem(Of ZeikubunCode)
            Dim denpNo As String = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("TbcDenpNo").EditedFormattedValue))

            ' Every failed check follows the same pattern: show a message, move the current cell
            ' to the offending column, open it for editing, and return False.
            If ("".Equals(joken.KrktKmkCd)) Then
                BRAMsgBox.Show(Me, "AZM007E")
                TblSwkList.CurrentCellPosition = New CellPosition(TblSwkList.SelectedRows(0).Index, "CmcKrktKmkCd")
                TblSwkList.BeginEdit(False)
                Return False
            End If

            ' The result is stored in the function-name variable. If every check passes and the
            ' final else branch is reached, it is set to True anyway.
            CheckOnBtnJireiSetteiClick = BizBase.CheckOnHKCd(Me, joken.KrktKmkCd, joken.KrktHjKmkCd, "借方補助科目コード", denpNo)
            If CheckOnBtnJireiSetteiClick = False Then
                TblSwkList.CurrentCellPosition = New CellPosition(TblSwkList.SelectedRows(0).Index, "TbcKrktHjKmkCd")
                TblSwkList.BeginEdit(False)
                Return False
            End If
            ' Runs after the sub-account check, so a failure of either one leaves the user on a
            ' different cell: the sub-account column here, the account column below.
            CheckOnBtnJireiSetteiClick = isRealKmk(joken.KrktKmkCd, joken.KrktHjKmkCd, "借方科目コード", denpNo)
            If CheckOnBtnJireiSetteiClick = False Then
                TblSwkList.CurrentCellPosition = New CellPosition(TblSwkList.SelectedRows(0).Index, "CmcKrktKmkCd")
                TblSwkList.BeginEdit(False)
                Return False
            End If

            ' The second side's code is read only after the first side has fully passed, so the
            ' first side's messages always come first.
            joken.KsktKmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("CmcKsktKmkCd").EditedFormattedValue))
            If ("".Equals(joken.KsktKmkCd)) Then
                BRAMsgBox.Show(Me, "AZM007E")
                TblSwkList.CurrentCellPosition = New CellPosition(TblSwkList.SelectedRows(0).Index, "CmcKsktKmkCd")
                TblSwkList.BeginEdit(False)
                Return False
            End If

            CheckOnBtnJireiSetteiClick = BizBase.CheckOnHKCd(Me, joken.KsktKmkCd, joken.KsktHjKmkCd, "貸方補助科目コード", denpNo)
            If CheckOnBtnJireiSetteiClick = False Then
                TblSwkList.CurrentCellPosition = New CellPosition(TblSwkList.SelectedRows(0).Index, "TbcKsktHjKmkCd")
                TblSwkList.BeginEdit(False)
                Return False
            End If
            CheckOnBtnJireiSetteiClick = isRealKmk(joken.KsktKmkCd, joken.KsktHjKmkCd, "貸方科目コード", denpNo)
            If CheckOnBtnJireiSetteiClick = False Then
                TblSwkList.CurrentCellPosition = New CellPosition(TblSwkList.SelectedRows(0).Index, "CmcKsktKmkCd")
                TblSwkList.BeginEdit(False)
                Return False
            End If

            ''借方勘定科目　課税区分を読込み
            tmpItem = TryCast(TblSwkList.SelectedRows(0).Cells("CmcKrktZeiKbn").Value, DisplayItem(Of ZeikubunCode))

            ' tmpItem.IsEmpty stores Nothing instead of a value. That Nothing later chooses the
            ' form-level predicates in place of the joken ones.
            If tmpItem.IsEmpty Then
                joken.KrktZeiKbn = Nothing
            Else
                joken.KrktZeiKbn = tmpItem.Value
            End If
            ''貸方勘定科目　課税区分を読込み
            tmpItem = TryCast(TblSwkList.SelectedRows(0).Cells("CmcKsktZeiKbn").Value, DisplayItem(Of ZeikubunCode))

            If tmpItem.IsEmpty Then
                joken.KsktZeiKbn = Nothing
            Else
                joken.KsktZeiKbn = tmpItem.Value
            End If

            '摘要を収集
            joken.TkyMei = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("TbcTkyMei").EditedFormattedValue))

            ' resultList is narrowed in stages. Each stage keeps only the rows that survive one
            ' condition, and a stage that matches nothing leaves an empty list for the next.
            Dim resultList As List(Of T003_swkjr)

            ' First filter on the joken match key. Every later stage works only on what this stage
            ' kept.
            resultList = SwkjrTbl.Where(AddressOf joken.selectMatchKey).ToList
            ''課税区分　選択された場合、条件を追加
            If (joken.KrktZeiKbn IsNot Nothing) Then
                ' For each optional field, a set value uses the joken predicate and an unset value
                ' uses the form's own predicate. Both branches still filter, so the field's state
                ' always affects the match.
                resultList = resultList.Where(AddressOf joken.select課税区分1st).ToList
            Else
                resultList = resultList.Where(AddressOf select_1st_Nothen).ToList
            End If

            If Not "".Equals(joken.KrktHjKmkCd) Then
                resultList = resultList.Where(AddressOf joken.selectMatchKey_1st_借方補助あり).ToList
            Else
                resultList = resultList.Where(AddressOf selectMatchKey_1st_借方補助なし).ToList
            End If


            '摘要を条件として追加
            If Not "".Equals(joken.TkyMei) Then
                ' Summary text is the third condition. It is applied between the first side's
                ' sub-account stage and the second side's sub-account stage.
                resultList = resultList.Where(AddressOf joken.select金額摘要あり).ToList
            Else
                resultList = resultList.Where(AddressOf select金額摘要なし).ToList
            End If

            If Not "".Equals(joken.KsktHjKmkCd) Then
                resultList = resultList.Where(AddressOf joken.selectMatchKey_2nd_貸方補助あり).ToList
            Else
                resultList = resultList.Where(AddressOf selectMatchKey_2nd_貸方補助なし).ToList
            End If

            '課税区分　選択された場合、条件を追加
            If (joken.KsktZeiKbn IsNot Nothing) Then
                resultList = resultList.Where(AddressOf joken.select課税区分2nd).ToList
            Else
                resultList = resultList.Where(AddressOf select_2nd_Nothen).ToList
            End If

            ' Any survivor means an equal template already exists. For example, 12 stored rows
            ' narrowing to 1 gives the warning and False, while narrowing to 0 returns True.
            If (resultList.Count > 0) Then
                BRAMsgBox.Show(Me, "AZM008W")
                TblSwkList.CurrentCellPosition = New CellPosition(TblSwkList.SelectedRows(0).Index, "CmcKrktKmkCd")
                TblSwkList.BeginEdit(False)
                Return False
            Else
                CheckOnBtnJireiSetteiClick = True
            End If

        Catch ex As Exception
            ' Rethrows to the caller unchanged; the Finally block still writes the end log.
            Throw
        Finally
            ' Runs on every early Return as well, so each start log is paired with an end log.
            _logger.WriteInfoLog(methodName:=METHOD_NAME, messageKey:="METHOD_END", args:=Nothing, ex:=Nothing)

        End Try

    End Function


    ''' <summary>
    ''' 仕訳参照ボタンが押されるとチェックする
    ''' </summary>
    ''' <returns>True：正常、False：エラー</returns>
    Private Function CheckOnBtnJireiSanshoClick() As Boolean

        '仕訳参照ボタン押下時のチェックを行う

        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Returns True only when the session template list has at least one row.
        Try
            _logger.WriteInfoLog(methodName:=METHOD_NAME, messageKey:="METHOD_START", args:=Nothing, ex:=Nothing)

            ' The cursor moves to TbcDenpdateYear and editing starts before the check, so the grid
            ' is left there whether the result is True or False.
            TblSwkList.CurrentCellPosition = New CellPosition(TblSwkList.SelectedRows(0).Index, "TbcDenpdateYear")
            TblSwkList.BeginEdit(False)

            Dim SwkjrTbl As List(Of T003_swkjr) = BRASession.GetAttribute("NCJ.NCJ_IF_SwkjrTbl")

            ' An empty template list shows AZM009E and returns False, so the reference screen is
            ' not opened.
            If SwkjrTbl.Count = 0 Then
                BRAMsgBox.Show(Me, "AZM009E")
                Return False
            End If

            'チェックの結果正常であればTrueを戻す
            CheckOnBtnJireiSanshoClick = True

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName:=METHOD_NAME, messageKey:="METHOD_END", args:=Nothing, ex:=Nothing)

        End Try

    End Function

    ''' <summary>
    ''' 画面終了時パラメータセット処理
    ''' </summary>
    Private Function HenkoKakunin() As System.Windows.Forms.DialogResult

        ' Returns the user's answer, or DialogResult.None (value 0, the function variable's
        ' default) when the update flag is off and no prompt appears.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name


        Try
            _logger.WriteInfoLog(methodName:=METHOD_NAME, messageKey:="METHOD_START", args:=Nothing, ex:=Nothing)

            ' Cleared first, so any error flag seen after this call comes from the
            ' BB01Form_ClickBtnEnter run below.
            _hasError = False

            '更新フラグ取得
            _koshinFlg = DirectCast(BRASession.GetAttribute("NCJ.IF_KoshinFlg"), Boolean)

            If (_koshinFlg) Then

                ' Both flags are set before the prompt appears. This is their only assignment in
                ' this file.
                _gamenLoad = True
                _selectionChangeCommitted = True

                HenkoKakunin = BRAMsgBox.Show(Me, "AZM037I")

                ' Yes saves through the same handler as the Enter button, passing Nothing for the
                ' sender and event arguments.
                If HenkoKakunin = System.Windows.Forms.DialogResult.Yes Then

                    '仕訳明細情報に入力されているデータの形式のチェックおよび洗い替えチェックを行う.
                    BB01Form_ClickBtnEnter(Nothing, Nothing)

                    _hasCanceled = False

                ElseIf HenkoKakunin = System.Windows.Forms.DialogResult.Cancel Then
                    ' _hasCanceled is set only when a prompt was shown. With the flag off, it
                    ' keeps its previous value.
                    _hasCanceled = True
                Else
                    _hasCanceled = False

                End If
            End If

            Return HenkoKakunin

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName:=METHOD_NAME, messageKey:="METHOD_END", args:=Nothing, ex:=Nothing)

        End Try

    End Function

    ''' <summary>
    ''' 戻るボタンクリック時処理
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベント引数</param>
    Private Sub BB01Form_ClickBtnEsc(sender As Object, e As EventArgs) Handles Me.ClickBtnEsc
        ' Esc has two roles. With a combo list open, it undoes that combo edit and leaves the form
        ' open. Otherwise it confirms unsaved changes, clears the session and closes.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            If Me.getCurrentMultiRow().EditingControl IsNot Nothing Then
                'フォーカスがコンボにある場合
                Dim _curComb As ComboBoxEditingControl = TryCast(Me.getCurrentMultiRow().EditingControl, ComboBoxEditingControl)
                ' Only an open drop-down counts. A combo in edit mode with its list closed falls
                ' through to the closing path.
                If _curComb IsNot Nothing AndAlso _curComb.DroppedDown Then
                    ' Detached while the saved values are written back, so the restore itself does
                    ' not trigger TblSwkList_CellEditedFormattedValueChanged. It is reattached
                    ' before Exit Sub.
                    RemoveHandler Me.TblSwkList.CellEditedFormattedValueChanged, AddressOf TblSwkList_CellEditedFormattedValueChanged
                    ' The same saved _moto* values are applied to whichever side's account column
                    ' holds the cursor. Any other combo column only gets the flag restore below.
                    If "CmcKrktKmkCd".Equals(TblSwkList.CurrentCell.Name) Then
                        _curComb.DroppedDown = False
                        ' The edit is ended before the cells are overwritten, so the pending combo
                        ' choice does not replace the restored code.
                        TblSwkList.EndEdit()
                        TblSwkList.CurrentRow.Cells("CmcKrktKmkCd").Value = _motoKmkCd
                        TblSwkList.CurrentRow.Cells("LbcKrktKmkMei").Value = _motoKmkName
                        TblSwkList.CurrentRow.Cells("TbcKrktHjKmkCd").Value = _motoHjKmkCd
                        TblSwkList.CurrentRow.Cells("TbcKrktHjKmkCd").ReadOnly = _motoHjKmkCdKasei
                        TblSwkList.CurrentRow.Cells("LbcKrktHjKmkMei").Value = _motoHjKmkName
                        TblSwkList.CurrentRow.Cells("CmcKrktZeiKbn").ReadOnly = _motoZeiKbnKasei
                        TblSwkList.CurrentRow.Cells("CmcKrktZeiKbn").Value = _moto税区分ComboBoxItem
                    ElseIf "CmcKsktKmkCd".Equals(TblSwkList.CurrentCell.Name) Then
                        _curComb.DroppedDown = False
                        TblSwkList.EndEdit()
                        TblSwkList.CurrentRow.Cells("CmcKsktKmkCd").Value = _motoKmkCd
                        TblSwkList.CurrentRow.Cells("LbcKsktKmkMei").Value = _motoKmkName
                        TblSwkList.CurrentRow.Cells("TbcKsktHjKmkCd").Value = _motoHjKmkCd
                        TblSwkList.CurrentRow.Cells("TbcKsktHjKmkCd").ReadOnly = _motoHjKmkCdKasei
                        TblSwkList.CurrentRow.Cells("LbcKsktHjKmkMei").Value = _motoHjKmkName
                        TblSwkList.CurrentRow.Cells("CmcKsktZeiKbn").ReadOnly = _motoZeiKbnKasei
                        TblSwkList.CurrentRow.Cells("CmcKsktZeiKbn").Value = _moto税区分ComboBoxItem
                    End If

                    ' Restores the update flag from before the combo edit, both in the field and
                    ' in the session. The Enter button is then enabled exactly when the flag is
                    ' True.
                    _koshinFlg = _motoKoshinFlg
                    BRASession.SetAttribute("NCJ.IF_KoshinFlg", _koshinFlg)
                    If _koshinFlg Then
                        Me.BtnEnter.Enabled = True
                    Else
                        Me.BtnEnter.Enabled = False
                    End If


                    AddHandler Me.TblSwkList.CellEditedFormattedValueChanged, AddressOf TblSwkList_CellEditedFormattedValueChanged
                    ' Reopens editing on the restored cell. Exit Sub then keeps the form open.
                    TblSwkList.BeginEdit(True)
                    Exit Sub
                End If
            End If

            ' フォーカスを移動
            BtnEsc.Focus()

            '更新フラグ取得
            _koshinFlg = DirectCast(BRASession.GetAttribute("NCJ.IF_KoshinFlg"), Boolean)
            If (_koshinFlg) Then
                Dim ret As DialogResult

                ' Yes saves and continues closing unless the save set _hasError. Cancel stays on
                ' the screen, and No closes without saving.
                ret = BRAMsgBox.Show(Me, "AZM037I")

                If ret = Windows.Forms.DialogResult.Yes Then
                    '仕訳明細情報に入力されているデータの形式のチェックおよび洗い替えチェックを行う.
                    BB01Form_ClickBtnEnter(Nothing, Nothing)
                    If (_hasError) Then
                        '仕訳明細情報に入力されているデータの形式のチェック発生後は常に処理を終了する
                        Exit Sub
                    End If

                ElseIf ret = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
            End If

            Dim BizBase As NichijouCommonFLayer = New NichijouCommonFLayer

            Dim msgID As String
            ' A non-empty message ID is logged and shown as a warning, but the screen still closes
            ' afterwards.
            msgID = BizBase.validateSwk
            If Not "".Equals(msgID) Then
                _logger.WriteErrorLog(METHOD_NAME, Nothing, "AZM062W", New String() {msgID})
                BRAMsgBox.Show(Me, "AZM062W", New String() {msgID})
            End If

            '選択フラグのセッション情報を削除する
            BRASession.RemoveAttribute(key:="NCJ.IF_SelectFlag")
            BRASession.RemoveAttribute(key:="NCJ.IF_ButtonKbnFlag")
            BRASession.RemoveAttribute(key:="NCJ.IF_BA01SwkList")
            BRASession.RemoveAttribute(key:="NCJ.IF_FG02SelectedKmkList")
            BRASession.RemoveAttribute(key:="NCJ.IF_GamenID")
            BRASession.RemoveAttribute(key:="NCJ.IF_GamenHyojiMode")
            BRASession.RemoveAttribute(key:="NCJ.IF_ToFg02KmkList")
            BRASession.RemoveAttribute(key:="NCJ.NCJ_IF_GymKbn")
            BRASession.RemoveAttribute(key:="NCJ.IF_SelKsnSriswk")
            BRASession.RemoveAttribute(key:="NCJ.IF_KoshinFlg")
            BRASession.RemoveAttribute(key:="NCJ.IF_SbrkmzmSwkTbl")
            BRASession.RemoveAttribute(key:="NCJ.IF_SwkTbl")
            BRASession.RemoveAttribute(key:="NCJ.IF_SwkKbn")
            BRASession.RemoveAttribute(key:="NCJ.NCJ_IF_SwkjrTbl")
            BRASession.RemoveAttribute(key:="NCJ.IF_SwkHenshumotoFlg")
            BRASession.RemoveAttribute(key:="NCJ.IF_KrktKmkCode")
            BRASession.RemoveAttribute(key:="NCJ.IF_KrktHjoKmkCode")
            BRASession.RemoveAttribute(key:="NCJ.IF_ShokiHyoji")
            BRASession.RemoveAttribute(key:="NCJ.IF_SetKknStrDate")
            BRASession.RemoveAttribute(key:="NCJ.IF_SetKknEndDate")
            BRASession.RemoveAttribute(key:="NCJ.IF_KsktKmkCode")
            BRASession.RemoveAttribute(key:="NCJ.IF_KsktHjoKmkCode")
            BRASession.RemoveAttribute(key:="NCJ.IF_TkyjrTbl")
            BRASession.RemoveAttribute(key:="NCJ.IF_TorokukaishiGyo")

            BRASession.RemoveAttribute("NCJ.NCJ_IF_FkgKbn")
            BRASession.RemoveAttribute("NCJ.IF_BA01_KoshinFlg")

            BRASession.RemoveAttribute(key:="NCJ.IF_GamenHyojiJun")

            BRASession.RemoveAttribute("NCJ.IF_FB01List") '受渡勘定選択セッション情報を削除

            BRASession.RemoveAttribute(key:="NCJ.IF_SelKsnSriswk") 'セッションを削除

            ' The NCJ_IF_Sni check runs after Close. When the flag is True, a new BA01Form opens
            ' modally in Shinki mode with "HA01", and this call does not return until that form
            ' closes.
            Me.Close()
            If (BRASession.GetAttribute("NCJ.NCJ_IF_Sni") IsNot Nothing AndAlso DirectCast(BRASession.GetAttribute("NCJ.NCJ_IF_Sni"), Boolean)) Then
                Dim HA01FormInstance As BA01Form = BA01Form.CreateFuridenTanitsu(NCJConst.NCJBA01DisplayMode.Shinki, "HA01",
                                       _available税区分CodeCollection)
                HA01FormInstance.ShowDialog()
            Else
                ' The lock-mode key is removed only when no follow-on form opens.
                BRASession.RemoveAttribute("NCJ.IF_NyryklockMode")
            End If

        Catch ex As Exception
            ' Unlike the check functions, errors here are logged and handed to BRAExceptionHandler
            ' instead of being rethrown.
            _logger.WriteErrorLog(methodName:=METHOD_NAME, ex:=ex, messageID:="ZZM499E", messageParams:=Nothing)
            BRAExceptionHandler.Execute(owner:=Me, ex:=ex)
        Finally
            _logger.WriteInfoLog(methodName:=METHOD_NAME, messageKey:="METHOD_END", args:=Nothing, ex:=Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' 閉じるボタン（×）で閉じた場合も、Esc と同じく画面のセッション情報を削除する
    ''' </summary>
    Private Sub BB01Form_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Removes the same 28 keys as the Esc path, except NCJ.IF_NyryklockMode. This also covers
        ' closing with the window's close button, where Esc's cleanup never ran.
        For Each key As String In {"NCJ.IF_SelectFlag", "NCJ.IF_ButtonKbnFlag", "NCJ.IF_BA01SwkList", "NCJ.IF_FG02SelectedKmkList", "NCJ.IF_GamenID",
                                   "NCJ.IF_GamenHyojiMode", "NCJ.IF_ToFg02KmkList", "NCJ.NCJ_IF_GymKbn", "NCJ.IF_SelKsnSriswk", "NCJ.IF_KoshinFlg",
                                   "NCJ.IF_SbrkmzmSwkTbl", "NCJ.IF_SwkTbl", "NCJ.IF_SwkKbn", "NCJ.NCJ_IF_SwkjrTbl", "NCJ.IF_SwkHenshumotoFlg",
                                   "NCJ.IF_KrktKmkCode", "NCJ.IF_KrktHjoKmkCode", "NCJ.IF_ShokiHyoji", "NCJ.IF_SetKknStrDate", "NCJ.IF_SetKknEndDate",
                                   "NCJ.IF_KsktKmkCode", "NCJ.IF_KsktHjoKmkCode", "NCJ.IF_TkyjrTbl", "NCJ.IF_TorokukaishiGyo", "NCJ.NCJ_IF_FkgKbn",
                                   "NCJ.IF_BA01_KoshinFlg", "NCJ.IF_GamenHyojiJun", "NCJ.IF_FB01List"}
            BRASession.RemoveAttribute(key)
        Next
    End Sub

    ''' <summary>
    ''' フォーム初期表示処理
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベント引数</param>
    Private Sub BB01Form_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The load logic runs from Shown rather than at load time. The grid stays hidden while it
        ' is filled and resized, so intermediate states are not drawn.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName:=METHOD_NAME, messageKey:="METHOD_START", args:=Nothing, ex:=Nothing)

            TblSwkList.Visible = False

            BB01Form_Load(sender, e)

            BRACommonPlayer.ResizeMultiRow(Me.TblSwkList)

            ' Starts editing on the current cell. If the editing control is a text box, IME is
            ' disabled on both the cell style and the live control, since setting only the style
            ' would not change the control already open.
            TblSwkList.BeginEdit(False)

            If (Me.getCurrentMultiRow().EditingControl IsNot Nothing) Then
                Dim tbx As TextBoxEditingControl = TryCast(Me.getCurrentMultiRow().EditingControl, TextBoxEditingControl)

                If tbx IsNot Nothing Then
                    getCurrentCell.Style.ImeMode = System.Windows.Forms.ImeMode.Disable
                    tbx.ImeMode = System.Windows.Forms.ImeMode.Disable
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName:=METHOD_NAME, ex:=ex, messageID:="ZZM499E", messageParams:=Nothing)
            BRAExceptionHandler.Execute(owner:=Me, ex:=ex)
        Finally
            ' In Finally, so the grid is shown and focused even when loading fails.
            TblSwkList.Visible = True
            TblSwkList.Focus()
            _logger.WriteInfoLog(methodName:=METHOD_NAME, messageKey:="METHOD_END", args:=Nothing, ex:=Nothing)

        End Try
    End Sub

End Class
End Namespace
