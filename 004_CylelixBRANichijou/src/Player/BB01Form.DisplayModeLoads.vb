' Sets up the journal-entry grid (TblSwkList), the mode and display-order combo boxes and the
' function-key buttons for one of four display modes: read-only view, new registration, next-item
' input and deletion. Each FormLoad method follows the same order: set the combos, set the button
' enablement, fill the grid through UpdateTblSwkList, then set per-row ReadOnly and Selectable
' flags and select a row. Row flags are always set after the fill, because they can only be
' applied to rows that already exist. The display order comes from the shared field _gmhjJun,
' except on first display in view and registration modes.
Namespace Player
Partial Public Class BB01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

    '★印字板で使用するロガー

    '前回エラー時の表示順


#Region "表示モード"

    ''' <summary>
    ''' 表示モード_閲覧（スプレッド：読み取り専用）
    ''' </summary>
    ''' <param name="khnjhTbl">残高行情報</param>
    ''' <param name="swkList">仕訳情報リスト</param>
    ''' <param name="knjkmkList">勘定科目情報リスト</param>
    ''' <param name="shokiHyoji">初期表示フラグ</param>
    ''' <remarks></remarks>
    Private Sub FormLoad1(ByVal khnjhTbl As Cylelix.BRA.Common.Common.T000_khnjh,
                          ByVal swkList As System.Collections.Generic.List(Of Cylelix.BRA.Common.Common.T001_swk),
                          ByVal knjkmkList As System.Collections.Generic.List(Of Cylelix.BRA.Common.Common.T002_knjkmk),
                          ByVal shokiHyoji As Boolean)

        ' The method name is taken by reflection so the start and end log entries share one key.
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(method, "METHOD_START", Nothing, Nothing)

            '表示モードコンボボックス
            CmbModeHenshu.SelectedIndex = 0
            ' The mode combo is shown at index 0 but locked, so the view screen cannot switch
            ' modes from here.
            CmbModeHenshu.Enabled = False

            '表示順コンボボックス
            CmbHyojiJun.Enabled = True
            ' On first display the order resets to index 0; on later reloads the saved order in
            ' _gmhjJun is restored.
            If shokiHyoji = True Then
                CmbHyojiJun.SelectedIndex = 0
            Else
                CmbHyojiJun.SelectedIndex = _gmhjJun
            End If

            'fキーボタン
            BtnF1.Enabled = True
            ' BtnF3 is not set in any of these methods, so it keeps whatever state it already had.
            BtnF2.Enabled = False
            BtnF4.Enabled = False
            BtnF5.Enabled = False
            BtnF6.Enabled = True
            BtnF7.Enabled = False
            BtnF8.Enabled = False
            BtnF9.Enabled = False
            BtnF10.Enabled = False
            BtnF11.Enabled = True
            BtnF12.Enabled = False
            'エンターボタン
            BtnEnter.Enabled = False
            'Escボタン
            BtnEsc.Enabled = True

            ' The fill must come before the loop below, which only touches rows that are already
            ' present.
            UpdateTblSwkList(khnjhTbl, swkList, knjkmkList)

            'スプレッドの編集モード
            TblSwkList.ViewMode = GrapeCity.Win.MultiRow.ViewMode.ListBox

            'スプレッドは読み取り専用、選択可能
            For Each rw As GrapeCity.Win.MultiRow.Row In TblSwkList.Rows
                ' Rows are locked against editing but stay selectable, so the user can still move
                ' through the entries.
                rw.ReadOnly = True
                rw.Selectable = True
            Next

            '先頭行選択
            If TblSwkList.RowCount > 0 Then
                ' The row count is checked because Rows(0) would throw on an empty grid.
                TblSwkList.Rows(0).Selected = True
            End If

        Catch ex As Exception
            ' A bare Throw passes the exception on with its stack trace intact, and the Finally
            ' block still writes the end log.
            Throw '呼び出し元に例外を渡す
        Finally
            _logger.WriteInfoLog(method, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 表示モード_新規登録
    ''' </summary>
    ''' <param name="khnjhTbl">残高行情報</param>
    ''' <param name="swkList">仕訳情報リスト</param>
    ''' <param name="knjkmkList">勘定科目情報リスト</param>
    ''' <param name="shokiHyoji">初期表示フラグ</param>
    ''' <remarks></remarks>
    Private Sub FormLoad2(ByVal khnjhTbl As Cylelix.BRA.Common.Common.T000_khnjh,
                          ByVal swkList As System.Collections.Generic.List(Of Cylelix.BRA.Common.Common.T001_swk),
                          ByVal knjkmkList As System.Collections.Generic.List(Of Cylelix.BRA.Common.Common.T002_knjkmk),
                          ByVal shokiHyoji As Boolean)

        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(method, "METHOD_START", Nothing, Nothing)

            'スプレッド編集可能
            TblSwkList.ReadOnly = False
            '行追加を禁止
            TblSwkList.AllowUserToAddRows = False

            '表示モードコンボボックス
            CmbModeHenshu.SelectedIndex = 0

            '実データが無ければ変更
            If swkList.Count > 0 Then
                '変更を許可
                CmbModeHenshu.Enabled = True
            Else
                '変更を禁止
                CmbModeHenshu.Enabled = False
            End If

            '表示順コンボボックス
            CmbHyojiJun.Enabled = True
            If shokiHyoji = True Then
                CmbHyojiJun.SelectedIndex = 0
            Else
                CmbHyojiJun.SelectedIndex = _gmhjJun
            End If

            'fキーボタン
            BtnF1.Enabled = True
            BtnF2.Enabled = True
            BtnF4.Enabled = True
            BtnF5.Enabled = True
            BtnF6.Enabled = True
            BtnF7.Enabled = False
            BtnF8.Enabled = False
            BtnF9.Enabled = False
            BtnF10.Enabled = True
            BtnF11.Enabled = True
            BtnF12.Enabled = True
            'エンターボタン
            BtnEnter.Enabled = False
            ' The caption is set here, but Enter stays disabled in this mode.
            BtnEnter.Caption = "登録"
            'Escボタン
            BtnEsc.Enabled = True

            ' A new template instance is built on each load, so changes made to the template in
            ' earlier loads do not carry over.
            TmpTblSwkList = New TmpTblSwkList
            'テンプレートの値は残しておくため、一旦クリア
            TblSwkList.Rows.Clear()
            ' Rows built from this template start locked and selectable; only the entry row added
            ' below is unlocked.
            TmpTblSwkList.Row.Selectable = True
            TmpTblSwkList.Row.ReadOnly = True
            TblSwkList.Template = TmpTblSwkList

            '高速化対応
            Cylelix.BRA.Common.Player.BRACommonPlayer.ResizeMultiRow(Me.TblSwkList)

            ' The fill runs after the template is assigned, so the loaded rows get the template's
            ' locked defaults.
            UpdateTblSwkList(khnjhTbl, swkList, knjkmkList)

            ' The field _khnjhTbl is used here, not the khnjhTbl argument. For example, 10 plus 2
            ' gives 12, which must not exceed NCJ_MAX_SWK_COUNT; if the limit is passed, no entry
            ' row is added and the grid stays fully locked.
            If _khnjhTbl.Dnpysiban_no + _khnjhTbl.Dnpysiban_jnd_no <= Cylelix.BRA.Nichijou.Common.NCJConst.NCJ_MAX_SWK_COUNT Then
                TblSwkList.Rows.Add()
                ' CreateNewLine fills the blank row at index _torokukaishiGyo with initial values.
                CreateNewLine(_khnjhTbl, TblSwkList.Rows(_torokukaishiGyo))

                'スプレッドの編集モード
                TblSwkList.ViewMode = GrapeCity.Win.MultiRow.ViewMode.ListBox
                ' Deletion is turned off so the entry row and the existing rows cannot be removed
                ' from the grid.
                TblSwkList.AllowUserToDeleteRows = False

                '新規登録を追加
                TblSwkList.Rows(_torokukaishiGyo).Selectable = True
                TblSwkList.Rows(_torokukaishiGyo).ReadOnly = False
                TblSwkList.Rows(_torokukaishiGyo).Selected = True
                '選択行の先頭セルを選択
                TblSwkList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(TblSwkList.Rows.Count - 1, "TbcDenpdateMonth")
            End If

        Catch ex As Exception
            Throw '呼び出し元に例外を渡す
        Finally
            _logger.WriteInfoLog(method, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 表示モード_次項目入力
    ''' </summary>
    ''' <param name="khnjhTbl">残高行情報</param>
    ''' <param name="swkList">仕訳情報リスト</param>
    ''' <param name="knjkmkList">勘定科目情報リスト</param>
    ''' <param name="shokiHyoji">初期表示フラグ</param>
    ''' <remarks></remarks>
    Private Sub FormLoad3(ByVal khnjhTbl As Cylelix.BRA.Common.Common.T000_khnjh,
                          ByVal swkList As System.Collections.Generic.List(Of Cylelix.BRA.Common.Common.T001_swk),
                          ByVal knjkmkList As System.Collections.Generic.List(Of Cylelix.BRA.Common.Common.T002_knjkmk),
                          ByVal shokiHyoji As Boolean)

        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(method, "METHOD_START", Nothing, Nothing)

            TblSwkList.ReadOnly = False

            '表示モード次項目入力
            CmbModeHenshu.SelectedIndex = 1

            '表示順コンボボックス
            CmbHyojiJun.Enabled = True
            ' Unlike view and registration modes, this mode ignores shokiHyoji and always restores
            ' _gmhjJun.
            CmbHyojiJun.SelectedIndex = _gmhjJun

            'fキーボタン
            BtnF1.Enabled = True
            BtnF2.Enabled = True
            BtnF4.Enabled = True
            BtnF5.Enabled = True
            BtnF6.Enabled = True
            BtnF7.Enabled = False
            BtnF8.Enabled = False
            BtnF9.Enabled = False
            BtnF10.Enabled = True
            BtnF11.Enabled = True
            BtnF12.Enabled = True
            'エンターボタン
            BtnEnter.Enabled = False
            BtnEnter.Caption = "登録"
            'Escボタン
            BtnEsc.Enabled = True

            TblSwkList.AllowUserToAddRows = False

            UpdateTblSwkList(khnjhTbl, swkList, knjkmkList)

            'スプレッドの編集モード
            TblSwkList.ViewMode = GrapeCity.Win.MultiRow.ViewMode.ListBox
            TblSwkList.AllowUserToDeleteRows = False

            'スプレッドは取消行以外を読み取り専用、選択可能
            For Each rw As GrapeCity.Win.MultiRow.Row In TblSwkList.Rows
                rw.Selectable = True
                ' Each row's Tag must hold a MultiRowTagInfoSwk; any other type makes DirectCast
                ' throw, and a missing Tag causes a null reference on .Swk, both passed to the
                ' caller. Rows with Fti_jh_kbn 2 or 4 are fully locked.
                If DirectCast(rw.Tag, Cylelix.BRA.Nichijou.Common.MultiRowTagInfoSwk).Swk.Fti_jh_kbn = 2 OrElse
                    DirectCast(rw.Tag, Cylelix.BRA.Nichijou.Common.MultiRowTagInfoSwk).Swk.Fti_jh_kbn = 4 Then
                    rw.ReadOnly = True
                ElseIf DirectCast(rw.Tag, Cylelix.BRA.Nichijou.Common.MultiRowTagInfoSwk).Swk.Fti_jh_kbn = 3 Then

                    ' With Fti_jh_kbn 3 the row can be edited, but the three slip-date cells stay
                    ' fixed. For example, only the non-date cells of such a row accept input.
                    rw.ReadOnly = False
                    rw.Cells("TbcDenpdateYear").ReadOnly = True
                    rw.Cells("TbcDenpdateMonth").ReadOnly = True
                    rw.Cells("TbcDenpdateDay").ReadOnly = True
                Else
                    ' Rows with any other Fti_jh_kbn value are fully editable.
                    rw.ReadOnly = False
                End If
            Next

            '最終行選択
            If TblSwkList.RowCount > 0 Then
                ' The most recent entry, the last row, is selected, unlike view mode, which
                ' selects the first row.
                TblSwkList.Rows.Last.Selected = True
            Else
                'スプレッドに行がなければfキー無効
                BtnF2.Enabled = False
                ' These keys were enabled above; with no rows they have nothing to act on, so they
                ' are turned back off.
                BtnF4.Enabled = False
                BtnF5.Enabled = False
                BtnF10.Enabled = False
                BtnF12.Enabled = False
            End If

        Catch ex As Exception
            Throw '呼び出し元に例外を渡す
        Finally
            _logger.WriteInfoLog(method, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 表示モード_削除
    ''' </summary>
    ''' <param name="khnjhTbl">残高行情報</param>
    ''' <param name="swkList">仕訳情報リスト</param>
    ''' <param name="knjkmkList">勘定科目情報リスト</param>
    ''' <param name="shokiHyoji">初期表示フラグ</param>
    ''' <remarks></remarks>
    Private Sub FormLoad4(ByVal khnjhTbl As Cylelix.BRA.Common.Common.T000_khnjh,
                          ByVal swkList As System.Collections.Generic.List(Of Cylelix.BRA.Common.Common.T001_swk),
                          ByVal knjkmkList As System.Collections.Generic.List(Of Cylelix.BRA.Common.Common.T002_knjkmk),
                          ByVal shokiHyoji As Boolean)

        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(method, "METHOD_START", Nothing, Nothing)

            'スプレッド編集可能
            TblSwkList.ReadOnly = False

            '表示モード削除
            CmbModeHenshu.SelectedIndex = 2

            '表示順コンボボックス
            CmbHyojiJun.Enabled = True
            ' Like next-item input, this mode ignores shokiHyoji and always restores _gmhjJun.
            CmbHyojiJun.SelectedIndex = _gmhjJun

            'fキーボタン
            BtnF1.Enabled = True
            BtnF2.Enabled = True
            BtnF4.Enabled = False
            BtnF5.Enabled = False
            BtnF6.Enabled = True
            BtnF7.Enabled = False
            BtnF8.Enabled = False
            BtnF9.Enabled = False
            BtnF10.Enabled = False
            BtnF11.Enabled = True
            BtnF12.Enabled = False
            'エンターボタン
            BtnEnter.Enabled = True
            ' This is the only mode here where Enter starts out enabled, captioned for deletion.
            BtnEnter.Caption = "削除"
            'Escボタン
            BtnEsc.Enabled = True

            TblSwkList.AllowUserToAddRows = False

            UpdateTblSwkList(khnjhTbl, swkList, knjkmkList)

            'スプレッドの編集モード
            TblSwkList.ViewMode = GrapeCity.Win.MultiRow.ViewMode.ListBox
            ' The grid allows row deletion, but every row is set ReadOnly below, so the user can
            ' select entries but not edit them.
            TblSwkList.AllowUserToDeleteRows = True


            'スプレッドは読み取り専用、選択可能
            For Each rw As GrapeCity.Win.MultiRow.Row In TblSwkList.Rows
                rw.ReadOnly = True
                rw.Selectable = True
            Next

            '最終行選択
            If TblSwkList.RowCount > 0 Then
                ' The last row is selected as the default target for the Enter action.
                TblSwkList.Rows.Last.Selected = True
            Else
                'スプレッドに行がなければfキー無効
                BtnF2.Enabled = False
                BtnF4.Enabled = False
                BtnF5.Enabled = False
                BtnF10.Enabled = False
                BtnF12.Enabled = False
                ' Enter is also turned off here, because there is no row to delete.
                BtnEnter.Enabled = False
            End If

        Catch ex As Exception
            Throw '呼び出し元に例外を渡す
        Finally
            _logger.WriteInfoLog(method, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

#End Region

End Class
End Namespace
