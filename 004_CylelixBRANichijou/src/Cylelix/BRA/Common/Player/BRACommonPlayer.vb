Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player.UserContorl
Imports GrapeCity.Win.MultiRow

Namespace Global.Cylelix.BRA.Common.Player
    ''' <summary>
    ''' 画面共通処理
    ''' </summary>
    ''' <remarks>
    ''' 行編集の右クリックメニュー、マルチロウの行操作・リサイズ、ショートカットキーによる
    ''' ボタン検索を行う。
    ''' </remarks>
    Public Class BRACommonPlayer

#Region "定数"
        ''' <summary>
        ''' These strings are both the menu captions and the values EditMultiRow and the screens'
        ''' EditRow handling compare against, so changing one text breaks that match.
        ''' </summary>
        Public Const ROW_INSERT As String = "行挿入"
        Public Const ROW_DELETE As String = "行削除"
        Public Const ROW_COPY As String = "行コピー"
        Public Const ROW_PASTE As String = "行貼り付け"
        Public Const ROW_CLEAR As String = "行クリア"
#End Region

#Region "メンバー変数"
        ''' <summary>
        ''' Shared by all the static methods; reflection names it after the declaring class,
        ''' BRACommonPlayer.
        ''' </summary>
        Private Shared _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
#End Region

#Region "行編集"
        ''' <summary>
        ''' 行編集項目の表示名を取得する
        ''' </summary>
        ''' <param name="editOption">行編集項目</param>
        ''' <returns>表示名（画面の EditRow 処理が受け取る文字列）</returns>
        ''' <remarks>
        ''' JYUTSUGO・JYUTSU_IGAI・NYURYOKU_LOCK・SYUUSEI は帳簿（BG01）で、Create・Enter は BC01 で
        ''' 行コピー・行貼り付け・行クリア・行削除の位置に置かれ、その画面の EditRow 処理はこの
        ''' 四つだけを扱うため、同じ表示名にする。
        ''' </remarks>
        Public Shared Function GetRowEditCaption(editOption As BRACommonConst.RowEditOptions) As String
            ' The enum name is upper-cased first, so members named Jyutsugo or JYUTSUGO both give
            ' 行コピー.
            Select Case editOption.ToString().ToUpperInvariant()
                Case "INSERT", "ROWINSERT", "ADDROW"
                    Return ROW_INSERT
                ' Several unrelated option names share one caption, so a handler that receives
                ' only the caption cannot tell SYUUSEI from DELETE.
                Case "DELETE", "ROWDELETE", "DELETEROW", "IC_DELETE", "SYUUSEI", "ENTER"
                    Return ROW_DELETE
                Case "COPY", "COPYROW", "JYUTSUGO", "CREATE"
                    Return ROW_COPY
                Case "PASTE", "PASTEROW", "IC_PASTE", "JYUTSU_IGAI"
                    Return ROW_PASTE
                Case "CLEAR", "CLEARROW", "NYURYOKU_LOCK"
                    Return ROW_CLEAR
                Case "CUT"
                    Return "行切り取り"
                Case "MOVE"
                    Return "行移動"
                Case "REVERSEROW"
                    Return "行反転"
                Case "IC_UP"
                    Return "上へ"
                Case "IC_DOWN"
                    Return "下へ"
                Case "SHOWTEMPORARYDIALOG"
                    Return "仮登録"
                Case Else
                    ' Names not listed come back unchanged as the enum name; EditMultiRow has no
                    ' case for them and does nothing.
                    Return editOption.ToString()
            End Select
        End Function

        ''' <summary>
        ''' 行編集項目の使用可否を取得する
        ''' </summary>
        ''' <param name="enabledList">使用可否の一覧（Nothing はすべて使用可）</param>
        ''' <param name="index">項目の位置</param>
        Friend Shared Function IsRowEditEnabled(enabledList As Boolean(), index As Integer) As Boolean
            If enabledList Is Nothing Then
                Return True
            End If
            ' An index past the end of the list counts as disabled: with a list of two entries,
            ' index 3 gives False.
            Return index < enabledList.Length AndAlso enabledList(index)
        End Function

        ''' <summary>
        ''' 行編集の右クリックメニューを作成する
        ''' </summary>
        ''' <param name="owner">メニューを持つ画面</param>
        ''' <param name="options">行編集項目（Nothing は項目なしのメニュー）</param>
        ''' <param name="enabledList">項目ごとの使用可否（options と同じ順番）</param>
        ''' <param name="defaultEnabled">enabledList が Nothing のときの使用可否</param>
        ''' <returns>右クリックメニュー</returns>
        ''' <remarks>
        ''' 項目を選ぶと、owner の中の行編集ポップアップ（RowEdit）から、ポップアップのボタンと
        ''' 同じ EditRow イベントを発生させる。項目なしのメニューは標準メニューを出さないために使う。
        ''' </remarks>
        Public Shared Function GetContextMenu(owner As Control,
                                              Optional options As BRACommonConst.RowEditOptions() = Nothing,
                                              Optional enabledList As Boolean() = Nothing,
                                              Optional defaultEnabled As Boolean = False) As ContextMenuStrip
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")
                Dim menu As New ContextMenuStrip
                ' The empty menu still passes through Finally, so the end log is written on this
                ' path too.
                If options Is Nothing Then
                    Return menu
                End If
                For index As Integer = 0 To options.Length - 1
                    Dim item As New ToolStripMenuItem(GetRowEditCaption(options(index)))
                    ' The two defaults differ: with no list, this method uses defaultEnabled
                    ' (False unless given), while IsRowEditEnabled would treat a missing list as
                    ' enabled.
                    If enabledList Is Nothing Then
                        item.Enabled = defaultEnabled
                    Else
                        item.Enabled = IsRowEditEnabled(enabledList, index)
                    End If
                    ' The RowEdit is looked up when the item is clicked, not when the menu is
                    ' built, so one added to owner later is still found; with none present the
                    ' click does nothing.
                    AddHandler item.Click,
                        Sub(sender As Object, e As EventArgs)
                            Dim rowEdit As RowEdit = FindControl(Of RowEdit)(owner)
                            If rowEdit IsNot Nothing Then
                                ' The caption text is passed instead of the enum value, which is
                                ' why GetRowEditCaption must yield the strings the screen expects.
                                rowEdit.OnEditRow(DirectCast(sender, ToolStripMenuItem).Text)
                            End If
                        End Sub
                    menu.Items.Add(item)
                Next
                Return menu
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Function

        ''' <summary>
        ''' マルチロウの行を操作する
        ''' </summary>
        ''' <param name="multiRow">対象のマルチロウ</param>
        ''' <param name="editRowOption">行編集項目の表示名</param>
        ''' <remarks>
        ''' 編集を確定したうえで、行挿入は現在行の上に空行を挿入し（現在セルは元の行に残る）、
        ''' 行削除は選択行を削除する。行コピー・行貼り付け・行クリアのセル値は画面が扱う。
        ''' </remarks>
        Public Shared Sub EditMultiRow(multiRow As GcMultiRow, editRowOption As String)
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")
                ' Committing first writes the value being typed into its own row before rows are
                ' inserted or deleted and indexes shift.
                multiRow.EndEdit()
                Select Case editRowOption
                    Case ROW_INSERT
                        If multiRow.CurrentRow Is Nothing Then
                            ' With no current row, the new row is appended at index RowCount, the
                            ' end of the list.
                            multiRow.Rows.Insert(multiRow.RowCount)
                        Else
                            Dim rowIndex As Integer = multiRow.CurrentRow.Index
                            ' A negative cell index is clamped to 0. Example: current row 3, cell
                            ' 2 inserts at 3, the old row moves to 4, and the current cell becomes
                            ' (4, 2).
                            Dim cellIndex As Integer = Math.Max(0, multiRow.CurrentCellPosition.CellIndex)
                            multiRow.Rows.Insert(rowIndex)
                            multiRow.CurrentCellPosition = New CellPosition(rowIndex + 1, cellIndex)
                        End If
                    Case ROW_DELETE
                        ' Deletion runs only when the control reports it can execute; the other
                        ' captions fall through the Select with no row change.
                        If EditingActions.DeleteSelectedRows.CanExecute(multiRow) Then
                            EditingActions.DeleteSelectedRows.Execute(multiRow)
                        End If
                End Select
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' マルチロウを画面の大きさの変更に合わせる
        ''' </summary>
        ''' <param name="multiRow">対象のマルチロウ</param>
        ''' <remarks>上下左右を親に固定し、画面と一緒に伸縮させる。</remarks>
        Public Shared Sub ResizeMultiRow(multiRow As GcMultiRow)
            multiRow.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        End Sub
