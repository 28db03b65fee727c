' Drives keyboard navigation in a GcMultiRow journal-entry grid, with each instance bound to one
' key code. Execute uses whereToMove to decide whether that key moves the current cell backward or
' forward. It reads the current row's date parts and debit and credit account codes through
' ConverNullToEmpty. For account and money cells it asks IsMoveToCmbCell whether the ZeiKbn combo
' cell should be entered; that method reads the account table and settings held in BRASession. On
' the last row, session display and lock modes decide whether Enter appends a row or
' moveToStartLine sends the cursor back to the first editable row.
Option Explicit On
Option Strict On

Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Common
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util

Imports System.Text
Imports System.Windows.Forms

Imports Cylelix.BRA.Common.Common.DateTimeUtils

Namespace Common
    ''' <summary>
    ''' Implements the MultiRow IAction contract, so the grid can call Execute when the bound key is
    ''' pressed. All decisions depend on the current cell, the current row's values and the stored
    ''' key code.
    ''' </summary>
    Public Class BB01CustomNext
        Implements IAction

        ''' <summary>Loggerクラス</summary>
        Dim _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

        ''' <summary>キーコード</summary>
        Dim _keyCode As Keys

        ''' <summary>
        ''' These are the two results whereToMove can return, and every branch in Execute compares
        ''' against MOVE_PREVIOUS only.
        ''' </summary>
        Const MOVE_PREVIOUS As Integer = 0
        Const MOVE_NEXT As Integer = 1

        ''' <summary>
        ''' Always returns True, so the grid never disables this action; every guard lives inside
        ''' Execute.
        ''' </summary>
        Public Function CanExecute(target As GrapeCity.Win.MultiRow.GcMultiRow) As Boolean Implements GrapeCity.Win.MultiRow.IAction.CanExecute
            Return True
        End Function

        ''' <summary>
        ''' There is no ToString override, so this returns the type name from Object.ToString.
        ''' </summary>
        Public ReadOnly Property DisplayName() As String Implements GrapeCity.Win.MultiRow.IAction.DisplayName
            Get
                Return Me.ToString
            End Get
        End Property

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New(ByVal keyCode As Keys)
            ' The key code is fixed for the life of the instance; whereToMove and the Enter checks
            ' in Execute both read it.
            _keyCode = keyCode
        End Sub

        ''' <summary>
        ''' the multirow control
        ''' </summary>
        ''' <param name="target">GcMultiRow</param>
        Public Sub Execute(ByVal target As GrapeCity.Win.MultiRow.GcMultiRow) Implements GrapeCity.Win.MultiRow.IAction.Execute
            ' Works as a chain of checks on the current cell. Each matching branch sets
            ' CurrentCellPosition directly or calls a SelectionActions move, then calls
            ' BeginEdit(True) and returns, so at most one branch acts per key press.
            Dim mCurMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' An InvalidOperationException from any step lands in the first Catch, which only
            ' reopens the editor. Every other exception is rethrown, and the end log entry is
            ' written in all cases.
            Try
                _logger.WriteInfoLog(mCurMethodName, "METHOD_START", Nothing, Nothing)
                'CheckCurrentRow
                If target.CurrentRow Is Nothing Then Return

                'Move to next control if row count is zero
                If target.RowCount <= 0 Then
                    ' With no rows there is nothing to navigate, so focus leaves the grid for the
                    ' next control on the form.
                    ComponentActions.SelectNextControl.Execute(target)
                    Return

                End If

                'Close ComboBox if editing
                If Not target.EditingControl Is Nothing Then
                    ' If a combo editor has its list open, the list is closed and the cursor steps
                    ' back one cell. The isLastRow and isLastCell values below are then computed
                    ' from that new position.
                    Dim combo As GrapeCity.Win.MultiRow.ComboBoxEditingControl = _
                        TryCast(target.EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
                    If Not combo Is Nothing Then
                        If combo.DroppedDown = True Then
                            combo.DroppedDown = False
                            SelectionActions.MoveToPreviousCell.Execute(target)
                        End If
                    End If
                End If

                'set moving state
                Dim currentCellPosition As GrapeCity.Win.MultiRow.CellPosition
                ' isLastRow compares the row index with RowCount - 1. For example, in a 5-row grid
                ' only row index 4 counts as the last row.
                Dim isLastRow As Boolean = (target.CurrentCellPosition.RowIndex = target.RowCount - 1)
                ' The cell count is taken from row 0, so every row is assumed to share that
                ' layout. With 15 cells, only cell index 14 is the last cell.
                Dim isLastCell As Boolean = _
                        (target.CurrentCellPosition.CellIndex = target.Rows(0).Cells.Count - 1)

                ' The date parts are trimmed both inside ConverNullToEmpty and here. They are
                ' passed unchanged to IsMoveToCmbCell, which checks whether they form a real date.
                Dim yearStr As String = NXStringUtil.Trim(Me.ConverNullToEmpty(target.CurrentRow.Cells("TbcDenpdateYear").Value))
                Dim monthStr As String = NXStringUtil.Trim(Me.ConverNullToEmpty(target.CurrentRow.Cells("TbcDenpdateMonth").Value))
                Dim dayStr As String = NXStringUtil.Trim(Me.ConverNullToEmpty(target.CurrentRow.Cells("TbcDenpdateDay").Value))

                ' The length of these codes decides many moves below. Codes shorter than 3
                ' characters are treated as not yet entered.
                Dim debitKmkCd As String = NXStringUtil.Trim(Me.ConverNullToEmpty(target.CurrentRow.Cells("CmcKrktKmkCd").Value))
                Dim creditKmkCd As String = NXStringUtil.Trim(Me.ConverNullToEmpty(target.CurrentRow.Cells("CmcKsktKmkCd").Value))

                ' At the final cell of the final row, the current cell is reset to the row's year
                ' cell before focus leaves the grid. When focus comes back, editing resumes at the
                ' start of that row.
                If isLastRow Then
                    If isLastCell Then
                        currentCellPosition = _
                            New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, "TbcDenpdateYear")
                        target.CurrentCellPosition = currentCellPosition

                        '次コントロールを選択
                        ComponentActions.SelectNextControl.Execute(target)
                        Return
                    End If
                End If

                ' Every branch inside this block returns. Only a last cell on a row other than the
                ' final one falls through to the next-row move at the end.
                If isLastCell = False Then
                    ' These stay at the Integer default of 0 unless the current row is the last
                    ' one. On other rows the later test "gamenMode = 0 AndAlso nyuryokulockMode <>
                    ' 0" is therefore always False.
                    Dim gamenMode As Integer
                    Dim nyuryokulockMode As Integer

                    If isLastRow Then
                        ' DirectCast to Integer turns a missing (Nothing) attribute into 0. A
                        ' boxed value of another type raises InvalidCastException, which the
                        ' general Catch rethrows.
                        gamenMode = DirectCast(BRASession.GetAttribute("NCJ.IF_GamenHyojiMode"), Integer)
                        '科目名表示方式
                        nyuryokulockMode = DirectCast(BRASession.GetAttribute("NCJ.IF_NyryklockMode"), Integer)
                        '貸方科目行に入る機能

                        If gamenMode = 0 AndAlso nyuryokulockMode <> 0 Then
                            '画面表示方式=明細科目項目毎

                            If target.CurrentRow.Cells("CmcKsktZeiKbn").ReadOnly Then
                                ' This path runs when the credit ZeiKbn cell is read-only and
                                ' Enter is pressed on the credit money cell. It copies the credit
                                ' money's edited text into the debit money cell and appends a row
                                ' instead of moving the cursor.
                                If target.CurrentCell.CellIndex = target.CurrentRow.Cells("TbcKsktMoney").CellIndex Then
                                    If _keyCode = Keys.Enter Then
                                        ' EditedFormattedValue is used so that an amount still
                                        ' being typed is copied, not the last committed Value.
                                        target.CurrentRow.Cells("TbcKrktMoney").Value = target.CurrentRow.Cells("TbcKsktMoney").EditedFormattedValue
                                        target.Rows.Add()
                                        Return

                                    End If
                                End If
                            ElseIf target.CurrentCell.CellIndex = target.CurrentRow.Cells("CmcKsktZeiKbn").CellIndex Then
                                ' Pressing Enter on an editable credit ZeiKbn cell in the last row
                                ' appends a row and leaves the cursor where it is.
                                If _keyCode = Keys.Enter Then
                                    target.Rows.Add()
                                    Return

                                End If
                            ElseIf target.CurrentCell.CellIndex = target.CurrentRow.Cells("TbcKsktMoney").CellIndex Then

                                ' This requires exactly 3 characters, unlike the "< 3" checks
                                ' below. A 4-character code such as "1234" skips this shortcut and
                                ' is handled by the general credit money branch.
                                If creditKmkCd IsNot Nothing AndAlso creditKmkCd.Length = 3 Then

                                    ' The row is appended only when the account needs no ZeiKbn
                                    ' entry. Otherwise the general credit money branch below moves
                                    ' the cursor on to the combo.
                                    If Me.IsMoveToCmbCell(creditKmkCd, yearStr, monthStr, dayStr) = False Then
                                        If _keyCode = Keys.Enter Then
                                            target.CurrentRow.Cells("TbcKrktMoney").Value = target.CurrentRow.Cells("TbcKsktMoney").EditedFormattedValue
                                            target.Rows.Add()
                                            Return

                                        End If
                                    End If

                                End If
                            End If
                        End If
                    End If

                    ' Handles the debit account code cell. The targets depend on whether a code is
                    ' entered, whether the debit sub-account cell is editable, and what
                    ' IsMoveToCmbCell says.
                    If target.CurrentCell.CellIndex = target.CurrentRow.Cells("CmcKrktKmkCd").CellIndex Then

                        ' A code such as "12" (length 2) counts as missing. Backward goes to the
                        ' debit money cell, and forward skips straight to the summary cell
                        ' TbcTkyMei.
                        If debitKmkCd Is Nothing OrElse debitKmkCd.Length < 3 Then

                            If whereToMove() = MOVE_PREVIOUS Then
                                currentCellPosition = _
                                New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, "TbcKrktMoney")
                                target.CurrentCellPosition = currentCellPosition
                            Else
                                currentCellPosition = _
                                    New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, "TbcTkyMei")
                                target.CurrentCellPosition = currentCellPosition
                            End If

                            ' BeginEdit(True) opens the editor on the new cell with its content
                            ' selected, so typing replaces the value.
                            target.BeginEdit(True)
                            Return
                        End If

                        ' When the debit sub-account cell is read-only it is never a target. The
                        ' move goes either to the debit ZeiKbn combo or past it to the summary.
                        If target.CurrentRow.Cells("TbcKrktHjKmkCd").ReadOnly Then

                            ' If IsMoveToCmbCell is True, for example because the account has no
                            ' Shhz_kbn under setting kbn 1, a forward move lands on CmcKrktZeiKbn
                            ' so the tax category can be chosen.
                            If Me.IsMoveToCmbCell(debitKmkCd, yearStr, monthStr, dayStr) Then
                                If whereToMove() = MOVE_PREVIOUS Then
                                    currentCellPosition = _
                                    New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, "TbcKrktMoney")
                                    target.CurrentCellPosition = currentCellPosition
                                Else
                                    currentCellPosition = _
                                        New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, "CmcKrktZeiKbn")
                                    target.CurrentCellPosition = currentCellPosition
                                End If

                                target.BeginEdit(True)
                                Return

                            Else

                                ' The account needs no ZeiKbn entry, so a forward move jumps to
                                ' the summary cell and skips the combo.
                                If whereToMove() = MOVE_PREVIOUS Then
                                    currentCellPosition = _
                                    New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, "TbcKrktMoney")
                                    target.CurrentCellPosition = currentCellPosition
                                Else
                                    currentCellPosition = _
                                      New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, "TbcTkyMei")
                                    target.CurrentCellPosition = currentCellPosition
                                End If

                                target.BeginEdit(True)
                                Return
                            End If
                        End If

                        ' The sub-account cell is editable, so the grid's ordinary previous or
                        ' next cell order applies.
                        If whereToMove() = MOVE_PREVIOUS Then
                            SelectionActions.MoveToPreviousCell.Execute(target)
                        Else
                            SelectionActions.MoveToNextCell.Execute(target)
                        End If

                        target.BeginEdit(True)
                        Return
                    End If
                    ' Handles the debit sub-account cell. Backward goes to the debit account code
                    ' unless the grid's own order is kept because the ZeiKbn combo is needed.
                    If target.CurrentCell.CellIndex = target.CurrentRow.Cells("TbcKrktHjKmkCd").CellIndex Then

                        ' Without a usable debit code, a forward move skips to the summary cell,
                        ' as it does from the debit account code cell.
                        If debitKmkCd Is Nothing OrElse debitKmkCd.Length < 3 Then

                            If whereToMove() = MOVE_PREVIOUS Then
                                currentCellPosition = _
                                    New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, "CmcKrktKmkCd")
                                target.CurrentCellPosition = currentCellPosition
                            Else
                                currentCellPosition = _
                                    New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, "TbcTkyMei")
                                target.CurrentCellPosition = currentCellPosition
                            End If

                            target.BeginEdit(True)
                            Return
                        End If

                        ' When the combo is needed, the grid's ordinary order applies from here.
                        ' Otherwise the explicit targets below bypass the combo.
                        If Me.IsMoveToCmbCell(debitKmkCd, yearStr, monthStr, dayStr) Then

                            If whereToMove() = MOVE_PREVIOUS Then
                                SelectionActions.MoveToPreviousCell.Execute(target)
                            Else
                                SelectionActions.MoveToNextCell.Execute(target)
                            End If

                            target.BeginEdit(True)
                            Return
                        Else
                            ' The account needs no ZeiKbn entry: backward returns to the debit
                            ' account code and forward goes to the summary cell.
                            If whereToMove() = MOVE_PREVIOUS Then
                                currentCellPosition = _
                                New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, "CmcKrktKmkCd")
                                target.CurrentCellPosition = currentCellPosition
                            Else
                                currentCellPosition = _
                                  New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, "TbcTkyMei")
                                target.CurrentCellPosition = currentCellPosition
                            End If

                            target.BeginEdit(True)
                            Return
                        End If
                    End If

                    ' Handles the credit account code cell. Backward always goes to the summary
                    ' cell and forward goes to the credit money cell, unless the credit
                    ' sub-account cell is editable and the code is filled.
                    If target.CurrentCell.CellIndex = target.CurrentRow.Cells("CmcKsktKmkCd").CellIndex Then

                        ' A code such as "7" counts as missing, so the credit sub-account cell is
                        ' skipped and the cursor goes straight to the credit money cell.
                        If creditKmkCd Is Nothing OrElse creditKmkCd.Length < 3 Then

                            If whereToMove() = MOVE_PREVIOUS Then
                                currentCellPosition = _
                                    New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, "TbcTkyMei")
                                target.CurrentCellPosition = currentCellPosition
                            Else
                                currentCellPosition = _
                                    New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, "TbcKsktMoney")
                                target.CurrentCellPosition = currentCellPosition
                            End If

                            target.BeginEdit(True)
                            Return
                        End If

                        ' A read-only credit sub-account cell is skipped in both directions, so
                        ' the targets match the missing-code case.
                        If target.CurrentRow.Cells("TbcKsktHjKmkCd").ReadOnly Then

                            If whereToMove() = MOVE_PREVIOUS Then
                                currentCellPosition = _
                                    New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, "TbcTkyMei")
                                target.CurrentCellPosition = currentCellPosition
                            Else
                                currentCellPosition = _
                                    New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, "TbcKsktMoney")
                                target.CurrentCellPosition = currentCellPosition
                            End If

                            target.BeginEdit(True)
                            Return

                        Else

                            ' With an editable credit sub-account and a full code, the grid's own
                            ' order applies, so the sub-account cell is visited.
                            If whereToMove() = MOVE_PREVIOUS Then
                                SelectionActions.MoveToPreviousCell.Execute(target)
                            Else
                                SelectionActions.MoveToNextCell.Execute(target)
                            End If

                            target.BeginEdit(True)
                            Return
                        End If
                    End If

                    ' Handles the credit money cell. The targets depend on whether a credit code
                    ' is entered, whether the ZeiKbn combo is needed, whether this is the last
                    ' row, and the session modes read above.
                    If target.CurrentCell.CellIndex = target.CurrentRow.Cells("TbcKsktMoney").CellIndex Then

                        If creditKmkCd Is Nothing OrElse creditKmkCd.Length < 3 Then
                            '貸方科目未入力時
                            If isLastRow Then
                                '行終端
                                If gamenMode = 0 AndAlso nyuryokulockMode <> 0 Then
                                    '画面表示方式=明細科目項目毎

                                    '貸方科目行に入る機能 = 入る機能設定と同じ場合次行選択しない
                                    If whereToMove() = MOVE_PREVIOUS Then
                                        '前のコントロールへ
                                        If target.CurrentRow.Cells("TbcKsktHjKmkCd").ReadOnly Then
                                            ' Backward from credit money returns to the credit
                                            ' sub-account cell, or to the credit account code when
                                            ' the sub-account is read-only.
                                            currentCellPosition = _
                                                New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, "CmcKsktKmkCd")
                                            target.CurrentCellPosition = currentCellPosition
                                        Else
                                            currentCellPosition = _
                                                New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, "TbcKsktHjKmkCd")
                                            target.CurrentCellPosition = currentCellPosition
                                        End If


                                    Else
                                        '次のコントロールへ
                                        moveToStartLine(isLastRow, target, gamenMode)
                                    End If
                                Else
                                    '前のコントロールへ
                                    If whereToMove() = MOVE_PREVIOUS Then
                                        ' When the mode condition is off in the last row, a
                                        ' forward move wraps to the first cell of the same row
                                        ' instead of leaving it.
                                        SelectionActions.MoveToPreviousCell.Execute(target)
                                    Else
                                        '次のコントロールへ
                                        SelectionActions.MoveToFirstCellInRow.Execute(target)
                                    End If
                                End If
                            Else
                                '一般
                                '前のコントロールへ
                                If whereToMove() = MOVE_PREVIOUS Then
                                    ' On rows other than the last, backward uses the same
                                    ' sub-account or account-code rule as in the last row.
                                    If target.CurrentRow.Cells("TbcKsktHjKmkCd").ReadOnly Then
                                        currentCellPosition = _
                                            New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, "CmcKsktKmkCd")
                                        target.CurrentCellPosition = currentCellPosition
                                    Else
                                        currentCellPosition = _
                                            New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, "TbcKsktHjKmkCd")
                                        target.CurrentCellPosition = currentCellPosition
                                    End If
                                Else
                                    '次のコントロールへ
                                    SelectionActions.MoveToNextRow.Execute(target)
                                    ' Forward on a row other than the last goes to the first cell
                                    ' of the next row. Both calls are needed, because
                                    ' MoveToNextRow alone keeps the cell position within the row.
                                    SelectionActions.MoveToFirstCellInRow.Execute(target)
                                End If
                            End If
                            target.BeginEdit(True)
                            Return
                        End If

                        ' The account needs the ZeiKbn combo, so a forward move goes to the next
                        ' cell in the grid order instead of leaving the row.
                        If Me.IsMoveToCmbCell(creditKmkCd, yearStr, monthStr, dayStr) Then
                            '前のコントロールへ
                            If whereToMove() = MOVE_PREVIOUS Then
                                If target.CurrentRow.Cells("TbcKsktHjKmkCd").ReadOnly Then
                                    currentCellPosition = _
                                        New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, "CmcKsktKmkCd")
                                    target.CurrentCellPosition = currentCellPosition
                                Else
                                    currentCellPosition = _
                                        New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, "TbcKsktHjKmkCd")
                                    target.CurrentCellPosition = currentCellPosition
                                End If
                            Else
                                '次のコントロールへ
                                SelectionActions.MoveToNextCell.Execute(target)
                            End If
                            target.BeginEdit(True)
                            Return
                        Else
                            ' No combo is needed, so the handling matches the missing-code case:
                            ' wrap to the start line or first cell on the last row, and go to the
                            ' next row's first cell elsewhere.
                            If isLastRow Then
                                '行終端
                                If gamenMode = 0 AndAlso nyuryokulockMode <> 0 Then
                                    '画面表示方式=明細科目項目毎
                                    '貸方科目行に入る機能 = 入る機能設定と同じ場合次行選択しない
                                    If whereToMove() = MOVE_PREVIOUS Then
                                        '前のコントロールへ
                                        currentCellPosition = _
                                            New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, If(target.CurrentRow.Cells("TbcKsktHjKmkCd").ReadOnly, "CmcKsktKmkCd", "TbcKsktHjKmkCd"))
                                        ' The inline If picks the credit account code when the
                                        ' sub-account is read-only, and the sub-account cell
                                        ' otherwise, as in the missing-code branch.
                                        target.CurrentCellPosition = currentCellPosition
                                    Else
                                        '次のコントロールへ
                                        moveToStartLine(isLastRow, target, gamenMode)

                                    End If
                                Else
                                    '前のコントロールへ
                                    If whereToMove() = MOVE_PREVIOUS Then
                                        ' With the mode condition off in the last row, backward
                                        ' takes the grid's previous cell and forward returns to
                                        ' the first cell of the current row.
                                        SelectionActions.MoveToPreviousCell.Execute(target)
                                    Else
                                        '次のコントロールへ
                                        SelectionActions.MoveToFirstCellInRow.Execute(target)
                                    End If

                                End If
                            Else
                                '一般
                                '前のコントロールへ
                                If whereToMove() = MOVE_PREVIOUS Then
                                    ' This backward target is the same as in the last row, written
                                    ' with the inline If form.
                                    currentCellPosition = _
                                            New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, If(target.CurrentRow.Cells("TbcKsktHjKmkCd").ReadOnly, "CmcKsktKmkCd", "TbcKsktHjKmkCd"))
                                    target.CurrentCellPosition = currentCellPosition
                                Else
                                    '次のコントロールへ
                                    SelectionActions.MoveToNextRow.Execute(target)
                                    SelectionActions.MoveToFirstCellInRow.Execute(target)

                                End If
                            End If
                        End If
                        ' A single BeginEdit covers every branch above, including the moves made
                        ' by moveToStartLine, which calls BeginEdit itself.
                        target.BeginEdit(True)
                        Return
                    End If

                    ' Handles the credit ZeiKbn combo. Backward always goes to the credit money
                    ' cell except in the last row with the mode condition off, where the grid's
                    ' previous cell is used.
                    If target.CurrentCell.CellIndex = target.CurrentRow.Cells("CmcKsktZeiKbn").CellIndex Then

                        ' Forward mirrors the credit money cell: the start line under the mode
                        ' condition, the first cell of the same row otherwise, and the next row's
                        ' first cell on other rows.
                        If isLastRow Then
                            '行終端
                            If gamenMode = 0 AndAlso nyuryokulockMode <> 0 Then
                                '画面表示方式=明細科目項目毎

                                If whereToMove() = MOVE_PREVIOUS Then
                                    '前のコントロールへ
                                    currentCellPosition = _
                                        New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, "TbcKsktMoney")
                                    ' moveToStartLine is given gamenMode, which is known to be 0
                                    ' here, so in the last row it always searches for an editable
                                    ' row.
                                    target.CurrentCellPosition = currentCellPosition
                                Else
                                    '次のコントロールへ
                                    moveToStartLine(isLastRow, target, gamenMode)
                                End If
                            Else
                                '前のコントロールへ
                                If whereToMove() = MOVE_PREVIOUS Then
                                    SelectionActions.MoveToPreviousCell.Execute(target)
                                Else
                                    '次のコントロールへ
                                    SelectionActions.MoveToFirstCellInRow.Execute(target)
                                End If
                            End If
                        Else
                            '一般
                            '前のコントロールへ
                            If whereToMove() = MOVE_PREVIOUS Then
                                ' On rows other than the last, backward from the combo is fixed to
                                ' the credit money cell, whatever cell precedes it in the grid
                                ' order.
                                currentCellPosition = _
                                    New GrapeCity.Win.MultiRow.CellPosition(target.CurrentRow.Index, "TbcKsktMoney")
                                target.CurrentCellPosition = currentCellPosition
                            Else
                                '次のコントロールへ
                                SelectionActions.MoveToNextRow.Execute(target)
                                ' Forward from the combo on rows other than the last goes to the
                                ' first cell of the next row.
                                SelectionActions.MoveToFirstCellInRow.Execute(target)
                            End If
                        End If
                        target.BeginEdit(True)
                        Return
                    End If
                    ' Handles the year cell. All the last-row and mode branches do the same thing,
                    ' a plain previous or next cell move, so the year cell never uses special
                    ' targets.
                    If target.CurrentCell.CellIndex = target.CurrentRow.Cells("TbcDenpdateYear").CellIndex Then

                        If isLastRow Then
                            '行終端
                            If gamenMode = 0 AndAlso nyuryokulockMode <> 0 Then
                                '画面表示方式=明細科目項目毎

                                If whereToMove() = MOVE_PREVIOUS Then
                                    '前のコントロールへ
                                    SelectionActions.MoveToPreviousCell.Execute(target)
                                Else
                                    ' 次のコントロールへ
                                    SelectionActions.MoveToNextCell.Execute(target)
                                End If
                            Else
                                '前のコントロールへ
                                If whereToMove() = MOVE_PREVIOUS Then
                                    SelectionActions.MoveToPreviousCell.Execute(target)
                                Else
                                    ' 次のコントロールへ
                                    SelectionActions.MoveToNextCell.Execute(target)
                                End If
                            End If
                        Else
                            '一般
                            '前のコントロールへ
                            If whereToMove() = MOVE_PREVIOUS Then
                                SelectionActions.MoveToPreviousCell.Execute(target)
                            Else
                                ' 次のコントロールへ
                                SelectionActions.MoveToNextCell.Execute(target)
                            End If
                        End If
                        target.BeginEdit(True)
                        Return
                    End If

                    '前のコントロールへ
                    If whereToMove() = MOVE_PREVIOUS Then
                        ' Any other cell that is not the last cell uses the grid's ordinary
                        ' previous or next order.
                        SelectionActions.MoveToPreviousCell.Execute(target)
                    Else
                        '次のコントロールへ
                        SelectionActions.MoveToNextCell.Execute(target)
                    End If

                    ' As in the other branches, the editor is opened on the cell just reached.
                    target.BeginEdit(True)
                    Return
                End If

                '次のコントロールへ
                SelectionActions.MoveToNextRow.Execute(target)
                ' This is reached only for the last cell of a row other than the final one. The
                ' cursor continues at the first cell of the next row.
                SelectionActions.MoveToFirstCellInRow.Execute(target)

                ' This call opens the editor on the first cell of that next row.
                target.BeginEdit(True)

            Catch ex As InvalidOperationException
                ' A move the grid refuses, or an InvalidOperationException from a called method,
                ' is absorbed here and editing resumes on whatever cell is current.
                target.BeginEdit(True)

            Catch ex As Exception
                ' Any other exception goes to the caller unchanged after the Finally log entry.
                Throw

            Finally
                ' The end entry is logged on every exit path, including the early Returns inside
                ' the Try.
                _logger.WriteInfoLog(mCurMethodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' Moves the cursor to the year cell of the first row that is not read-only. It acts only
        ''' when isLastRow is True and gmhjMode is 0, and otherwise leaves the position untouched.
        ''' </summary>
        Public Sub moveToStartLine(isLastRow As Boolean, target As GcMultiRow, gmhjMode As Integer)
            If isLastRow AndAlso gmhjMode = 0 Then
                ' Rows are scanned from index 0. For example, if rows 0 and 1 are read-only, the
                ' cursor lands on row 2's year cell.
                For i As Integer = 0 To target.RowCount - 1
                    ' If every row is read-only the loop ends without moving, and the caller's
                    ' BeginEdit applies to the current cell.
                    If Not target.Rows(i).ReadOnly Then
                        target.CurrentCellPosition = New CellPosition(i, "TbcDenpdateYear")
                        target.BeginEdit(True)
                        Exit For
                    End If
                Next
            End If
        End Sub

        ''' <summary>
        ''' Returns True when the account with code kmkCd should get a ZeiKbn entry. It uses the
        ''' organisation settings and account list from BRASession, and the date decides which pair
        ''' of tax settings applies.
        ''' </summary>
        Public Function IsMoveToCmbCell(kmkCd As String, year As String, month As String, day As String) As Boolean

            Dim mCurMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(mCurMethodName, "METHOD_START", Nothing, Nothing)

                '組織操作・表示設定テーブル情報取得
                Dim th As T000_khnjh = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
                '勘定科目テーブル情報取得
                Dim tk As List(Of T002_knjkmk) = CType(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))

                ' Finds every account whose code begins with kmkCd; if none does, the method
                ' returns False before reading any date or flag.
                Dim lstKmkCd As List(Of T002_knjkmk) = (From key In tk Where key.Kmk_cd.StartsWith(kmkCd)).ToList

                If lstKmkCd.Count = 0 Then
                    Return False
                End If

                Dim shhzFlg As Boolean
                Dim shhzKbn As Integer

                ' If the entered parts do not form an existing date, the Tndshhiz pair is used
                ' without comparing against Kaikkknend_date.
                If Not DateTimeUtils.CheckDateExist(year, month, day) Then
                    shhzFlg = th.Tndshhiz_flg.Value
                    shhzKbn = th.Tndshhiz_kbn.Value
                Else
                    Dim sb As New System.Text.StringBuilder()
                    sb.Append(year)
                    sb.Append("/")
                    sb.Append(month)
                    sb.Append("/")
                    sb.Append(day)
                    ' The parts are joined as "year/month/day" and parsed. CheckDateExist has
                    ' already confirmed they form a real date.
                    Dim targetDate As DateTime = DateTime.Parse(sb.ToString)

                    ' A date on or after Kaikkknend_date uses the Tndshhiz pair; a date even one
                    ' day earlier uses the Jndshhiz pair.
                    If th.Kaikkknend_date <= targetDate Then
                        shhzFlg = th.Tndshhiz_flg.Value
                        shhzKbn = th.Tndshhiz_kbn.Value
                    Else
                        shhzFlg = th.Jndshhiz_flg.Value
                        shhzKbn = th.Jndshhiz_kbn.Value
                    End If
                End If
                '勘定科目テーブル情報取得
                Dim lstTks As List(Of T002_knjkmk) = (From key In tk Where key.Kmk_cd = kmkCd).ToList
                ' Only an exact code match is used from here; a code that is merely a prefix of
                ' other codes returns False.
                If lstTks.Count = 0 Then
                    Return False
                End If
                ' If several entries share the code, the first one in list order decides.
                Dim tks As T002_knjkmk = lstTks.Item(0)

                '消費税を使用する場合
                If shhzFlg = True AndAlso shhzKbn = 1 Then
                    ' With flag on and kbn 1, the combo is needed only for an account whose
                    ' Shhz_kbn is Nothing.
                    If tks.Shhz_kbn Is Nothing Then
                        Return True
                    Else
                        Return False
                    End If

                    '伝票種別が「課税仕入」のデータが入力時
                ElseIf shhzFlg = True AndAlso shhzKbn = 2 Then
                    Dim check As Boolean = True
                    '課税所得フラグが ON の場合のみ有効
                    If tks.Knikz_flg = check Then
                        Return True
                    Else
                        Return False
                    End If
                End If

                ' A flag that is off, or any kbn other than 1 or 2, means no combo.
                Return False

            Catch ex As Exception
                Throw
            Finally
                _logger.WriteInfoLog(mCurMethodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Function

        ''' <summary>
        ''' オブジェクトがNullなら空文字列を返却する
        ''' </summary>
        ''' <param name="objectString">文字列格納オブジェクト</param>
        ''' <returns>string</returns>
        Private Function ConverNullToEmpty(ByVal objectString As Object) As String
            ' Turns a cell value into a trimmed string so callers can test its length without a
            ' null check; Nothing becomes an empty string.
            Dim mCurMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim strRet As String
            Try
                _logger.WriteInfoLog(mCurMethodName, "METHOD_START", Nothing, Nothing)
                If objectString Is Nothing Then
                    strRet = String.Empty
                Else
                    ' Non-string cell values are converted with CType before trimming, so a number
                    ' such as 123 becomes "123".
                    strRet = NXStringUtil.Trim(CType(objectString, String))
                End If

            Catch ex As Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(mCurMethodName, "METHOD_END", Nothing, Nothing)
            End Try

            ' strRet is set on every path that reaches this line, because any exception leaves the
            ' method before it.
            Return strRet

        End Function

        ''' <summary>
        ''' 前のコントロールに移動
        ''' 次のコントロールに移動
        ''' </summary>
        Private Function whereToMove() As Integer

            '次のコントロールに移動
            Dim direct As Integer = MOVE_NEXT

            'Move to previous control
            If _keyCode = (Keys.LButton Or Keys.Back Or Keys.Shift) Then
                ' In the Keys enumeration, LButton Or Back equals Tab, so this test matches
                ' Shift+Tab.
                direct = MOVE_PREVIOUS
            End If

            ' LButton Or Back Or MButton equals Enter, so this test matches Shift+Enter.
            If _keyCode = (Keys.LButton Or Keys.Back Or Keys.Shift Or Keys.MButton) Then
                direct = MOVE_PREVIOUS
            End If

            ' LButton Or MButton Or Space equals Left, so this test matches Shift+Left. Every
            ' other key, including plain Enter and Tab, keeps MOVE_NEXT.
            If _keyCode = (Keys.LButton Or Keys.Shift Or Keys.MButton Or Keys.Space) Then
                direct = MOVE_PREVIOUS
            End If

            ' The result depends only on _keyCode, so every call on the same instance returns the
            ' same direction.
            Return direct

        End Function

    End Class

End Namespace
