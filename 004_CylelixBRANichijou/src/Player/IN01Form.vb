' Runs an editing screen on a GrapeCity MultiRow grid, where each row pairs an account code and an
' optional sub-account code with one of two apportionment methods: a percentage, or a numerator
' over a denominator. Cell-change, key and focus handlers keep each row's name labels, sub-account
' editability, visible input cells and derived amounts in step, and set the _isKousin flag
' whenever there are unsaved edits. InsertKjAnbn checks every filled row, rejects duplicate
' account pairs and passes the rows to IN01FLayer. The close, report and journal buttons offer to
' save first when _isKousin is set, and child dialogs exchange data through BRASession keys.
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports System.Text
Imports Cylelix.BRA.Common.Player
Imports System.Text.RegularExpressions
Imports System.Drawing.Printing
Imports System.Collections.Specialized

Namespace Player
Partial Public Class IN01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

#Region "画面変数"
    ''' <summary>
    ''' The logger is named after the declaring type, found through reflection. Nearly every method
    ''' below writes a METHOD_START and METHOD_END info entry through it, and error paths log
    ''' ZZM499E before passing the exception to BRAExceptionHandler.
    ''' </summary>
    Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    ''' <summary>
    ''' Single header record. Its Nyrkkhhjkmkhj_kbn picks the account combo sort order, its
    ''' Jgynusi_mei, Jgysho_mei and Kain_no fill the report header, and four of its flags are passed
    ''' to SearchKnjkmkList before the journal dialog opens.
    ''' </summary>
    Private _khnjhTbl As T000_khnjh
    ''' <summary>
    ''' Account master rows, searched by every account and sub-account handler. A row whose
    ''' Hj_kmk_cd is three spaces is the account itself; rows with a real Hj_kmk_cd are its
    ''' sub-accounts. The combo list, the existence check and all name lookups depend on this
    ''' three-space convention.
    ''' </summary>
    Private _knjkmkTbl As List(Of T002_knjkmk)
    ''' <summary>
    ''' Passed unchanged to the journal dialog under the session key NCJ.IF_SwkTbl.
    ''' </summary>
    Private _swkTbl As List(Of T001_swk)
    ''' <summary>
    ''' Apportionment method codes. Item(0).Out_cd is treated as the percentage method and
    ''' Item(1).Out_cd as the numerator/denominator method by CheckOneLine. InsertKjAnbn stores any
    ''' value other than Item(0) as method 2. CreateNewRow lists every Out_cd after a blank first
    ''' entry.
    ''' </summary>
    Private _cdTbl As List(Of T006_cd)
    ''' <summary>
    ''' Rebuilt from the grid on every successful InsertKjAnbn. The report button takes its row
    ''' count from here, and the journal button hands it to BA01 under NCJ.IF_KjbnTbl, so both see
    ''' the rows as last saved.
    ''' </summary>
    Private _kjbnTbl As List(Of T008_kjbn)
    ''' <summary>
    ''' Unsaved-changes flag. Cell value changes and every row edit except copy set it. When it is
    ''' true, the close, report and journal buttons first ask AZM037I and may save. BtnEsc restores
    ''' it from _motoKoshinFlg when it undoes a combo choice.
    ''' </summary>
    Private _isKousin As Boolean
    ''' <summary>
    ''' 帳票データリスト
    ''' </summary>
    ''' <remarks></remarks>
    Private _reportData As List(Of LAB08Data)
    ''' <summary>
    ''' Must stay index-aligned with the CmcKmkCd combo items. The handlers look up
    ''' Items.IndexOf(text) and read the same index here, so both must come from InitKamokuCdCmb in
    ''' the same order, or a pick would fill in another account's codes.
    ''' </summary>
    Private _knjkmkMstList As List(Of KnjkmkMst)

    ''' <summary>
    ''' Stores the tax-code collection before InitializeMultiRow so later combo and dialog setup can
    ''' rely on it. The collection is read-only after this and is only passed on to
    ''' BA01Form.CreateKessanshiwakeTanitsu.
    ''' </summary>
    Sub New(ByVal available税区分CodeCollection As SortedZeikubunCodeCollection)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()


        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        '消費税自動計算で使うパラメータ情報は、コンボボックスを作成するまえにセットしておかなければいけない。
        Me._available税区分CodeCollection = available税区分CodeCollection

        ' Runs after InitializeComponent because it changes the key bindings of TblKjAnbnHrList,
        ' which exists only once the designer code has run.
        InitializeMultiRow()

        ' The Load handler is attached here in code rather than with a Handles clause, so it is
        ' subscribed once per form instance.
        AddHandler Me.Load, AddressOf IN01Form_Load
    End Sub
    ''' <summary>
    ''' Makes Tab and Enter behave the same in the grid: both are bound to IN01CustomNext. The
    ''' key-up handler later sends Enter to move on after IsCanInput returns 8 or 9, so that
    ''' movement also goes through this binding.
    ''' </summary>
    Private Sub InitializeMultiRow()
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)

            '改行時にTAB移動するように変更
            Me.TblKjAnbnHrList.ShortcutKeyManager.Unregister(Keys.Tab)
            ' Each key is unregistered before the custom action is registered, so the grid keeps
            ' only the custom action for it.
            Me.TblKjAnbnHrList.ShortcutKeyManager.Register(New IN01CustomNext(Keys.Tab), Keys.Tab)

            Me.TblKjAnbnHrList.ShortcutKeyManager.Unregister(Keys.Enter)
            ' Enter gets the same custom action as Tab, so confirming a cell moves to the next one
            ' instead of using the grid's default Enter behaviour.
            Me.TblKjAnbnHrList.ShortcutKeyManager.Register(New IN01CustomNext(Keys.Enter), Keys.Enter)

        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Selected text of the editing control, captured on each KeyDown and passed to
    ''' NichijouCommon.IsCanInput, so the check knows which characters a keystroke would replace.
    ''' </summary>
    Private _selectedStr As String
    ''' <summary>
    ''' Result of the last IsCanInput call, shared by the three key handlers. KeyDown resets it to
    ''' "0" and stores the new result, KeyPress drops the character on "1" or "9", and KeyUp sends
    ''' Enter on "8" or "9" and then sets it back to "1".
    ''' </summary>
    Private _checkResult As String = "1"
    ''' <summary>
    ''' Set true after the keyword dialog returns a selection, and reset to False at the start of
    ''' every CellEditedFormattedValueChanged.
    ''' </summary>
    Private _keyWordSeted As Boolean
    ''' <summary>
    ''' Set true when the keyword dialog closes with nothing selected and the account cell is
    ''' cleared.
    ''' </summary>
    Dim _keyWordKmkFlg As Boolean = False
    ''' <summary>
    ''' Context menu with no items. EditingControlShowing gives it to every text and combo editor,
    ''' so a right-click inside an editor shows this menu instead of a standard text menu.
    ''' </summary>
    Private _editingContextMenu As ContextMenuStrip = New ContextMenuStrip()

#End Region

#Region "メモリ変数"
    ''' <summary>
    ''' Cell names used in handler comparisons. Other places in the form spell the same names as
    ''' literals, so renaming a template cell means changing both.
    ''' </summary>
    Const HJ_KMK_CD As String = "TbcHjKmkCd"            '補助科目コード
    Const KJBN_BS_SU As String = "TbcKjbnBsSu"          '家事分（分子）
    Const KJBN_BB_SU As String = "TbcKjbnBbSu"          '家事分（分母）
#End Region

#Region "メンバ変数"
    ''' <summary>
    ''' True while rows are added or changed by code. RowsAdded and RowsAdding return at once while
    ''' it is set. RowEdit_EditRow sets it at the start and clears it in Finally, so grid actions it
    ''' triggers do not rerun CreateNewRow or CheckOneLine.
    ''' </summary>
    Private _isLoad As Boolean = True                         '初期表示フラグ
    ''' <summary>
    ''' Index of the current row, saved when the Enter button is pressed and before InsertKjAnbn
    ''' runs.
    ''' </summary>
    Private _selectRowNo As Integer = 0                       '選択する行番号
    ''' <summary>
    ''' Set by the combo mouse-wheel handler. The next combo KeyDown then skips BeginEdit once and
    ''' clears the flag.
    ''' </summary>
    Private _scrolling As Boolean = False                     'スクロール中かを判定
    ''' <summary>
    ''' Holds the values and ReadOnly flags taken by a row copy. A paste reads them back cell by
    ''' cell by name, so it must be filled by a copy before any paste.
    ''' </summary>
    Private _copyRow As GrapeCity.Win.MultiRow.Row            '行を含む
    Private _copyMutiRow As New GrapeCity.Win.MultiRow.GcMultiRow() 'マルチROW
    ''' <summary>
    ''' Becomes true after the first row copy and is never cleared. Both row-edit menus use it for
    ''' entry 2, so paste is offered only once something has been copied.
    ''' </summary>
    Private _canPaste As Boolean                              '貼り付け
#Region "コンボリバート変数"
    ''' <summary>
    ''' Snapshot taken by comboBoxEditingControl_DropDown when the account combo list opens. When
    ''' Esc closes that list, BtnEsc writes these fields back to the row, so a choice made in the
    ''' open list is undone.
    ''' </summary>
    Private _motoKmkCd As String = ""                         '科目コード 
    Private _motoKmkName As String = ""                       '科目名
    Private _motoHjKmkCd As String = ""                       '補助科目コード
    ''' <summary>
    ''' Holds the ReadOnly flag of TbcHjKmkCd at the time of the snapshot, and BtnEsc assigns it
    ''' back to ReadOnly.
    ''' </summary>
    Private _motoHjKmkCdKasei As Boolean                      '補助科目入力可否
    Private _motoHjKmkName As String = ""                     '補助科目名
    ''' <summary>
    ''' Copy of _isKousin taken when any combo list opens, so Esc can restore the dirty state and
    ''' the Enter button together with the cell values.
    ''' </summary>
    Private _motoKoshinFlg As Boolean                         '更新フラグ
    Private _motoZKbn As String = ""                          '税区分
    Private _motoZKbnKasei As Boolean                         '消費税課税
    Private _motoKngk As String = ""                          '金額
    Private _motoKjFkGk As String = ""             '課税取引額
    Private _motoJgFkGk As String = ""             '次期以降不課税取引額
#End Region
    ''' <summary>
    ''' Set once in the constructor and only forwarded to the journal dialog factory.
    ''' </summary>
    Private ReadOnly _available税区分CodeCollection As SortedZeikubunCodeCollection
#End Region

