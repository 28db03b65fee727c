' Handles editing in the TblSwkjrList grid: keyword lookup of account codes, row operations raised
' by RowEdit (delete, insert, copy, paste, clear), and tracking of which rows have changed. When
' either account code cell gets a kana or alphabetic entry, KeyWordKmkDialogForm opens over
' _knjkmkTbl and the chosen code, name and sub-account are written back into the row. Row
' operations keep the LbcNo display numbers and each row tag's Swkjr_no and Swkjr_sub_no in step
' with the row order. All three handlers share the row tags' IsChanged and IsNewLine flags,
' _isKsonRowDeleted, _kousinFlg and BtnEnter. They finish by enabling BtnEnter when any row is
' changed or an existing row has been deleted.
Imports System.Reflection
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports System.Text.RegularExpressions
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player
Partial Public Class IK01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

#Region "内部変数宣言"

#End Region

    ''' <summary>
    ''' Runs when a grid cell's value changes, but only does work for the two account code cells.
    ''' Both blocks do the same thing for their own side of the row and always act on
    ''' SelectedRows(0), not on e.RowIndex.
    ''' </summary>
    Private Sub TblSwkjrList_CellValueChanged(sender As System.Object, e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblSwkjrList.CellValueChanged

        Dim methodName As String = MethodBase.GetCurrentMethod.Name
        Dim dialogKwd As KeyWordKmkDialogForm = Nothing
        Dim value As String
        Dim r1, r2 As Regex
        ' r1 accepts any text whose first character is in the halfwidth katakana block U+FF61 to
        ' U+FF9F. r2 accepts text made only of ASCII letters and digits, and the IsNumeric test
        ' below removes pure numbers from it. So "ab12" opens the dialog, "123" is taken as a
        ' code, and an empty string matches neither pattern.
        r1 = New Regex("^[\uFF61-\uFF9F].*")
        r2 = New Regex("^[A-Za-z0-9]+$")

        Try
            Me._logger.WriteInfoLog(methodName, "METHOD_START")

            ' With no selected row there is nothing to read, because each lookup below indexes
            ' SelectedRows(0).
            If Me.TblSwkjrList.SelectedRows.Count < 1 Then
                Return
            End If

            '勘定科目コードのキーワードサーチ時の処理
            If e.CellName = "CmcKrktKmkCd" Then

                'セルの値を取得
                value = NXStringUtil.Trim(ConverNullToEmpty(CType(Me.TblSwkjrList.SelectedRows(0), Section).Cells("CmcKrktKmkCd").EditedFormattedValue))

                'キーワードサーチ（文字列）判断
                If r1.IsMatch(value) OrElse (r2.IsMatch(value) AndAlso Not IsNumeric(value)) Then

                    'キーワード用ダイアログのインスタンス化
                    dialogKwd = New KeyWordKmkDialogForm

                    '検索キーワードの設定
                    dialogKwd.InputValue = value

                    ' The dialog receives the trimmed cell text and the form's cached account
                    ' table. Its SelectedKnjKmkInfo stays Nothing unless the user picks an entry.
                    dialogKwd.KnjKmkList = Me._knjkmkTbl

                    'キーワード一覧の呼び出し
                    dialogKwd.ShowDialog()

                    '値を返して来た場合
                    If dialogKwd.SelectedKnjKmkInfo IsNot Nothing Then

                        '選択されたデータをセットする
                        TblSwkjrList.EndEdit()

                        '勘定科目コード設定済フラグ
                        Me._keyWordSeted = True

                        ' EndEdit above takes the cell out of edit mode before these four Value
                        ' assignments replace the typed keyword. _keyWordSeted is cleared again by
                        ' the edited-value handler below.
                        CType(Me.TblSwkjrList.SelectedRows(0), Section).Cells("CmcKrktKmkCd").Value = dialogKwd.SelectedKnjKmkInfo.KnjKmkCd     '勘定科目コード
                        CType(Me.TblSwkjrList.SelectedRows(0), Section).Cells("LbcKrktKmkMei").Value = dialogKwd.SelectedKnjKmkInfo.KnjKmkMei     '勘定科目名
                        CType(Me.TblSwkjrList.SelectedRows(0), Section).Cells("TbcKrktHjKmkCd").Value = dialogKwd.SelectedKnjKmkInfo.HjkmkCd      '補助
                        CType(Me.TblSwkjrList.SelectedRows(0), Section).Cells("LbcKrktHjKmkMei").Value = dialogKwd.SelectedKnjKmkInfo.HjkmkMei     '補助科目名
                        ' Calls the same per-cell follow-up that the edited-value handler
                        ' dispatches to for this cell, so a code picked from the dialog is treated
                        ' like a typed one. BeginEdit(False) then returns the cell to edit mode.
                        CmcKrktCd_CellEditedFormattedValueChanged(CType(Me.TblSwkjrList.SelectedRows(0), Section).Index)
                        '2014/02/19 新規（和暦）　START
                        Me.TblSwkjrList.BeginEdit(False)
                        '2014/02/19 新規（和暦）　終了
                    Else
                        '科目が選ばれない場合は、コードをクリアする
                        TblSwkjrList.EndEdit()
                        ' When nothing is picked, the keyword text is replaced with an empty code
                        ' and _keyWordKmkFlg is raised. The Return skips the other cell's block,
                        ' while Finally still disposes the dialog and logs.
                        CType(Me.TblSwkjrList.SelectedRows(0), Section).Cells("CmcKrktKmkCd").Value = ""     '勘定科目コード
                        _keyWordKmkFlg = True
                        Return
                    End If
                End If

            End If


            '勘定科目コードのキーワードサーチ時の処理
            If e.CellName = "CmcKsktKmkCd" Then

                'セルの値を取得
                value = NXStringUtil.Trim(ConverNullToEmpty(CType(Me.TblSwkjrList.SelectedRows(0), Section).Cells("CmcKsktKmkCd").EditedFormattedValue))

                'キーワードサーチ（文字列）判断
                If r1.IsMatch(value) OrElse (r2.IsMatch(value) AndAlso Not IsNumeric(value)) Then

                    'キーワード用ダイアログのインスタンス化
                    dialogKwd = New KeyWordKmkDialogForm

                    '検索キーワードの設定
                    dialogKwd.InputValue = value

                    ' Same dialog setup as the block above, for the CmcKsktKmkCd side of the row.
                    dialogKwd.KnjKmkList = Me._knjkmkTbl

                    'キーワード一覧の呼び出し
                    dialogKwd.ShowDialog()

                    '値を返して来た場合
                    If dialogKwd.SelectedKnjKmkInfo IsNot Nothing Then

                        '選択されたデータをセットする
                        TblSwkjrList.EndEdit()

                        '勘定科目コード設定済フラグ
                        Me._keyWordSeted = True

                        ' Fills the four Kskt cells, mirroring the Krkt assignments above.
                        CType(Me.TblSwkjrList.SelectedRows(0), Section).Cells("CmcKsktKmkCd").Value = dialogKwd.SelectedKnjKmkInfo.KnjKmkCd     '勘定科目コード
                        CType(Me.TblSwkjrList.SelectedRows(0), Section).Cells("LbcKsktKmkMei").Value = dialogKwd.SelectedKnjKmkInfo.KnjKmkMei     '勘定科目名
                        CType(Me.TblSwkjrList.SelectedRows(0), Section).Cells("TbcKsktHjKmkCd").Value = dialogKwd.SelectedKnjKmkInfo.HjkmkCd      '補助
                        CType(Me.TblSwkjrList.SelectedRows(0), Section).Cells("LbcKsktHjKmkMei").Value = dialogKwd.SelectedKnjKmkInfo.HjkmkMei     '補助科目名
                        ' Runs the Kskt counterpart of the follow-up, using the selected row's
                        ' index.
                        CmcKsktCd_CellEditedFormattedValueChanged(CType(Me.TblSwkjrList.SelectedRows(0), Section).Index)
                        '2014/02/19 新規（和暦）　START
                        Me.TblSwkjrList.BeginEdit(False)
                        '2014/02/19 新規（和暦）　終了
                    Else
                        '科目が選ばれない場合は、コードをクリアする
                        TblSwkjrList.EndEdit()
                        ' Cancelled lookup on the Kskt side: the code is cleared and the handler
                        ' ends, as on the Krkt side.
                        CType(Me.TblSwkjrList.SelectedRows(0), Section).Cells("CmcKsktKmkCd").Value = ""     '勘定科目コード
                        _keyWordKmkFlg = True
                        Return
                    End If
                End If

            End If
        Catch ex As Exception
            ' Exceptions are logged under ZZM499E and handed to BRAExceptionHandler, so they do
            ' not escape the grid event.
            Me._logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' dialogKwd is non-null only if a lookup opened the dialog. Finally also runs on the
            ' Return paths, so an opened dialog is disposed on every exit.
            If dialogKwd IsNot Nothing Then dialogKwd.Dispose()
            Me._logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' Applies a RowEdit menu option named by editRowOption, then renumbers rows, sets up inserted
    ''' or cleared rows, and recomputes the save state. _isLoad stays True throughout, and it is
    ''' reset after End Try, so a caught exception still clears it.
    ''' </summary>
    Private Sub RowEdit_EditRow(ByVal editRowOption As String) Handles RowEdit.EditRow

        Dim methodName As String = MethodBase.GetCurrentMethod.Name

        Try
            Me._logger.WriteInfoLog(methodName, "METHOD_START")

            'ローディングフラグをtrueにする
            _isLoad = True

            '-----------------------------------------------------------
            If (editRowOption = "行削除") Then

                ' Deletion goes ahead only when the ZZM001W confirmation returns Yes.
                If (BRAMsgBox.Show(Nothing, "ZZM001W") = System.Windows.Forms.DialogResult.Yes) Then

                    'セルの編集を確定
                    Me.TblSwkjrList.EndEdit()

                    '2010.10.06 新規追加（ただし書き表示対応）start
                    Dim curRow As Integer = DirectCast(Me.TblSwkjrList.CurrentRow, Section).Index

                    ' Deleting a new row enables BtnEnter only if some other row is changed or an
                    ' existing row was deleted earlier.
                    If DirectCast(DirectCast(Me.TblSwkjrList.CurrentRow, Section).Tag, MultiRowTagInfoSwkjr).IsNewLine Then
                        For i As Integer = 0 To Me.TblSwkjrList.RowCount - 1
                            If i <> curRow Then
                                ' Rows whose Tag is Nothing are skipped by the empty branch.
                                If DirectCast(Me.TblSwkjrList.Rows(i), Section).Tag Is Nothing Then
                                ElseIf DirectCast(DirectCast(Me.TblSwkjrList.Rows(i).Tag, MultiRowTagInfoSwkjr), MultiRowTagInfoSwkjr).IsChanged OrElse Me._isKsonRowDeleted = True Then
                                    BtnEnter.Enabled = True
                                    _kousinFlg = True
                                    ' The GoTo leaves the loop with BtnEnter enabled. Every
                                    ' iteration that does not jump resets it to disabled, so after
                                    ' a full pass it stays disabled. For example, deleting new row
                                    ' 2 while row 0 is changed jumps at i = 0 with the button
                                    ' enabled.
                                    GoTo DELETE_EXECUTE
                                End If
                            End If
                            BtnEnter.Enabled = False
                            _kousinFlg = False
                        Next
                    Else
                        ' Deleting an existing row always makes saving possible. Setting
                        ' _isKsonRowDeleted keeps every later recomputation in this file enabled
                        ' even when no row is IsChanged.
                        BtnEnter.Enabled = True
                        _kousinFlg = True

                        'Verup20130422 前回の行が新規追加行で無理も行削除を行った時、ボタンを用tいかの変更
                        Me._isKsonRowDeleted = True
                        'end
                    End If
