' Moves a GcMultiRow to its next editable cell. From the list's last cell, it returns the
' selection to the first cell and passes focus to the next control.
Imports Cylelix.BRA.Common.Common
Imports System.Windows.Forms
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Dialog

Namespace Common
''' <summary>
''' 行移動時、最後のセルの場合、次の行の0列目以外は編集不可なので、
''' 次の行の0列目に移動するようにします。
''' </summary>
''' <remarks></remarks>
Public Class CustomNext
    Implements IAction

    Public Function CanExecute(ByVal target As GcMultiRow) As Boolean Implements IAction.CanExecute
        Return True
    End Function

    Public ReadOnly Property DisplayName() As String Implements IAction.DisplayName
        Get
            Return Me.ToString()
        End Get
    End Property

    Public Sub Execute(ByVal target As GcMultiRow) Implements IAction.Execute
        ' With no rows there is no current cell to move from, so focus leaves the grid at once.
        If target.RowCount = 0 Then
            'データが存在しない場合
            ' コントロール遷移
            ComponentActions.SelectNextControl.Execute(target)
            Return

        End If

        Dim lastRow As Boolean = target.CurrentCellPosition.RowIndex = target.RowCount - 1
        ' The last column is judged from the cell count of row 0, so every row is treated as
        ' having the same layout.
        Dim lastCol As Boolean = target.CurrentCellPosition.CellIndex = DirectCast(target.Rows(0), Section).Cells.Count - 1
        If Not (lastRow And lastCol) Then

            'リストの最後のセルではない場合
            ' 操作状態に対するコマンドを取得します（選択状態移動 (次のセル) 処理)
            SelectionActions.MoveToNextCell.Execute(target)

            ' Only one further move is made, so two read-only cells in a row leave the selection
            ' on the second one.
            If target.CurrentCell.ReadOnly Then
                SelectionActions.MoveToNextCell.Execute(target)
            End If
        Else
            'リストの最後のセルの場合
            '先頭のセルへ移動
            ' 操作状態に対するコマンドを取得します（選択状態移動 (先頭) 処理)
            SelectionActions.MoveToFirstCell.Execute(target)
            ' コントロール遷移(デフォルト)
            ComponentActions.SelectNextControl.Execute(target)

        End If
    End Sub
End Class
End Namespace
