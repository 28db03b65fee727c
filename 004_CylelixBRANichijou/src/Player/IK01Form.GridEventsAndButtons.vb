' Handles the IK01Form events for the TblSwkjrList entry grid, the F12 and Enter buttons, the
' CmbTrhkbr combo box and the BtnZeikuritsu button. While _isLoad is set, both row-add handlers
' return at once, so rows created during initialization get no validation, copying or numbering.
' When a user adds a row, RowsAdding runs first: it checks the current row and can cancel the add.
' RowsAdded then fills and numbers the new row. The row Tag objects (IsChanged, IsNewLine) are
' shared with the rest of the form and drive both the validation and whether F12 is enabled.
Imports System.Windows.Forms
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.UserContorl
Imports NX.Util.Logging
Imports System.Linq
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Common.CommonCls
Imports Cylelix.BRA.Nichijou.Common.Kaikeiwake
Imports Cylelix.BRA.Nichijou.Common.ChousaShiwake
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Report

Namespace Player
Partial Public Class IK01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

    ' コンボボックスによるデータ変更の可否制御用

#Region "スプレッドグリッドのイベント"

    ''' <summary>
    ''' グリッドの行追加時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TblSwkjrList_RowsAdded(sender As Object, e As GrapeCity.Win.MultiRow.RowsAddedEventArgs) Handles TblSwkjrList.RowsAdded


        ' The Finally block logs METHOD_END even when the _isLoad check exits early, because Exit
        ' Sub inside Try still runs Finally.
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            '初期設定時は処理しない
            If _isLoad Then Exit Sub

            '他の行と同じ値をコピーする
            AddNewLine(TblSwkjrList.Rows(e.RowIndex))

            '連番をセットする
            Dim maxNumber As Integer = 0
            ' Scans upward from the last row and takes the first LbcNo that is not empty. For
            ' example, if the rows hold 1, 2, 3 and the new row is blank, maxNumber becomes 3 and
            ' the new row gets 4. If no row has a number, the new row gets 1.
            For i As Integer = TblSwkjrList.RowCount - 1 To 0 Step -1
                Dim numberCell As Object = CType(TblSwkjrList.Rows(i), GrapeCity.Win.MultiRow.Section).Cells("LbcNo").Value
                If numberCell IsNot Nothing AndAlso Not String.IsNullOrEmpty(numberCell.ToString) Then
                    maxNumber = CInt(numberCell)
                    Exit For
                End If
            Next
            CType(TblSwkjrList.Rows(e.RowIndex), GrapeCity.Win.MultiRow.Section).Cells("LbcNo").Value = maxNumber + 1

        Catch ex As Exception
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' グリッドの行追加中
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TblSwkjrList_RowsAdding(sender As Object, e As GrapeCity.Win.MultiRow.RowsAddingEventArgs) Handles TblSwkjrList.RowsAdding

        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            '初期設定時は処理しない
            If _isLoad Then Exit Sub

            '行数チェック

            If TblSwkjrList.RowCount > 32734 Then
                e.Cancel = True
                Exit Sub
            End If

            'CellValidating,会計取引明細行の金額をあわせる。
            BRASession.SetAttribute("NCJ.IF_RowAdded", False)
            ' The current row is marked changed before the check, so CheckOneLine always validates
            ' it. The mark stays even if the add is then cancelled.
            CType(CType(Me.TblSwkjrList.CurrentRow, GrapeCity.Win.MultiRow.Section).Tag, MultiRowTagInfoSwkjr).IsChanged = True
            If Not CheckOneLine(CType(Me.TblSwkjrList.CurrentRow, GrapeCity.Win.MultiRow.Section).Index) Then
                e.Cancel = True
                Exit Sub
            End If

            '新規行の場合
            '  すぐ削除しても、「新規行です」と表示され、再度「変更済み」を表示する。
            If CType(CType(Me.TblSwkjrList.CurrentRow, GrapeCity.Win.MultiRow.Section).Tag, MultiRowTagInfoSwkjr).IsNewLine Then
                CType(CType(Me.TblSwkjrList.CurrentRow, GrapeCity.Win.MultiRow.Section).Tag, MultiRowTagInfoSwkjr).IsChanged = True
            End If
            BRASession.SetAttribute("NCJ.IF_RowAdded", True)

        Catch ex As Exception
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' セルマウスダウン
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TblSwkjrList_CellMouseDown(ByVal sender As Object,
                                           ByVal e As GrapeCity.Win.MultiRow.CellMouseEventArgs) _
                                           Handles TblSwkjrList.CellMouseDown

        ' A right-click moves the current cell to the clicked cell, but only for row-scope cells
        ' in selectable sections. Any other button starts editing instead.
        If e.Button = MouseButtons.Right Then

            If Not e.Scope = GrapeCity.Win.MultiRow.CellScope.Row Then
                Exit Sub
            End If
            If Not TblSwkjrList.Rows(e.SectionIndex).Selectable Then
                Exit Sub
            End If

            ' The cell type is taken from the template row. If the click was on a row header, the
            ' current cell goes to cell index 1 of that row instead of the header.
            If TblSwkjrList.Template.Row.Cells(e.CellIndex).GetType Is GetType(GrapeCity.Win.MultiRow.RowHeaderCell) Then
                TblSwkjrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition( _
                                                        e.Scope, e.RowIndex, 1)
            Else
                TblSwkjrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(e.Scope, e.RowIndex, e.CellIndex)
            End If
        Else
            TblSwkjrList.BeginEdit(True)
        End If

    End Sub

    ''' <summary>
    ''' セルフォーカス取得！
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TblSwkjrList_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TblSwkjrList.GotFocus
        ' Passing True to BeginEdit starts editing with the cell contents selected.
        TblSwkjrList.BeginEdit(True)
    End Sub

    ''' <summary>
    ''' スクロールする
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TblSwkjrList_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs) Handles TblSwkjrList.Scroll

        ' Editing ends when the grid scrolls, so the cell's pending value is committed before the
        ' view moves.
        TblSwkjrList.EndEdit()

    End Sub
    ''' <summary>
    ''' 削除ボタンの制御
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnF12_EnabledChanged(sender As Object, e As System.EventArgs) Handles BtnF12.EnabledChanged
        ' Any attempt to change F12 is overridden while Enter is enabled, so both buttons are
        ' never enabled together.
        If BtnEnter.Enabled = True Then
            BtnF12.Enabled = False
        End If
    End Sub

    Private Sub BtnEnter_EnabledChanged(sender As Object, e As System.EventArgs) Handles BtnEnter.EnabledChanged
        ' F12 is enabled only when Enter is disabled and the first selected row is a new line.
        If BtnEnter.Enabled = True Then
            BtnF12.Enabled = False
        Else
            If TblSwkjrList.SelectedRows.Count > 0 AndAlso CType(TblSwkjrList.SelectedRows(0).Tag, MultiRowTagInfoSwkjr).IsNewLine Then
                BtnF12.Enabled = True
            Else
                BtnF12.Enabled = False
            End If
        End If
    End Sub


    ''' <summary>
    ''' コンボボックス選択処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub comboBoxEditingControl_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs)

            ' This method has no Handles clause, so it runs only where it is attached with
            ' AddHandler.
            Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            If getCurrentMultiRow.EditingControl Is Nothing Then Exit Sub

            Dim comboBox As GrapeCity.Win.MultiRow.ComboBoxEditingControl = _
                        TryCast(getCurrentMultiRow.EditingControl, _
                                GrapeCity.Win.MultiRow.ComboBoxEditingControl)
            If comboBox Is Nothing Then
                Exit Sub
            End If

            If Me.TblSwkjrList.CurrentCell IsNot Nothing Then

                ' Only the two account-code cells are handled. _comboMouseSelected is set before
                ' the cell value is written, so code that reacts to the value change can tell the
                ' value came from a combo selection.
                If String.Equals(Me.TblSwkjrList.CurrentCell.Name, "CmcKrktKmkCd") OrElse _
                    String.Equals(Me.TblSwkjrList.CurrentCell.Name, "CmcKsktKmkCd") Then
                    _comboMouseSelected = True
                    ' If no item is selected, SelectedItem is Nothing. ToString then throws, and
                    ' the Catch block handles the error.
                    Me.TblSwkjrList.CurrentCell.Value = comboBox.SelectedItem.ToString()
                End If
            End If
            Exit Sub

        Catch ex As Exception
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

