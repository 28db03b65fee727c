' Grid action bound to a key in a GcMultiRow: it moves input to the next cell and handles the
' CmcAbHh column together with the hidden value cells that depend on it. Execute decides whether
' the current cell counts as the last of its row, and may reveal and blank value cells according
' to the CmcAbHh value. It then closes an open combo drop-down and moves to the next cell, to a
' newly added row on Enter at the very last cell, or back to the first cell for other keys. Start
' and end entries are logged through BRALogger.
Imports Cylelix.BRA.Common.Common
Imports GrapeCity.Win.MultiRow
Imports System.Windows.Forms
Imports Cylelix.BRA.Common.CMN001_BRAException
Namespace Common
''' <summary>
''' KeyExecute Next用
''' 次のセルへの移動を行う。
''' </summary>
''' <remarks></remarks>
Public Class IN01CustomNext
    Implements IAction

    ''' <summary>
    ''' Logger named after this class; every Execute call on the instance shares it.
    ''' </summary>
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name)

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="keyCode">キーコード</param>
    Public Sub New(keyCode As Keys)
        ' The key is only read at the last cell of the last row: Enter adds a row there, and any
        ' other key wraps to the first cell.
        _keyCode = keyCode
    End Sub

    ''' <summary>
    ''' キーコード
    ''' </summary>
    Private _keyCode As Keys

    ''' <summary>
    ''' 実行可否。
    ''' </summary>
    ''' <param name="target">対象マルチロウ</param>
    ''' <returns>True：実行可、False：実行不可。</returns>
    Public Function CanExecute(target As GcMultiRow) As Boolean Implements IAction.CanExecute
        ' Always returns True, so Execute also runs when the grid has no rows.
        Return True
    End Function

    ''' <summary>表示名。</summary>
    Public ReadOnly Property DisplayName() As String Implements IAction.DisplayName
        Get
            Return ToString()
        End Get
    End Property

    ''' <summary>
    ''' アクション実行。
    ''' </summary>
    ''' <param name="target">対象マルチロウ</param>
    ''' <remarks></remarks>
    Public Sub Execute(target As GrapeCity.Win.MultiRow.GcMultiRow) Implements GrapeCity.Win.MultiRow.IAction.Execute

        Dim loggerAOP As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(loggerAOP, "METHOD_START")

            '行がない場合は実行無効。
            If target.RowCount = 0 Then
                ' With no rows there is no cell to move to, so focus goes on to the next control.
                ComponentActions.SelectNextControl.Execute(target)
                Return
            End If
            '最終行かどうか。
            Dim _lastRow As Boolean = target.CurrentCellPosition.RowIndex = target.RowCount - 1
            '最終列かどうか。
            Dim _lastCell As Boolean = target.CurrentCellPosition.CellIndex = target.Rows(0).Cells.Count - 1
            '最終列を算術区分とする（算術区分を非表示にする場合)
            If target.CurrentCellPosition.CellIndex = target.Rows(0).Cells("TbcKjbnBbSu").CellIndex OrElse _
            target.CurrentCellPosition.CellIndex = target.Rows(0).Cells("TbcKjbnPsSu").CellIndex Then
                ' Column positions are read from row 0 and compared with the current row, which
                ' assumes every row has the same cell layout. Either value cell ends the row.
                _lastCell = True
            End If

            '分子分母が非表示の場合、算術区分と単位IDのコンボボックスがSKJ1として解釈されない
            '                    →1つめにフォーカスを持って行ってしまうため
            '算術区分を表示すると、ふたたび最終列ととらえられてしまう
            If target.CurrentCellPosition.CellIndex = target.Rows(0).Cells("CmcAbHh").CellIndex Then

                ' If the combo is empty, the row ends here only when both TbcKjbnBbSu and
                ' TbcKjbnPsSu are hidden. If it has a value and both are hidden, 分数 shows the
                ' numerator, denominator and separator, while any other value shows TbcKjbnPsSu
                ' and LbcPs; the cells that are shown get blanked.
                If (CType(target.CurrentRow, Section).Cells("CmcAbHh").EditedFormattedValue Is Nothing) OrElse _
                    Object.Equals(CType(target.CurrentRow, Section).Cells("CmcAbHh").EditedFormattedValue, String.Empty) Then

                    If target.CurrentRow.Cells("TbcKjbnBbSu").Visible = False Then
                        If target.CurrentRow.Cells("TbcKjbnPsSu").Visible Then
                        Else
                            _lastCell = True
                        End If
                    Else

                    End If
                Else
                    '通常に場合分け
                    If target.CurrentRow.Cells("TbcKjbnBbSu").Visible = False AndAlso target.CurrentRow.Cells("TbcKjbnPsSu").Visible = False Then
                        '分数なら
                        If target.CurrentRow.Cells("CmcAbHh").EditedFormattedValue.Equals("分数") Then
                            target.CurrentRow.Cells("TbcKjbnBsSu").Visible = True
                            target.CurrentRow.Cells("TbcKjbnBbSu").Visible = True
                            target.CurrentRow.Cells("LbcSep").Visible = True
                            '空欄をセットする
                            '分子と分母には初期で値がついている。
                            target.CurrentRow.Cells("TbcKjbnBsSu").Value = ""
                            target.CurrentRow.Cells("TbcKjbnBbSu").Value = ""

                        Else
                            target.CurrentRow.Cells("TbcKjbnPsSu").Visible = True
                            target.CurrentRow.Cells("LbcPs").Visible = True
                            target.CurrentRow.Cells("TbcKjbnPsSu").Value = ""
                        End If
                    End If
                End If
            End If

            '科目コンボがドロップダウンしている場合、クローズする
            If target.EditingControl IsNot Nothing Then
                Dim cmb As ComboBoxEditingControl = TryCast(target.EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
                If cmb IsNot Nothing AndAlso cmb.DroppedDown Then
                    cmb.DroppedDown = False
                    ' An Enter that closes an open drop-down only confirms the choice. It goes on
                    ' to move or add a row only at the last cell of the last row.
                    If Not (_lastRow And _lastCell) Then
                        Return
                    End If
                End If
            End If

            '最終セルでない場合、次のセルへ移動。
            If Not _lastRow OrElse Not _lastCell Then
                ' Only one extra step is taken: if two read-only cells follow each other, focus
                ' stays on the second.
                SelectionActions.MoveToNextCell.Execute(target)
                '次のセルがReadOnlyなら、もう一つ移動。
                If target.CurrentCell.ReadOnly Then
                    SelectionActions.MoveToNextCell.Execute(target)
                End If
            ElseIf _keyCode = Keys.Enter Then
                '最終行・最終セルならデータ行追加。
                target.Rows.Add()
                '非課税区分が選択されていなかった場合、行追加をキャンセルする
                Dim Free As Boolean = DirectCast(BRASession.GetAttribute("NCJ.IF_RowAdded"), Boolean)
                ' The session value under NCJ.IF_RowAdded decides whether the new row is used.
                ' When it is False, the method returns before moving and before BeginEdit.
                If Free = False Then
                    Return
                End If
                '最終行追加後、次のセルへ移動。
                SelectionActions.MoveToNextCell.Execute(target)
                '次のセルがReadOnlyなら、もう一つ移動。
                If target.CurrentCell.ReadOnly Then
                    SelectionActions.MoveToNextCell.Execute(target)
                End If
            Else
                '最初のセルへ移動。
                SelectionActions.MoveToFirstCell.Execute(target)
                '最初のセルがReadOnlyなら、1つ移動。
                If target.CurrentCell.ReadOnly Then
                    ' A key other than Enter at the very last cell wraps to the first cell instead
                    ' of adding a row.
                    SelectionActions.MoveToNextCell.Execute(target)
                End If
            End If

            ' Opens the editor on the cell reached, with its text selected.
            target.BeginEdit(True)

        Catch ex As InvalidOperationException

            ' When the grid raises InvalidOperationException, editing is started and a Tab
            ' keystroke is posted so that focus still moves on.
            target.BeginEdit(True)
            SendKeys.Send("{TAB}")
            Return

        Catch ex As Exception
            Throw 'その他のExceptionは読み込み元に通知
        Finally
            ' Runs on every exit, including the early returns and the rethrow.
            _logger.WriteInfoLog(loggerAOP, "METHOD_END")
        End Try

    End Sub

End Class
End Namespace
