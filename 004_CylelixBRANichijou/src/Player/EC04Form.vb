' Lists T500_idx entries in a grid so the user can tick entries, edit their TxtBk text and delete
' them. Load fetches the entries through EC04FLayer and leaves out any whose File_mei and Trkm_mei
' match the sdf file and master path in use. It fills each row with DisplayIndexTblData and keeps
' the entry in _taisyoDataList, with the row's Tag holding that entry's index. BtnSakujyo_Click
' finds the ticked entries through those Tags, updates each one whose Ksn_cnt still matches the
' stored count, removes those rows and rebuilds the list and the Tags. SetBtnF9F10Enabled is rerun
' after every change to the ticks so F9 and F10 match the grid.
Option Infer Off

Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
Public Class EC04Form
    Inherits BaseForm.BRABaseForm
#Region "変数"
    ''' <summary>
    ''' ロガー
    ''' </summary>
    Dim _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    ''' <summary>Form毎の変数群をリストに渡したもの</summary>
    Dim _gamenInfoList As EC01List
    ''' <summary>帳票サンプルデータリスト</summary>
    Dim _taisyoDataList As List(Of T500_idx)
    ''' <summary>EC04Flayer</summary>
    Dim _ec04Flayer As EC04FLayer = New EC04FLayer
    ''' <summary>キーダウンフラグ</summary>
    Private _keyDownFlg As Boolean
    ''' <summary>キーアップフラグ</summary>
    Private _keyUpFlg As Boolean
    ''' <summary>キープレスフラグ</summary>
    Private _keyPressFlg As Boolean
#End Region
    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">EventArgs</param>
    Private Sub EC04Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' Number of grid rows to build: either the full entry count or the capped count chosen
        ' below.
        Dim csrRowCount As Integer
        Try
            Dim idxTblList As List(Of T500_idx)
            ' メソッド開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Rebuilt from scratch here. Its positions must line up with the row Tags written in
            ' DisplayIndexTblData, because the delete handler finds entries by Tag.
            _taisyoDataList = New List(Of T500_idx)
            BtnSakujyo.Enabled = True
            BtnClose.Enabled = True
            idxTblList = New List(Of T500_idx)

            idxTblList = _ec04Flayer.SearchIndexTblData

            ' The filter runs only while the database connection is open; otherwise every entry
            ' from SearchIndexTblData is listed. An entry is dropped only when its File_mei equals
            ' the name of the sdf file in use and its Trkm_mei equals the master path taken
            ' relative to the configured open path.
            If DBConnection.GetConnectionState = ConnectionState.Open Then
                Dim sdFilename As String = IO.Path.GetFileName(UserInfo.SdfFilePath)
                Dim sdfCommonFlayer As New SdfFileCommonFLayer
                Dim mastersFilePath As String = sdfCommonFlayer.GetMasterRelativePath(BRAUserXml.GetUserXml().SdffileOpenPath, True)

                idxTblList = (From idx In idxTblList
                              Where Not (idx.File_mei = sdFilename AndAlso
                                         idx.Trkm_mei = mastersFilePath)
                              Select idx).ToList
            End If

            ' With nothing to list, the message is shown and closing is handed to
            ' Application_Idle, which runs once Load has returned, instead of calling Close from
            ' inside Load.
            If (idxTblList.Count() = 0) Then
                BRAMsgBox.Show(Me, "ECM008E")
                AddHandler Application.Idle, AddressOf Application_Idle
                Return
            End If

            ' When there are more entries than NCJ_MAX_REF_FILE_COUNT, 5000 rows are built and
            ' ECM010I is shown; otherwise every entry gets a row.
            If idxTblList.Count > NCJConst.NCJ_MAX_REF_FILE_COUNT Then
                '件数チェック
                csrRowCount = 5000
                BRAMsgBox.Show(Me, "ECM010I")
            Else
                csrRowCount = idxTblList.Count
            End If
            Dim idxInfData As New T500_idx
            TaiSyuDataList.Rows.Clear()

            ' RowCount is set before the loop because DisplayIndexTblData writes into Rows(i) by
            ' index and does not add rows itself.
            TaiSyuDataList.RowCount = csrRowCount
            For i As Integer = 0 To csrRowCount - 1


                    ' Row i and list position i are filled from the same entry, so the Tag i set
                    ' by DisplayIndexTblData points at this entry in _taisyoDataList.
                    idxInfData = idxTblList(i)

                    'データ計上画面に一覧を表示
                    DisplayIndexTblData(i, idxInfData)
                    _taisyoDataList.Add(idxInfData)
            Next
            ' Once all rows are filled, this loop makes only the TxtBk cell of each row editable.
            TaiSyuDataList.RowCount = csrRowCount
            For i As Integer = 0 To csrRowCount - 1
                TaiSyuDataList.Rows(i).Cells("TxtBk").ReadOnly = False
            Next
            ' DisplayIndexTblData ticks every row, so when every CkcSelect cell is enabled and at
            ' least one row exists, this leaves F9 disabled and F10 enabled.
            SetBtnF9F10Enabled()

        Catch bee As BRASystemException
            'BRAシステム例外ハンドラ
            BRAExceptionHandler.Execute(Me, bee)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' 例外ハンドラ
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッド終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Closeが実行されたらダイアログが表示されないようにする。
    ''' </summary>
    ''' <param name="sender">sender</param><param name="e">EventArgs</param>
    Private Sub Application_Idle(sender As Object, e As EventArgs)
        ' Close runs first, then the handler removes itself, so the idle event closes the form
        ' once and does not fire again.
        Me.Close()
        RemoveHandler Application.Idle, AddressOf Application_Idle
    End Sub
    ''' <summary>対象選択チェックTrue処理</summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">EventArgs</param>
    Private Sub BtnF9_Click(sender As Object, e As EventArgs) Handles BtnF9.Click
        'メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' メソッド開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            BtnF9.Focus()
            '一覧の対象選択チェックTrue
            For Each row As GrapeCity.Win.MultiRow.Row In TaiSyuDataList.Rows
                Dim ckc As GrapeCity.Win.MultiRow.Cell = row.Cells("CkcSelect")
                ' Only enabled check cells are ticked; a row whose CkcSelect is disabled keeps its
                ' current value.
                If ckc.Enabled Then
                    ckc.Value = True
                End If
                ckc = Nothing
            Next
            SetBtnF9F10Enabled()
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' 例外ハンドラ
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッド終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub
    ''' <summary>対象選択チェックFalse処理</summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">EventArgs</param>
    Private Sub BtnF10_Click(sender As Object, e As EventArgs) Handles BtnF10.Click
        'メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' メソッド開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            BtnF10.Focus()
            '一覧の対象選択チェックFalse
            For Each row As GrapeCity.Win.MultiRow.Row In TaiSyuDataList.Rows
                ' Unlike BtnF9, this clears every row, including rows whose check cell is
                ' disabled.
                row.Cells("CkcSelect").Value = False
            Next
            SetBtnF9F10Enabled()
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' 例外ハンドラ
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッド終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>削除処理</summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">EventArgs</param>
    Private Sub BtnSakujyo_Click(sender As Object, e As EventArgs) Handles BtnSakujyo.Click
        'メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim count As Integer
        ' Grid row indexes of the ticked rows, in the same order as sakuzyoList, so position n in
        ' both lists refers to the same row.
        Dim tenpuFileNo As List(Of Integer)
        Dim sakuzyoList As List(Of T500_idx) = New List(Of T500_idx)
        ' Entries that stay: unticked rows, plus ticked ones whose count check fails below.
        Dim daVitaList As List(Of T500_idx) = New List(Of T500_idx)
        Dim k As Integer = 0
        Dim yoznOyFil As String = ""
        Dim systemLevel As String = ""
        Dim OyFilFlag As Boolean = True
        Dim count2 As Integer = 0
        tenpuFileNo = New List(Of Integer)
        Dim ksnCnt As Integer = 0
        Dim ksnCntQry As Integer = 0
        Try
            ' メソッド開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            Me.Cursor = Cursors.WaitCursor

            BtnSakujyo.Focus()
            ' EndEdit commits any tick or TxtBk text still being edited, so the loop reads final
            ' values.
            TaiSyuDataList.EndEdit()

            For k = 0 To TaiSyuDataList.RowCount - 1
                '一覧の対象のチェックボックスのデータを変数に入れる
                If Convert.ToBoolean(TaiSyuDataList.Rows(k).Cells("CkcSelect").EditedFormattedValue.ToString()) = True Then
                    If TaiSyuDataList.Rows(k).Cells("TxtBk").Value Is Nothing Then
                        _taisyoDataList.Item(CInt(TaiSyuDataList.Rows(k).Tag)).Bk_mei = ""
                    Else
                        _taisyoDataList.Item(CInt(TaiSyuDataList.Rows(k).Tag)).Bk_mei = NXStringUtil.Trim(TaiSyuDataList.Rows(k).Cells("TxtBk").Value.ToString())
                    End If
                    sakuzyoList.Add(_taisyoDataList.Item(CInt(TaiSyuDataList.Rows(k).Tag)))
                    tenpuFileNo.Add(k)
                Else
                    daVitaList.Add(_taisyoDataList.Item(CInt(TaiSyuDataList.Rows(k).Tag)))
                End If
            Next
            ' With nothing ticked, ECM000E is shown and nothing changes.
            If sakuzyoList.Count = 0 Then
                BRAMsgBox.Show(Me, "ECM000E")
                Return
            End If
            ' Any answer other than Yes to ECM006I leaves the grid and the data untouched.
            If BRAMsgBox.Show(Me, "ECM006I") = Windows.Forms.DialogResult.Yes Then
                OyFilFlag = True
            Else
                OyFilFlag = False
            End If
            If OyFilFlag = True Then
                For count = 0 To sakuzyoList.Count - 1

                    Dim trkmList As T500_idx
                    ' The loop reads sakuzyoList from last to first, so the bottom row is handled
                    ' first. Example: ticked rows 1 and 4 give tenpuFileNo {1, 4}. Row 4 is
                    ' removed first, then row 1. Removing row 1 first would move the old row 4 to
                    ' index 3, and RemoveAt(4) would miss it.
                    trkmList = sakuzyoList.Item(sakuzyoList.Count - count - 1)  '一覧の上から消す分を変数に格納

                    ksnCnt = Convert.ToInt32(trkmList.Ksn_cnt)
                    ' An entry is deleted only if the Ksn_cnt it was loaded with equals the count
                    ' SearchIdxTblKsnCnt returns now for the same File_mei and Trkm_mei. Example:
                    ' loaded with 3 and queried as 4 gives a difference of 1, so ECM011E is shown,
                    ' the entry goes back into daVitaList and its row stays.
                    ksnCntQry = _ec04Flayer.SearchIdxTblKsnCnt(trkmList.File_mei, trkmList.Trkm_mei)
                    If ksnCntQry - ksnCnt = 0 Then
                        '付箋Noから変数の上から消す分の付箋Noを取り出してから削除

                        _ec04Flayer.UpdateHtFlg(trkmList)
                        ' tenpuFileNo is read at the same reversed position as sakuzyoList, so
                        ' this removes the row that held trkmList.
                        TaiSyuDataList.Rows.RemoveAt(tenpuFileNo.Item(tenpuFileNo.Count - count - 1))
                    Else
                        BRAMsgBox.Show(Me, "ECM011E")
                        daVitaList.Add(trkmList)
                    End If
                Next
                ' Removals leave gaps in LbcNo, so every remaining row is renumbered 1..n from its
                ' current position.
                For count = 0 To TaiSyuDataList.RowCount - 1

                    '現在のNoに-（-1）をする
                    TaiSyuDataList.Rows(count).Cells("LbcNo").Value = Convert.ToSingle(TaiSyuDataList.Rows(count).Index + 1)

                Next

                ' The surviving list keeps only entries whose Ht_flg is True. It is ordered by
                ' Kain_no, then Jgynusi_mei, then Kaik_nend descending. Only the list is
                ' reordered; the grid rows keep their order.
                daVitaList = (From idx In daVitaList
                    Where idx.Ht_flg = True
                    Order By idx.Kain_no, idx.Jgynusi_mei, idx.Kaik_nend Descending
                    Select idx).ToList()
                For count = 0 To TaiSyuDataList.RowCount - 1
                    ' Each remaining row's Tag moves from its index in the old _taisyoDataList to
                    ' the IndexOf position of the same entry in the new list, so later deletes
                    ' still reach the right entry.
                    TaiSyuDataList.Rows(count).Tag = daVitaList.IndexOf(_taisyoDataList.Item(CInt(TaiSyuDataList.Rows(count).Tag)))
                Next
                ' The old list is replaced only after the Tags are remapped, because the remapping
                ' still reads entries through the old Tags.
                _taisyoDataList = daVitaList
                SetBtnF9F10Enabled()
                BRAMsgBox.Show(Me, "ECM007I")

                If TaiSyuDataList.RowCount = 0 Then
                    BtnSakujyo.Focus()
                End If
            End If
        Catch bee As BRASystemException
            BRAExceptionHandler.Execute(Me, bee)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' 例外ハンドラ
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' Restored in Finally so the cursor returns to normal after an exception or either
            ' early Return.
            Me.Cursor = Cursors.Default
            ' メソッド終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>閉じるボタン押下時処理</summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">EventArgs</param>
    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        'メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' メソッド開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            BtnClose.Focus()
            Me.Close()
        Catch ex As Exception
            ' 例外ログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' 例外ハンドラ
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッド終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' セルにフォーカスが入った際に発生
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">GrapeCity.Win.MultiRow.CellEventArgs</param>
    Private Sub TaiSyuDataList_CellEnter(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TaiSyuDataList.CellEnter
        '右クリックメニューの変更
        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(DirectCast(Me, Form), Nothing, Nothing, False)
    End Sub

    ''' <summary>
    ''' TextBoxEditingControlの場合右クリックメニューを消す
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">GrapeCity.Win.MultiRow.EditingControlShowingEventArgs</param>
    Private Sub TaiSyuDataList_EditingControlShowing(sender As Object, e As GrapeCity.Win.MultiRow.EditingControlShowingEventArgs) Handles TaiSyuDataList.EditingControlShowing
        ' Only a text box editor gets a new, empty context menu, so right-clicking inside an
        ' edited text cell shows no menu items.
        Dim txbMultiRow As GrapeCity.Win.MultiRow.TextBoxEditingControl = TryCast(e.Control, GrapeCity.Win.MultiRow.TextBoxEditingControl)
        If txbMultiRow IsNot Nothing Then
            txbMultiRow.ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip()
        End If
    End Sub
    ''' <summary> セルの値が変わった際に発生 </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">GrapeCity.Win.MultiRow.CellEditedFormattedValueChangedEventArgs</param>
    Private Sub TaiSyuDataList_CellEditedFormattedValueChanged(sender As Object, e As GrapeCity.Win.MultiRow.CellEditedFormattedValueChangedEventArgs) Handles TaiSyuDataList.CellEditedFormattedValueChanged
        'メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' メソッド開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Reruns on every change to a cell's edited value, so ticking or unticking one box
            ' updates F9 and F10 at once.
            SetBtnF9F10Enabled()
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' 例外ハンドラ
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッド終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' セルからフォーカスが外れた際に発生
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">CellEventArgs</param>
    Private Sub TblTsyDataList_CellLeave(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TaiSyuDataList.CellLeave
        'メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' メソッド開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' The edit is committed before the value is normalized. CurrentRow still refers to the
            ' row whose cell focus is leaving.
            TaiSyuDataList.EndEdit()

            'フォーカスが外れる時、TxtBkの場合はトリムした値をいれる
            If e.CellName = "TxtBk" Then
                ' An empty editor stores "" rather than Nothing; otherwise the text is trimmed
                ' with NXStringUtil.Trim, the same trim the delete handler applies to TxtBk.
                If (TaiSyuDataList.CurrentRow.Cells("TxtBk").EditedFormattedValue) Is Nothing Then
                    TaiSyuDataList.CurrentRow.Cells("TxtBk").Value = ""
                Else
                    TaiSyuDataList.CurrentRow.Cells("TxtBk").Value = NXStringUtil.Trim(CType(TaiSyuDataList.CurrentRow.Cells("TxtBk").EditedFormattedValue, String))
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' 例外ハンドラ
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッド終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>キーダウン時イベント</summary>
    ''' <param name="e">KeyEventArgs</param>
    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        'メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' メソッド開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Each key down starts a new sequence: the down flag is set and the press and up flags
            ' from the previous key are cleared.
            MyBase.OnKeyDown(e)
            _keyDownFlg = True
            _keyPressFlg = False
            _keyUpFlg = False
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' 例外ハンドラ
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッド終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>キープレス時イベント</summary>
    ''' <param name="e">KeyPressEventArgs</param>
    Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
        'メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' メソッド開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            MyBase.OnKeyPress(e)
            ' Set only when a KeyPress follows the key down, which WinForms raises for character
            ' keys; arrows or function keys leave it False.
            _keyPressFlg = True
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' 例外ハンドラ
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッド終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>キーアップ時イベント</summary>
    ''' <param name="e">KeyEventArgs</param>
    Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
        'メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' メソッド開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            MyBase.OnKeyUp(e)

            _keyUpFlg = True
            ' All three flags together mean one character key went down, produced a character and
            ' came back up within this sequence.
            If _keyDownFlg AndAlso _keyPressFlg AndAlso _keyUpFlg Then
                If TaiSyuDataList.RowCount > 0 Then
                    'フォーカス項目がTxtBkで最大桁数まで入力したとき
                    If TaiSyuDataList.CurrentCell.Name = "TxtBk" Then
                        If CType(TaiSyuDataList.CurrentCell.EditedFormattedValue, String) IsNot Nothing Then
                            ' When the TxtBk text length reaches the cell's MaxLength, Enter is
                            ' sent. Return is bound to CustomNext in InitializeMultiRow, so focus
                            ' moves on. Example: with MaxLength 20, typing the 20th character
                            ' triggers the move.
                            If CType(TaiSyuDataList.CurrentCell.EditedFormattedValue, String).Length = CType(TaiSyuDataList.SelectedRows(0).Cells("TxtBk"), GrapeCity.Win.MultiRow.TextBoxCell).MaxLength Then
                                Dim enterKey As String = "{Enter}"
                                SendKeys.Send(enterKey)
                            End If
                        End If
                    End If
                End If
            End If
            ' Cleared after every key up so the next key starts from a clean state.
            _keyDownFlg = False
            _keyPressFlg = False
            _keyUpFlg = False
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' 例外ハンドラ
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッド終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>一覧内の対象選択チェックの状況に応じてBtnF9F10の有効・無効状態を設定する。</summary>
    Private Sub SetBtnF9F10Enabled()
        'メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' Both start False; every branch of the Select Case below assigns both.
        Dim isF9Enabled As Boolean = False
        Dim isF10Enabled As Boolean = False
        Dim iCount As Integer
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            iCount = 0
            For Each row As GrapeCity.Win.MultiRow.Row In TaiSyuDataList.Rows
                Dim ckc As GrapeCity.Win.MultiRow.Cell = row.Cells("CkcSelect")
                If ckc.Enabled Then
                    ' Only enabled check cells are counted. EditedFormattedValue is read so that
                    ' an uncommitted tick also counts.
                    If CBool(ckc.EditedFormattedValue) Then
                        'チェックONなのでカウントアップ
                        iCount += 1
                    End If
                End If
                ckc = Nothing
            Next
            ' Cases are tried in order, so an empty grid (count 0, RowCount 0) falls under Case 0:
            ' F9 on, F10 off. Example: 5 rows with 2 ticked give Case Else with both buttons on; 5
            ' of 5 give F9 off, F10 on. Disabled check cells are never counted, so while any exist
            ' the count cannot reach RowCount.
            Select Case iCount
                Case 0
                    'すべてチェックされていない場合
                    BtnF9.Enabled = True
                    BtnF10.Enabled = False
                Case TaiSyuDataList.RowCount
                    'すべてチェックされている場合
                    BtnF9.Enabled = False
                    BtnF10.Enabled = True
                Case Else
                    'チェック状況が混在している場合
                    BtnF9.Enabled = True
                    BtnF10.Enabled = True
            End Select
            ' The form's context menu is rebuilt on each call, the same way CellEnter does it.
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(DirectCast(Me, Form), Nothing, Nothing, False)
        Catch
            ' Rethrown so the calling event handler logs and reports the error.
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>データ計上一覧を表示</summary>
    ''' <returns>処理結果</returns>
    Private Function DisplayIndexTblData(koban As Integer, idxInfData As T500_idx) As Boolean

        'メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim gysyuList As New List(Of String)
        Dim kengyoList As New List(Of String)
        Dim cd As List(Of T006_cd)

        Try
            ' メソッド開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' DoEvents lets the form process pending messages between rows while Load fills a long
            ' list.
            Application.DoEvents()
            cd = New List(Of T006_cd)

            ' The code table comes from the session under "NCJ.IF_CdTbl". The lookups below match
            ' on Code_kbn and on In_cd trimmed on the right, so padded codes still compare equal.
            cd = CType(BRASession.GetAttribute("NCJ.IF_CdTbl"), List(Of T006_cd))
            ' 一覧形式帳票により、帳票一覧に複数項目表示する
            TaiSyuDataList.Rows(koban).Cells("LbcNo").Value = koban + 1 'No
            ' Every row starts ticked, which is why Load's call to SetBtnF9F10Enabled normally
            ' disables F9.
            TaiSyuDataList.Rows(koban).Cells("CkcSelect").Value = True '対象選択
            TaiSyuDataList.Rows(koban).Cells("LbcKainNo").Value = idxInfData.Kain_no
            TaiSyuDataList.Rows(koban).Cells("LbcJgynusiMei").Value = idxInfData.Jgynusi_mei  '事業主名
            ' Of the two Ssk_cd cells, only the label form is shown and filled here.
            TaiSyuDataList.Rows(koban).Cells("LbcSskCd").Visible = True  '所掌コード
            TaiSyuDataList.Rows(koban).Cells("CbcSskCd").Visible = False
            TaiSyuDataList.Rows(koban).Cells("LbcSskCd").Value = idxInfData.Ssk_cd

            ' Gysh_kbn is matched against Code_kbn "001" and the first Out_cd is shown. When
            ' nothing matches, gysyuList(0) raises an exception, which reaches Load's handler.
            gysyuList = (From i In cd
                             Where i.Code_kbn = "001" AndAlso i.In_cd.TrimEnd() = Convert.ToString(idxInfData.Gysh_kbn)
                             Select i.Out_cd).ToList()

            TaiSyuDataList.Rows(koban).Cells("LbcGyosyu").Value = gysyuList(0) '業種区分

            ' The two flags pick one Code_kbn "003" entry: both set gives In_cd "3", only
            ' Fdsnchntikng_flg gives "1", only Nogykng_flg gives "2". With neither set, the cell
            ' is left blank.
            If idxInfData.Fdsnchntikng_flg AndAlso idxInfData.Nogykng_flg Then

                kengyoList = (From i In cd
                             Where "003".Equals(i.Code_kbn) AndAlso i.In_cd.TrimEnd() = "3"
                             Select i.Out_cd).ToList()
            ElseIf idxInfData.Fdsnchntikng_flg Then

                kengyoList = (From i In cd
                             Where i.Code_kbn = "003" AndAlso i.In_cd.TrimEnd() = "1"
                             Select i.Out_cd).ToList()
            ElseIf idxInfData.Nogykng_flg Then

                kengyoList = (From i In cd
                             Where i.Code_kbn = "003" AndAlso i.In_cd.TrimEnd() = "2"
                             Select i.Out_cd).ToList()
            Else
                kengyoList = New List(Of String)
                kengyoList.Add("")

            End If

            TaiSyuDataList.Rows(koban).Cells("LbcKengyo").Value = kengyoList(0)
            TaiSyuDataList.Rows(koban).Cells("TxtBk").Value = idxInfData.Bk_mei
            TaiSyuDataList.Rows(koban).Cells("LbcKaikNend").Value = idxInfData.Kaik_nend
            Dim date1 As String = ""
            ' Update_date goes through Convert.ToDateTime and is shown as yyyy/MM/dd HH:mm:ss.
            date1 = NXDateFormat.Format("yyyy/MM/dd HH:mm:ss", Convert.ToDateTime(idxInfData.Update_date), NXDateFormatAttribute.DEFAULT)
            TaiSyuDataList.Rows(koban).Cells("LbcSishksnDate").Value = date1
            ' A missing Ssyswkdnpy_no is displayed as "-".
            If idxInfData.Ssyswkdnpy_no Is Nothing Then
                TaiSyuDataList.Rows(koban).Cells("LbcSaisyuDenpyoBno").Value = "-" '最終伝票番号
            Else
                TaiSyuDataList.Rows(koban).Cells("LbcSaisyuDenpyoBno").Value = idxInfData.Ssyswkdnpy_no '最終伝票番号
            End If
            ' The Tag holds the entry's index in _taisyoDataList and stays with the row through
            ' sorting, which is why BtnSakujyo_Click reads the Tag rather than the row index.
            TaiSyuDataList.Rows(koban).Tag = koban
            ' マルチロウの行の高さを自動調整する
            NichijouCommon.AdjustMultiRow(TaiSyuDataList)
            TaiSyuDataList.Focus()

            Return True
        Catch ex As Exception
            ' Passed to Load's catch blocks, which log it and report it.
            Throw ex
        Finally
            ' メソッド終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>一覧ソート後に行番号を再設定する。</summary>
    Private Sub TaiSyuDataList_Sorted(sender As Object, e As EventArgs) Handles TaiSyuDataList.Sorted
        'メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' メソッド開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            For Each row As GrapeCity.Win.MultiRow.Row In TaiSyuDataList.Rows
                ' A sort only renumbers LbcNo by the new display order; each row's Tag still ties
                ' it to its entry.
                row.Cells("LbcNo").Value = row.Index + 1
            Next
        Catch ex As Exception
            ' 例外ログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' 例外ハンドラ
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッド終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.InitializeMultiRow()

    End Sub

    ''' <summary>
    ''' マルチロウの初期化を行います
    ''' </summary>
    Private Sub InitializeMultiRow()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' メソッド開始ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' 既存のTabキー動作にショートカットを解除し、改行でも動作するようにショートカットを設定しています
            Me.TaiSyuDataList.ShortcutKeyManager.Unregister(Keys.Tab)
            ' Each key's existing grid action is unregistered first. Tab and Return are then both
            ' bound to CustomNext, so Enter moves through the grid the same way Tab does. The
            ' SendKeys "{Enter}" in OnKeyUp relies on this binding.
            Me.TaiSyuDataList.ShortcutKeyManager.Register(New CustomNext(), Keys.Tab)
            Me.TaiSyuDataList.ShortcutKeyManager.Unregister(Keys.Return)
            Me.TaiSyuDataList.ShortcutKeyManager.Register(New CustomNext(), Keys.Return)
        Catch ex As Exception
            ' Rethrown to the constructor, which does not catch it, so form creation fails.
            Throw ex
        Finally
            ' メソッド終了ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
End Class
End Namespace