#End Region

#Region "ボタン検索"
        ''' <summary>
        ''' ショートカットキーが一致するボタンを取得する
        ''' </summary>
        ''' <param name="container">検索するコントロール（子孫も検索する）</param>
        ''' <param name="keyName">キーの名前（"F1"～"F12"、"Escape"、"CTRLENTER" など）</param>
        ''' <returns>一致したボタン（画面上の順番）。一致なしは空の一覧</returns>
        Public Shared Function FindBRAButtonControl(container As Control, keyName As String) As List(Of BRAReSizeButton)
            Dim key As BRAButton.ShortcutKeyEnum
            ' The parse ignores case, so "f1" and "F1" give the same key; Nothing or an unknown
            ' name returns an empty list.
            If keyName Is Nothing OrElse
                Not System.Enum.TryParse(keyName, True, key) Then
                Return New List(Of BRAReSizeButton)
            End If
            ' Only BRAReSizeButton instances are kept; other BRAButton kinds with the same key are
            ' dropped from the result.
            Return FindBRAButtons(container, key).OfType(Of BRAReSizeButton).ToList()
        End Function

        ''' <summary>
        ''' ショートカットキーが一致するボタンを取得する
        ''' </summary>
        ''' <param name="container">検索するコントロール（子孫も検索する）</param>
        ''' <param name="key">ショートカットキー</param>
        Friend Shared Function FindBRAButtons(container As Control, key As BRAButton.ShortcutKeyEnum) As List(Of BRAButton)
            Dim result As New List(Of BRAButton)
            ' None is excluded so that buttons without a shortcut are never all returned together.
            If key = BRAButton.ShortcutKeyEnum.None Then
                Return result
            End If
            ' The search is depth-first in Controls order: each control is checked before its own
            ' descendants, and buttons' children are searched too.
            For Each child As Control In container.Controls
                Dim button As BRAButton = TryCast(child, BRAButton)
                If button IsNot Nothing AndAlso button.ShortcutKey = key Then
                    result.Add(button)
                End If
                result.AddRange(FindBRAButtons(child, key))
            Next
            Return result
        End Function

        ''' <summary>
        ''' 指定した型の最初のコントロールを取得する（子孫も検索する）
        ''' </summary>
        Friend Shared Function FindControl(Of T As Control)(container As Control) As T
            ' The container itself is never tested, only its descendants, depth-first; the first
            ' match in Controls order wins, and Nothing means none exists.
            For Each child As Control In container.Controls
                If TypeOf child Is T Then
                    Return DirectCast(child, T)
                End If
                Dim found As T = FindControl(Of T)(child)
                If found IsNot Nothing Then
                    Return found
                End If
            Next
            Return Nothing
        End Function
#End Region
    End Class
End Namespace
