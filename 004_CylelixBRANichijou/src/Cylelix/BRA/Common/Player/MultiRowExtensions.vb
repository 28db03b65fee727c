Imports System.Runtime.CompilerServices
Imports GrapeCity.Win.MultiRow

Namespace Global.Cylelix.BRA.Common.Player
    ''' <summary>
    ''' マルチロウのコンボボックスセル操作
    ''' </summary>
    Public Module MultiRowExtensions

        ''' <summary>
        ''' 行のコンボボックスセルを取得する
        ''' </summary>
        ''' <param name="row">行</param>
        ''' <param name="cellName">セル名</param>
        ''' <returns>コンボボックスセル（コンボボックスでない場合は Nothing）</returns>
        <Extension()>
        Public Function ComboBoxCell(row As Row, cellName As String) As ComboBoxCell
            ' TryCast returns Nothing when the named cell is not a combo box cell, so callers must
            ' check before using the result.
            Return TryCast(row.Cells(cellName), ComboBoxCell)
        End Function

        ''' <summary>
        ''' 現在セルをコンボボックスセルとして取得する
        ''' </summary>
        ''' <param name="grid">マルチロウ</param>
        ''' <returns>コンボボックスセル（現在セルがコンボボックスでない場合は Nothing）</returns>
        <Extension()>
        Public Function CurrentComboBoxCell(grid As GcMultiRow) As ComboBoxCell
            ' The same Nothing-on-mismatch rule as ComboBoxCell applies, here for whichever cell
            ' currently has focus.
            Return TryCast(grid.CurrentCell, ComboBoxCell)
        End Function

        ''' <summary>
        ''' 指定位置の項目を選択する
        ''' </summary>
        ''' <param name="cell">コンボボックスセル</param>
        ''' <param name="index">項目の位置</param>
        <Extension()>
        Public Sub SelectComboItem(cell As ComboBoxCell, index As Integer)
            ' Selection is done by assigning the item object itself to Value. An index outside
            ' Items throws from the collection.
            cell.Value = cell.Items(index)
        End Sub

        ''' <summary>
        ''' 条件に合う最初の項目を選択する（合う項目がない場合は選択を変えない）
        ''' </summary>
        ''' <param name="cell">コンボボックスセル</param>
        ''' <param name="predicate">条件</param>
        <Extension()>
        Public Sub SelectComboItem(Of T)(cell As ComboBoxCell, predicate As Func(Of T, Boolean))
            ' The first matching item wins, so with duplicate matches the earliest one is
            ' selected. If nothing matches, Value is left unchanged.
            For Each item As Object In cell.Items
                ' TypeOf skips items that are not a T and also skips Nothing items, so the
                ' predicate only ever sees typed, non-Nothing items.
                If TypeOf item Is T AndAlso IsMatch(predicate, DirectCast(item, T)) Then
                    cell.Value = item
                    Return
                End If
            Next
        End Sub

        ''' <summary>
        ''' 項目が条件に合うかどうか（空項目の Nothing の値を読んで失敗する条件は、?. で読んだ比較と同じく合わないものとする）
        ''' </summary>
        ''' <param name="predicate">条件</param>
        ''' <param name="item">項目</param>
        Private Function IsMatch(Of T)(predicate As Func(Of T, Boolean), item As T) As Boolean
            Try
                ' A NullReferenceException counts as "no match". For example, Function(x)
                ' x.Value.Code = 1 applied to an empty DisplayItem whose Value is Nothing returns
                ' False instead of aborting the search. Any other exception still propagates.
                Return predicate(item)
            Catch ex As NullReferenceException
                Return False
            End Try
        End Function
    End Module
End Namespace