#End Region

#Region "モード変更コンボボックス"

    Private Sub CmbTrhkbr_DropDownClosed(sender As Object, e As System.EventArgs) Handles CmbTrhkbr.DropDownClosed
        ' Whatever was picked in the dropdown, the selection is set back to _Pre_CmbTrhkbr_Value
        ' when the list closes. The mode does not change through this path.
        Me.CmbTrhkbr.SelectedIndex = _Pre_CmbTrhkbr_Value
    End Sub

#End Region

#Region "ボタンイベント"

    Private Sub BtnZeikuritsu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZeikuritsu.Click
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Dim form As AA04Form = Nothing
        Try

            form = New AA04Form
            form.ShowDialog()

            ' The tax data is reloaded only if the dialog closed through a save. The code
            ' collection is rebuilt from fresh base data and tax-category settings, and then the
            ' form's load routine is run again.
            If form.SaveClosed Then
                Dim cflay As New NichijouCommonFLayer
                Dim kh As T000_khnjh = cflay.GetKhnjh(Nothing)
                Dim zeikubuns As List(Of T014_zeikubun_seigyo) = cflay.GetT014税区分制御List()

                '再読込
                Me._available税区分CodeCollection = New SortedZeikubunCodeCollection(kh, zeikubuns)
                IK01Form_Load(Nothing, Nothing)
            End If

            ' The form is disposed and set to Nothing here so that Finally does not dispose it a
            ' second time. If an exception occurs, Finally disposes it instead.
            form.Dispose()
            form = Nothing
        Catch ex As Exception
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            If form IsNot Nothing Then form.Dispose()
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub
#End Region

End Class

End Namespace
