' A modal picker form that lists the T500_idx records sharing the file name held in the session's
' IB01List and writes the user's choice back to that list. Load reads three session entries
' (NCJ.IF_IdxTblAll, NCJ.IF_IdxTbl and NCJ.IF_IB01List), filters the records by file name and
' fills the MultiRow grid through IB01FLayer.SetRow. Each closing button (Enter, Esc, F12) sets
' RelativePath, BkMei and ClickBtnFlg on the same IB01List, stores it under NCJ.IF_IB01List and
' closes the form. Load must run first, because every button handler uses _ib01List.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.UserContorl
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Entity
Imports Cylelix.BRA.Nichijou.Dao
Imports Cylelix.BRA.Nichijou.Flayer.FixedCode
Imports GrapeCity.Win.MultiRow

Namespace Player
Public Class IB01HForm
    ''' <summary>
    ''' One shared empty menu, assigned to the grid's text box editors so that right-clicking them
    ''' offers no copy or paste items.
    ''' </summary>
    Private ReadOnly _emptyContextMenu As New ContextMenuStrip()

#Region "定数宣言"

    ''' <summary>
    ''' Program id passed to the IB01FLayer constructor.
    ''' </summary>
    Private Const CON_PGID As String = "IB01H"

#End Region

#Region "メンバーフィールド宣言"

    'ロガー
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    'フレイヤー
    Private _fLayer As New IB01FLayer(CON_PGID)
    Private _sdfComFLayer As New SdfFileCommonFLayer
    'IB01リスト
    Private _ib01List As IB01List
    '全件を取得し、持つ
    Private _idxTblAll As New List(Of T500_idx)

#End Region

#Region "Load処理"

    ''' <summary>
    ''' Load処理
    ''' </summary>
    ''' <param name="sender">sender変数</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub IB01HForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each handler logs METHOD_START and METHOD_END under its own method name, and the Finally
        ' block writes the end entry even after an exception.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            '全件を取得
            _idxTblAll = CType(BRASession.GetAttribute("NCJ.IF_IdxTblAll"), List(Of T500_idx))
            'セッション情報から変数に代入
            Dim idxTbl As T500_idx = CType(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)
            ' This is the only place _ib01List is assigned, and all three button handlers write it
            ' back under the same key.
            _ib01List = CType(BRASession.GetAttribute("NCJ.IF_IB01List"), IB01List)

            '検索処理
            Dim LstIdxTbl As List(Of T500_idx) = _idxTblAll.Where(Function(a) a.File_mei = _ib01List.FileNm).ToList()

            'マルチロウクリア
            TblIB01HList.Rows.Clear()

            'マルチロウに追加
            Dim TrkmMei As String
            ' Rows are added in filter order, so grid row cnt holds LstIdxTbl(cnt) and its number
            ' is cnt + 1; the third record is shown as 3.
            For cnt As Integer = 0 To LstIdxTbl.Count - 1
                TrkmMei = LstIdxTbl(cnt).Trkm_mei

                '行追加
                TblIB01HList.Rows.Add()
                ' SetRow receives the record, the session's current T500_idx and the absolute path
                ' built from Trkm_mei; BtnEnter later reads that path back from LbcTrkmMei.
                _fLayer.SetRow(TblIB01HList.Rows(cnt), LstIdxTbl(cnt), idxTbl, cnt + 1, LstIdxTbl(cnt).Update_date, LstIdxTbl(cnt).File_mei, _sdfComFLayer.GetMasterAbsolutePath(TrkmMei), LstIdxTbl(cnt).Kaik_nend)
            Next

            '先頭行を選択状態にする
            AdjustMultiRow(TblIB01HList)
            ' If no record matched, the grid is empty, Rows(0) throws, and the Catch below logs
            ' and reports the error.
            TblIB01HList.Rows(0).Selected = True

        Catch ex As Exception
            ' Logs under message id ZZM499E and then passes the exception to the common handler,
            ' which is given this form as its owner.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

#End Region

#Region "TblIB01HList_Sorted"

    ''' <summary>
    ''' Sorted時にNo列を更新する処理
    ''' </summary>
    ''' <param name="sender">sender変数</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub TblIB01HList_Sorted(sender As Object, e As EventArgs) Handles TblIB01HList.Sorted
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            'コントロールの値を設定
            For Each row As Row In TblIB01HList.Rows
                ' Sorting reorders rows without changing their stored numbers, so LbcLineNo is
                ' rebuilt from Row.Index; rows at positions 0, 1 and 2 become 1, 2 and 3.
                row.Cells("LbcLineNo").Value = row.Index + 1
            Next

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

#End Region

#Region "セル表示時イベント"

    ''' <summary>
    ''' セル表示時イベント：テキストボックス部品対応(閲覧対象からのコピー及び貼付を行わせない)
    ''' </summary>
    ''' <param name="sender">sender変数</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub TblIB01HList_EditingControlShowing(ByVal sender As Object, ByVal e As EditingControlShowingEventArgs) Handles TblIB01HList.EditingControlShowing
        ' Only text box editors get the empty menu; other editor types keep their default menus.
        Dim cell As GrapeCity.Win.MultiRow.TextBoxEditingControl = TryCast(e.Control, GrapeCity.Win.MultiRow.TextBoxEditingControl)
        If cell Is Nothing = False Then
            cell.ContextMenuStrip = _emptyContextMenu
        End If
    End Sub

#End Region

#Region "ENTERボタン押下処理"

    ''' <summary>
    ''' ENTERボタン押下処理
    ''' </summary>
    ''' <param name="sender">sender変数</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub BtnEnter_Click(sender As Object, e As EventArgs) Handles BtnEnter.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' The wait cursor is reset in Finally, so it also returns after either early Exit Sub.
            ' The full record list is read again from the session here, not reused from Load.
            Me.Cursor = Cursors.WaitCursor

            'フォーカスを最後にセット
            BtnEnter.Focus()

            '全件を取得
            _idxTblAll = CType(BRASession.GetAttribute("NCJ.IF_IdxTblAll"), List(Of T500_idx))

            '選択された行を取得
            Dim rowData As Row = TblIB01HList.SelectedRows(0)
            ' Absolute path that SetRow wrote into this cell during Load.
            Dim targetFilePath As String = rowData.Cells("LbcTrkmMei").Value().ToString()      '対象ファイルパス名

            ' Converted back to the relative form used in Trkm_mei, so the filter below can match
            ' records on both file name and path.
            Dim relativePath As String = _sdfComFLayer.GetMasterRelativePath(targetFilePath, False)
            ' Cell value converted implicitly to Boolean; a flagged row is rejected with IBM012E
            ' before the exclusive check runs.
            Dim htFlg As Boolean = rowData.Cells("LbcHtFlg").Value()

            '返却フラグがONの場合アラート
            If htFlg = True Then
                BRAMsgBox.Show(Me, "IBM012E", _ib01List.FileNm)
                Exit Sub
            End If

            '検索処理
            Dim LstIdxTbl As List(Of T500_idx) = _idxTblAll.Where(Function(a) a.File_mei = _ib01List.FileNm AndAlso a.Trkm_mei = relativePath).ToList()

            ' The exclusive check uses Ksn_cnt from the first record that matches both file name
            ' and relative path. On failure it shows the same IBM012E message and leaves the form
            ' open.
            If Not _fLayer.CheckExclusive(LstIdxTbl(0).Ksn_cnt, _ib01List.FileNm, relativePath) Then
                BRAMsgBox.Show(Me, "IBM012E", _ib01List.FileNm)
                Exit Sub

            End If

            ''IB01リストの再設定
            _ib01List.RelativePath = _sdfComFLayer.GetMasterRelativePath(targetFilePath, False)
            _ib01List.BkMei = ""
            ' True marks a choice made with Enter; the Esc and F12 paths both set False.
            _ib01List.ClickBtnFlg = True

            ' Stored back under the key that Load read it from.
            BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)

            Me.Close()

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me.Cursor = Cursors.Default
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

#End Region

#Region "終了ボタン押下処理"

    ''' <summary>
    ''' 終了ボタン押下処理
    ''' </summary>
    ''' <param name="sender">sender変数</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub BtnEsc_Click(sender As Object, e As EventArgs) Handles BtnEsc.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            'フォーカスを最後にセット
            BtnEsc.Focus()

            ' IB04Form runs modally, and the only result read from it is the session entry
            ' NCJ.IF_New_Folder_Path.
            Dim iB04Form As New IB04Form
            iB04Form.ShowDialog()
            iB04Form.Dispose()

            Dim path_Name As String = DirectCast(BRASession.GetAttribute("NCJ.IF_New_Folder_Path"), String)

            ' Only a non-null path continues; Nothing leaves this form open and the list
            ' unchanged.
            If Not path_Name Is Nothing Then

            Else
                Exit Sub
            End If

            '新規フォルダパスの設定を削除する
            BRASession.RemoveAttribute("NCJ.IF_New_Folder_Path")

            ''IB01リストの再設定
            _ib01List.RelativePath = path_Name
            _ib01List.BkMei = ""
            ' RelativePath now holds the folder path from IB04Form. ClickBtnFlg stays False,
            ' unlike the Enter path, and the session entry has already been removed, so it is not
            ' picked up again.
            _ib01List.ClickBtnFlg = False

            BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)

            Me.Close()

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

#End Region

#Region "キーアップ時イベント"

    ''' <summary>
    ''' キーアップ時イベント
    ''' </summary>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnKeyUp(e As System.Windows.Forms.KeyEventArgs)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' The base call comes first so that KeyUp handlers attached to the form still run.
            MyBase.OnKeyUp(e)
            '明細行が存在する　かつ
            If (TblIB01HList.RowCount() <> 0) Then
                '該当のセルへ文字を入力
                If TblIB01HList.CurrentCell.Name = "TbcBkMei" Then
                    '文字の長さが、テキストボックスセルの最大文字数と同じなら、次のセルに移動
                    If Not TblIB01HList.CurrentCell.EditedFormattedValue Is Nothing Then
                        ' When the text being edited in TbcBkMei reaches the cell's MaxLength
                        ' (with a MaxLength of 20, at the twentieth character), an Enter key is
                        ' sent. The grid then handles it with the CustomNext action registered for
                        ' Enter.
                        If TblIB01HList.CurrentCell.EditedFormattedValue.ToString.Length = DirectCast(TblIB01HList.CurrentCell, TextBoxCell).MaxLength Then
                            SendKeys.Send("{Enter}")
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