#Region "画面項目初期化"
    ''' <summary>
    ''' 科目コードコンボボックスに値を設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Function InitKamokuCdCmb() As List(Of KnjkmkMst)
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)

            Dim displayMember As StringBuilder
            Dim code1 As KnjkmkMst
            Dim knjkmkTbl2 As List(Of T002_knjkmk)
            Dim list As String
            Dim newList As List(Of KnjkmkMst)

            ' When Nyrkkhhjkmkhj_kbn is 2, rows sharing Kmk_main_cd and Kmk_cd are ordered by
            ' descending Use_cnt before Hj_kmk_cd. For example, sub-accounts 001 (Use_cnt 3) and
            ' 002 (Use_cnt 9) under the same code list 002 first. Otherwise the order uses codes
            ' only.
            If _khnjhTbl.Nyrkkhhjkmkhj_kbn = 2 Then
                knjkmkTbl2 = _knjkmkTbl.OrderBy(Function(k As T002_knjkmk)
                                                    Return k.Kmk_main_cd
                                                End Function) _
                                           .ThenBy(Function(k As T002_knjkmk)
                                                       Return k.Kmk_cd
                                                   End Function) _
                                           .ThenByDescending(Function(k As T002_knjkmk)
                                                                 Return k.Use_cnt
                                                             End Function) _
                                           .ThenBy(Function(k As T002_knjkmk)
                                                       Return k.Hj_kmk_cd
                                                   End Function) _
                                           .ToList()
            Else
                knjkmkTbl2 = _knjkmkTbl.OrderBy(Function(k As T002_knjkmk)
                                                    Return k.Kmk_main_cd
                                                End Function) _
                                           .ThenBy(Function(k As T002_knjkmk)
                                                       Return k.Kmk_cd
                                                   End Function) _
                                           .ThenBy(Function(k As T002_knjkmk)
                                                       Return k.Hj_kmk_cd
                                                   End Function) _
                                           .ToList()
            End If

            ' Builds one KnjkmkMst per combo entry in the sorted order. Each entry keeps its
            ' master row in knjTbl and the keyword names, so the list can serve both display and
            ' lookup.
            newList = New List(Of KnjkmkMst)()

            If knjkmkTbl2.Count > 0 Then
                For i As Integer = 0 To (knjkmkTbl2.Count - 1)
                    Dim knjkmk As T002_knjkmk = New T002_knjkmk()
                    knjkmk = knjkmkTbl2(i)
                    displayMember = New StringBuilder()
                    code1 = New KnjkmkMst()
                    ' A three-space Kmk_sub_cd marks a heading, shown as a full-width space plus
                    ' the name in 【】, with every code field empty. Choosing a heading therefore
                    ' writes an empty account code into the cell, which the change handler treats
                    ' as clearing the account.
                    If String.Equals(knjkmk.Kmk_sub_cd, "   ") Then
                        displayMember.Append("　")
                        displayMember.Append("【")
                        displayMember.Append(knjkmk.Kmk_mei)
                        displayMember.Append("】")
                        code1.DisplayMember = displayMember.ToString()
                        code1.KjkmkMei = ""
                        code1.KjkmkCd = ""
                        code1.HjkmkMei = ""
                        code1.HjkmkCd = ""
                        code1.KwdRomanMei = knjkmk.Kwd_roman_mei
                        code1.KwdKanaMei = knjkmk.Kwd_kana_mei
                        code1.knjTbl = knjkmk
                        newList.Add(code1)
                    ElseIf Not String.Equals(knjkmk.Hj_kmk_cd, "   ") Then
                        ' The parent name comes from the first row with the same Kmk_cd and a
                        ' three-space Hj_kmk_cd. Every sub-account therefore needs such an account
                        ' row in the table, or indexing an empty result throws and the exception
                        ' is rethrown to the caller.
                        list = (From k In knjkmkTbl2 Where k.Kmk_cd = knjkmk.Kmk_cd AndAlso k.Hj_kmk_cd = "   " Select k.Kmk_mei).ToList()(0)
                        displayMember.Append("　")
                        displayMember.Append(knjkmk.Kmk_cd)
                        displayMember.Append(" ")
                        displayMember.Append(list)
                        displayMember.Append(" ")
                        displayMember.Append(knjkmk.Hj_kmk_cd)
                        displayMember.Append(" ")
                        displayMember.Append(knjkmk.Kmk_mei)
                        code1.DisplayMember = displayMember.ToString()
                        code1.KjkmkMei = list
                        code1.KjkmkCd = knjkmk.Kmk_cd
                        code1.HjkmkMei = knjkmk.Kmk_mei
                        code1.HjkmkCd = knjkmk.Hj_kmk_cd
                        code1.KwdRomanMei = knjkmk.Kwd_roman_mei
                        code1.KwdKanaMei = knjkmk.Kwd_kana_mei
                        code1.knjTbl = knjkmk
                        newList.Add(code1)
                    Else
                        ' An account row is listed only when Hj_kmk_umu_kbn is 2 and its code is
                        ' not blank. Account rows with value 1, which the change handler treats as
                        ' having sub-accounts, are left out, so those accounts appear only through
                        ' their sub-account entries.
                        If knjkmk.Hj_kmk_umu_kbn = 2 AndAlso Not String.Equals(knjkmk.Kmk_cd, "   ") Then
                            displayMember.Append("　")
                            displayMember.Append(knjkmk.Kmk_cd)
                            displayMember.Append(" ")
                            displayMember.Append(knjkmk.Kmk_mei)
                            code1.DisplayMember = displayMember.ToString()
                            code1.KjkmkMei = knjkmk.Kmk_mei
                            code1.KjkmkCd = knjkmk.Kmk_cd
                            code1.HjkmkMei = ""
                            code1.HjkmkCd = ""
                            code1.KwdRomanMei = knjkmk.Kwd_roman_mei
                            code1.KwdKanaMei = knjkmk.Kwd_kana_mei
                            code1.knjTbl = knjkmk
                            newList.Add(code1)
                        End If
                    End If
                Next
            End If

            ' Each call builds a new list. Callers that fill combo items from it must keep using a
            ' list in the same order for index lookups.
            Return newList

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' 新規行の科目コード、按分方法コンボボックスを設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CreateNewRow(ByVal currentRow As Row)
        ' Sets up a fresh row: account combo items from InitKamokuCdCmb, a locked sub-account
        ' cell, the method combo refilled from _cdTbl, and all apportionment inputs hidden. It is
        ' called for rows the user adds, for inserted rows and for the single row left after
        ' deleting everything.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim list As List(Of KnjkmkMst)
        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)
            Dim i As Integer
            ' The items are appended in list order, which keeps combo index i pointing at entry i
            ' of the master list used by the change handlers.
            list = InitKamokuCdCmb()
            For i = 0 To list.Count - 1
                DirectCast(currentRow.Cells("CmcKmkCd"), GrapeCity.Win.MultiRow.ComboBoxCell).Items.Add(list(i).DisplayMember)
            Next
            currentRow.Cells("CmcKmkCd").Value = ""
            ' The sub-account cell stays locked until an account whose first master row has
            ' Hj_kmk_umu_kbn 1 is chosen.
            currentRow.Cells("TbcHjKmkCd").ReadOnly = True

            DirectCast(currentRow.Cells("CmcAbHh"), GrapeCity.Win.MultiRow.ComboBoxCell).Items.Clear()
            ' The blank first item lets the method be unset. The Out_cd entries follow from index
            ' 1, which is why combo KeyDown moves to index 1 when nothing is selected.
            DirectCast(currentRow.Cells("CmcAbHh"), GrapeCity.Win.MultiRow.ComboBoxCell).Items.Add("")
            For i = 0 To _cdTbl.Count - 1
                DirectCast(currentRow.Cells("CmcAbHh"), GrapeCity.Win.MultiRow.ComboBoxCell).Items.Add(_cdTbl(i).Out_cd)
            Next
            currentRow.Cells("CmcAbHh").Value = ""
            ' All five apportionment cells are hidden until a method is chosen. The method change
            ' handlers then show either the percentage pair or the numerator, separator and
            ' denominator.
            currentRow.Cells("TbcKjbnBsSu").Visible = False
            currentRow.Cells("TbcKjbnBbSu").Visible = False
            currentRow.Cells("LbcSep").Visible = False
            currentRow.Cells("TbcKjbnPsSu").Visible = False
            currentRow.Cells("LbcPs").Visible = False
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 閉じるボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                   Handles BtnEsc.Click
        ' Works in two modes. If an account combo list is open, Esc only closes it and undoes the
        ' choice. Otherwise the form closes, after an optional save when there are unsaved edits.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim comBoxEdt As GrapeCity.Win.MultiRow.ComboBoxEditingControl
        Dim result As DialogResult
        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)

            'コンボボックスが編集状態であれば、編集状態を解除する
            If getCurrentMultiRow.EditingControl IsNot Nothing Then
                comBoxEdt = TryCast(getCurrentMultiRow.EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
                If comBoxEdt IsNot Nothing Then
                    ' The change handler is detached while the list closes, so the item
                    ' highlighted in the list is not processed as a new account before the
                    ' snapshot is restored.
                    If comBoxEdt.DroppedDown Then
                        '科目コードEditedFormattedValueChangedイベント呼ばない
                        RemoveHandler TblKjAnbnHrList.CellEditedFormattedValueChanged, AddressOf TblKjAnbnHrList_CellEditedFormattedValueChanged

                        comBoxEdt.DroppedDown = False

                        ' Remove-then-add leaves exactly one subscription. The earlier
                        ' RemoveHandler also took off the one wired by the Handles clause.
                        RemoveHandler TblKjAnbnHrList.CellEditedFormattedValueChanged, AddressOf TblKjAnbnHrList_CellEditedFormattedValueChanged
                        AddHandler TblKjAnbnHrList.CellEditedFormattedValueChanged, AddressOf TblKjAnbnHrList_CellEditedFormattedValueChanged

                        'コンボボックスが編集状態の場合
                        If "CmcKmkCd".Equals(TblKjAnbnHrList.CurrentCell.Name) Then
                            ' The edit is committed first so the editor's text does not overwrite
                            ' the restored values afterwards.
                            Me.TblKjAnbnHrList.EndEdit()

                            ' 科目を戻す
                            Me.TblKjAnbnHrList.CurrentRow.Cells("CmcKmkCd").Value = _motoKmkCd
                            Me.TblKjAnbnHrList.CurrentRow.Cells("LbcKmkMei").Value = _motoKmkName

                            ' 補助科目コードを戻す
                            Me.TblKjAnbnHrList.CurrentRow.Cells("TbcHjKmkCd").Value = _motoHjKmkCd

                            ' 補助科目入力可否を戻す
                            Me.TblKjAnbnHrList.CurrentRow.Cells("TbcHjKmkCd").ReadOnly = _motoHjKmkCdKasei

                            ' 補助科目名を戻す
                            Me.TblKjAnbnHrList.CurrentRow.Cells("LbcHjKmkMei").Value = _motoHjKmkName

                            ' 金額を戻す
                            Me.TblKjAnbnHrList.CurrentRow.Cells("LbcKngk").Value = _motoKngk
                            ' 課税取引額
                            Me.TblKjAnbnHrList.CurrentRow.Cells("LbcKjFkGk").Value = _motoKjFkGk
                            ' 除く次期以降不課税取引額
                            Me.TblKjAnbnHrList.CurrentRow.Cells("LbcJgFkGk").Value = _motoJgFkGk

                            ' 科目コードセルを編集状態に変更する
                            Me.TblKjAnbnHrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(Me.TblKjAnbnHrList.CurrentRow.Index, "CmcKmkCd")
                            ' Editing restarts on the account cell so the user can keep typing
                            ' after backing out of the list.
                            Me.TblKjAnbnHrList.BeginEdit(True)
                        End If

                        ' Restores the dirty flag saved when the list opened, and sets the Enter
                        ' button to match, so undoing a choice does not leave the form marked as
                        ' changed.
                        _isKousin = _motoKoshinFlg

                        If _isKousin Then
                            '更新する場合、[登録]ボタンを活性にする
                            Me.BtnEnter.Enabled = True
                        Else
                            '更新しない場合、[登録]ボタンを非活性にする
                            Me.BtnEnter.Enabled = False
                        End If

                        ' Returns without the close prompt: this Esc press only closed the
                        ' dropdown.
                        Return
                    End If
                End If
            End If

            ' Focus moves off the grid onto the button before the save prompt.
            Me.BtnEsc.Focus()

            If _isKousin Then
                ' Yes saves and closes only if InsertKjAnbn succeeds; on a validation failure the
                ' form stays open with the cursor on the bad cell. No closes without saving, and
                ' Cancel keeps the form open.
                result = BRAMsgBox.Show(Me, "AZM037I")
                If result = Windows.Forms.DialogResult.Yes Then
                    If Not InsertKjAnbn() Then
                        Exit Sub
                    End If
                ElseIf result = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
            End If

            Me.Close()

        Catch bex As BRASystemException
            ' BRASystemException is passed to the handler without an error log entry; any other
            ' exception is logged as ZZM499E first.
            BRAExceptionHandler.Execute(Me, bex)
        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' ENTERボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                    Handles BtnEnter.Click
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)

            ' The current row index is saved before focus moves. InsertKjAnbn shows its own
            ' messages and positions the cursor when it fails, so there is nothing more to do on
            ' False.
            _selectRowNo = TblKjAnbnHrList.CurrentRow.Index

            Me.BtnEnter.Focus()

            If Not InsertKjAnbn() Then
                Exit Sub
            End If

        Catch bex As BRASystemException
            BRAExceptionHandler.Execute(Me, bex)
        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 科目コード存在チェック
    ''' </summary>
    ''' <param name="kmkCd"></param>
    ''' <param name="hjkmkCd"></param>
    ''' <remarks></remarks>
    Private Function CheckKmkCdExist(ByVal kmkCd As String, ByVal hjkmkCd As String) As Boolean
        ' An empty sub code is looked up as the three-space account row, so "101" plus "" matches
        ' only the master row for account 101 itself. With no match, editing restarts without
        ' selecting the text and False is returned.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            Dim list As List(Of T002_knjkmk)
            If "".Equals(hjkmkCd) Then
                list = (From k In _knjkmkTbl Where k.Kmk_cd = kmkCd AndAlso k.Hj_kmk_cd = "   ").ToList()
            Else
                list = (From k In _knjkmkTbl Where k.Kmk_cd = kmkCd AndAlso k.Hj_kmk_cd = hjkmkCd).ToList()
            End If

            If list.Count = 0 Then
                Me.TblKjAnbnHrList.BeginEdit(False)
                Return False
            End If
            Return True
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' 行識別性チェック
    ''' </summary>
    ''' <param name="currentRow"></param>
    ''' <param name="i"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckOneLine(ByVal currentRow As Row, ByVal i As Integer) As Boolean
        ' Checks one row in a fixed order and stops at the first failure, after showing a message,
        ' moving the current cell to the bad cell and usually reopening the editor. The order is:
        ' account present, CheckOnHKCd, master existence, method present, then the inputs for the
        ' chosen method.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim bool As Boolean = False
        Dim sender As New NichijouCommonPLayer
        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)
            ''科目コードが空の場合
            If currentRow.Cells("CmcKmkCd").EditedFormattedValue Is Nothing OrElse currentRow.Cells("CmcKmkCd").EditedFormattedValue.Equals("") Then
                BRAMsgBox.Show(Me, "AZM000E", "科目コード")
                Me.TblKjAnbnHrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(i, "CmcKmkCd")
                Me.TblKjAnbnHrList.BeginEdit(True)
                Return False
            End If

            'データチェック
            Dim kmkCd As String = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(currentRow.Cells("CmcKmkCd").EditedFormattedValue))
            Dim hjkmkCd As String = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(currentRow.Cells("TbcHjKmkCd").EditedFormattedValue))
            ''科目コードと補助科目コード存在をチェックする
            bool = sender.CheckOnHKCd(Me, kmkCd, hjkmkCd, "借方補助科目コード", (i + 1).ToString)
            If Not bool Then
                ''なければ補助科目コード設定セルをアクティブセルに設定する
                Me.TblKjAnbnHrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(i, "TbcHjKmkCd")
                Me.TblKjAnbnHrList.BeginEdit(False)
                Return False
            End If

            ' The row passed CheckOnHKCd but the account/sub-account pair is not in this form's
            ' master table; AZM029E is shown with the row number.
            If Not CheckKmkCdExist(kmkCd, hjkmkCd) Then
                BRAMsgBox.Show(Me, "AZM029E", "該当科目コード", (i + 1).ToString)
                Me.TblKjAnbnHrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(i, "CmcKmkCd")
                Return False
            End If

            ''按分方法が空の場合
            If currentRow.Cells("CmcAbHh").EditedFormattedValue Is Nothing OrElse currentRow.Cells("CmcAbHh").EditedFormattedValue.Equals("") Then
                BRAMsgBox.Show(Me, "AZM000E", "按分方法")
                Me.TblKjAnbnHrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(i, "CmcAbHh")
                Me.TblKjAnbnHrList.BeginEdit(True)
                Return False
            End If

            ' The percentage method needs TbcKjbnPsSu filled and between 0.01 and 99.99 inclusive.
            ' For example, 50 passes, while 100 or 0.005 fail with INM003E. Text that CDec cannot
            ' convert throws, and the exception is rethrown to the caller.
            If currentRow.Cells("CmcAbHh").EditedFormattedValue.Equals(_cdTbl.Item(0).Out_cd) Then
                If currentRow.Cells("TbcKjbnPsSu").EditedFormattedValue Is Nothing OrElse currentRow.Cells("TbcKjbnPsSu").EditedFormattedValue.Equals("") Then
                    BRAMsgBox.Show(Me, "AZM000E", "家事分（パーセント）")
                    Me.TblKjAnbnHrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(i, "TbcKjbnPsSu")
                    Me.TblKjAnbnHrList.BeginEdit(True)
                    Return False
                End If
                If Convert.ToDouble(CDec(currentRow.Cells("TbcKjbnPsSu").EditedFormattedValue)) < 0.01 OrElse Convert.ToDouble(CDec(currentRow.Cells("TbcKjbnPsSu").EditedFormattedValue)) > 99.99 Then
                    'パーセント入力エラー
                    BRAMsgBox.Show(Me, "INM003E")
                    Me.TblKjAnbnHrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(i, "TbcKjbnPsSu")
                    Me.TblKjAnbnHrList.BeginEdit(True)
                    Return False
                End If
            ElseIf currentRow.Cells("CmcAbHh").EditedFormattedValue.Equals(_cdTbl.Item(1).Out_cd) Then
                If currentRow.Cells("TbcKjbnBsSu").EditedFormattedValue Is Nothing OrElse currentRow.Cells("TbcKjbnBsSu").EditedFormattedValue.Equals("") Then
                    BRAMsgBox.Show(Me, "AZM000E", "家事分（分子）")
                    Me.TblKjAnbnHrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(i, "TbcKjbnBsSu")
                    Me.TblKjAnbnHrList.BeginEdit(True)
                    Return False
                End If
                If currentRow.Cells("TbcKjbnBbSu").EditedFormattedValue Is Nothing OrElse currentRow.Cells("TbcKjbnBbSu").EditedFormattedValue.Equals("") Then
                    BRAMsgBox.Show(Me, "AZM000E", "家事分（分母）")
                    Me.TblKjAnbnHrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(i, "TbcKjbnBbSu")
                    Me.TblKjAnbnHrList.BeginEdit(True)
                    Return False
                End If

                If CDec(currentRow.Cells("TbcKjbnBsSu").EditedFormattedValue) / CDec(currentRow.Cells("TbcKjbnBbSu").EditedFormattedValue) >= 1 Then
                    BRAMsgBox.Show(Me, "INM004E")
                    Me.TblKjAnbnHrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(i, "TbcKjbnBsSu")
                    Me.TblKjAnbnHrList.BeginEdit(True)
                    Return False
                End If
            End If

            Return True
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' 按分データ挿入処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function InsertKjAnbn() As Boolean
        ' Saves the grid in four steps: check each row with CheckOneLine, reject duplicate account
        ' pairs, build T008_kjbn records, then call IN01FLayer.InsertKjAnbn and InitForm. It
        ' returns False after the first failed check, having already shown a message and moved the
        ' cursor.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim result As Boolean = False

        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)
            Dim index As Integer
            Dim currentRow As Row
            Dim getKjAnbn As T008_kjbn
            ' The last row is treated as the grid's empty new row and skipped when its account,
            ' sub-account and method are all blank. For example, 5 rows with a blank fifth gives
            ' index 3. A single blank row gives index -1, so nothing is checked and an empty list
            ' is saved.
            index = TblKjAnbnHrList.Rows.Count - 1
            If CStr(TblKjAnbnHrList.Rows(index).Cells("CmcKmkCd").EditedFormattedValue) = "" AndAlso CStr(TblKjAnbnHrList.Rows(index).Cells("TbcHjKmkCd").EditedFormattedValue) = "" AndAlso CStr(TblKjAnbnHrList.Rows(index).Cells("CmcAbHh").EditedFormattedValue) = "" Then
                index = TblKjAnbnHrList.Rows.Count - 2
            End If
            For i As Integer = 0 To index
                currentRow = Me.TblKjAnbnHrList.Rows(i)
                If Not CheckOneLine(currentRow, currentRow.Index) Then
                    Return False
                End If
            Next

            ''データチェック(科目重複チェック)
            For j As Integer = 0 To index
                For k As Integer = j + 1 To index
                    If CStr(TblKjAnbnHrList.Rows(j).Cells("CmcKmkCd").EditedFormattedValue) = CStr(TblKjAnbnHrList.Rows(k).Cells("CmcKmkCd").EditedFormattedValue) Then
                        If Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(CStr(TblKjAnbnHrList.Rows(j).Cells("TbcHjKmkCd").EditedFormattedValue)) = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(CStr(TblKjAnbnHrList.Rows(k).Cells("TbcHjKmkCd").EditedFormattedValue)) Then
                            BRAMsgBox.Show(Me, "INM000E")
                            Me.TblKjAnbnHrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(j, "CmcKmkCd")
                            Me.TblKjAnbnHrList.BeginEdit(True)
                            Return False
                        End If
                    End If
                Next
            Next
            ''更新処理
            _kjbnTbl = New List(Of T008_kjbn)()
            Dim isUpdate As Boolean = False
            For k As Integer = 0 To index

                Dim knjKjbnInfo As New T008_kjbn
                currentRow = TblKjAnbnHrList.Rows(k)
                ' The row's Tag holds the T008_kjbn record that row was loaded from, or Nothing
                ' for a row added on screen. It serves only to detect whether the row changed.
                getKjAnbn = currentRow.Tag
                knjKjbnInfo.Kjanbknr_no = CInt(currentRow.Cells("LbcNo").EditedFormattedValue)    ''行No
                '勘定科目
                knjKjbnInfo.Kmk_cd = CStr(currentRow.Cells("CmcKmkCd").EditedFormattedValue)
                '補助科目
                If CStr(currentRow.Cells("TbcHjKmkCd").EditedFormattedValue) = "" Then
                    ' An empty sub code is stored as three spaces, the same convention the master
                    ' table uses for an account without a sub-account.
                    knjKjbnInfo.Hj_kmk_cd = "   "
                Else
                    knjKjbnInfo.Hj_kmk_cd = CStr(currentRow.Cells("TbcHjKmkCd").EditedFormattedValue)
                End If
                '按分方法
                If CStr(currentRow.Cells("CmcAbHh").EditedFormattedValue) = _cdTbl.Item(0).Out_cd Then
                    knjKjbnInfo.Anbn_kbn = 1
                    knjKjbnInfo.Kjbn_ps_su = CDec(currentRow.Cells("TbcKjbnPsSu").EditedFormattedValue)
                Else
                    knjKjbnInfo.Anbn_kbn = 2
                    knjKjbnInfo.Kjbn_bs__su = CInt(currentRow.Cells("TbcKjbnBsSu").EditedFormattedValue)
                    knjKjbnInfo.Kjbn_bb_su = CInt(currentRow.Cells("TbcKjbnBbSu").EditedFormattedValue)
                End If

                ' 内容に変更がなければ以前の利用フラグを利用する
                If getKjAnbn IsNot Nothing Then
                    If knjKjbnInfo.Kmk_cd = getKjAnbn.Kmk_cd AndAlso Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(knjKjbnInfo.Hj_kmk_cd) = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(getKjAnbn.Hj_kmk_cd) Then
                        If knjKjbnInfo.Anbn_kbn = getKjAnbn.Anbn_kbn Then
                            If knjKjbnInfo.Kjbn_ps_su.Equals(getKjAnbn.Kjbn_ps_su) Then
                                If knjKjbnInfo.Kjbn_bs__su.Equals(getKjAnbn.Kjbn_bs__su) Then
                                    If knjKjbnInfo.Kjbn_bb_su.Equals(getKjAnbn.Kjbn_bb_su) Then
                                        knjKjbnInfo.Swk_kjbn_flg = getKjAnbn.Swk_kjbn_flg
                                    Else
                                        isUpdate = True
                                    End If
                                Else
                                    isUpdate = True
                                End If
                            Else
                                isUpdate = True
                            End If
                        Else
                            isUpdate = True
                        End If
                    Else
                        isUpdate = True
                    End If
                Else
                    isUpdate = True
                End If

                ' Every record is stamped with the current user id, whether or not it changed.
                knjKjbnInfo.Sishksnusr_mei = UserInfo.UserId

                _kjbnTbl.Add(knjKjbnInfo)
            Next

            ' One changed or new row clears Swk_kjbn_flg on every record, not only on the changed
            ' ones. For example, with three rows and one edited, all three are saved with False.
            If isUpdate Then
                For j As Integer = 0 To _kjbnTbl.Count - 1
                    _kjbnTbl(j).Swk_kjbn_flg = False
                Next
            End If

            Dim flayer As New IN01FLayer
            ' The whole list is passed in one call. InitForm runs only after that call returns,
            ' and True is returned only after both finish.
            flayer.InsertKjAnbn(_kjbnTbl)

            InitForm()
            Return True

        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' レポートボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnF1_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                   Handles BtnF1.Click
        ' Offers to save, then opens FF01 for print options and, depending on how FF01 closed,
        ' prints or previews the report. Every FF01 session key is removed at the end.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim result As System.Windows.Forms.DialogResult
        Dim prevCloseKbn As String
        Dim FF01Window As FF01Form
        Dim allPages As Integer

        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)

            ' Ending and restarting the edit commits typed text, so the save prompt and _kjbnTbl
            ' cover the cell being edited.
            TblKjAnbnHrList.EndEdit()
            TblKjAnbnHrList.BeginEdit(False)

            If _isKousin Then
                result = BRAMsgBox.Show(Me, "AZM037I")
                If result = Windows.Forms.DialogResult.Yes Then
                    If Not InsertKjAnbn() Then
                        Exit Sub
                    End If
                ElseIf result = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
            '戻るボタン用に。
            BRASession.SetAttribute("NCJ.IF_FF01SenimotoGamen", "IN01")
            ' Pages hold 24 rows. For example, 48 rows gives 2 pages and 50 rows gives 50 \ 24 + 1
            ' = 3.
            If _kjbnTbl.Count Mod 24 = 0 Then
                allPages = _kjbnTbl.Count \ 24
            Else
                allPages = _kjbnTbl.Count \ 24 + 1
            End If
            ' This runs after the optional save, so a save that leaves no rows also stops here
            ' with AZM004E, before FF01 opens.
            If _kjbnTbl.Count = 0 Then
                BRAMsgBox.Show(Me, "AZM004E")
                Exit Sub
            End If
            ' FF01 reports back through session keys. NCJ.IF_FF01_CloseKbn decides what happens
            ' next, and the printer and range keys describe the output.
            FF01Window = New FF01Form()
            FF01Window.ShowDialog()
            prevCloseKbn = BRASession.GetAttribute("NCJ.IF_FF01_CloseKbn").ToString()
            'プレビュー・印刷遷移分岐
            If String.Equals(prevCloseKbn, "4") OrElse String.Equals(prevCloseKbn, "3") Then
                Dim printerSetting As PrinterSettings
                Dim flayer As PrintCommon

                printerSetting = DirectCast(BRASession.GetAttribute("NCJ.IF_Printer"), PrinterSettings)
                ' An invalid printer from FF01 shows ZZM002E and ends the method before any
                ' output.
                If Not printerSetting.IsValid Then
                    BRAMsgBox.Show(Me, "ZZM002E")
                    Exit Sub
                End If

                Dim rPrintRangeValue As String = BRASession.GetAttribute("NCJ.IF_PrintHani").ToString
                Dim iPrintPageStartValue As Integer = CInt(BRASession.GetAttribute("NCJ.IF_PrintPageStart"))
                Dim iPrintPageEndValue As Integer = CInt(BRASession.GetAttribute("NCJ.IF_PrintPageEnd"))
                Dim bPrintDateFlgValue As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintDateFlg"))
                Dim rPrintDateStringValue As String = BRASession.GetAttribute("NCJ.IF_PrintDateString").ToString
                Dim bPrintJgynusiMeiFlgValue As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintJgynusiMeiFlg"))
                Dim bPrintKainNoFlgValue As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintKainNoFlg"))
                flayer = New PrintCommon()
                flayer.GamenId = "IN01"
                flayer.ReportDoc = New LAB08Report()
                ' The detail data comes from _reportData as it stands; header values follow below.
                flayer.MeisaiData = _reportData
                Dim headerData As New StringDictionary()
                ' Each optional header field is added either way: the real value when its flag is
                ' set, and an empty string otherwise. The report therefore always receives every
                ' key.
                If bPrintDateFlgValue Then
                    headerData.Add("TxtPrintDate", rPrintDateStringValue)
                Else
                    headerData.Add("TxtPrintDate", String.Empty)
                End If
                If bPrintJgynusiMeiFlgValue Then
                    headerData.Add("TxtJgynusiMei", _khnjhTbl.Jgynusi_mei)
                Else
                    headerData.Add("TxtJgynusiMei", String.Empty)
                End If

                headerData.Add("TxtJgyshoMei", _khnjhTbl.Jgysho_mei)
                If bPrintKainNoFlgValue Then
                    ' The member number is cut to its first 8 characters. For example, a
                    ' 10-character Kain_no prints only characters 1 to 8.
                    If _khnjhTbl.Kain_no.Length > 8 Then
                        headerData.Add("TxtKainNo", _khnjhTbl.Kain_no.Substring(0, 8))
                    Else
                        headerData.Add("TxtKainNo", _khnjhTbl.Kain_no)
                    End If
                Else
                    headerData.Add("TxtKainNo", String.Empty)
                End If
                flayer.HeaderData = headerData
                flayer.Printer = printerSetting
                ' A range value of "1" sends 0 for both page numbers; any other value passes the
                ' start and end pages chosen in FF01.
                If String.Equals(rPrintRangeValue, "1") Then
                    flayer.StartPage = 0
                    flayer.EndPage = 0
                Else
                    flayer.StartPage = iPrintPageStartValue
                    flayer.EndPage = iPrintPageEndValue
                End If
                If String.Equals(prevCloseKbn, "4") Then
                    flayer.Print()
                Else
                    flayer.Preview()
                End If

            End If
            ' All FF01-related keys are removed so a later call starts without old options,
            ' including the IF_ReportPages key.
            BRASession.RemoveAttribute("NCJ.IF_FF01SenimotoGamen")
            BRASession.RemoveAttribute("NCJ.IF_ReportPages")
            BRASession.RemoveAttribute("NCJ.IF_FF01_CloseKbn")
            BRASession.RemoveAttribute("NCJ.IF_Printer")
            BRASession.RemoveAttribute("NCJ.IF_PrintHani")
            BRASession.RemoveAttribute("NCJ.IF_PrintPageStart")
            BRASession.RemoveAttribute("NCJ.IF_PrintPageEnd")
            BRASession.RemoveAttribute("NCJ.IF_PrintDateFlg")
            BRASession.RemoveAttribute("NCJ.IF_PrintDateString")
            BRASession.RemoveAttribute("NCJ.IF_PrintJgynusiMeiFlg")
            BRASession.RemoveAttribute("NCJ.IF_PrintKainNoFlg")

        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 科目呼出しボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnF7_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                   Handles BtnF7.Click
        ' Opens FG02 as a single-choice account picker fed with _knjkmkTbl. If something is
        ' chosen, the first selection fills the current row's codes and names, amounts are
        ' recalculated or cleared, and Tab moves on.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim hjKmkCd As String
        Dim kmkCd As String
        Dim subForm As New FG02Form()

        Dim selectedKmkList As List(Of T002_knjkmk)
        Dim list As List(Of T002_knjkmk)
        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)

            TblKjAnbnHrList.EndEdit()
            TblKjAnbnHrList.BeginEdit(False)
            'FG02へデータ送る
            BRASession.SetAttribute("NCJ.IF_FG02SenimotoGamen", "IN01")  '画面ID FG02へ来たとき親画面のIDを知るため
            BRASession.SetAttribute("NCJ.IF_ButtonKbnFlag", 3)             'ボタン区分フラグ
            BRASession.SetAttribute("NCJ.IF_ToFg02KmkList", _knjkmkTbl)     '表示する科目リスト パラメータ名：科目情報テーブル
            BRASession.SetAttribute("NCJ.IF_HyojMdStartValue", 1)      '単一選択モードかの識別用 FG02へは単一選択モードということを示す

            subForm.ShowDialog()

            '受け取る項目があればリフレッシュ
            selectedKmkList = DirectCast(BRASession.GetAttribute("NCJ.IF_FG02SelectedKmkList"), List(Of T002_knjkmk))

            ' Only the first selected item is used. A missing or empty list leaves the row
            ' untouched.
            If selectedKmkList IsNot Nothing AndAlso selectedKmkList.Count > 0 Then
                ''科目コード
                TblKjAnbnHrList.EndEdit()
                kmkCd = selectedKmkList(0).Kmk_cd
                TblKjAnbnHrList.CurrentRow.Cells("CmcKmkCd").Value = kmkCd
                ''補助科目コード
                hjKmkCd = selectedKmkList(0).Hj_kmk_cd
                TblKjAnbnHrList.CurrentRow.Cells("TbcHjKmkCd").Value = hjKmkCd
                ''補助科目名
                list = New List(Of T002_knjkmk)()
                ' The account name comes from the first master row whose code starts with the
                ' chosen code, which for a full three-character code is the exact code. It throws
                ' if there is none, and the exception is handled below.
                list = (From k In _knjkmkTbl Where k.Kmk_cd.StartsWith(kmkCd) Select k).ToList()
                TblKjAnbnHrList.CurrentRow.Cells("LbcKmkMei").Value = list(0).Kmk_mei
                ' A three-space sub code means no sub-account, so the name label is cleared
                ' instead of looked up.
                If Not hjKmkCd = "   " Then
                    list = New List(Of T002_knjkmk)()
                    list = (From k In _knjkmkTbl Where k.Kmk_cd.StartsWith(kmkCd) AndAlso k.Hj_kmk_cd.StartsWith(hjKmkCd)).ToList()
                    TblKjAnbnHrList.CurrentRow.Cells("LbcHjKmkMei").Value = list(0).Kmk_mei
                Else
                    TblKjAnbnHrList.CurrentRow.Cells("LbcHjKmkMei").Value = ""
                End If

                '按分方法と家事分が入力されていれば金額を再計算する
                If Not CStr(TblKjAnbnHrList.CurrentRow.Cells("CmcAbHh").EditedFormattedValue) = "" Then
                    If Not CStr(TblKjAnbnHrList.CurrentRow.Cells("TbcKjbnPsSu").EditedFormattedValue) = "" OrElse (Not CStr(TblKjAnbnHrList.CurrentRow.Cells("TbcKjbnBsSu").EditedFormattedValue) = "" AndAlso Not CStr(TblKjAnbnHrList.CurrentRow.Cells("TbcKjbnBbSu").EditedFormattedValue) = "") Then
                        SetKngk(TblKjAnbnHrList.CurrentRow)
                    Else
                        TblKjAnbnHrList.CurrentRow.Cells("LbcKngk").Value = ""
                        TblKjAnbnHrList.CurrentRow.Cells("LbcKjFkGk").Value = ""
                        TblKjAnbnHrList.CurrentRow.Cells("LbcJgFkGk").Value = ""
                    End If
                Else
                    TblKjAnbnHrList.CurrentRow.Cells("LbcKngk").Value = ""
                    TblKjAnbnHrList.CurrentRow.Cells("LbcKjFkGk").Value = ""
                    TblKjAnbnHrList.CurrentRow.Cells("LbcJgFkGk").Value = ""
                End If
                ' Tab, sent as a keystroke, moves on from the filled account cell.
                SendKeys.Send("{TAB}")
            End If
            ' The result key is removed whether or not anything was chosen, so the next call does
            ' not reuse an old selection.
            BRASession.RemoveAttribute("NCJ.IF_FG02SelectedKmkList")

        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' The dialog was created when the method started, so it is disposed in Finally on
            ' every path.
            subForm.Dispose()
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 行編集制御
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnF10_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                 Handles BtnF10.Click
        ' Builds six enable flags for the RowEdit control. Entries 0, 1 and 3 are off when the
        ' grid has exactly one row. Entry 4 follows the 999-row limit, and entry 2 follows
        ' _canPaste whatever the row count.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim rowStatus(5) As Boolean

        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)

            Me.BtnF10.Focus()
            Me.TblKjAnbnHrList.Focus()

            ' RowCount - 1 = 0 means exactly one row.
            If Me.TblKjAnbnHrList.RowCount - 1 = 0 Then
                rowStatus(0) = False
                rowStatus(1) = False
                rowStatus(2) = False
                rowStatus(3) = False
                rowStatus(4) = True
            Else
                rowStatus(0) = True
                rowStatus(1) = True
                rowStatus(2) = False
                rowStatus(3) = True
                rowStatus(4) = True
            End If
            If Me.TblKjAnbnHrList.RowCount >= 999 Then
                rowStatus(4) = False
            Else
                rowStatus(4) = True
            End If

            rowStatus(2) = _canPaste

            ' The flags are applied before the control is shown.
            RowEdit.RowEditEnabledList() = rowStatus
            RowEdit.Visible = True


        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 行編集イベント
    '''　行挿入
    '''　行削除
    '''　行クリア
    '''　行コピー
    '''　行貼り付け
    ''' </summary>
    ''' <param name="editRowOption"></param>
    ''' <remarks></remarks>
    Private Sub RowEdit_EditRow(ByVal editRowOption As String) Handles RowEdit.EditRow
        ' Runs one row operation chosen from RowEdit. _isLoad is set for the whole run so grid
        ' events from delete, insert and paste skip their own setup; Finally clears it.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim rowStatus(5) As Boolean
        Dim currentRow As Row
        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)

            _isLoad = True
            ''行削除の場合
            If editRowOption = "行削除" Then
                'メッセージ
                If BRAMsgBox.Show(Nothing, "ZZM001W") = DialogResult.Yes Then
                    TblKjAnbnHrList.EndEdit()
                    '選択行の削除
                    If GrapeCity.Win.MultiRow.EditingActions.DeleteSelectedRows.CanExecute(Me.TblKjAnbnHrList) Then
                        GrapeCity.Win.MultiRow.EditingActions.DeleteSelectedRows.Execute(Me.TblKjAnbnHrList)
                    End If
                Else
                    Exit Sub
                End If
            Else
                ' Insert, clear, copy and paste first go through BRACommonPlayer.EditMultiRow;
                ' this form's own steps for them follow below.
                BRACommonPlayer.EditMultiRow(TblKjAnbnHrList, editRowOption)
            End If

            ' The grid is never left empty: deleting every row creates one fresh row.
            If Me.TblKjAnbnHrList.Rows.Count = 0 Then
                TblKjAnbnHrList.RowCount = 1
                currentRow = Me.TblKjAnbnHrList.Rows(0)
                CreateNewRow(currentRow)
            End If
            ''台帳No再設定
            If editRowOption = "行挿入" OrElse editRowOption = "行削除" Then
                For i As Integer = 0 To TblKjAnbnHrList.RowCount - 1
                    currentRow = TblKjAnbnHrList.Rows(i)
                    currentRow.Cells("LbcNo").Value = (i + 1).ToString()
                Next
            End If
            ''行挿入の場合
            If editRowOption = "行挿入" Then
                '   現在のRowIndex-1から Rowを取得しその行をCreateNewRow
                currentRow = TblKjAnbnHrList.Rows(Me.TblKjAnbnHrList.CurrentRow.Index - 1)
                CreateNewRow(currentRow)
            End If

            ' Every operation except copy marks the grid as changed.
            If editRowOption <> "行コピー" Then
                _isKousin = True
            End If

            '行コピー
            If editRowOption = "行コピー" Then
                ' Each cell's edited text and ReadOnly flag are taken from the first selected row.
                ' ReadOnly is turned into a string and back into a Boolean.
                For i As Integer = 0 To DirectCast(Me.TblKjAnbnHrList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells.Count - 1
                    _copyRow.Cells(i).Value = CStr(TblKjAnbnHrList.SelectedRows(0).Cells(i).EditedFormattedValue)
                    _copyRow.Cells(i).ReadOnly = CBool(CStr(TblKjAnbnHrList.SelectedRows(0).Cells(i).ReadOnly))
                Next
                _canPaste = True
            End If

            '行貼り付け
            If editRowOption = "行貼り付け" Then
                ' Paste commits the current edit, then copies the account and method and sets cell
                ' visibility to match the pasted method: nothing shown for an empty method,
                ' percentage cells for Item(0), fraction cells otherwise. Only the inputs of that
                ' method are copied.
                TblKjAnbnHrList.EndEdit()
                TblKjAnbnHrList.CurrentRow.Cells("CmcKmkCd").Value = _copyRow.Cells("CmcKmkCd").Value

                '按分方法の貼り付け
                TblKjAnbnHrList.CurrentRow.Cells("CmcAbHh").Value = _copyRow.Cells("CmcAbHh").Value
                If CStr(_copyRow.Cells("CmcAbHh").Value) Is Nothing OrElse CStr(_copyRow.Cells("CmcAbHh").Value) = "" Then
                    TblKjAnbnHrList.CurrentRow.Cells("TbcKjbnBsSu").Visible = False
                    TblKjAnbnHrList.CurrentRow.Cells("TbcKjbnBbSu").Visible = False
                    TblKjAnbnHrList.CurrentRow.Cells("LbcSep").Visible = False
                    TblKjAnbnHrList.CurrentRow.Cells("TbcKjbnPsSu").Visible = False
                    TblKjAnbnHrList.CurrentRow.Cells("LbcPs").Visible = False
                ElseIf CStr(_copyRow.Cells("CmcAbHh").Value) = _cdTbl.Item(0).Out_cd Then
                    TblKjAnbnHrList.CurrentRow.Cells("TbcKjbnBsSu").Visible = False
                    TblKjAnbnHrList.CurrentRow.Cells("TbcKjbnBbSu").Visible = False
                    TblKjAnbnHrList.CurrentRow.Cells("LbcSep").Visible = False
                    TblKjAnbnHrList.CurrentRow.Cells("TbcKjbnPsSu").Visible = True
                    TblKjAnbnHrList.CurrentRow.Cells("LbcPs").Visible = True

                    TblKjAnbnHrList.CurrentRow.Cells("TbcKjbnPsSu").Value = _copyRow.Cells("TbcKjbnPsSu").Value
                Else
                    TblKjAnbnHrList.CurrentRow.Cells("TbcKjbnPsSu").Visible = False
                    TblKjAnbnHrList.CurrentRow.Cells("LbcPs").Visible = False
                    TblKjAnbnHrList.CurrentRow.Cells("TbcKjbnBsSu").Visible = True
                    TblKjAnbnHrList.CurrentRow.Cells("TbcKjbnBbSu").Visible = True
                    TblKjAnbnHrList.CurrentRow.Cells("LbcSep").Visible = True

                    TblKjAnbnHrList.CurrentRow.Cells("TbcKjbnBsSu").Value = _copyRow.Cells("TbcKjbnBsSu").Value
                    TblKjAnbnHrList.CurrentRow.Cells("TbcKjbnBbSu").Value = _copyRow.Cells("TbcKjbnBbSu").Value
                End If
                'コンボ名などの貼り付け
                TblKjAnbnHrList.CurrentRow.Cells("LbcKmkMei").Value = _copyRow.Cells("LbcKmkMei").Value
                TblKjAnbnHrList.CurrentRow.Cells("LbcHjKmkMei").Value = _copyRow.Cells("LbcHjKmkMei").Value
                TblKjAnbnHrList.CurrentRow.Cells("LbcKngk").Value = _copyRow.Cells("LbcKngk").Value
                TblKjAnbnHrList.CurrentRow.Cells("LbcKjFkGk").Value = _copyRow.Cells("LbcKjFkGk").Value
                TblKjAnbnHrList.CurrentRow.Cells("LbcJgFkGk").Value = _copyRow.Cells("LbcJgFkGk").Value

                TblKjAnbnHrList.CurrentRow.Cells("TbcHjKmkCd").Value = _copyRow.Cells("TbcHjKmkCd").Value
                ' The sub-account lock is copied too, so an account that allows sub-accounts stays
                ' editable.
                TblKjAnbnHrList.CurrentRow.Cells("TbcHjKmkCd").ReadOnly = _copyRow.Cells("TbcHjKmkCd").ReadOnly
                ' The cursor goes to the denominator or the percentage cell, whichever pair is now
                ' visible.
                If TblKjAnbnHrList.CurrentRow.Cells("TbcKjbnBsSu").Visible Then
                    TblKjAnbnHrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(TblKjAnbnHrList.CurrentRow.Index, "TbcKjbnBbSu")
                ElseIf TblKjAnbnHrList.CurrentRow.Cells("TbcKjbnPsSu").Visible Then
                    TblKjAnbnHrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(TblKjAnbnHrList.CurrentRow.Index, "TbcKjbnPsSu")
                End If
            End If

            '行クリア
            If editRowOption = "行クリア" Then
                ' Clearing locks the sub-account, empties it and the labels, and hides all
                ' apportionment inputs. The percentage value is reset here as well.
                TblKjAnbnHrList.CurrentRow.Cells("TbcHjKmkCd").ReadOnly = True
                TblKjAnbnHrList.CurrentRow.Cells("TbcHjKmkCd").Value = ""
                TblKjAnbnHrList.CurrentRow.Cells("TbcKjbnBsSu").Visible = False
                TblKjAnbnHrList.CurrentRow.Cells("TbcKjbnBbSu").Visible = False
                TblKjAnbnHrList.CurrentRow.Cells("LbcSep").Visible = False
                TblKjAnbnHrList.CurrentRow.Cells("TbcKjbnPsSu").Visible = False
                TblKjAnbnHrList.CurrentRow.Cells("LbcPs").Visible = False
                TblKjAnbnHrList.CurrentRow.Cells("TbcKjbnPsSu").Value = ""
                TblKjAnbnHrList.CurrentRow.Cells("LbcKmkMei").Value = ""
                TblKjAnbnHrList.CurrentRow.Cells("LbcHjKmkMei").Value = ""
                TblKjAnbnHrList.CurrentRow.Cells("LbcKngk").Value = ""
                TblKjAnbnHrList.CurrentRow.Cells("LbcKjFkGk").Value = ""
                TblKjAnbnHrList.CurrentRow.Cells("LbcJgFkGk").Value = ""
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' _isLoad is cleared on every path, including early exits and exceptions, so later
            ' user row adds are handled again.
            _isLoad = False
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

#End Region

#Region "MultiRow関連イベント"
    ''' <summary>
    ''' 科目コードコンボボックスValue変更時処理
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CmcKmkCd_CellEditedFormattedValueChanged(ByVal e As CellEventArgs)
        ' Handles a change of the account cell: keyword text is left to the keyword dialog, a
        ' combo pick or typed code fills the row, and the sub-account lock and amounts are
        ' updated. It is also called from CellValueChanged after a keyword choice.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim selectedIndex As Integer = -1
        ' The first pattern matches text starting with halfwidth katakana (U+FF61 to U+FF9F). The
        ' second matches ASCII letters and digits only. Together with IsNumeric they tell keywords
        ' from codes: "ABC" and "A1" are keywords, while "101" is a code.
        Dim RegMatcher As New Regex("^[\uFF61-\uFF9F].*")
        Dim KeywordMatcher As New Regex("^[A-Za-z0-9]+$")

        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)

            Dim curKmkCd As String = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblKjAnbnHrList.Rows(e.RowIndex).Cells("CmcKmkCd").EditedFormattedValue))
            ''科目コードが空、またはキーワードが入力されていたら
            If curKmkCd = "" OrElse RegMatcher.IsMatch(curKmkCd) OrElse (KeywordMatcher.IsMatch(curKmkCd) AndAlso Not IsNumeric(curKmkCd)) Then


                ' For empty or keyword text, the work is deferred with BeginInvoke until this
                ' event has finished. It then commits the edit and, if the account is empty,
                ' clears the dependent cells. The keyword dialog itself opens from
                ' CellValueChanged.
                Me.BeginInvoke(Sub()
                                   TblKjAnbnHrList.CommitEdit()
                                   ''値を設定する
                                   curKmkCd = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblKjAnbnHrList.Rows(e.RowIndex).Cells("CmcKmkCd").EditedFormattedValue))
                                   ''科目コードが空ならば、他セルを空白にする
                                   If curKmkCd = "" Then
                                       TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcKmkMei").Value = ""
                                       TblKjAnbnHrList.Rows(e.RowIndex).Cells("TbcHjKmkCd").Value = ""
                                       TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcHjKmkMei").Value = ""
                                       TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcKngk").Value = ""
                                       TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcKjFkGk").Value = ""
                                       TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcJgFkGk").Value = ""
                                   End If
                               End Sub)
                Exit Sub
            End If

            ''コンボの項目と一致していたら選択
            Dim cmb As GrapeCity.Win.MultiRow.ComboBoxCell = TryCast(TblKjAnbnHrList.Rows(e.RowIndex).Cells("CmcKmkCd"), GrapeCity.Win.MultiRow.ComboBoxCell)
            ' A combo pick is found by its display text, and the same index is read from
            ' _knjkmkMstList.
            selectedIndex = cmb.Items.IndexOf(cmb.EditedFormattedValue)
            If selectedIndex <> -1 Then

                Dim kmkMstList As KnjkmkMst = _knjkmkMstList.Item(selectedIndex)
                ' The display text is replaced by the bare code and the names and sub code are
                ' copied. For a heading entry all four become empty.
                TblKjAnbnHrList.Rows(e.RowIndex).Cells("CmcKmkCd").Value = kmkMstList.KjkmkCd
                TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcKmkMei").Value = kmkMstList.KjkmkMei
                TblKjAnbnHrList.Rows(e.RowIndex).Cells("TbcHjKmkCd").Value = kmkMstList.HjkmkCd
                TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcHjKmkMei").Value = kmkMstList.HjkmkMei

            Else
                ' Typed text is matched as a code prefix. No match clears the row. Exactly three
                ' characters is taken as a full code, and the name comes from the first match. A
                ' shorter prefix such as "10" clears the dependent cells and keeps editing.
                Dim filteredList As List(Of T002_knjkmk) = (From k In _knjkmkTbl Where k.Kmk_cd.StartsWith(curKmkCd)).ToList()
                If filteredList.Count = 0 Then
                    TblKjAnbnHrList.EndEdit()
                    '該当科目コードなし
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("CmcKmkCd").Value = ""
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcKmkMei").Value = ""
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("TbcHjKmkCd").Value = ""
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcHjKmkMei").Value = ""
                    Exit Sub
                ElseIf curKmkCd.Length = 3 Then
                    TblKjAnbnHrList.EndEdit()
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("CmcKmkCd").Value = curKmkCd
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcKmkMei").Value = filteredList(0).Kmk_mei

                Else
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcKmkMei").Value = ""
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("TbcHjKmkCd").Value = ""
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcHjKmkMei").Value = ""
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcKngk").Value = ""
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcKjFkGk").Value = ""
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcJgFkGk").Value = ""
                    TblKjAnbnHrList.BeginEdit(False)
                    Exit Sub
                End If

            End If
            ' The cell's Value is read again because the branches above may have replaced it.
            curKmkCd = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblKjAnbnHrList.Rows(e.RowIndex).Cells("CmcKmkCd").Value))

            '科目コードが空でなければ補助科目の入力可否を設定する
            If Not "".Equals(curKmkCd) Then
                ''補助科目有無を判定
                Dim filteredList As List(Of T002_knjkmk) = (From k In _knjkmkTbl Where k.Kmk_cd.StartsWith(curKmkCd)).ToList()
                ' The first master row for the code decides: Hj_kmk_umu_kbn 1 unlocks the
                ' sub-account and reopens its editor if it is the current cell; any other value
                ' clears and locks it.
                If filteredList(0).Hj_kmk_umu_kbn = 1 Then
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("TbcHjKmkCd").ReadOnly = False
                    If TblKjAnbnHrList.CurrentCell IsNot Nothing AndAlso TblKjAnbnHrList.CurrentCell.Name = "TbcHjKmkCd" Then
                        TblKjAnbnHrList.BeginEdit(False)
                    End If
                Else
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("TbcHjKmkCd").Value = ""
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcHjKmkMei").Value = ""
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("TbcHjKmkCd").ReadOnly = True
                End If
            End If

            ''科目コードなキーボード入力の場合
            If curKmkCd.Length = 3 AndAlso selectedIndex = -1 Then

                TblKjAnbnHrList.EndEdit()
                TblKjAnbnHrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(TblKjAnbnHrList.CurrentRow.Index, "TbcHjKmkCd")
                If TblKjAnbnHrList.CurrentRow.Cells("TbcHjKmkCd").ReadOnly Then
                    SendKeys.Send("{TAB}")
                End If
                TblKjAnbnHrList.BeginEdit(True)

                ''科目コードなコンボ選択の場合
            ElseIf selectedIndex <> -1 AndAlso getCurrentMultiRow.EditingControl IsNot Nothing Then
                Dim editControl As GrapeCity.Win.MultiRow.ComboBoxEditingControl

                editControl = TryCast(getCurrentMultiRow.EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
                If editControl Is Nothing Then
                    Exit Sub
                End If

                If curKmkCd.Length = 3 OrElse "".Equals(curKmkCd) Then
                    If Not editControl.DroppedDown Then
                        ' Tabキーを押す
                        SendKeys.Send("{TAB}")
                        TblKjAnbnHrList.BeginEdit(False)
                    End If
                End If
            End If

            ''科目・按分方法が入力されており
            If Not CStr(TblKjAnbnHrList.Rows(e.RowIndex).Cells("CmcKmkCd").EditedFormattedValue) = "" Then
                If Not CStr(TblKjAnbnHrList.Rows(e.RowIndex).Cells("CmcAbHh").EditedFormattedValue) = "" Then
                    If Not CStr(TblKjAnbnHrList.Rows(e.RowIndex).Cells("TbcKjbnPsSu").EditedFormattedValue) = "" OrElse (Not CStr(TblKjAnbnHrList.Rows(e.RowIndex).Cells("TbcKjbnBsSu").Value) = "" AndAlso Not CStr(TblKjAnbnHrList.Rows(e.RowIndex).Cells("TbcKjbnBbSu").EditedFormattedValue) = "") Then
                        ' パーセント又は分子数があった場合再計算
                        SetKngk(TblKjAnbnHrList.Rows(e.RowIndex))
                        Exit Sub
                    End If
                End If
            End If

            TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcKngk").Value = ""
            TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcKjFkGk").Value = ""
            TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcJgFkGk").Value = ""

        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Single entry point for edited-value changes, dispatched by cell name. Each branch keeps its
    ''' cell valid, then recalculates amounts or clears them. Except when the method becomes
    ''' Nothing, the Enter button is enabled at the end.
    ''' </summary>
    Private Sub TblKjAnbnHrList_CellEditedFormattedValueChanged(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellEditedFormattedValueChangedEventArgs) Handles TblKjAnbnHrList.CellEditedFormattedValueChanged
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim kangk As String
        Dim hjKmkCd As String
        Dim curKmkCdStr As String
        Dim selectedIndex As Integer = -1
        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)
            'コンボキーワード検索したかどうかのフラグ
            _keyWordSeted = False

            If DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).CellName = "CmcKmkCd" Then
                CmcKmkCd_CellEditedFormattedValueChanged(e)
            ElseIf DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).CellName = "TbcHjKmkCd" Then
                ' Here hjKmkCd holds the row's account code and curKmkCdStr holds the sub-account
                ' text. Without an account, the sub-account is cleared.
                hjKmkCd = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("CmcKmkCd").EditedFormattedValue))
                '科目コードが未記入の場合補助科目をクリアする
                If "".Equals(hjKmkCd) Then
                    TblKjAnbnHrList.EndEdit()
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcHjKmkCd").Value = ""
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("LbcHjKmkMei").Value = ""
                    TblKjAnbnHrList.BeginEdit(False)
                    Exit Sub
                End If
                curKmkCdStr = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcHjKmkCd").EditedFormattedValue))
                ' The sub text is kept if some sub code under the account starts with it or ends
                ' with it. For example, "1" matches 100 by prefix and 001 by suffix. With no match
                ' at all, the cell is cleared.
                Dim filteredList As List(Of T002_knjkmk) = (From k In _knjkmkTbl Where k.Kmk_cd.StartsWith(hjKmkCd) AndAlso k.Hj_kmk_cd.StartsWith(curKmkCdStr)).ToList()
                Dim filteredList2 As List(Of T002_knjkmk) = (From k In _knjkmkTbl Where k.Kmk_cd.StartsWith(hjKmkCd) AndAlso k.Hj_kmk_cd.EndsWith(curKmkCdStr)).ToList()
                '科目コードと補助科目コードが存在しなければ補助科目コードを空文字にする
                If filteredList.Count = 0 AndAlso filteredList2.Count = 0 Then
                    TblKjAnbnHrList.EndEdit()
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcHjKmkCd").Value = ""
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("LbcHjKmkMei").Value = ""
                    TblKjAnbnHrList.BeginEdit(False)
                    Exit Sub
                ElseIf curKmkCdStr.Length = 3 Then
                    TblKjAnbnHrList.EndEdit()
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcHjKmkCd").Value = curKmkCdStr
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("LbcHjKmkMei").Value = filteredList(0).Kmk_mei
                    TblKjAnbnHrList.BeginEdit(False)
                Else
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("LbcHjKmkMei").Value = ""
                    TblKjAnbnHrList.BeginEdit(False)
                End If

                ''科目コードと補助科目と按分方法が入力されており、パーセント又は分子数があった場合再計算
                If Not CStr(TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("CmcKmkCd").EditedFormattedValue) = "" AndAlso
                   Not CStr(TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcHjKmkCd").EditedFormattedValue) = "" AndAlso
                   Not CStr(TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("CmcAbHh").EditedFormattedValue) = "" AndAlso
                   (Not CStr(TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcKjbnPsSu").EditedFormattedValue) = "" OrElse (Not CStr(TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcKjbnBsSu").Value) = "" AndAlso Not CStr(TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcKjbnBbSu").EditedFormattedValue) = "")) Then
                    SetKngk(TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex))
                Else
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("LbcKngk").Value = ""
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("LbcKjFkGk").Value = ""
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("LbcJgFkGk").Value = ""
                End If

            ElseIf DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).CellName = "TbcKjbnPsSu" Then
                '家事分パーセント変更処理
                kangk = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcKjbnPsSu").EditedFormattedValue))
                Dim parsedValue As Decimal
                '数値チェック
                If Not Decimal.TryParse(kangk, parsedValue) OrElse parsedValue > 100D Then
                    TblKjAnbnHrList.EndEdit()
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcKjbnPsSu").Value = String.Empty
                    TblKjAnbnHrList.BeginEdit(True)
                End If
                If kangk.Length = 0 Then
                    Exit Sub
                End If
                If Not CStr(TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("CmcKmkCd").EditedFormattedValue) = "" AndAlso
                   Not CStr(TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("CmcAbHh").EditedFormattedValue) = "" AndAlso
                   Not kangk = "" Then
                    SetKngk(TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex))
                Else
                    ''金額を空に
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("LbcKngk").Value = ""
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("LbcKjFkGk").Value = ""
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("LbcJgFkGk").Value = ""
                End If
            ElseIf DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).CellName = KJBN_BS_SU OrElse DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).CellName = KJBN_BB_SU Then
                '家事分分子変更処理
                kangk = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcKjbnBsSu").EditedFormattedValue))
                Dim bb_su As String = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcKjbnBbSu").EditedFormattedValue))
                If bb_su.Length > 0 Then
                    If CDec(bb_su) = 0 Then
                        TblKjAnbnHrList.EndEdit()
                        TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcKjbnBbSu").Value = ""
                        TblKjAnbnHrList.BeginEdit(False)
                        Exit Sub
                    End If
                End If
                If kangk.Length > 0 Then
                    If CDec(kangk) = 0 Then
                        TblKjAnbnHrList.EndEdit()
                        TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcKjbnBsSu").Value = ""
                        TblKjAnbnHrList.BeginEdit(False)
                        Exit Sub
                    End If
                End If

                ' Recalculation needs the account, the method and both fraction parts; otherwise
                ' the amounts are cleared.
                If Not CStr(TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("CmcKmkCd").EditedFormattedValue) = "" AndAlso
                   Not CStr(TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("CmcAbHh").EditedFormattedValue) = "" AndAlso
                   Not kangk = "" AndAlso Not bb_su = "" Then
                    SetKngk(TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex))
                Else
                    ''金額を空に
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("LbcKngk").Value = ""
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("LbcKjFkGk").Value = ""
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("LbcJgFkGk").Value = ""
                End If
            ElseIf DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).CellName = "CmcAbHh" Then

                ''家事分系の必要項目表示非表示設定
                If TblKjAnbnHrList.Rows(e.RowIndex).Cells("CmcAbHh").EditedFormattedValue Is Nothing Then
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcKjbnBsSu").Visible = False
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcKjbnBbSu").Visible = False
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("LbcSep").Visible = False
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcKjbnPsSu").Visible = False
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("LbcPs").Visible = False
                    _isKousin = True
                    Exit Sub
                Else
                    _logger.WriteOperaLog(declareName, CStr(TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("CmcAbHh").EditedFormattedValue), "IN01 NCJ_TBL_CELL_CMC_AB_HH EditedFormattedValue")
                End If
                '按分方法の変更によるセル状況変更
                If CStr(TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("CmcAbHh").EditedFormattedValue).Equals(_cdTbl.Item(0).Out_cd) OrElse CStr(TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("CmcAbHh").EditedFormattedValue).Equals("") Then
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcKjbnBsSu").Visible = False
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcKjbnBbSu").Visible = False
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("LbcSep").Visible = False
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcKjbnBsSu").Value = ""
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcKjbnBbSu").Value = ""
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcKjbnPsSu").Visible = True
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("LbcPs").Visible = True
                Else
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcKjbnPsSu").Visible = False
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("LbcPs").Visible = False
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcKjbnPsSu").Value = ""
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcKjbnBsSu").Visible = True
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("TbcKjbnBbSu").Visible = True
                    TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("LbcSep").Visible = True
                End If

                '値リセット
                TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("LbcKngk").Value = ""
                TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("LbcKjFkGk").Value = ""
                TblKjAnbnHrList.Rows(DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).RowIndex).Cells("LbcJgFkGk").Value = ""
            End If
            ''ENTERボタンを押せるようにする
            BtnEnter.Enabled = True

        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' セルフォーカス時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TblKjAnbnHrList_CellEnter(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblKjAnbnHrList.CellEnter
        ' Nothing happens on read-only cells. F7 (account picker) is enabled only on the account
        ' and sub-account cells. The form menu is rebuilt without row-edit entries; a right-click
        ' through the MouseDown handlers rebuilds it with them.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)

            If Me.TblKjAnbnHrList.CurrentCell.ReadOnly Then
                Exit Sub
            End If
            'F7ボタン押下制御
            If e.CellName = "CmcKmkCd" OrElse e.CellName = "TbcHjKmkCd" Then
                Me.BtnF7.Enabled = True
            Else
                Me.BtnF7.Enabled = False
            End If

            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)

        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' セルフォーカスアウト時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TblKjAnbnHrList_CellLeave(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblKjAnbnHrList.CellLeave
        ' Commits the edit as the user leaves a cell, then turns the account display text into a
        ' code, or normalises the sub-account code. It does nothing when no row is selected.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)
            '科目コードと補助科目コードの値を設定しなおす
            If TblKjAnbnHrList.SelectedRows.Count < 1 Then
                Exit Sub
            End If
            Me.TblKjAnbnHrList.EndEdit()

            If e.CellName = "CmcKmkCd" Then
                'コンボボックスの値で科目コードを設定する
                Dim currentCell As GrapeCity.Win.MultiRow.ComboBoxCell = TryCast(TblKjAnbnHrList.SelectedRows(0).Cells("CmcKmkCd"), GrapeCity.Win.MultiRow.ComboBoxCell)
                If currentCell.EditedFormattedValue IsNot Nothing Then
                    Dim selectedIndex As Integer = -1
                    selectedIndex = currentCell.Items.IndexOf(currentCell.EditedFormattedValue)
                    If selectedIndex <> -1 Then
                        Dim kmkMstList As KnjkmkMst = _knjkmkMstList.Item(selectedIndex)
                        TblKjAnbnHrList.SelectedRows(0).Cells("CmcKmkCd").Value = kmkMstList.KjkmkCd
                    End If
                    Return
                End If
            ElseIf e.CellName = HJ_KMK_CD Then
                Dim tbcHjKmkCd As String = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(Me.TblKjAnbnHrList.CurrentRow.Cells("TbcHjKmkCd").EditedFormattedValue))

                If Not String.IsNullOrEmpty(tbcHjKmkCd) Then
                    ' The sub code is left-padded with zeros to three characters, so "5" becomes
                    ' "005" and "12" becomes "012". It must then match the account exactly; a
                    ' match shows the name, otherwise the code is cleared and the name label is
                    ' left as it was.
                    tbcHjKmkCd = tbcHjKmkCd.PadLeft(3, "0"c)

                    ' 科目コード取得 
                    Dim tbcKmkCd As String = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(Me.TblKjAnbnHrList.CurrentRow.Cells("CmcKmkCd").Value))

                    ' 科目コードと補助科目からマスタを取得する 
                    Dim list = (From k In _knjkmkTbl Where k.Kmk_cd = tbcKmkCd AndAlso k.Hj_kmk_cd = tbcHjKmkCd).ToList()
                    If list.Count > 0 Then
                        Me.TblKjAnbnHrList.CurrentRow.Cells("TbcHjKmkCd").Value = tbcHjKmkCd
                        Me.TblKjAnbnHrList.CurrentRow.Cells("LbcHjKmkMei").Value = list(0).Kmk_mei
                    Else
                        Me.TblKjAnbnHrList.CurrentRow.Cells("TbcHjKmkCd").Value = ""
                    End If
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub
    '       科目コードのことをキーワードだと判定した場合、科目候補呼出ダイアログを出す
    Private Sub TblKjAnbnHrList_CellValueChanged(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblKjAnbnHrList.CellValueChanged
        ' Opens KeyWordKmkDialogForm for keyword text in the account cell. A choice fills the four
        ' account cells and runs the account change handler; cancelling clears the code. Method
        ' changes get the same visibility reset as in the edited-value handler, and other changes
        ' mark the grid as changed.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim kjKmkinfo As KeyWordKmkDialogForm = Nothing
        Dim curKmkCdStr As String
        Dim RegMatcher As New Regex("^[\uFF61-\uFF9F].*")
        Dim KeywordMatcher As New Regex("^[A-Za-z0-9]+$")

        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)

            If DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).CellName = "CmcKmkCd" Then
                ''科目コードを取得
                curKmkCdStr = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblKjAnbnHrList.SelectedRows(0).Cells("CmcKmkCd").EditedFormattedValue))
                ''科目名の正規表現
                ''半角カナ
                If RegMatcher.IsMatch(curKmkCdStr) OrElse (KeywordMatcher.IsMatch(curKmkCdStr) AndAlso Not IsNumeric(curKmkCdStr)) Then
                    ''キーワード呼び出しダイアログ
                    kjKmkinfo = New KeyWordKmkDialogForm()
                    ''入力された値を格納し
                    kjKmkinfo.InputValue = curKmkCdStr
                    ''科目マスタもわたし
                    kjKmkinfo.KnjKmkList = _knjkmkTbl
                    kjKmkinfo.ShowDialog()
                    ''選択されたアイテムがあれば
                    If kjKmkinfo.SelectedKnjKmkInfo IsNot Nothing Then
                        Me.TblKjAnbnHrList.EndEdit()
                        ' The flag is set before the cells change; the reset at the start of the
                        ' edited-value handler clears it again.
                        _keyWordSeted = True
                        TblKjAnbnHrList.SelectedRows(0).Cells("CmcKmkCd").Value = kjKmkinfo.SelectedKnjKmkInfo.KnjKmkCd
                        TblKjAnbnHrList.SelectedRows(0).Cells("LbcKmkMei").Value = kjKmkinfo.SelectedKnjKmkInfo.KnjKmkMei
                        TblKjAnbnHrList.SelectedRows(0).Cells("TbcHjKmkCd").Value = kjKmkinfo.SelectedKnjKmkInfo.HjkmkCd
                        TblKjAnbnHrList.SelectedRows(0).Cells("LbcHjKmkMei").Value = kjKmkinfo.SelectedKnjKmkInfo.HjkmkMei
                        Me.TblKjAnbnHrList.BeginEdit(False)
                    Else
                        Me.TblKjAnbnHrList.EndEdit()
                        TblKjAnbnHrList.SelectedRows(0).Cells("CmcKmkCd").Value = ""
                        _keyWordKmkFlg = True
                        Exit Sub
                    End If
                    '科目コードコンボの値変更処理
                    CmcKmkCd_CellEditedFormattedValueChanged(e)
                End If
            ElseIf DirectCast(e, GrapeCity.Win.MultiRow.CellEventArgs).CellName = "CmcAbHh" Then

                ''家事分系の必要項目表示非表示設定
                If TblKjAnbnHrList.Rows(e.RowIndex).Cells("CmcAbHh").EditedFormattedValue Is Nothing Then
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("TbcKjbnBsSu").Visible = False
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("TbcKjbnBbSu").Visible = False
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcSep").Visible = False
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("TbcKjbnPsSu").Visible = False
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcPs").Visible = False
                    _isKousin = True
                    Exit Sub
                Else
                    _logger.WriteOperaLog(declareName, CStr(TblKjAnbnHrList.Rows(e.RowIndex).Cells("CmcAbHh").EditedFormattedValue), "IN01 NCJ_TBL_CELL_CMC_AB_HH EditedFormattedValue")
                End If
                ''按分方法が変更した場合、他セルの表示を切り替える
                If CStr(TblKjAnbnHrList.Rows(e.RowIndex).Cells("CmcAbHh").EditedFormattedValue).Equals(_cdTbl.Item(0).Out_cd) OrElse CStr(TblKjAnbnHrList.Rows(e.RowIndex).Cells("CmcAbHh").EditedFormattedValue).Equals("") Then
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("TbcKjbnBsSu").Visible = False
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("TbcKjbnBbSu").Visible = False
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcSep").Visible = False
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("TbcKjbnBsSu").Value = ""
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("TbcKjbnBbSu").Value = ""
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("TbcKjbnPsSu").Visible = True
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcPs").Visible = True
                Else
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("TbcKjbnPsSu").Visible = False
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcPs").Visible = False
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("TbcKjbnPsSu").Value = ""
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("TbcKjbnBsSu").Visible = True
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("TbcKjbnBbSu").Visible = True
                    TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcSep").Visible = True
                End If

                ''金額関連の値を初期化
                TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcKngk").Value = ""
                TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcKjFkGk").Value = ""
                TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcJgFkGk").Value = ""
            End If

            ''登録ボタンを活性にする
            BtnEnter.Enabled = True
            ' Reached by every handled change except the early returns, so any value change
            ' enables saving and leaves the save prompts active.
            _isKousin = True
        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' The dialog is created only for keyword text, so it is disposed only when it exists.
            If kjKmkinfo IsNot Nothing Then
                kjKmkinfo.Dispose()
            End If
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Turns Nothing into an empty string; anything else goes through CStr and is trimmed. Callers
    ''' often trim the result again.
    ''' </summary>
    Private Function ConverNullToEmpty(ByVal objectString As Object) As String
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)

            If Nothing Is objectString Then
                Return ""
            End If

            Return Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(CStr(objectString))
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function
#End Region

