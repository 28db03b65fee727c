Imports Cylelix.BRA.Common.Common
Imports GrapeCity.Win.MultiRow
Imports System.Windows.Forms

Namespace Common
''' <summary>
''' 振替伝票入力（BA01）の明細でのセル移動。
''' Enter・Tab・Shift+→ は次の入力可能なセルへ、Shift+Enter・Shift+Tab・Shift+← は前の入力可能なセルへ移動する。
''' </summary>
''' <remarks>
''' 伝票日付は明細の外（年・月・日のテキストボックス）にあり、消費税区分の入力可否は読取専用で表されるため、
''' 移動先は読取専用かどうかだけで決まる。
''' </remarks>
Public Class BA01CustomNext
    Implements IAction

    ''' <summary>Loggerクラス</summary>
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    ''' <summary>キーコード</summary>
    Private _keyCode As Keys

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="keyCode">キーコード</param>
    ''' <param name="year">伝票日付（年）</param>
    ''' <param name="month">伝票日付（月）</param>
    ''' <param name="day">伝票日付（日）</param>
    Public Sub New(ByVal keyCode As Keys, ByVal year As String, ByVal month As String, ByVal day As String)
        ' Only the key is kept, and it alone sets the direction of the move in Execute.
        _keyCode = keyCode
    End Sub

    ''' <summary>
    ''' This always returns True, so the action runs in any grid state; Execute handles an empty
    ''' grid itself.
    ''' </summary>
    Public Function CanExecute(ByVal target As GcMultiRow) As Boolean Implements IAction.CanExecute
        Return True
    End Function

    Public ReadOnly Property DisplayName() As String Implements IAction.DisplayName
        Get
            Return Me.ToString()
        End Get
    End Property

    ''' <summary>
    ''' アクション実行
    ''' </summary>
    ''' <param name="target">対象マルチロウ</param>
    Public Sub Execute(ByVal target As GcMultiRow) Implements IAction.Execute
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            'データが存在しない場合、次のコントロールへ
            If target.RowCount = 0 OrElse target.CurrentCell Is Nothing Then
                ' If there are no rows or no current cell, focus just moves to the next control on
                ' the form.
                ComponentActions.SelectNextControl.Execute(target)
                Return
            End If

            '開いているドロップダウンを閉じる
            Dim combo As ComboBoxEditingControl = TryCast(target.EditingControl, ComboBoxEditingControl)
            ' Any open dropdown is closed before the current cell changes below.
            If combo IsNot Nothing AndAlso combo.DroppedDown Then
                combo.DroppedDown = False
            End If

            ' Every Shift combination except Shift+Right moves backward. For example, Shift+Tab
            ' and Shift+Enter give True, while Shift+Right and plain Tab or Enter give False.
            Dim isBack As Boolean = (_keyCode And Keys.Shift) = Keys.Shift AndAlso (_keyCode And Keys.KeyCode) <> Keys.Right
            ' The last cell index is taken from the first row, so every row is treated as having
            ' the same number of cells.
            Dim lastCell As Integer = target.Rows(0).Cells.Count - 1
            Dim rowIndex As Integer = target.CurrentCellPosition.RowIndex
            Dim cellIndex As Integer = target.CurrentCellPosition.CellIndex

            '入力可能な次（前）のセルを探す
            Do
                ' The search wraps across rows. With lastCell 5, moving forward from (2, 5) gives
                ' (3, 0), and moving back from (2, 0) gives (1, 5).
                If isBack Then
                    cellIndex -= 1
                    If cellIndex < 0 Then
                        rowIndex -= 1
                        cellIndex = lastCell
                    End If
                Else
                    cellIndex += 1
                    If cellIndex > lastCell Then
                        rowIndex += 1
                        cellIndex = 0
                    End If
                End If
                ' Moving back from the first input cell of the first row leaves the current cell
                ' unchanged.
                If rowIndex < 0 Then
                    Return
                End If
                ' Moving forward past the last row leaves the grid instead of wrapping to the top.
                If rowIndex >= target.RowCount Then
                    '明細の最後のセルの場合、次のコントロールへ
                    ComponentActions.SelectNextControl.Execute(target)
                    Return
                End If
                Dim cell As Cell = target.Rows(rowIndex).Cells(cellIndex)
                ' Hidden, unselectable, read-only, label and row-header cells are skipped, as is
                ' every cell of a read-only row. The loop therefore stops only on an editable cell
                ' or at one of the two edges.
                If cell.Visible AndAlso cell.Selectable AndAlso Not cell.ReadOnly AndAlso Not TypeOf cell Is LabelCell _
                    AndAlso Not TypeOf cell Is RowHeaderCell AndAlso Not target.Rows(rowIndex).ReadOnly Then
                    Exit Do
                End If
            Loop

            ' Editing is ended before the position changes, so the old cell's value is committed
            ' first.
            target.EndEdit()
            target.CurrentCellPosition = New CellPosition(rowIndex, cellIndex)
        Catch
            ' Exceptions pass through unchanged, and the Finally still writes the end log.
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
End Class
End Namespace
