' Custom navigation action for a GcMultiRow entry grid: each instance is bound to one key and,
' when run, decides which cell or row gets focus next and reopens the editor there. Execute reads
' the current row's date and code cells and several BRASession values: the title code, the header
' table, the display and input-lock modes, and the code list. It then dispatches on the current
' cell. whereToMove turns the bound key into a backward or forward direction, IsMoveToCmbCell
' approves or rejects a code using the session tables, and moveToStartLine resets the position to
' the start of a row. Extra handling, including adding rows on Enter, applies only on the row
' whose tag has RowKbn 1, in display mode 0 with a nonzero input lock.
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Hitachi.Cocktail.NXpand.Util
Imports System.Text
Imports GrapeCity.Win.MultiRow.ComboBox
Imports GrapeCity.Win.MultiRow.ComboBoxColumn
Imports Cylelix.BRA.Nichijou.BG01


Namespace Common
''' <summary>
''' Implements IAction so the grid can bind one instance per key; the key passed to the constructor
''' fixes the direction for the instance's whole life.
''' </summary>
Public Class BG01CustomNext
    Implements IAction

    ''' <summary>
    ''' Logger named after this class by reflection; every method here writes a start and an end
    ''' entry, including ConverNullToEmpty, which runs once per cell value read.
    ''' </summary>
    Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    ''' <summary>
    ''' Key this instance is bound to; whereToMove and the Enter checks in Execute read it, and
    ''' nothing changes it after construction.
    ''' </summary>
    Private _keyCode As Keys
    ''' <summary>
    ''' Direction codes returned by whereToMove; callers compare the result with 0, so MOVE_PREVIOUS
    ''' must stay 0.
    ''' </summary>
    Private Const MOVE_PREVIOUS As Int32 = 0
    Private Const MOVE_NEXT As Int32 = 1

    Public Function CanExecute(target As GrapeCity.Win.MultiRow.GcMultiRow) As Boolean Implements IAction.CanExecute
        ' The grid therefore runs Execute on every press of the bound key, whatever state the cell
        ' is in.
        Return True 'Trong truong hop can cam move khi sai' thi thay' True bang method check
    End Function

    Public ReadOnly Property DisplayName As String Implements IAction.DisplayName
        Get
            ' Nothing here overrides ToString, so this is the type's full name as given by
            ' Object.ToString.
            Return Me.ToString()
        End Get
    End Property

    Public Sub New(ByVal keyCode As Keys)
        _keyCode = keyCode
    End Sub

    '''<summary>
    ''' Executes the action on the specified target
    ''' </summary>
    Public Sub Execute(target As GrapeCity.Win.MultiRow.GcMultiRow) Implements IAction.Execute
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name '許容6

        Try
            'メソッドスタートのログを出力する
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Stays False when no row has RowKbn 1, so the last-row handling below is then skipped
            ' entirely.
            Dim isLastRow As Boolean
            ' Set to True only in branches that return right after, so every later check sees
            ' False.
            Dim isAddRow As Boolean
            Dim cmb As ComboBoxEditingControl
            Dim knriCodeValue As String
            Dim gamenHyjMode As Int32
            Dim nyryklockMode As Int32
            Dim khnjhTbl As T000_khnjh
            Dim titleKmk As T002_knjkmk

            ' With no current row there are no cells to read, so nothing moves and only the log
            ' entries are written.
            If target.CurrentRow Is Nothing Then
                Return
            End If

            isAddRow = False
            ' Scans upward from the bottom for the nearest row whose tag has RowKbn 1. For
            ' example, with RowKbn 1 on rows 1 and 3, the current row counts as last only when it
            ' is row 3. Every row's Tag must be a MultiRowTagInfoSwkRow or the cast throws.
            For i As Int32 = target.RowCount - 1 To 0 Step -1
                If DirectCast(DirectCast(target.Rows(i), Section).Tag, MultiRowTagInfoSwkRow).RowKbn = 1 Then
                    Dim currentPosition As CellPosition = target.CurrentCellPosition
                    isLastRow = (currentPosition.RowIndex = i)
                    Exit For
                End If
            Next
            ' If ComboBox select element is closed
            If Not target.EditingControl Is Nothing Then
                cmb = TryCast(target.EditingControl, ComboBoxEditingControl)
                ' An open dropdown is closed and focus is stepped back one cell before any check
                ' below, so those checks start from the cell before the combo.
                If Not cmb Is Nothing AndAlso cmb.DroppedDown Then
                    cmb.DroppedDown = False
                    SelectionActions.MoveToPreviousCell.Execute(target)
                End If
            End If
            'Luu gia tri cua "科目コード" 
            'currentRow cells TbcDenpdateYear (年) ,TbcDenpdateMonth (月) TbcDenpdateDay (日) ,CmcKmkCd (科目コード)
            Dim year As String = NXStringUtil.Trim(ConverNullToEmpty(target.CurrentRow.Cells("TbcDenpdateYear").Value))
            Dim month As String = NXStringUtil.Trim(ConverNullToEmpty(target.CurrentRow.Cells("TbcDenpdateMonth").Value))
            Dim day As String = NXStringUtil.Trim(ConverNullToEmpty(target.CurrentRow.Cells("TbcDenpdateDay").Value))
            ' kmkCode is the row's own code; knriCodeValue below comes from the session title
            ' entry, and the two feed different checks.
            Dim kmkCode As String = NXStringUtil.Trim(ConverNullToEmpty(target.CurrentRow.Cells("CmcKmkCd").Value))
            ' Execute needs the title entry in session; a missing one fails at the Kmk_cd read,
            ' and that exception is rethrown to the caller.
            Dim currentTitleKmk As T002_knjkmk = DirectCast(BRASession.GetAttribute("NCJ.IF_TitleKmk"), T002_knjkmk)
            'Title Kmk
            titleKmk = currentTitleKmk
            'Title knriCode String 
            knriCodeValue = titleKmk.Kmk_cd
            khnjhTbl = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            ' gamenHyjMode and nyryklockMode are read from the session for every row, so the
            ' mode checks below apply to ordinary rows as well as the last row.
            ' Mode 画面表示? 
            gamenHyjMode = DirectCast(BRASession.GetAttribute("NCJ.IF_GamenHyojiMode"), Int32)
            ' Mode 入力ロック  
            nyryklockMode = DirectCast(BRASession.GetAttribute("NCJ.IF_NyryklockMode"), Int32)
            ' Last-row handling runs only in display mode 0 with a nonzero input lock; in every
            ' other case control drops straight to the general dispatch.
            If isLastRow Then
                If gamenHyjMode = 0 AndAlso nyryklockMode <> 0 Then
                    If target.CurrentCell.CellIndex = target.CurrentRow.Cells("TbcKrktMoney").CellIndex Then
                        ' A title code of exactly three characters steps one cell in the key's
                        ' direction and opens the editor. The TbcKrktMoney value of the row then
                        ' decides whether to stop here.
                        If knriCodeValue.Length = 3 Then
                            If whereToMove() = 0 Then
                                SelectionActions.MoveToPreviousCell.Execute(target)
                            Else
                                SelectionActions.MoveToNextCell.Execute(target)
                            End If
                            target.BeginEdit(True)
                            ' If the TbcKrktMoney amount is empty, a forward move takes one more
                            ' step and ends. If it has a value and IsMoveToCmbCell approves the
                            ' title code, the step already taken stands. Otherwise execution
                            ' continues into the checks below with the new current cell.
                            If String.IsNullOrEmpty(ConverNullToEmpty(target.CurrentRow.Cells("TbcKrktMoney").Value)) Then
                                If whereToMove() <> 0 Then
                                    SelectionActions.MoveToNextCell.Execute(target)
                                End If
                                target.BeginEdit(True)
                                Return
                            ElseIf IsMoveToCmbCell(knriCodeValue, year, month, day) Then  ' Sau do dieu chinh cell neu cell nay dj cam? 
                                Return
                            End If
                        End If
                    End If
                    If target.CurrentCell.CellIndex = target.CurrentRow.Cells("CmcKrktZeiKbn").CellIndex Then
                        ' Enter on CmcKrktZeiKbn adds a row only when TbcKrktMoney is filled. The
                        ' RowAdded flag read from session afterward decides whether the cursor
                        ' goes to TbcDenpdateDay of the current row or stays put; both outcomes
                        ' end the action.
                        If _keyCode = Keys.Enter Then

                            If Not String.IsNullOrEmpty(ConverNullToEmpty(target.CurrentRow.Cells("TbcKrktMoney").Value)) Then
                                target.Rows.Add()
                                isAddRow = DirectCast(BRASession.GetAttribute("NCJ.IF_RowAdded"), Boolean)
                                If isAddRow = False Then
                                    Return
                                Else
                                    target.CurrentCellPosition = New CellPosition(target.CurrentRow.Index, "TbcDenpdateDay")
                                    target.BeginEdit(True)
                                    Return
                                End If
                            End If
                        End If
                    End If
                    If target.CurrentCell.CellIndex = target.CurrentRow.Cells("TbcKsktMoney").CellIndex Then
                        If knriCodeValue.Length = 3 Then
                            If whereToMove() = 0 Then
                                SelectionActions.MoveToPreviousCell.Execute(target)
                            Else
                                SelectionActions.MoveToNextCell.Execute(target)
                            End If
                            target.BeginEdit(True)
                            ' Only non-Enter keys take this branch. With TbcKsktMoney empty,
                            ' backward steps once more and forward goes through moveToStartLine.
                            ' Enter with an empty amount instead falls to the IsMoveToCmbCell
                            ' check.
                            If _keyCode <> Keys.Enter AndAlso String.IsNullOrEmpty(ConverNullToEmpty(target.CurrentRow.Cells("TbcKsktMoney").Value)) Then
                                If whereToMove() = 0 Then
                                    SelectionActions.MoveToPreviousCell.Execute(target)
                                    Return
                                Else
                                    moveToStartLine(isLastRow, target, gamenHyjMode)
                                End If
                                Return
                            ElseIf IsMoveToCmbCell(knriCodeValue, year, month, day) Then
                                Return
                            End If
                        End If
                    End If
                    If target.CurrentCell.CellIndex = target.CurrentRow.Cells("CmcKsktZeiKbn").CellIndex Then
                        'At last cell press enter
                        If _keyCode = Keys.Enter Then
                            ' Unlike CmcKrktZeiKbn, Enter here adds a row without checking any
                            ' amount.
                            target.Rows.Add()
                            isAddRow = DirectCast(BRASession.GetAttribute("NCJ.IF_RowAdded"), Boolean)
                            If isAddRow = False Then
                                Return
                            Else
                                target.CurrentCellPosition = New CellPosition(target.CurrentRow.Index, "TbcDenpdateDay")
                                target.BeginEdit(True)
                                Return
                            End If
                        End If
                    End If
                End If
            End If
            'Check current cell
            If target.CurrentCell.CellIndex = target.CurrentRow.Cells("CmcKmkCd").CellIndex Then
                'Check value 科目コード 
                If kmkCode Is Nothing OrElse kmkCode.Length < 3 Then
                    ' A code shorter than three characters sends a forward move straight to
                    ' TbcTkyMei, skipping the cells in between; backward is the ordinary one-cell
                    ' step.
                    If whereToMove() = 0 Then
                        SelectionActions.MoveToPreviousCell.Execute(target)
                    Else
                        target.CurrentCellPosition = New CellPosition(target.CurrentRow.Index, "TbcTkyMei")
                    End If
                    target.BeginEdit(True)
                ElseIf target.CurrentRow.Cells("TbcHjKmkCd").ReadOnly Then
                    If IsMoveToCmbCell(kmkCode, year, month, day) Then
                        'Neu 科目コード can cam? dan? 
                        If whereToMove() = 0 Then
                            SelectionActions.MoveToPreviousCell.Execute(target)
                        Else
                            target.CurrentCellPosition = New CellPosition(target.CurrentRow.Index, "CmcZeiKbn")
                        End If
                        target.BeginEdit(True)
                    Else
                        If whereToMove() = 0 Then
                            SelectionActions.MoveToPreviousCell.Execute(target)
                        Else
                            target.CurrentCellPosition = New CellPosition(target.CurrentRow.Index, "TbcTkyMei")
                        End If
                        target.BeginEdit(True)
                    End If
                Else
                    ' An editable TbcHjKmkCd is reached by the ordinary one-cell step.
                    If whereToMove() = 0 Then
                        SelectionActions.MoveToPreviousCell.Execute(target)
                    Else
                        SelectionActions.MoveToNextCell.Execute(target)
                    End If
                    target.BeginEdit(True)
                End If
            ElseIf target.CurrentCell.CellIndex = target.CurrentRow.Cells("TbcHjKmkCd").CellIndex Then
                'Check value 科目コード 
                If kmkCode Is Nothing OrElse kmkCode.Length < 3 Then
                    ' From TbcHjKmkCd, an incomplete code sends backward moves to CmcKmkCd by name
                    ' rather than by step.
                    If whereToMove() = 0 Then
                        target.CurrentCellPosition = New CellPosition(target.CurrentRow.Index, "CmcKmkCd")
                    Else
                        target.CurrentCellPosition = New CellPosition(target.CurrentRow.Index, "TbcTkyMei")
                    End If
                    target.BeginEdit(True)
                ElseIf IsMoveToCmbCell(kmkCode, year, month, day) Then
                    If whereToMove() = 0 Then
                        SelectionActions.MoveToPreviousCell.Execute(target)
                    Else
                        SelectionActions.MoveToNextCell.Execute(target)
                    End If
                    target.BeginEdit(True)
                Else
                    If whereToMove() = 0 Then
                        target.CurrentCellPosition = New CellPosition(target.CurrentRow.Index, "CmcKmkCd")
                    Else
                        target.CurrentCellPosition = New CellPosition(target.CurrentRow.Index, "TbcTkyMei")
                    End If
                    target.BeginEdit(True)
                End If
            ElseIf target.CurrentCell.CellIndex = target.CurrentRow.Cells("TbcKrktMoney").CellIndex Then
                ' TbcKrktMoney is tested with the session title code, not the row's own code.
                If IsMoveToCmbCell(knriCodeValue, year, month, day) Then
                    If whereToMove() = 0 Then
                        SelectionActions.MoveToPreviousCell.Execute(target)
                    Else
                        SelectionActions.MoveToNextCell.Execute(target)
                    End If
                    target.BeginEdit(True)
                    ' If the step lands on a read-only cell, one more step is taken in the same
                    ' direction and the action ends without reopening the editor. A second
                    ' read-only cell in a row is not skipped.
                    If target.CurrentCell.ReadOnly() Then
                        If whereToMove() = 0 Then
                            SelectionActions.MoveToPreviousCell.Execute(target)
                        Else
                            SelectionActions.MoveToNextCell.Execute(target)
                        End If
                        Return
                    End If
                Else
                    ' Without approval, forward jumps straight to TbcKsktMoney and backward to
                    ' TbcTkyMei.
                    If whereToMove() = 0 Then
                        target.CurrentCellPosition = New CellPosition(target.CurrentRow.Index, "TbcTkyMei")
                    Else
                        target.CurrentCellPosition = New CellPosition(target.CurrentRow.Index, "TbcKsktMoney")
                    End If
                    target.BeginEdit(True)
                End If
            ElseIf target.CurrentCell.CellIndex = target.CurrentRow.Cells("TbcKsktMoney").CellIndex AndAlso Not knriCodeValue Is Nothing AndAlso knriCodeValue.Length = 3 Then
                If IsMoveToCmbCell(knriCodeValue, year, month, day) Then
                    If whereToMove() = 0 Then
                        SelectionActions.MoveToPreviousCell.Execute(target)
                    Else
                        SelectionActions.MoveToNextCell.Execute(target)
                    End If
                    target.BeginEdit(True)
                    If target.CurrentCell.ReadOnly() Then
                        If whereToMove() = 0 Then
                            SelectionActions.MoveToPreviousCell.Execute(target)
                        Else
                            SelectionActions.MoveToNextCell.Execute(target)
                        End If
                        Return
                    End If
                Else
                    ' Every branch that sets isAddRow returns first, so this condition holds
                    ' exactly when the current row is the last row.
                    If isLastRow AndAlso isAddRow = False Then
                        moveToStartLine(isLastRow, target, gamenHyjMode)
                        'Check Column move "金額(合計行)なしの場合計上"
                        If gamenHyjMode = 1 Then
                            Dim t As Boolean = True
                            If khnjhTbl.Ksnswkhasezm_flg = t Then
                                If whereToMove() = 0 Then
                                    target.CurrentCellPosition = New CellPosition(target.CurrentRow.Index, "TbcTkyMei")
                                Else
                                    target.CurrentCellPosition = New CellPosition(target.CurrentRow.Index, "TbcDenpdateDay")
                                End If
                            Else
                                If gamenHyjMode = 0 AndAlso nyryklockMode <> 0 Then
                                    If whereToMove() = 0 Then
                                        target.CurrentCellPosition = New CellPosition(target.CurrentRow.Index, "TbcKrktMoney")
                                    Else
                                        target.CurrentCellPosition = New CellPosition(target.CurrentRow.Index, "TbcDenpdateDay")
                                    End If
                                ElseIf whereToMove() = 0 Then
                                    target.CurrentCellPosition = New CellPosition(target.CurrentRow.Index, "TbcKrktMoney")
                                End If
                            End If
                        Else
                            ' In other display modes, the lock case sends backward moves to
                            ' TbcKrktMoney and forward moves to TbcDenpdateDay. Without the lock,
                            ' forward keeps the position moveToStartLine chose.
                            If gamenHyjMode = 0 AndAlso nyryklockMode <> 0 Then
                                If whereToMove() = 0 Then
                                    target.CurrentCellPosition = New CellPosition(target.CurrentRow.Index, "TbcKrktMoney")
                                Else
                                    target.CurrentCellPosition = New CellPosition(target.CurrentRow.Index, "TbcDenpdateDay")
                                End If
                            ElseIf whereToMove() = 0 Then
                                target.CurrentCellPosition = New CellPosition(target.CurrentRow.Index, "TbcKrktMoney")
                            End If
                        End If
                    Else
                        ' Off the last row, forward goes to the first cell of the next row, and
                        ' the mode checks below may then redirect it within that row.
                        If whereToMove() = 0 Then
                            SelectionActions.MoveToPreviousCell.Execute(target)
                        Else
                            SelectionActions.MoveToNextRow.Execute(target)
                            SelectionActions.MoveToFirstCellInRow.Execute(target)
                        End If
                        ' Here the flagged mode-1 case lands forward moves on TbcKrktMoney of the
                        ' new row. As above, the nested mode-0 test cannot pass inside mode 1.
                        If gamenHyjMode = 1 Then
                            'Check Column move "金額(合計行)なしの場合計上"
                            Dim t As Boolean = True
                            If khnjhTbl.Ksnswkhasezm_flg = t Then
                                If whereToMove() = 0 Then
                                    target.CurrentCellPosition = New CellPosition(target.CurrentRow.Index, "TbcTkyMei")
                                Else
                                    target.CurrentCellPosition = New CellPosition(target.CurrentRow.Index, "TbcKrktMoney")
                                End If
                            Else
                                If gamenHyjMode = 0 AndAlso nyryklockMode <> 0 Then
                                    If whereToMove() <> 0 Then
                                        target.CurrentCellPosition = New CellPosition(target.CurrentRow.Index, "TbcDenpdateDay")
                                    End If
                                End If
                            End If
                        Else
                            If gamenHyjMode = 0 AndAlso nyryklockMode <> 0 Then
                                If whereToMove() <> 0 Then
                                    target.CurrentCellPosition = New CellPosition(target.CurrentRow.Index, "TbcDenpdateDay")
                                End If
                            End If
                        End If
                    End If
                    ' The editor is reopened once, after whichever position the mode checks
                    ' settled on.
                    target.BeginEdit(True)
                End If
            Else
                ' Every other cell, including CmcKsktZeiKbn, takes one step in the key's
                ' direction.
                If target.CurrentCell.CellIndex = target.CurrentRow.Cells("CmcKsktZeiKbn").CellIndex Then
                    If whereToMove() = 0 Then
                        SelectionActions.MoveToPreviousCell.Execute(target)
                    Else
                        SelectionActions.MoveToNextCell.Execute(target)
                    End If
                Else
                    If whereToMove() = 0 Then
                        SelectionActions.MoveToPreviousCell.Execute(target)
                    Else
                        SelectionActions.MoveToNextCell.Execute(target)
                    End If
                End If
                target.BeginEdit(True)
            End If
        Catch ex As InvalidOperationException
            ' An InvalidOperationException from a move or edit is absorbed: the editor is reopened
            ' and a Tab keystroke is sent to the active window, so the grid's own Tab handling
            ' does the move.
            target.BeginEdit(True)
            System.Windows.Forms.SendKeys.Send("{TAB}")
        Catch ex As Exception
            ' Other exceptions reach the caller after the finally block writes the end log.
            Throw
        Finally
            ' メソッドエンドのログを出力する
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' The lock mode is reread from session here. On the last row in mode 0 with a lock, the cursor
    ''' goes to TbcDenpdateYear of the first row whose section is editable; for example, with rows 0
    ''' and 1 read-only it lands on row 2. If every row is read-only the position is left unchanged.
    ''' In all other cases it moves to the first cell of the current row, and the editor is reopened
    ''' either way.
    ''' </summary>
    Sub moveToStartLine(ByVal isLastRow As Boolean, ByVal target As GrapeCity.Win.MultiRow.GcMultiRow, ByVal gmhjMode As Int32)
        Dim nyryklockMode As Int32 = DirectCast(BRASession.GetAttribute("NCJ.IF_NyryklockMode"), Int32)
        If isLastRow AndAlso gmhjMode = 0 AndAlso nyryklockMode <> 0 Then
            For i As Int32 = 0 To target.RowCount - 1
                If DirectCast(target.Rows(i), Section).ReadOnly = False Then
                    target.CurrentCellPosition = New CellPosition(i, "TbcDenpdateYear")
                    Exit For
                End If
            Next
        Else
            SelectionActions.MoveToFirstCellInRow.Execute(target)
        End If
        target.BeginEdit(True)
    End Sub
    ''Check Druck month day CanMove! 
    Function IsMoveToCmbCell(ByVal kmkCd As String, ByVal year As String, ByVal month As String, ByVal day As String) As Boolean
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name '許容6
        Dim isMoveCmb As Boolean
        Dim khnjhTbl As T000_khnjh
        Dim kmkCodeList As List(Of T002_knjkmk)

        Try
            'メソッドスタートのログを出力する
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            khnjhTbl = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            kmkCodeList = DirectCast(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))
            ' Only the first entry whose Kmk_cd begins with kmkCd decides. For example, kmkCd "12"
            ' against "120" then "125" in list order uses "120". No match returns False.
            Dim newKmkCodeList As List(Of T002_knjkmk) = kmkCodeList.Where(Function(k As T002_knjkmk) k.Kmk_cd.StartsWith(kmkCd)).ToList()
            If newKmkCodeList.Count = 0 Then
                Return False
            End If
            ' Dua ngay vao " / "
            Dim flg As Boolean
            Dim kbn As Int32
            ' A valid row date picks the flag and kind pair by comparing with Kaikkknend_date: on
            ' or before it uses the Tnd pair, and after it, or with no end date, the Jnd pair. An
            ' invalid or incomplete date uses the Tnd pair.
            If DateTimeUtils.CheckDateExist(year, month, day) Then
                Dim concatDate As StringBuilder = New StringBuilder()
                concatDate.Append(year)
                concatDate.Append("/")
                concatDate.Append(month)
                concatDate.Append("/")
                concatDate.Append(day)
                Dim cpDate As DateTime = DateTime.Parse(concatDate.ToString())
                If khnjhTbl.Kaikkknend_date IsNot Nothing AndAlso cpDate <= khnjhTbl.Kaikkknend_date Then
                    flg = khnjhTbl.Tndshhiz_flg
                    kbn = khnjhTbl.Tndshhiz_kbn
                Else
                    flg = khnjhTbl.Jndshhiz_flg
                    kbn = khnjhTbl.Jndshhiz_kbn
                End If
            Else
                flg = khnjhTbl.Tndshhiz_flg
                kbn = khnjhTbl.Tndshhiz_kbn
            End If

            Dim bragToRow As T002_knjkmk
            bragToRow = newKmkCodeList(0)

            ' Flag off gives False. Kind 1 gives True only when the entry's Shhz_kbn is Nothing,
            ' kind 2 only when its Knikz_flg is True, and any other kind gives False.
            If flg Then ' flg 1:ON
                If kbn = 1 Then ' 種別=年度切り替え
                    If bragToRow.Shhz_kbn Is Nothing Then 'amount of tax = none
                        isMoveCmb = True
                        Return True
                    Else
                        isMoveCmb = False
                        Return False
                    End If
                ElseIf kbn = 2 Then ' 種別=4桁年表示
                    If bragToRow.Knikz_flg = True Then  'Four digit display
                        isMoveCmb = True
                        Return True
                    Else
                        isMoveCmb = False
                        Return False
                    End If
                Else
                    isMoveCmb = False
                    Return False
                End If
            Else
                isMoveCmb = False
                Return False
            End If

        Catch Exc As Exception
            Throw
        Finally
            ' メソッドエンドのログを出力する
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
        Return isMoveCmb
    End Function

    ''' <summary>
    ''' 指定した値がnullの場合の置き換え
    ''' </summary>
    ''' <param name="objectString"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ConverNullToEmpty(ByVal objectString As Object) As String

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            'メソッドスタートのログを出力する
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Nothing becomes an empty string; any other value is converted to String with CType
            ' and trimmed, and Execute trims the result once more.
            If objectString Is Nothing Then
                Return ""
            Else
                Return NXStringUtil.Trim(CType(objectString, [String]))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' メソッドエンドのログを出力する
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Function
    ''' <summary>
    ''' Forward is the default. The three backward values are built from Keys flags. LButton (1) Or
    ''' Back (8) is 9, the value of Keys.Tab, so the first is Shift+Tab. Adding MButton (4) gives
    ''' 13, Keys.Enter, so the second is Shift+Enter. LButton Or MButton Or Space (32) gives 37,
    ''' Keys.Left, so the third is Shift+Left.
    ''' </summary>
    Private Function whereToMove() As Int32
        Dim move As Int32 = MOVE_NEXT
        If _keyCode = (Keys.LButton Or Keys.Back Or Keys.Shift) Then
            move = MOVE_PREVIOUS
        End If
        If _keyCode = (Keys.LButton Or Keys.MButton Or Keys.Back Or Keys.Shift) Then
            move = MOVE_PREVIOUS
        End If
        If _keyCode = (Keys.LButton Or Keys.MButton Or Keys.Space Or Keys.Shift) Then
            move = MOVE_PREVIOUS
        End If
        Return move
    End Function
End Class
End Namespace