#Region "仕訳を画面を呼びだす"
    ''' <summary>
    ''' Offers to save, then prepares session data and opens the journal screen in new mode for
    ''' IN01. Session keys are set before CheckOnBtnKajianbunClick and ShowDialog, and InitForm runs
    ''' only if the dialog was shown.
    ''' </summary>
    Private Sub BtnSwkSksi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSwkSksi.Click
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim subForm As BA01Form

        Dim result As DialogResult
        Dim _nichijouCommonFLayer As NichijouCommonFLayer
        Dim knjkmkTbl2 As List(Of T002_knjkmk)
        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)

            TblKjAnbnHrList.EndEdit()
            TblKjAnbnHrList.BeginEdit(False)
            If _isKousin Then
                result = BRAMsgBox.Show(Me, "AZM037I")
                If result = Windows.Forms.DialogResult.Yes Then
                    If Not InsertKjAnbn() Then
                        Exit Sub
                    End If
                ElseIf result = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
            BRASession.SetAttribute("NCJ.IF_SwkTbl", _swkTbl)
            '新規のパラメータをセット
            BRASession.RemoveAttribute("NCJ.IF_NyryklockMode")
            subForm = BA01Form.CreateKessanshiwakeTanitsu(NCJConst.NCJBA01DisplayMode.Shinki, "IN01", _available税区分CodeCollection)

            '科目テーブルを作成する
            _nichijouCommonFLayer = New NichijouCommonFLayer()
            knjkmkTbl2 = New List(Of T002_knjkmk)()
            ' A fresh account list is fetched with four flags from _khnjhTbl and passed to BA01,
            ' instead of this form's own list.
            knjkmkTbl2 = _nichijouCommonFLayer.SearchKnjkmkList(_khnjhTbl.Gysh_kbn, _khnjhTbl.Fdsnchntikng_flg, _khnjhTbl.Nogykng_flg, _khnjhTbl.Szgenkaksn_flg, "IN01")
            BRASession.SetAttribute("NCJ.IF_KnjkmkTbl", knjkmkTbl2)
            '按分テーブル
            BRASession.SetAttribute("NCJ.IF_KjbnTbl", _kjbnTbl)
            ' If CheckOnBtnKajianbunClick returns False, the dialog is not shown and InitForm does
            ' not run.
            If subForm.CheckOnBtnKajianbunClick() Then
                subForm.ShowDialog()
                InitForm()
            End If
        Catch ex As BRASystemException
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region " MultiRowのMouseDownコントロールに紐づいてる編集コントロールにアクセス出来る様にする "
    ''' <summary>
    ''' 編集中のテキストボックスののコンテキストメニューは無効にする
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TblKjAnbnHrList_EditingControlShowing(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.EditingControlShowingEventArgs) Handles TblKjAnbnHrList.EditingControlShowing
        ' Gives both kinds of editor the empty context menu and attaches the key handlers. Each
        ' handler is removed before it is added, so an editor shown again keeps exactly one
        ' subscription.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim textBox As GrapeCity.Win.MultiRow.TextBoxEditingControl = TryCast(e.Control, GrapeCity.Win.MultiRow.TextBoxEditingControl)
        Dim comBox As GrapeCity.Win.MultiRow.ComboBoxEditingControl = TryCast(e.Control, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)
            If textBox IsNot Nothing Then
                textBox.ContextMenuStrip = _editingContextMenu
            End If
            If comBox IsNot Nothing Then
                comBox.ContextMenuStrip = _editingContextMenu
            End If

            If TypeOf e.Control Is GrapeCity.Win.MultiRow.TextBoxEditingControl Then
                ' キー押下時処理追加
                If textBox IsNot Nothing Then
                    RemoveHandler textBox.KeyDown, AddressOf textBoxEditingControl_KeyDown
                    AddHandler textBox.KeyDown, AddressOf textBoxEditingControl_KeyDown
                    RemoveHandler textBox.KeyPress, AddressOf textBoxEditingControl_KeyPress
                    AddHandler textBox.KeyPress, AddressOf textBoxEditingControl_KeyPress
                    RemoveHandler textBox.KeyUp, AddressOf TextBoxEditingControl_KeyUp
                    AddHandler textBox.KeyUp, AddressOf TextBoxEditingControl_KeyUp
                End If
            ElseIf TypeOf e.Control Is GrapeCity.Win.MultiRow.ComboBoxEditingControl Then
                ' キーワード入力可能なコンボボックス判定
                If Not (comBox Is Nothing) And comBox.DropDownStyle = ComboBoxStyle.DropDown Then
                    RemoveHandler comBox.MouseWheel, AddressOf comboBoxEditingControl_MouseWheel
                    AddHandler comBox.MouseWheel, AddressOf comboBoxEditingControl_MouseWheel
                    RemoveHandler comBox.DropDown, AddressOf comboBoxEditingControl_DropDown
                    AddHandler comBox.DropDown, AddressOf comboBoxEditingControl_DropDown
                    RemoveHandler comBox.KeyDown, AddressOf comboBoxEditingControl_KeyDown
                    AddHandler comBox.KeyDown, AddressOf comboBoxEditingControl_KeyDown
                    RemoveHandler comBox.KeyPress, AddressOf textBoxEditingControl_KeyPress
                    AddHandler comBox.KeyPress, AddressOf textBoxEditingControl_KeyPress
                    RemoveHandler comBox.KeyUp, AddressOf TextBoxEditingControl_KeyUp
                    AddHandler comBox.KeyUp, AddressOf TextBoxEditingControl_KeyUp
                End If
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' コンボボックスのドロップダウン時イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub comboBoxEditingControl_DropDown(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Takes the revert snapshot when a combo list opens. Cell values are saved only for the
        ' account cell, while the dirty flag is saved for any combo.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim comBoxEdt As GrapeCity.Win.MultiRow.ComboBoxEditingControl
        Dim sender2 As New NichijouCommonPLayer
        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)
            If Not getCurrentMultiRow.EditingControl Is Nothing Then
                comBoxEdt = TryCast(getCurrentMultiRow.EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
                If comBoxEdt Is Nothing Then
                    Exit Sub
                End If

                '科目コード選択中の場合、科目コードをリバートできるように（科目コードを保持）
                If "CmcKmkCd".Equals(TblKjAnbnHrList.CurrentCell.Name) Then
                    _motoKmkCd = sender2.ConverNullToEmpty(TblKjAnbnHrList.CurrentRow.Cells("CmcKmkCd").Value)
                    _motoKmkName = sender2.ConverNullToEmpty(TblKjAnbnHrList.CurrentRow.Cells("LbcKmkMei").Value)
                    _motoHjKmkCd = sender2.ConverNullToEmpty(TblKjAnbnHrList.CurrentRow.Cells("TbcHjKmkCd").Value)
                    _motoHjKmkCdKasei = TblKjAnbnHrList.CurrentRow.Cells("TbcHjKmkCd").ReadOnly
                    _motoHjKmkName = sender2.ConverNullToEmpty(TblKjAnbnHrList.CurrentRow.Cells("LbcHjKmkMei").Value)
                    _motoKngk = sender2.ConverNullToEmpty(TblKjAnbnHrList.CurrentRow.Cells("LbcKngk").Value)
                    _motoKjFkGk = sender2.ConverNullToEmpty(TblKjAnbnHrList.CurrentRow.Cells("LbcKjFkGk").Value)
                    _motoJgFkGk = sender2.ConverNullToEmpty(TblKjAnbnHrList.CurrentRow.Cells("LbcJgFkGk").Value)
                End If

                _motoKoshinFlg = _isKousin
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' マウスホイール無効制御
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub comboBoxEditingControl_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' While the list is closed, the wheel commits the edit and returns focus to the grid. The
        ' flag set here makes the next combo KeyDown skip restarting the editor.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim comBoxEdt As GrapeCity.Win.MultiRow.ComboBoxEditingControl

        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)
            comBoxEdt = TryCast(getCurrentMultiRow.EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
            If comBoxEdt Is Nothing Then
                Exit Sub
            End If

            If Not comBoxEdt.DroppedDown Then
                TblKjAnbnHrList.EndEdit()
                Me.TblKjAnbnHrList.Focus()
            End If

            _scrolling = True
        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' コンボボックスキーダウン時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub comboBoxEditingControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Up or Down opens a closed list and, with nothing selected, selects index 1, the first
        ' entry after index 0. F4 is swallowed. Any other key runs IsCanInput, whose result the
        ' KeyPress and KeyUp handlers act on.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim currentCell As GrapeCity.Win.MultiRow.Cell = Nothing
        Dim beStr As String = Nothing
        Dim cursorSt As Integer = 0
        Dim comBoxEdt As GrapeCity.Win.MultiRow.ComboBoxEditingControl

        ' Reset before the try block, so an exception or early exit leaves "0", which neither
        ' KeyPress nor KeyUp acts on.
        _checkResult = "0"
        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)
            If Not _scrolling Then
                TblKjAnbnHrList.BeginEdit(True)
            End If
            _scrolling = False

            currentCell = getCurrentCell()
            '編集中のコントロールを取得し、判定
            If Not getCurrentMultiRow.EditingControl Is Nothing Then

                comBoxEdt = TryCast(getCurrentMultiRow.EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
                If comBoxEdt Is Nothing Then
                    Exit Sub
                End If

                If e.KeyData = Keys.Down OrElse e.KeyData = Keys.Up Then
                    'ドロップダウンを開く
                    If Not comBoxEdt.DroppedDown Then
                        comBoxEdt.DroppedDown = True
                        e.Handled = True
                        If comBoxEdt.SelectedIndex = -1 Then
                            comBoxEdt.SelectedIndex = 1
                        End If
                    End If
                ElseIf e.KeyData = Keys.F4 Then
                    'F4キー中断
                    e.Handled = True
                Else
                    _selectedStr = comBoxEdt.SelectedText
                    _checkResult = NichijouCommon.IsCanInput(currentCell.Name, NichijouCommon.GetCellEditedText(CType(currentCell, GrapeCity.Win.MultiRow.ComboBoxCell)), getChkArrKey, False, _selectedStr, comBoxEdt.SelectionStart, e)
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' テキストボックスキーダウン時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub textBoxEditingControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Same check as the combo version, run for text editors with the text box's text,
        ' selection and caret position.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim currentCell As GrapeCity.Win.MultiRow.Cell = Nothing
        Dim beStr As String = Nothing
        Dim cursorSt As Integer = 0
        Dim textBoxEdt As GrapeCity.Win.MultiRow.TextBoxEditingControl

        _checkResult = "0"
        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)

            currentCell = getCurrentCell()
            '編集中のテキストボックスを取得し、判定
            If Not getCurrentMultiRow.EditingControl Is Nothing Then
                textBoxEdt = TryCast(getCurrentMultiRow.EditingControl, GrapeCity.Win.MultiRow.TextBoxEditingControl)
                If textBoxEdt Is Nothing Then
                    Exit Sub
                End If
                _selectedStr = textBoxEdt.SelectedText
                _checkResult = NichijouCommon.IsCanInput(currentCell.Name, NichijouCommon.GetCellEditedText(CType(currentCell, GrapeCity.Win.MultiRow.TextBoxCell)), getChkArrKey, False, _selectedStr, textBoxEdt.SelectionStart, e)
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' テキストボックスキープレス時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub textBoxEditingControl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' The percentage cell accepts only digits, Backspace and "." (so "-" or a letter is
        ' dropped); repeated dots are left to the TryParse check in the change handler. Other
        ' cells drop the key when the KeyDown result was "1" or "9".
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)

            Dim currentCell As GrapeCity.Win.MultiRow.Cell = Nothing
            currentCell = getCurrentCell()
            If currentCell.Name = "TbcKjbnPsSu" Then
                If Char.IsDigit(e.KeyChar) OrElse e.KeyChar = ChrW(Keys.Back) OrElse e.KeyChar = "."c Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            Else
                If String.Equals(_checkResult, "1") OrElse String.Equals(_checkResult, "9") Then
                    e.Handled = True
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' テキストボックスキーアップ時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TextBoxEditingControl_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Results "8" and "9" send Enter, which the custom key binding turns into a move to the
        ' next cell, then restart editing and set the result to "1". With "9" the character is
        ' also dropped.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)

            If String.Equals(_checkResult, "8") OrElse
                String.Equals(_checkResult, "9") Then
                SendKeys.Send("{Enter}")
                TblKjAnbnHrList.BeginEdit(False)
                _checkResult = "1"
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 現在のマルチロウコントロールを返す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getCurrentMultiRow() As GrapeCity.Win.MultiRow.GcMultiRow
        ' Always returns the one grid on this form. The editing handlers call this method instead
        ' of naming the grid.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)
        Try
            'MultiRowコントロール
            Return TblKjAnbnHrList
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' 現在のセルを返す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getCurrentCell() As GrapeCity.Win.MultiRow.Cell
        ' The current cell may be Nothing, which the key handlers do not check before reading
        ' Name.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)
        Try
            Return CType(Me.getCurrentMultiRow.CurrentCell, GrapeCity.Win.MultiRow.Cell)
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' チェックするModuleの値を返す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getChkArrKey() As String
        ' Screen id passed to IsCanInput, so the check uses this screen's rules.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)
        Try
            getChkArrKey = "IN01"
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

#End Region

#Region "右クリックの行編集制御設定を行っている"
    '右クリックで呼び出されたとき 行編集コンテキストメニューの制御を行っている。
    Private Sub IN01Form_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown
        ' Builds the right-click menu with row-edit entries. Entries 0 to 3 depend on there being
        ' more than one row, entry 2 is then set from _canPaste, and entry 4 follows the 999-row
        ' limit.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim rowStatus(5) As Boolean

        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)

            If Me.TblKjAnbnHrList.RowCount - 1 = 0 Then
                rowStatus(0) = False
                rowStatus(1) = False
                rowStatus(2) = False
                rowStatus(3) = False
                rowStatus(4) = True
            Else
                rowStatus(0) = True
                rowStatus(1) = True
                rowStatus(2) = True
                rowStatus(3) = True
                rowStatus(4) = True
            End If
            If Me.TblKjAnbnHrList.RowCount >= 999 Then
                rowStatus(4) = False
            Else
                rowStatus(4) = True
            End If

            If Not _canPaste Then
                rowStatus(2) = False
            Else
                rowStatus(2) = True
            End If

            RowEdit.RowEditEnabledList() = rowStatus
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, RowEdit.RowEditOptionsList, RowEdit.RowEditEnabledList, True)

        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    'TblKjAnbnHrListの上で発生するMouseDown     
    Private Sub TblKjAnbnHrList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TblKjAnbnHrList.MouseDown
        ' Reuses the form's MouseDown logic with Nothing arguments, which are not read, so a click
        ' on the grid builds the same menu.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)
            IN01Form_MouseDown(Nothing, Nothing)

        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region "新規行を作成するときの色づけを行っている処理1"
    '新規行を作成するときの色づけを行っている処理
    Private Sub TblKjAnbnHrList_RowsAdded(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.RowsAddedEventArgs) Handles TblKjAnbnHrList.RowsAdded
        ' Only rows the user adds (while _isLoad is off) get combos, hidden cells and a row
        ' number. LbcNo is set to the new row count; for example, adding to 4 rows numbers the new
        ' one 5.
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)
            If _isLoad Then
                Exit Sub
            End If

            Me.CreateNewRow(TblKjAnbnHrList.Rows(e.RowIndex))
            '台帳No再設定
            TblKjAnbnHrList.Rows(e.RowIndex).Cells("LbcNo").Value = TblKjAnbnHrList.RowCount
        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the session key NCJ.IF_RowAdded to False first. Adding is refused at 999 rows, or when
    ''' the current row fails CheckOneLine, so the user cannot move on from an invalid row; the key
    ''' becomes True only after that row passes.
    ''' </summary>
    Private Sub TblKjAnbnHrList_RowsAdding(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.RowsAddingEventArgs) Handles TblKjAnbnHrList.RowsAdding
        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)
            BRASession.SetAttribute("NCJ.IF_RowAdded", False)
            ''リセット用初期状態のときは行追加を行う必要がない
            If _isLoad Then
                Exit Sub
            End If
            ''  999行越えてるときは行挿入をキャンセル
            If TblKjAnbnHrList.RowCount >= 999 Then
                ' Adding is refused once the grid holds 999 rows. The row-edit menus
                ' already disable entry 4 from 999 rows.
                e.Cancel = True
            Else
                Dim current As GrapeCity.Win.MultiRow.Row = TblKjAnbnHrList.CurrentRow
                ''      行識別性チェックを通れば初期化系を行い
                ''      通らなければ追加行をキャンセル
                If Not CheckOneLine(TblKjAnbnHrList.CurrentRow, TblKjAnbnHrList.CurrentRow.Index) Then
                    e.Cancel = True
                Else
                    BRASession.SetAttribute("NCJ.IF_RowAdded", True)
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(declareName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region "右クリックの行編集制御設定を行っている"
    '右クリックで呼び出されたとき 行編集コンテキストメニューの制御を行っている。
    Private Sub TblKjAnbnHrList_CellMouseDown(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellMouseEventArgs) _
    Handles TblKjAnbnHrList.CellMouseDown
        ' A right-click on a selectable row moves the current cell there first, so later row
        ' actions apply to the clicked row. A click on the row header goes to cell index 3. Any
        ' other button starts editing.
        If e.Button = MouseButtons.Right Then
            If e.Scope = CellScope.Row AndAlso TblKjAnbnHrList.Rows(e.SectionIndex).Selectable Then
                If TblKjAnbnHrList.Template.Row.Cells(e.CellIndex).GetType() Is GetType(RowHeaderCell) Then
                    TblKjAnbnHrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(e.Scope, e.RowIndex, 3)
                Else
                    TblKjAnbnHrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(e.Scope, e.RowIndex, e.CellIndex)
                End If
            End If
        Else
            TblKjAnbnHrList.BeginEdit(True)
        End If
    End Sub
#End Region

#Region "TblKjAnbnHrList_GotFocus"
    Private Sub TblKjAnbnHrList_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TblKjAnbnHrList.GotFocus
        ' Editing starts whenever the grid gets focus, so typing goes straight into the current
        ' cell.
        TblKjAnbnHrList.BeginEdit(True)
    End Sub
#End Region

#Region "TblKjAnbnHrList_Scroll"
    Private Sub TblKjAnbnHrList_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles TblKjAnbnHrList.Scroll

        Dim declareName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        _logger.WriteInfoLog(declareName, "METHOD_START", Nothing, Nothing)
        ' Any edit is committed when the grid scrolls.
        Me.TblKjAnbnHrList.EndEdit()
        _logger.WriteInfoLog(declareName, "METHOD_END", Nothing, Nothing)
    End Sub
#End Region

End Class

End Namespace
