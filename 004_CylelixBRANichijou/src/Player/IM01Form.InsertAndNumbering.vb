' Saves the journal-entry grid TblNyrykJrList to the payment master. InsertMnnyryk validates the
' edited rows and rejects conflicting name combinations. It then builds one T005_mnnyryk per row,
' numbers new or changed rows through saiban, merges in the entries from _hiddenMnnyrykList and
' passes the sorted list to IM01FLayer before reinitialising the form. saiban assigns the
' three-level branch, payment and detail numbers by looking names up in _mnnyrykSaiBanTbl, and it
' appends each newly numbered entry to that table, so rows numbered earlier in a pass shape the
' numbers of later ones. BtnEsc_Click either cancels an open code dropdown and restores the values
' saved before it opened, or offers to save through InsertMnnyryk when _isKousin is set and then
' closes the form.
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
Partial Public Class IM01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

    'ポップアップウィンドウ表示前の科目コード、科目名
    '更新フラグ

    Private Function InsertMnnyryk() As Boolean
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Becomes True when any cell of the last grid row shows a non-empty value, which means
        ' that row holds real input rather than being the blank entry row.
        Dim checkFlg As Boolean = False

        Try
            _logger.WriteInfoLog(MethodName, "METHOD_START")

            '色々チェック
            Dim lastRowIndex As Integer = TblNyrykJrList.Rows.Count - 1
            ' Cells 0 and 1 are skipped, so only cells from index 2 onward decide whether the last
            ' row counts as input.
            For j = 2 To DirectCast(TblNyrykJrList.Rows(lastRowIndex), Section).Cells.Count - 1
                If Not DirectCast(TblNyrykJrList.Rows(lastRowIndex), Section).Cells(j).FormattedValue Is Nothing Then
                    If Not String.IsNullOrEmpty(DirectCast(TblNyrykJrList.Rows(lastRowIndex), Section).Cells(j).FormattedValue.ToString()) Then
                        checkFlg = True
                    End If
                End If
            Next

            ' When the last row has input, it is validated and saved; otherwise lastRowIndex stops
            ' one short so the blank trailing row is ignored. For example, 5 rows with an empty
            ' last row give a lastRowIndex of 3.
            If checkFlg = True Then
                lastRowIndex = TblNyrykJrList.Rows.Count - 1
            Else
                lastRowIndex = TblNyrykJrList.Rows.Count - 2
            End If

            For i = 0 To lastRowIndex
                ' Only rows whose tag reports IsChanged go through CheckOneLine, and the first
                ' failing row aborts the save with False before anything is written.
                If DirectCast(TblNyrykJrList.Rows(i).Tag, Nichijou.Common.MultiRowTagInfoMnnyryk).IsChanged Then
                    If Not CheckOneLine(i) Then
                        Return False
                    End If
                End If
            Next

            '登録前に重複チェックをかける
            Dim chkTrhkBrMei As String = ""
            Dim chkTrhkNyMei As String = ""
            Dim chkTrhkDtlMei As String = ""
            Dim chkKrktKmkCd As String = ""
            Dim chkKsktKmkCd As String = ""
            Dim loopTrhkBrMei As String = ""
            Dim loopTrhkNyMei As String = ""
            Dim loopTrhkDtlMei As String = ""
            Dim loopKrktKmkCd As String = ""
            Dim loopKsktKmkCd As String = ""
            ' Compares every row with each later row. Names are compared trimmed and codes as
            ' displayed. The first conflict shows its message, puts the cursor on the earlier row
            ' of the pair in edit mode and returns False.
            For lastLoop = 0 To lastRowIndex
                chkTrhkBrMei = NXStringUtil.Trim(TblNyrykJrList.Rows(lastLoop).Cells("CmcTrhkBrMei").FormattedValue)
                chkTrhkNyMei = NXStringUtil.Trim(TblNyrykJrList.Rows(lastLoop).Cells("CmcTrhkNyMei").FormattedValue)
                chkTrhkDtlMei = NXStringUtil.Trim(TblNyrykJrList.Rows(lastLoop).Cells("CmcTrhkDtlMei").FormattedValue)
                chkKrktKmkCd = TblNyrykJrList.Rows(lastLoop).Cells("CmcKrktKmkCd").FormattedValue
                chkKsktKmkCd = TblNyrykJrList.Rows(lastLoop).Cells("CmcKsktKmkCd").FormattedValue

                For loopLastLoop = lastLoop + 1 To lastRowIndex
                    loopTrhkBrMei = NXStringUtil.Trim(TblNyrykJrList.Rows(loopLastLoop).Cells("CmcTrhkBrMei").FormattedValue)
                    loopTrhkNyMei = NXStringUtil.Trim(TblNyrykJrList.Rows(loopLastLoop).Cells("CmcTrhkNyMei").FormattedValue)
                    loopTrhkDtlMei = NXStringUtil.Trim(TblNyrykJrList.Rows(loopLastLoop).Cells("CmcTrhkDtlMei").FormattedValue)
                    loopKrktKmkCd = TblNyrykJrList.Rows(loopLastLoop).Cells("CmcKrktKmkCd").FormattedValue
                    loopKsktKmkCd = TblNyrykJrList.Rows(loopLastLoop).Cells("CmcKsktKmkCd").FormattedValue
                    ' Identical branch, payment and detail names make a duplicate, which is
                    ' reported as IMM000E at column 2.
                    If (chkTrhkBrMei = loopTrhkBrMei) AndAlso (chkTrhkNyMei = loopTrhkNyMei) AndAlso (chkTrhkDtlMei = loopTrhkDtlMei) Then
                        'エラーメッセージ表示
                        BRAMsgBox.Show(Me, "IMM000E")

                        'マウスを設定
                        TblNyrykJrList.CurrentCellPosition = New CellPosition(lastLoop, 2)
                        '編集モードにする
                        TblNyrykJrList.BeginEdit(True)

                        Return False
                    ElseIf (chkTrhkBrMei = loopTrhkBrMei) AndAlso (chkTrhkNyMei = loopTrhkNyMei) Then
                        '振替得意先名・振替入金部名が同じ場合
                        If ((chkTrhkDtlMei = "") AndAlso Not (loopTrhkDtlMei = "")) OrElse Not ((chkTrhkDtlMei = "") OrElse Not (loopTrhkDtlMei = "")) Then
                            'エラーメッセージ表示
                            BRAMsgBox.Show(Me, "IMM001E")

                            'マウスを設定
                            TblNyrykJrList.CurrentCellPosition = New CellPosition(lastLoop, 4)
                            '編集モードにする
                            TblNyrykJrList.BeginEdit(True)

                            ' Reached when the branch and payment names match and exactly one of
                            ' the two detail names is empty; the second half of the condition
                            ' reduces to the first detail name being filled and the second empty.
                            ' The cursor goes to column 4.
                            Return False
                        End If

                        ' With equal branch and payment names and a non-empty payment name, the
                        ' pair is rejected as IMM002E only when both CmcKrktKmkCd and CmcKsktKmkCd
                        ' differ; rows that share either code pass.
                        If Not (chkTrhkNyMei = "") Then
                            If Not (chkKrktKmkCd = loopKrktKmkCd) AndAlso Not (chkKsktKmkCd = loopKsktKmkCd) Then
                                'エラーメッセージ表示
                                BRAMsgBox.Show(Me, "IMM002E")

                                'マウスを設定
                                TblNyrykJrList.CurrentCellPosition = New CellPosition(lastLoop, 5)
                                '編集モードにする
                                TblNyrykJrList.BeginEdit(True)

                                Return False
                            End If
                        End If
                    End If
                Next

            Next

            '入金マスタ更新リスト
            _mnnyrykTbl = New List(Of T005_mnnyryk)()

            ' Equality means the blank entry row was excluded above, so it is removed from the
            ' grid before the remaining rows are read.
            If lastRowIndex = TblNyrykJrList.Rows.Count - 2 Then
                TblNyrykJrList.Rows.RemoveAt(TblNyrykJrList.Rows.Count - 1)
            End If

            Dim mnnyrykList As New List(Of T005_mnnyryk)()
            ' Rows are read in grid order, which is also the order in which saiban numbers them.
            For i As Integer = 0 To lastRowIndex
                Dim t005_mnnyryk As New T005_mnnyryk()
                Dim row As Row = TblNyrykJrList.Rows(i)

                '画面入力内容をもとに情報を作成
                t005_mnnyryk.Trhk_br_mei = ConverNullToEmpty(row.Cells("CmcTrhkBrMei").FormattedValue)
                t005_mnnyryk.Trhk_ny_mei = ConverNullToEmpty(row.Cells("CmcTrhkNyMei").FormattedValue)
                t005_mnnyryk.Trhk_dtl_mei = ConverNullToEmpty(row.Cells("CmcTrhkDtlMei").FormattedValue)
                t005_mnnyryk.Krkt_kmk_cd = ConverNullToEmpty(row.Cells("CmcKrktKmkCd").FormattedValue)
                t005_mnnyryk.Kskt_kmk_cd = ConverNullToEmpty(row.Cells("CmcKsktKmkCd").FormattedValue)
                ' Every row built from the grid gets Gysh_menu_kbn 1 and the current user id.
                t005_mnnyryk.Gysh_menu_kbn = 1
                t005_mnnyryk.Sishksnusr_mei = UserInfo.UserId

                ' Changed or new rows are renumbered by saiban; untouched rows keep the numbers
                ' stored in their tag's Mnnyryk.
                If DirectCast(TblNyrykJrList.Rows(i).Tag, Nichijou.Common.MultiRowTagInfoMnnyryk).IsChanged = True OrElse DirectCast(TblNyrykJrList.Rows(i).Tag, Nichijou.Common.MultiRowTagInfoMnnyryk).IsNewLine = True Then
                    '採番処理
                    t005_mnnyryk = saiban(t005_mnnyryk)
                Else
                    '採番については何もしない
                    t005_mnnyryk.Trhk_br_no = DirectCast(TblNyrykJrList.Rows(i).Tag, Nichijou.Common.MultiRowTagInfoMnnyryk).Mnnyryk.Trhk_br_no
                    t005_mnnyryk.Trhk_ny_no = DirectCast(TblNyrykJrList.Rows(i).Tag, Nichijou.Common.MultiRowTagInfoMnnyryk).Mnnyryk.Trhk_ny_no
                    t005_mnnyryk.Trhk_dtl_no = DirectCast(TblNyrykJrList.Rows(i).Tag, Nichijou.Common.MultiRowTagInfoMnnyryk).Mnnyryk.Trhk_dtl_no

                End If
                _mnnyrykTbl.Add(t005_mnnyryk)

            Next

            '画面入力分は全て処理したので、既存タグに存在する非表示行を_mnnyrykTblに追加して更新を走らせる
            For i As Integer = 0 To _hiddenMnnyrykList.Count - 1
                ' Hidden entries are appended unchanged, so the list passed on covers them as well
                ' as the visible rows.
                _mnnyrykTbl.Add(_hiddenMnnyrykList(i))
            Next

            '挿入順で表示したいのでソート
            _mnnyrykTbl = _mnnyrykTbl.OrderBy(Function(mnnyryk) mnnyryk.Trhk_br_no).ThenBy(Function(mnnyryk) mnnyryk.Trhk_ny_no).ThenBy(Function(mnnyryk) mnnyryk.Trhk_dtl_no).ToList()


            'ロジック層のメソッドを実行
            Dim logic As IM01FLayer = New IM01FLayer() '入金情報更新ロジック層のインスタンス化
            ' The list is sorted by branch, then payment, then detail number before the logic
            ' layer receives it. For example, entries numbered 2,1,1 and 1,2,1 go out as 1,2,1 and
            ' then 2,1,1.
            logic.InsertMnnyryk(_mnnyrykTbl) '入金マスタを更新

            ' InitForm runs only after the logic layer returns. An exception skips it and is
            ' rethrown below to the caller, such as BtnEsc_Click, which reports it.
            InitForm() '初期化
            Return True

        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(MethodName, "METHOD_END")
        End Try

    End Function

    ''' <summary>
    ''' Returns mnnyryk with its branch, payment and detail numbers set from _mnnyrykSaiBanTbl. An
    ''' exact match on all three names reuses the first match's numbers and leaves the table as it
    ''' is. Otherwise the entry attaches to a parent found by name, or opens a new branch, and is
    ''' added to the table.
    ''' </summary>
    Public Function saiban(ByVal mnnyryk As T005_mnnyryk) As T005_mnnyryk
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name


        Try
            _logger.WriteInfoLog(MethodName, "METHOD_START")

            Dim saibanMnnyryk As New T005_mnnyryk() '採番後の入金情報
            Dim chkList As List(Of T005_mnnyryk)
            Dim trhk_br_no As Integer = 0
            Dim trhk_ny_no As Integer = 0
            Dim trhk_dtl_no As Integer = 0

            chkList = _mnnyrykSaiBanTbl.Where(Function(Value) Value.Trhk_br_mei = mnnyryk.Trhk_br_mei _
                                           AndAlso Value.Trhk_ny_mei = mnnyryk.Trhk_ny_mei _
                                           AndAlso Value.Trhk_dtl_mei = mnnyryk.Trhk_dtl_mei).ToList()
            ' No entry has all three names yet, so the numbers come from the nearest parent level
            ' that exists.
            If chkList.Count = 0 Then
                saibanMnnyryk = mnnyryk

                chkList = _mnnyrykSaiBanTbl.Where(Function(Value) Value.Trhk_br_mei = mnnyryk.Trhk_br_mei _
                                           AndAlso Value.Trhk_ny_mei = mnnyryk.Trhk_ny_mei _
                                           AndAlso Value.Trhk_dtl_mei = "").ToList()
                ' A sibling under an existing branch and payment entry with an empty detail name
                ' gets the same two upper numbers. Its detail number is one above the highest
                ' detail number among all entries under that branch and payment. For example, (A,X,"") at 1,1,1
                ' makes (A,X,"d") 1,1,2.
                If chkList.Count > 0 Then
                    trhk_dtl_no = _mnnyrykSaiBanTbl.Where(Function(Value) Value.Trhk_br_mei = mnnyryk.Trhk_br_mei _
                                           AndAlso Value.Trhk_ny_mei = mnnyryk.Trhk_ny_mei).Select(Function(Value) Value.Trhk_dtl_no).Max()

                    saibanMnnyryk.Trhk_br_no = chkList(0).Trhk_br_no
                    saibanMnnyryk.Trhk_ny_no = chkList(0).Trhk_ny_no
                    saibanMnnyryk.Trhk_dtl_no = trhk_dtl_no + 1

                Else
                    ' This is the next parent level: an entry with this branch name and an empty
                    ' payment name. If one is found, the branch number is taken from it and the
                    ' payment number is one above the highest under that branch, with detail 1.
                    ' For example, (A,"","") at 1,1,1 and (A,X,"") at 1,2,1 give (A,Y,"d") the
                    ' numbers 1,3,1.
                    chkList = _mnnyrykSaiBanTbl.Where(Function(Value) Value.Trhk_br_mei = mnnyryk.Trhk_br_mei _
                                               AndAlso Value.Trhk_ny_mei = ""
                                               ).ToList()
                    If chkList.Count > 0 Then
                        trhk_ny_no = _mnnyrykSaiBanTbl.Where(Function(Value) Value.Trhk_br_mei = mnnyryk.Trhk_br_mei
                                               ).Select(Function(Value) Value.Trhk_ny_no).Max()

                        saibanMnnyryk.Trhk_br_no = chkList(0).Trhk_br_no
                        saibanMnnyryk.Trhk_ny_no = trhk_ny_no + 1
                        saibanMnnyryk.Trhk_dtl_no = 1
                    Else
                        ' Without any parent, a new branch starts one above the highest branch
                        ' number in the table, or at 1 when the table is empty; payment and detail
                        ' both start at 1.
                        If _mnnyrykSaiBanTbl.Count > 0 Then
                            trhk_br_no = _mnnyrykSaiBanTbl.Select(Function(Value) Value.Trhk_br_no).Max()
                        End If
                        saibanMnnyryk.Trhk_br_no = trhk_br_no + 1
                        saibanMnnyryk.Trhk_ny_no = 1
                        saibanMnnyryk.Trhk_dtl_no = 1

                    End If
                End If
                ' Adding the newly numbered entry here lets later calls in the same save find it
                ' by name, for example as the empty-detail parent of a following row.
                _mnnyrykSaiBanTbl.Add(saibanMnnyryk)

            Else
                saibanMnnyryk = mnnyryk

                saibanMnnyryk.Trhk_br_no = chkList(0).Trhk_br_no
                saibanMnnyryk.Trhk_ny_no = chkList(0).Trhk_ny_no
                saibanMnnyryk.Trhk_dtl_no = chkList(0).Trhk_dtl_no
            End If

            Return saibanMnnyryk
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(MethodName, "METHOD_END")
        End Try
    End Function

    ''' <summary>
    ''' Escape first closes an open code dropdown and undoes that edit. Only when no dropdown is
    ''' open does it go on to close the form, offering to save first if _isKousin is set.
    ''' </summary>
    Private Sub BtnEsc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnEsc.Click
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(MethodName, "METHOD_START")
            If Not getCurrentMultiRow().EditingControl Is Nothing Then
                Dim combo As GrapeCity.Win.MultiRow.ComboBoxEditingControl = TryCast(getCurrentMultiRow().EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
                If Not combo Is Nothing Then
                    If TryCast(combo, ComboBox).DroppedDown = True Then

                        ' フォームのイベントを無理やり外してプルダウンを消します。
                        RemoveHandler TblNyrykJrList.CellEditedFormattedValueChanged, AddressOf TblNyrykJrList_CellEditedFormattedValueChanged
                        ' The handler is detached while the dropdown closes, so closing it does
                        ' not fire TblNyrykJrList_CellEditedFormattedValueChanged.
                        DirectCast(combo, ComboBox).DroppedDown = False

                        ' フォームのイベントを付け直します。
                        RemoveHandler TblNyrykJrList.CellEditedFormattedValueChanged, AddressOf TblNyrykJrList_CellEditedFormattedValueChanged
                        ' Removing before adding leaves a single subscription even if the handler
                        ' is already attached.
                        AddHandler TblNyrykJrList.CellEditedFormattedValueChanged, AddressOf TblNyrykJrList_CellEditedFormattedValueChanged

                        '仕訳科目コード
                        If "CmcKrktKmkCd".Equals(Me.TblNyrykJrList.CurrentCell.Name) Then
                            Me.TblNyrykJrList.EndEdit()
                            ' _motoKmkCd and _motoKmkName hold the code and name saved before the
                            ' popup opened. They are written back, and the same cell re-enters
                            ' edit mode.
                            DirectCast(Me.TblNyrykJrList.CurrentRow, Section).Cells("CmcKrktKmkCd").Value = _motoKmkCd
                            DirectCast(Me.TblNyrykJrList.CurrentRow, Section).Cells("LbcKrktKmkMei").Value = _motoKmkName
                            Me.TblNyrykJrList.CurrentCellPosition = New CellPosition(DirectCast(Me.TblNyrykJrList.CurrentRow, Section).Index, "CmcKrktKmkCd")
                            Me.TblNyrykJrList.BeginEdit(True)

                            '相手科目コード
                        ElseIf "CmcKsktKmkCd".Equals(Me.TblNyrykJrList.CurrentCell.Name) Then
                            Me.TblNyrykJrList.EndEdit()
                            DirectCast(Me.TblNyrykJrList.CurrentRow, Section).Cells("CmcKsktKmkCd").Value = _motoKmkCd
                            DirectCast(Me.TblNyrykJrList.CurrentRow, Section).Cells("LbcKsktKmkMei").Value = _motoKmkName
                            Me.TblNyrykJrList.CurrentCellPosition = New CellPosition(DirectCast(Me.TblNyrykJrList.CurrentRow, Section).Index, "CmcKsktKmkCd")
                            Me.TblNyrykJrList.BeginEdit(True)
                        End If

                        ' The update flag is restored from _motoKoshinFlg as well, and BtnEnter's
                        ' enabled state follows it.
                        _isKousin = Me._motoKoshinFlg

                        If Me._isKousin Then
                            '更新ボタンを使用可能にします。
                            Me.BtnEnter.Enabled = True
                        Else
                            '更新ボタンを使用不能にします。
                            Me.BtnEnter.Enabled = False
                        End If

                        ' Leaving here keeps the form open, because this press only cancelled the
                        ' dropdown.
                        Exit Sub
                    End If
                End If
            End If

            '終了ボタンにフォーカスを設定します。
            Me.BtnEsc.Focus()

            If _isKousin = True Then

                ' Yes saves and closes only when InsertMnnyryk succeeds, Cancel stays on the form,
                ' and any other answer closes without saving.
                Dim resultInsMnnryk As DialogResult = BRAMsgBox.Show(Me, "AZM037I")
                If resultInsMnnryk = Windows.Forms.DialogResult.Yes Then
                    If Me.InsertMnnyryk() = False Then
                        Exit Sub
                    End If
                ElseIf resultInsMnnryk = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If

            End If

            Me.Close()

        Catch ex As BRASystemException
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            ' Exceptions other than BRASystemException, including those rethrown by InsertMnnyryk,
            ' are logged under ZZM499E before being handled.
            _logger.WriteErrorLog(MethodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(MethodName, "METHOD_END")
        End Try

    End Sub


End Class
End Namespace