#End Region

#Region "初期化"

    ''' <summary>
    ''' 初期化
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' この呼び出しはデザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        InitializeMultiRow()
    End Sub

#End Region

#Region "InitializeMultiRow"

    ''' <summary>
    ''' InitializeMultiRow
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeMultiRow()

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            'TabKeyアクションの再定義
            Me.TblIB01HList.ShortcutKeyManager.Unregister(Keys.Tab)
            ' The default Tab and Enter actions are unregistered before CustomNext is registered,
            ' so each key maps to that action alone.
            Me.TblIB01HList.ShortcutKeyManager.Register(New CustomNext, Keys.Tab)
            'EnterKeyアクションの再定義
            Me.TblIB01HList.ShortcutKeyManager.Unregister(Keys.Enter)
            Me.TblIB01HList.ShortcutKeyManager.Register(New CustomNext, Keys.Enter)

        Catch ex As Exception
            ' Errors are rethrown to the caller of New and do not go through the common handler.
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

#End Region

#Region "F12処理"

    ''' <summary>
    ''' F12処理
    ''' </summary>
    ''' <param name="sender">sender変数</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub BtnF12_Click(sender As Object, e As EventArgs) Handles BtnF12.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            'フォーカスを最後にセット
            BtnEsc.Focus()

            ''IB01リストの再設定　相対パスを空にして中断ボタンを押されたフラグをONにする
            _ib01List.RelativePath = ""
            ' RelativePath is cleared and BkMei gets a fixed marker string instead of empty. This
            ' sets this exit apart from Enter and Esc, which both leave BkMei empty.
            _ib01List.BkMei = "中断iuyjklasefndniluioasdjlasdfnasjkl"
            _ib01List.ClickBtnFlg = False
            BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)
            ' Closes only after the session has been updated, like the other two exits.
            Me.Close()
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

#End Region

End Class
End Namespace
