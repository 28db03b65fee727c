' Supplies cell-name constants and two IAction implementations that decide where the cursor goes
' when Tab or Enter is pressed in a GcMultiRow grid. Each action is built with the key that
' triggered it and always reports CanExecute as True. In Execute it tests whether the current cell
' is on the last row or in the last column, then moves, appends a row or wraps to the first row,
' and usually reopens editing. IK01CustomNext also reads two code cells and, through
' IsMoveToCmbCell, tables that must already sit in BRASession. Both read the NCJ.IF_RowAdded flag
' right after Rows.Add.
Imports System.Reflection
Imports Cylelix.BRA.Common.Common
Imports Hitachi.Cocktail.NXpand
Imports Hitachi.Cocktail.NXpand.Util
Imports GrapeCity.Win.MultiRow

Namespace Common
    ''' <summary>
    ''' Holds the cell names that IK01CustomNext uses to build CellPosition targets; the private
    ''' constructor keeps the class a pure holder of constants. Execute also looks up several of the
    ''' same cells by literal strings, so renaming a grid cell means updating these constants and
    ''' those literals together.
    ''' </summary>
    Public NotInheritable Class IK01Const
        Public Const IK01_TBC_KWD_MEI As String = "TbcKwdMei"
        Public Const IK01_CMC_KRKT_KMK_CD As String = "CmcKrktKmkCd"
        Public Const IK01_TBC_KRKT_HJ_KMK_CD As String = "TbcKrktHjKmkCd"
        Public Const IK01_TBC_TKY_MEI As String = "TbcTkyMei"
        Public Const IK01_CMC_KSKT_KMK_CD As String = "CmcKsktKmkCd"
        Public Const IK01_TBC_KSKT_HJ_KMK_CD As String = "TbcKsktHjKmkCd"

        Public Const IK01_KEY As String = "IK01"
        Private Sub New()
            ' コンストラクタでインスタンスの生成を禁止するため
        End Sub
    End Class

    ''' <summary>IK01の次項目へ進む動作を定義するIAction実装クラス</summary>
    Public Class IK01CustomNext : Implements IAction

        ''' <summary>
        ''' A logger is created per instance and named after the declaring type through reflection.
        ''' Execute, IsMoveToCmbCell and ConverNullToEmpty each write a start entry and, from a
        ''' Finally block, an end entry, so the end is logged even when an exception escapes.
        ''' </summary>
        Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

        ''' <summary>
        ''' Only compared with Keys.Enter, so any other key, Tab included, takes the wrap-to-row-0
        ''' branch.
        ''' </summary>
        Private _keyCode As System.Windows.Forms.Keys

        ''' <summary>IK01の次項目へ進む動作が実行可能かどうかを返す</summary>
        ''' <returns>True: 実行可能, False: 実行不可</returns>
        Public Function CanExecute(ByVal target As GcMultiRow) As Boolean Implements IAction.CanExecute
            '実行可能
            Return True
        End Function

        ''' <summary>
        ''' Object.ToString is not overridden here, so this returns the type's full name.
        ''' </summary>
        Public ReadOnly Property DisplayName() As String Implements IAction.DisplayName
            Get
                Return ToString()
            End Get
        End Property

        ''' <summary>IK01の次項目へ進む動作を定義するコンストラクタ</summary>
        ''' <param name="keyCode">入力されたキー(Tab or Enter)</param>
        Public Sub New(ByVal keyCode As System.Windows.Forms.Keys)
            _keyCode = keyCode
        End Sub

        ''' <summary>
        ''' 勘定科目を表示している場合の動作を定義
        ''' </summary>
        ''' <param name="target"></param>
        ''' <remarks></remarks>
        Public Sub Execute(ByVal target As GcMultiRow) Implements IAction.Execute

            ''カレントメソッド名取得
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' Any InvalidOperationException raised by a move or edit inside this block is turned
            ' into BeginEdit plus a queued Tab keystroke. Every other exception is rethrown
            ' unchanged.
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                ''行が１件も表示されていない場合、次の項目へ移動
                If target.RowCount <= 0 Then
                    ' An empty grid has no current cell, so focus leaves the grid for the next
                    ' control before any position check runs.
                    GrapeCity.Win.MultiRow.ComponentActions.SelectNextControl.Execute(target)
                    Return
                End If

                ' If a combo cell is being edited with its list open, the key closes the list and
                ' steps back one cell. Execution then continues, so every check below works from
                ' that previous cell.
                If target.EditingControl IsNot Nothing Then
                    Dim cbecTarget As GrapeCity.Win.MultiRow.ComboBoxEditingControl
                    cbecTarget = TryCast(target.EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
                    If cbecTarget IsNot Nothing Then
                        If cbecTarget.DroppedDown Then
                            'コンボボックスが開いている場合、コンボボックスを閉じる
                            'Shift+End, BackSpaceで編集状態を抜ける
                            cbecTarget.DroppedDown = False
                            '前項目へ戻る
                            GrapeCity.Win.MultiRow.SelectionActions.MoveToPreviousCell.Execute(target)
                        End If
                    End If
                End If

                Dim blnIsLastRow As Boolean

                ' Both flags are read after any step-back above. The column test uses row 0's cell
                ' count for every row; for example, with 10 cells per row, CellIndex 9 counts as
                ' the last column.
                blnIsLastRow = (target.CurrentCellPosition.RowIndex = (target.RowCount - 1))
                Dim blnIsLastcol As Boolean
                blnIsLastcol = (target.CurrentCellPosition.CellIndex = (target.Rows(0).Cells.Count - 1))


                ' The code cells are read by literal name from the current row. Nothing becomes an
                ' empty string and the result is trimmed, so a blank cell has length 0 and falls
                ' into the shorter-than-3 branches below.
                Dim krktCd As String = NXStringUtil.Trim(ConverNullToEmpty((CType(target.CurrentRow, GrapeCity.Win.MultiRow.Section).Cells("CmcKrktKmkCd").Value)))
                Dim ksktCd As String = NXStringUtil.Trim(ConverNullToEmpty((CType(target.CurrentRow, GrapeCity.Win.MultiRow.Section).Cells("CmcKsktKmkCd").Value)))

                ' The TbcTkyMei cell on the last row is handled before the column logic and
                ' returns afterward. Enter there appends a row, and any other key wraps to
                ' TbcKwdMei on row 0, whatever the last-column flag says.
                If blnIsLastRow AndAlso
                   target.CurrentCell.CellIndex = CType(target.CurrentRow, GrapeCity.Win.MultiRow.Section).Cells("TbcTkyMei").CellIndex Then
                    If _keyCode = Keys.Enter Then
                        '「enter」だったら、次の行へ移動
                        ' 行を追加する
                        target.Rows.Add()
                        ' This flag is read immediately after Rows.Add. If it is False, the method
                        ' ends without moving or starting an edit.
                        Dim isRowAdded As Boolean = DirectCast(BRASession.GetAttribute("NCJ.IF_RowAdded"), Boolean)
                        If Not isRowAdded Then
                            Return
                        End If
                        ' 現在の行の次のセルに移動する
                        ' 行の追加直後なら、追加された行の一番目のセルに移動する
                        ' 行の追加直後でないなら、現在の行の次のセルに移動する
                        GrapeCity.Win.MultiRow.SelectionActions.MoveToNextCell.Execute(target)
                        ' Only one extra step is taken, so if two read-only cells follow each
                        ' other the cursor stops on the second.
                        If target.CurrentCell.ReadOnly = True Then
                            GrapeCity.Win.MultiRow.SelectionActions.MoveToNextCell.Execute(target)
                        End If
                    Else
                        '「tab」だったら、1行目REC_KBNの列へ移動(ループ)
                        target.CurrentCellPosition = New CellPosition(0, IK01Const.IK01_TBC_KWD_MEI)
                    End If
                    target.BeginEdit(True)
                    Return      '処理終了(2014.11.19 DW送信No.14)
                End If


                ' For any cell outside the last column, the current cell's name picks the rule; in
                ' the last column the cursor goes to the first cell of the next row instead.
                If Not blnIsLastcol Then
                    ' 最終行の位置にカーソルが位置しないとき
                    ' （現在の行の中での列インデックスと、現在の行の見えている最終のセルのインデックスが異なるとき
                    If target.CurrentCell.CellIndex = CType(target.CurrentRow, GrapeCity.Win.MultiRow.Section).Cells("CmcKrktKmkCd").CellIndex Then
                        ' From CmcKrktKmkCd, the following cell is skipped when the code is
                        ' shorter than 3 characters or TbcKrktHjKmkCd is read-only. For example, a
                        ' code of 12 (length 2) jumps straight to CmcKsktKmkCd, while a
                        ' 3-character code with an editable TbcKrktHjKmkCd moves one cell on.
                        If krktCd Is Nothing OrElse krktCd.Length < 3 OrElse
                           CType(target.CurrentRow, GrapeCity.Win.MultiRow.Section).Cells("TbcKrktHjKmkCd").ReadOnly = True Then
                            target.CurrentCellPosition = New CellPosition(CType(target.CurrentRow, GrapeCity.Win.MultiRow.Section).Index, IK01Const.IK01_CMC_KSKT_KMK_CD)
                            target.BeginEdit(True)
                        Else
                            GrapeCity.Win.MultiRow.SelectionActions.MoveToNextCell.Execute(target)
                            target.BeginEdit(True)
                        End If
                    ElseIf target.CurrentCell.CellIndex = CType(target.CurrentRow, GrapeCity.Win.MultiRow.Section).Cells("TbcKwdMei").CellIndex Then
                        ' From TbcKwdMei, a short code sends the cursor to CmcKrktKmkCd. A code of
                        ' 3 or more characters moves one cell on only when IsMoveToCmbCell returns
                        ' True; otherwise it also goes to CmcKrktKmkCd.
                        If krktCd Is Nothing OrElse krktCd.Length < 3 Then
                            target.CurrentCellPosition = New CellPosition(CType(target.CurrentRow, GrapeCity.Win.MultiRow.Section).Index, IK01Const.IK01_CMC_KRKT_KMK_CD)
                            target.BeginEdit(True)
                        Else
                            If IsMoveToCmbCell(krktCd) Then
                                GrapeCity.Win.MultiRow.SelectionActions.MoveToNextCell.Execute(target)
                                target.BeginEdit(True)
                            Else
                                target.CurrentCellPosition = New CellPosition(CType(target.CurrentRow, GrapeCity.Win.MultiRow.Section).Index, IK01Const.IK01_CMC_KRKT_KMK_CD)
                                target.BeginEdit(True)
                            End If
                        End If

                    ElseIf target.CurrentCell.CellIndex = CType(target.CurrentRow, GrapeCity.Win.MultiRow.Section).Cells("TbcKsktHjKmkCd").CellIndex Then

                        ' Same pattern for the TbcKsktHjKmkCd cell, using ksktCd, with TbcTkyMei
                        ' as the fallback target.
                        If ksktCd Is Nothing OrElse ksktCd.Length < 3 Then
                            target.CurrentCellPosition = New CellPosition(CType(target.CurrentRow, GrapeCity.Win.MultiRow.Section).Index, IK01Const.IK01_TBC_TKY_MEI)
                            target.BeginEdit(True)
                        Else
                            If IsMoveToCmbCell(ksktCd) Then
                                GrapeCity.Win.MultiRow.SelectionActions.MoveToNextCell.Execute(target)
                                target.BeginEdit(True)
                            Else
                                target.CurrentCellPosition = New CellPosition(CType(target.CurrentRow, GrapeCity.Win.MultiRow.Section).Index, IK01Const.IK01_TBC_TKY_MEI)
                                target.BeginEdit(True)
                            End If
                        End If
                    ElseIf target.CurrentCell.CellIndex = CType(target.CurrentRow, GrapeCity.Win.MultiRow.Section).Cells("CmcKsktKmkCd").CellIndex Then

                        ' From CmcKsktKmkCd, a short code goes to TbcTkyMei. An editable
                        ' TbcKsktHjKmkCd is simply the next step, while a read-only one lets
                        ' IsMoveToCmbCell choose between CmcKsktZKbn and TbcTkyMei.
                        If ksktCd Is Nothing OrElse ksktCd.Length < 3 Then
                            target.CurrentCellPosition = New CellPosition(CType(target.CurrentRow, GrapeCity.Win.MultiRow.Section).Index, IK01Const.IK01_TBC_TKY_MEI)
                            target.BeginEdit(True)
                        Else
                            If CType(target.CurrentRow, GrapeCity.Win.MultiRow.Section).Cells("TbcKsktHjKmkCd").ReadOnly = True Then
                                If IsMoveToCmbCell(ksktCd) Then
                                    target.CurrentCellPosition = New CellPosition(CType(target.CurrentRow, GrapeCity.Win.MultiRow.Section).Index, "CmcKsktZKbn")
                                    target.BeginEdit(True)
                                Else
                                    target.CurrentCellPosition = New CellPosition(CType(target.CurrentRow, GrapeCity.Win.MultiRow.Section).Index, IK01Const.IK01_TBC_TKY_MEI)
                                    target.BeginEdit(True)
                                End If
                            Else
                                GrapeCity.Win.MultiRow.SelectionActions.MoveToNextCell.Execute(target)
                                target.BeginEdit(True)
                            End If
                        End If
                    Else
                        '表示上の一番右のセルではないが、現在の行で編集可能なセルがある場合、その列へと移動する
                        GrapeCity.Win.MultiRow.SelectionActions.MoveToNextCell.Execute(target)
                        target.BeginEdit(True)
                    End If
                Else
                    ' 次行に移動する
                    GrapeCity.Win.MultiRow.SelectionActions.MoveToNextRow.Execute(target)
                    ' 行の先頭に移動する
                    GrapeCity.Win.MultiRow.SelectionActions.MoveToFirstCellInRow.Execute(target)
                    target.BeginEdit(True)
                End If
            Catch iEx As InvalidOperationException
                ' Restarts editing on whatever cell is now current and queues a Tab keystroke with
                ' SendKeys, so a failed move still ends with input moving on.
                target.BeginEdit(True)
                System.Windows.Forms.SendKeys.Send("{TAB}")
            Catch ex As Exception
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub
        ''' <summary>
        ''' Returns True only when a T002_knjkmk row has Kmk_cd equal to kmkCd and the T000_khnjh
        ''' settings allow it. Both come from BRASession; if the list attribute is missing, the
        ''' query runs on Nothing, throws ArgumentNullException, and that exception is rethrown. For
        ''' example, kmkCd 123 against codes 1230 and 1240 passes the prefix test but not the exact
        ''' test, so the result is False.
        ''' </summary>
        Public Function IsMoveToCmbCell(ByVal kmkCd As String) As Boolean

            'カレントメソッド名取得
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try

                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                Dim khnjhTbl As T000_khnjh
                khnjhTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

                Dim knjkmkTbl As List(Of T002_knjkmk)
                knjkmkTbl = CType(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))

                '勘定科目全て（部分一致）
                Dim sameCodeWord = (From tbl In knjkmkTbl
                              Where tbl.Kmk_cd.StartsWith(kmkCd)).ToList()
                If sameCodeWord.Count = 0 Then
                    Return False
                End If

                '勘定科目全て（完全一致）
                Dim sameCodeAllComp As List(Of T002_knjkmk)
                sameCodeAllComp = (From tbl In knjkmkTbl
                              Where tbl.Kmk_cd = (kmkCd)).ToList()
                If sameCodeAllComp.Count = 0 Then
                    Return False
                End If


                ' Tndshhiz_flg must be True. Tndshhiz_kbn values 1 and 2 then consult different
                ' master fields, and any other value, such as 0, gives False.
                Dim tndZutozoke As Boolean = khnjhTbl.Tndshhiz_flg   '簡単住所入力機能を利用する
                Dim kani As Integer = khnjhTbl.Tndshhiz_kbn          '0:対象外  1:かんたん  2:簡 易

                ' With duplicate codes, only the first exact match is consulted. For value 1, a
                ' Nothing Shhz_kbn gives True; for value 2, a True Knikz_flg gives True.
                If tndZutozoke = True AndAlso kani = 1 Then
                    '「簡易」の場合、勘定科目マスタの「住所入力」項目が未存在の場合
                    If sameCodeAllComp(0).Shhz_kbn Is Nothing Then
                        Return True
                    Else
                        Return False
                    End If

                ElseIf tndZutozoke = True AndAlso kani = 2 Then
                    '「かんたん」の場合、勘定科目マスタの「自住区分」項目が１の場合
                    If sameCodeAllComp(0).Knikz_flg = True Then
                        Return True
                    Else
                        Return False
                    End If

                Else
                    Return False

                End If

            Catch ex As Exception
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Function
        ''' <summary>
        ''' Turns a cell value into text: Nothing becomes an empty string, and anything else goes
        ''' through CStr and is trimmed. If CStr cannot convert the value, the exception is
        ''' rethrown.
        ''' </summary>
        Private Function ConverNullToEmpty(ByVal objectString As Object) As String
            ''カレントメソッド名取得
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                If objectString Is Nothing Then
                    Return ""
                End If
                Return NXStringUtil.Trim(CStr(objectString))
            Catch ex As Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Function
    End Class
    ''' <summary>
    ''' Same constant-holder shape as IK01Const, for IL01. Several values equal IK01Const's; for
    ''' example, IL01_CMC_KRKT_KMK_CD and IK01_CMC_KRKT_KMK_CD both hold CmcKrktKmkCd.
    ''' </summary>
    Public NotInheritable Class IL01Const
        ''CMCマンションＢＲ名カスタム項目
        Public Const IL01_TXTC_TKY As String = "TxtcTky"
        ''CMC科目分類カスタム項目（Hidden）
        Public Const IL01_CMC_KRKT_KMK_CD As String = "CmcKrktKmkCd"
        Public Const IL01_CMC_KRKT_HJ_KMK_CD As String = "TbcKrktHjKmkCd"
        Public Const IL01_CMC_KSKT_KMK_CD As String = "CmcKsktKmkCd"
        Public Const IL01_CMC_KSKT_HJ_KMK_CD As String = "TbcKsktHjKmkCd"

        Public Const IL01_KEY As String = "IL01"
        Private Sub New()
            ' コンストラクタでインスタンスの生成を禁止するため
        End Sub
    End Class

    ''' <summary>IL01の次項目へ進む動作を定義するIAction実装クラス</summary>
    Public Class IL01CustomNext : Implements IAction

        Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

        ''' <summary>
        ''' Compared only with Keys.Enter; any other key takes the MoveToFirstCell branch at the
        ''' grid's end.
        ''' </summary>
        Private _keyCode As System.Windows.Forms.Keys

        ''' <summary>IL01の次項目へ進む動作が実行可能かどうかを返す</summary>
        ''' <returns>True: 実行可能, False: 実行不可</returns>
        Public Function CanExecute(ByVal target As GcMultiRow) As Boolean Implements IAction.CanExecute
            '実行可能
            Return True
        End Function

        Public ReadOnly Property DisplayName() As String Implements IAction.DisplayName
            Get
                Return ToString()
            End Get
        End Property

        ''' <summary>IL01の次項目へ進む動作を定義するコンストラクタ</summary>
        ''' <param name="keyCode">入力されたキー(Tab or Enter)</param>
        Public Sub New(ByVal keyCode As System.Windows.Forms.Keys)
            _keyCode = keyCode
        End Sub

        ''' <summary>
        ''' 勘定科目を表示している場合の動作を定義
        ''' </summary>
        ''' <param name="target"></param>
        ''' <remarks></remarks>
        Public Sub Execute(ByVal target As GcMultiRow) Implements IAction.Execute

            ''カレントメソッド名取得
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                ''行が１件も表示されていない場合、次の項目へ移動
                If target.RowCount = 0 Then
                    GrapeCity.Win.MultiRow.ComponentActions.SelectNextControl.Execute(target)
                    Return
                End If


                Dim blnIsLastRow As Boolean

                blnIsLastRow = (target.CurrentCellPosition.RowIndex = (target.RowCount - 1))
                Dim blnIsLastcol As Boolean
                blnIsLastcol = (target.CurrentCellPosition.CellIndex = (target.Rows(0).Cells.Count - 1))

                ''画面改修No.10 ADD START
                '一行しかない場合
                If target.CurrentCellPosition.CellIndex = (target.Rows(0).Cells.Count - 2) And target.Rows(target.RowCount - 1).Cells(target.Rows(0).Cells.Count - 1).ReadOnly = True Then
                    blnIsLastcol = True
                End If
                ''画面改修No.10 ADD END

                ' 2015/11/30 オーダー№. 16[13] 対応 -STR-
                If (target.EditingControl IsNot Nothing) Then
                    Dim cbecTarget As GrapeCity.Win.MultiRow.ComboBoxEditingControl
                    cbecTarget = TryCast(target.EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
                    If (cbecTarget IsNot Nothing) Then
                        If (cbecTarget.DroppedDown) Then
                            'コンボボックスが開いている場合、コンボボックスを閉じる
                            'Shift+End, BackSpaceで編集状態を抜ける
                            cbecTarget.DroppedDown = False
                            If Not (blnIsLastRow And blnIsLastcol) Then
                                Return
                            End If
                        End If
                    End If
                End If
                ' 2015/11/30 オーダー№. 16[13] 対応 -END-

                If Not (blnIsLastRow And blnIsLastcol) Then
                    ' 最終行の最終列の位置にカーソルが位置しないとき
                    ' （現在の行の中での列インデックスと、現在の行の見えている最終のセルのインデックスが異なるとき
                    ' または行インデックスが最終行と異なるとき）
                    GrapeCity.Win.MultiRow.SelectionActions.MoveToNextCell.Execute(target)
                    '2014.10.22 画面No.1-26修正 start
                    ''画面改修No.1対応
                    If (target.CurrentCell.ReadOnly = True) Then
                        ' One read-only cell after the move is stepped over; a second one in a row
                        ' is not.
                        GrapeCity.Win.MultiRow.SelectionActions.MoveToNextCell.Execute(target)
                    End If
                    ''画面改修No.1対応 - end
                    '2014.10.22 画面No.1-26修正 end
                Else
                    If _keyCode = Keys.Enter Then
                        '「enter」だったら、次の行へ移動
                        ' 行を追加する
                        target.Rows.Add()
                        ' As in IK01CustomNext, a False flag after Rows.Add ends the method before
                        ' any move or BeginEdit.
                        Dim isRowAdded As Boolean = DirectCast(BRASession.GetAttribute("NCJ.IF_RowAdded"), Boolean)
                        If Not isRowAdded Then
                            Return
                        End If
                        ' 現在の行の次のセルに移動する
                        ' 行の追加直後なら、追加されたセルに移動する
                        ' 行の追加直後でないなら、現在の行の次のセルに移動する
                        GrapeCity.Win.MultiRow.SelectionActions.MoveToNextCell.Execute(target)
                        If (target.CurrentCell.ReadOnly = True) Then
                            GrapeCity.Win.MultiRow.SelectionActions.MoveToNextCell.Execute(target)
                        End If
                    Else
                        '「tab」だったら、1行目REC_KBNの列へ移動(ループ)
                        GrapeCity.Win.MultiRow.SelectionActions.MoveToFirstCell.Execute(target)
                        '2014.10.22 画面No.1-28修正 start
                        If (target.CurrentCell.ReadOnly = True) Then
                            ' After wrapping to the grid's first cell, a read-only first cell is
                            ' skipped once.
                            GrapeCity.Win.MultiRow.SelectionActions.MoveToNextCell.Execute(target)
                        End If
                        '2014.10.22 画面No.1-28修正 end
                    End If
                End If
                ' A single BeginEdit serves every path that reaches this point; the early returns
                ' above skip it.
                target.BeginEdit(True)
            Catch iEx As InvalidOperationException
                target.BeginEdit(True)
                System.Windows.Forms.SendKeys.Send("{TAB}")
            Catch ex As Exception
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

    End Class
End Namespace