DELETE_EXECUTE:
                    '2010.10.06 新規追加（ただし書き表示対応）end


                    If GrapeCity.Win.MultiRow.EditingActions.DeleteSelectedRows.CanExecute(Me.TblSwkjrList) Then
                        ' The grid's own DeleteSelectedRows action removes the rows, but only when
                        ' it reports it can run.
                        GrapeCity.Win.MultiRow.EditingActions.DeleteSelectedRows.Execute(Me.TblSwkjrList)
                    End If
                Else

                    'ローディングフラグをfalseにする
                    _isLoad = False
                    ' This Return is inside Try, so it would skip the _isLoad reset after End Try.
                    ' That is why the flag is cleared here.
                    Return
                End If
            Else
                ' Every option other than delete is carried out by BRACommonPlayer.EditMultiRow;
                ' the blocks below only adjust the grid afterwards.
                BRACommonPlayer.EditMultiRow(Me.TblSwkjrList, editRowOption)
            End If

            ' The grid is never left empty. If deleting removed the last row, a single row is
            ' created and set up through AddNewLine.
            If Me.TblSwkjrList.Rows.Count = 0 Then
                Me.TblSwkjrList.RowCount = 1
                Dim firstRow As Row = Me.TblSwkjrList.Rows(0)
                AddNewLine(firstRow)
            End If

            ' idx holds the latest display number, and the Swkjr_no loop further down carries it
            ' on.
            Dim idx As Integer = 1
            ' 行挿入・行削除時、採番をし直す
            If (editRowOption = "行挿入" OrElse editRowOption = "行削除") Then
                For rowIndex As Integer = 0 To Me.TblSwkjrList.RowCount - 1
                    Dim rws As Row
                    rws = Me.TblSwkjrList.Rows(rowIndex)

                    ' Rows without a tag get a fresh MultiRowTagInfoSwkjr, so the DirectCasts of
                    ' Tag below always find an object.
                    If DirectCast(Me.TblSwkjrList.Rows(rowIndex), Section).Tag Is Nothing Then
                        DirectCast(Me.TblSwkjrList.Rows(rowIndex), Section).Tag = New MultiRowTagInfoSwkjr
                    End If

                    Dim dt As T003_swkjr
                    Dim datPre As T003_swkjr
                    dt = DirectCast(DirectCast(Me.TblSwkjrList.Rows(rowIndex).Tag, MultiRowTagInfoSwkjr), MultiRowTagInfoSwkjr).Swkjr

                    '先頭行の場合
                    If rowIndex = 0 Then
                        datPre = DirectCast(DirectCast(Me.TblSwkjrList.Rows(rowIndex).Tag, MultiRowTagInfoSwkjr), MultiRowTagInfoSwkjr).Swkjr
                        rws.Cells("LbcNo").Value = idx
                    Else
                        datPre = DirectCast(DirectCast(Me.TblSwkjrList.Rows(rowIndex - 1).Tag, MultiRowTagInfoSwkjr), MultiRowTagInfoSwkjr).Swkjr
                        If dt IsNot Nothing AndAlso datPre IsNot Nothing Then
                            Dim noPre As Integer = dt.Swkjr_no
                            ' Rows are grouped by their old Swkjr_no, which has not been rewritten
                            ' yet. A row with the same number as the row above keeps its LbcNo and
                            ' does not advance idx. For old numbers 3, 3, 5, 7, LbcNo becomes 1,
                            ' unchanged, 2, 3.
                            If noPre.Equals(datPre.Swkjr_no) Then
                                Continue For
                            End If
                        End If
                        idx = idx + 1
                        rws.Cells("LbcNo").Value = idx
                    End If
                Next
            End If


            ' After a delete, rebuilds Swkjr_sub_no inside each run of rows that share a Swkjr_no.
            ' subNo counts the pairs already seen in the current run.
            Dim subNo As Integer = 0
            If (editRowOption = "行削除") Then
                For rowIndex As Integer = 0 To Me.TblSwkjrList.RowCount - 1
                    Dim rws As Row
                    rws = Me.TblSwkjrList.Rows(rowIndex)
                    Dim dt As T003_swkjr
                    Dim datPre As T003_swkjr

                    dt = DirectCast(DirectCast(Me.TblSwkjrList.Rows(rowIndex).Tag, MultiRowTagInfoSwkjr), MultiRowTagInfoSwkjr).Swkjr

                    '先頭行の場合
                    If rowIndex = 0 Then
                        datPre = DirectCast(DirectCast(Me.TblSwkjrList.Rows(rowIndex).Tag, MultiRowTagInfoSwkjr), MultiRowTagInfoSwkjr).Swkjr

                    Else
                        datPre = DirectCast(DirectCast(Me.TblSwkjrList.Rows(rowIndex - 1).Tag, MultiRowTagInfoSwkjr), MultiRowTagInfoSwkjr).Swkjr

                        If dt IsNot Nothing AndAlso datPre IsNot Nothing Then
                            Dim noPre As Integer = dt.Swkjr_no
                            If noPre.Equals(datPre.Swkjr_no) Then
                                '同枝番号の場合
                                subNo = subNo + 1
                                ' For a run of three rows with the same number, the pairs give sub
                                ' numbers 1 and 2, then 2 and 3, so the run ends up as 1, 2, 3.
                                datPre.Swkjr_sub_no = subNo

                                dt.Swkjr_sub_no = subNo + 1

                            Else

                                ' subNo = 0 means the previous row had no partner with its number.
                                ' If its Fkg_kbn is 2, it is reset to sub number 1 and Fkg_kbn 1,
                                ' its LbcFkgKbn cell is cleared, and the row is flagged as
                                ' changed.
                                If subNo = 0 Then
                                    If datPre.Fkg_kbn = 2 Then
                                        datPre.Swkjr_sub_no = subNo + 1
                                        datPre.Fkg_kbn = 1
                                        Me.TblSwkjrList.Rows(rowIndex - 1).Cells("LbcFkgKbn").Value = String.Empty
                                        DirectCast(Me.TblSwkjrList.Rows(rowIndex - 1).Tag, MultiRowTagInfoSwkjr).IsChanged = True
                                    End If
                                End If

                                subNo = 0
                            End If
                        End If
                    End If
                Next

            End If

            If (editRowOption = "行挿入") Then
                Dim insertedRow As Row
                ' After EditMultiRow inserts, the new row is taken to be the one just above the
                ' current row. It is set up with AddNewLine and counted as changed.
                insertedRow = Me.TblSwkjrList.Rows(Me.TblSwkjrList.CurrentRow.Index - 1)
                AddNewLine(insertedRow)
                DirectCast(insertedRow.Tag, MultiRowTagInfoSwkjr).IsChanged = True
            End If


            '行枝番を設定する
            For rowIndex As Integer = 0 To Me.TblSwkjrList.Rows.Count - 1
                Dim rws As Row
                rws = Me.TblSwkjrList.Rows(rowIndex)
                ' Copies LbcNo into each tag's Swkjr_no, and a row with an empty LbcNo inherits
                ' the last number seen. LbcNo values 1, empty, 2 give Swkjr_no values 1, 1, 2.
                If DirectCast(rws, Section).Cells("LbcNo").Value Is Nothing OrElse DirectCast(rws, Section).Cells("LbcNo").Value.ToString.Equals("") Then
                    DirectCast(DirectCast(rws.Tag, MultiRowTagInfoSwkjr), MultiRowTagInfoSwkjr).Swkjr.Swkjr_no = idx
                Else
                    DirectCast(DirectCast(rws.Tag, MultiRowTagInfoSwkjr), MultiRowTagInfoSwkjr).Swkjr.Swkjr_no = CType(DirectCast(rws, Section).Cells("LbcNo").Value, Integer)
                    idx = DirectCast(DirectCast(rws.Tag, MultiRowTagInfoSwkjr), MultiRowTagInfoSwkjr).Swkjr.Swkjr_no
                End If
            Next

            '-----------------------------------------------------------
            ' 更新ボタンを有効かする
            If Not editRowOption = "行コピー" Then
                ' Every option except copy enables saving here. The recomputation at the end can
                ' still turn it off again.
                _kousinFlg = True
                BtnEnter.Enabled = True

            End If

            '20191105新規取引日　START
            '行のコピー
            If (editRowOption = "行コピー") Then

                ' Copy stores every cell value and its ReadOnly state of the selected row, by
                ' column index, and allows a later paste.
                _copyRowClipboard = New List(Of Object)
                _copyRowReadOnly = New List(Of Boolean)

                For columnIndex As Integer = 0 To Me.TblSwkjrList.SelectedRows(0).Cells.Count - 1
                    _copyRowClipboard.Add(Me.TblSwkjrList.SelectedRows(0).Cells(columnIndex).Value)
                    _copyRowReadOnly.Add(Me.TblSwkjrList.SelectedRows(0).Cells(columnIndex).ReadOnly)
                Next
                ' 貼り付け許可
                _canRowPaste = True
            End If

            '20191105新規取引日　END

            If (editRowOption = "行貼り付け") Then
                ' Paste writes back columns 2 through Count - 2, so the first two cells and the
                ' last cell keep their own values. It relies on an earlier copy having filled both
                ' lists with the same column layout.
                For columnIndex As Integer = 2 To Me.TblSwkjrList.SelectedRows(0).Cells.Count - 2
                    Me.TblSwkjrList.SelectedRows(0).Cells(columnIndex).Value = _copyRowClipboard.Item(columnIndex)
                    Me.TblSwkjrList.SelectedRows(0).Cells(columnIndex).ReadOnly = _copyRowReadOnly.Item(columnIndex)
                Next
                'フラグ全てTRUEへ変更(編集が発生した時のフラグ更新は別にActionを指定する必要がある)
                DirectCast(Me.TblSwkjrList.SelectedRows(0).Tag, MultiRowTagInfoSwkjr).IsChanged = True
                ' After pasting, the current cell moves to TbcTkyMei on the current row.
                Me.TblSwkjrList.CurrentCellPosition = New CellPosition(DirectCast(Me.TblSwkjrList.CurrentRow, Section).Index, "TbcTkyMei")
            End If


            If (editRowOption = "行クリア") Then

                ' Clear empties every cell from column 2 on.
                For columnIndex As Integer = 2 To Me.TblSwkjrList.SelectedRows(0).Cells.Count - 1
                    Dim targetCell As Cell
                    Dim cmb As ComboBoxCell

                    targetCell = CType(Me.TblSwkjrList.SelectedRows(0), Section).Cells(columnIndex)

                    cmb = TryCast(targetCell, ComboBoxCell)
                    If Not cmb Is Nothing AndAlso cmb.DropDownStyle = MultiRowComboBoxStyle.DropDownList Then
                        ' Combo cells in DropDownList style are reset to their first item instead
                        ' of receiving an empty string.
                        cmb.SelectComboItem(0)
                    Else
                        targetCell.Value = ""
                    End If
                Next
                'フラグ全てTRUEへ変更(編集が発生した時のフラグ更新は別にActionを指定する必要がある)

                DirectCast(Me.TblSwkjrList.SelectedRows(0), Section).Cells("CmcKrktZKbn").ReadOnly = True
                ' Together with the lines around it, this locks the ZKbn and sub-account code
                ' cells on both sides after a clear.
                DirectCast(Me.TblSwkjrList.SelectedRows(0), Section).Cells("CmcKsktZKbn").ReadOnly = True
                DirectCast(Me.TblSwkjrList.SelectedRows(0), Section).Cells("TbcKrktHjKmkCd").ReadOnly = True
                DirectCast(Me.TblSwkjrList.SelectedRows(0), Section).Cells("TbcKsktHjKmkCd").ReadOnly = True

                ' A cleared new row that is the last row is not counted as a change. Any other
                ' cleared row is.
                If DirectCast(DirectCast(Me.TblSwkjrList.SelectedRows(0), Section).Tag, MultiRowTagInfoSwkjr).IsNewLine Then
                    If Me.TblSwkjrList.RowCount - 1 = DirectCast(Me.TblSwkjrList.SelectedRows(0), Section).Index Then
                        DirectCast(DirectCast(Me.TblSwkjrList.SelectedRows(0), Section).Tag, MultiRowTagInfoSwkjr).IsChanged = False

                    Else
                        DirectCast(DirectCast(Me.TblSwkjrList.SelectedRows(0), Section).Tag, MultiRowTagInfoSwkjr).IsChanged = True

                    End If
                Else
                    DirectCast(DirectCast(Me.TblSwkjrList.SelectedRows(0), Section).Tag, MultiRowTagInfoSwkjr).IsChanged = True

                End If
            End If


            ' A trailing new row whose two account codes, TbcKwdMei and TbcTkyMei are all empty is
            ' not counted as a change.
            If "".Equals(ConverNullToEmpty(Me.TblSwkjrList.Rows(Me.TblSwkjrList.RowCount - 1).Cells("CmcKsktKmkCd").EditedFormattedValue)) _
            AndAlso "".Equals(ConverNullToEmpty(Me.TblSwkjrList.Rows(Me.TblSwkjrList.RowCount - 1).Cells("CmcKrktKmkCd").EditedFormattedValue)) _
            AndAlso "".Equals(ConverNullToEmpty(Me.TblSwkjrList.Rows(Me.TblSwkjrList.RowCount - 1).Cells("TbcKwdMei").EditedFormattedValue)) _
            AndAlso "".Equals(ConverNullToEmpty(Me.TblSwkjrList.Rows(Me.TblSwkjrList.RowCount - 1).Cells("TbcTkyMei").EditedFormattedValue)) _
            AndAlso DirectCast(Me.TblSwkjrList.Rows(Me.TblSwkjrList.RowCount - 1).Tag, MultiRowTagInfoSwkjr).IsChanged _
            AndAlso DirectCast(Me.TblSwkjrList.Rows(Me.TblSwkjrList.RowCount - 1).Tag, MultiRowTagInfoSwkjr).IsNewLine Then
                DirectCast(Me.TblSwkjrList.Rows(Me.TblSwkjrList.RowCount - 1).Tag, MultiRowTagInfoSwkjr).IsChanged = False

            End If

            ' Recomputes the save state. The first changed row, or an earlier deletion of an
            ' existing row, enables BtnEnter and stops the loop. If neither applies, every pass
            ' leaves it disabled.
            For rowIndex As Integer = 0 To Me.TblSwkjrList.RowCount - 1
                If DirectCast(Me.TblSwkjrList.Rows(rowIndex).Tag, MultiRowTagInfoSwkjr).IsChanged OrElse _isKsonRowDeleted = True Then
                    BtnEnter.Enabled = True

                    _kousinFlg = True
                    Exit For
                Else
                    '------------------------------------------------------------------
                    BtnEnter.Enabled = False
                    _kousinFlg = False
                    '------------------------------------------------------------------
                End If

            Next

        Catch ex As Exception
            Me._logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

        'ローディングフラグをfalseにする
        _isLoad = False
    End Sub

    ''' <summary>
    ''' 【処理概要】
    '''  チェンジされた項目を変更対象として保持します。
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub TblSwkjrList_CellEditedFormattedValueChanged(sender As Object, e As GrapeCity.Win.MultiRow.CellEditedFormattedValueChangedEventArgs) Handles TblSwkjrList.CellEditedFormattedValueChanged

        Dim methodName As String = MethodBase.GetCurrentMethod.Name

        Try
            Me._logger.WriteInfoLog(methodName, "METHOD_START")
            'キーワードサーチフラグFALSE
            Me._keyWordSeted = False

            ' One change after a combo mouse selection is ignored. The flag is consumed here, and
            ' the row is not marked changed.
            If _comboMouseSelected = True Then
                _comboMouseSelected = False
                Return
            End If

            '変更対象行を取得する

            If e.CellName = "CmcKrktKmkCd" Then
                ' Each code cell has its own follow-up routine, which receives the row index from
                ' the event.
                CmcKrktCd_CellEditedFormattedValueChanged(e.RowIndex)
            ElseIf e.CellName = "CmcKsktKmkCd" Then
                CmcKsktCd_CellEditedFormattedValueChanged(e.RowIndex)
            ElseIf e.CellName = "TbcKsktHjKmkCd" Then
                TbcKskthjkmkCd_CellEditedFormattedValueChanged(e.RowIndex)
            ElseIf e.CellName = "TbcKrktHjKmkCd" Then

                TbcKrkthjkmkCd_CellEditedFormattedValueChanged(e.RowIndex)
            End If

            ' Any edit to an existing row marks it changed and enables saving at once. The
            ' recomputation loop is not needed here, because the button can only end up enabled.
            If Not DirectCast(Me.TblSwkjrList.Rows(e.RowIndex).Tag, MultiRowTagInfoSwkjr).IsNewLine Then
                BtnEnter.Enabled = True
                _kousinFlg = True
                DirectCast(Me.TblSwkjrList.Rows(e.RowIndex).Tag, MultiRowTagInfoSwkjr).IsChanged = True
                Return
            Else
                If e.RowIndex = Me.TblSwkjrList.RowCount - 1 Then
                    ' On the last row of the grid, a new row counts as changed only once one of
                    ' these four cells holds text.
                    If "".Equals(ConverNullToEmpty(Me.TblSwkjrList.Rows(e.RowIndex).Cells("CmcKsktKmkCd").EditedFormattedValue)) _
                    AndAlso "".Equals(ConverNullToEmpty(Me.TblSwkjrList.Rows(e.RowIndex).Cells("CmcKrktKmkCd").EditedFormattedValue)) _
                    AndAlso "".Equals(ConverNullToEmpty(Me.TblSwkjrList.Rows(e.RowIndex).Cells("TbcKwdMei").EditedFormattedValue)) _
                    AndAlso "".Equals(ConverNullToEmpty(Me.TblSwkjrList.Rows(e.RowIndex).Cells("TbcTkyMei").EditedFormattedValue)) Then
                        DirectCast(Me.TblSwkjrList.Rows(e.RowIndex).Tag, MultiRowTagInfoSwkjr).IsChanged = False

                    Else
                        DirectCast(Me.TblSwkjrList.Rows(e.RowIndex).Tag, MultiRowTagInfoSwkjr).IsChanged = True

                    End If
                Else
                    ' A new row that is not the last row always counts as changed.
                    DirectCast(Me.TblSwkjrList.Rows(e.RowIndex).Tag, MultiRowTagInfoSwkjr).IsChanged = True

                End If
            End If
            '------------------------------------------------------------------------------------------------------------
            For rowIndex As Integer = 0 To Me.TblSwkjrList.RowCount - 1
                ' Same recomputation as in RowEdit_EditRow: enabled on the first changed row or
                ' after an existing row was deleted, otherwise disabled.
                If DirectCast(Me.TblSwkjrList.Rows(rowIndex).Tag, MultiRowTagInfoSwkjr).IsChanged OrElse _isKsonRowDeleted = True Then
                    BtnEnter.Enabled = True
                    _kousinFlg = True
                    Exit For
                Else
                    '------------------------------------------------------------------
                    BtnEnter.Enabled = False
                    _kousinFlg = False
                    '------------------------------------------------------------------
                End If

            Next

        Catch ex As Exception
            Me._logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me._logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub
End Class
End Namespace
