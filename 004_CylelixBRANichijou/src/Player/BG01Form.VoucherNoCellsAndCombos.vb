' Keeps the TbcDenpNo cell of each TblSkjmtList row as an optional "*", an optional "軽" and then
' the number text, recomputing both markers from the row's T001_swk and the tax-category codes. A
' committed combo choice in either tax-category cell passes the chosen code and the other column's
' code into the CellUpdateDenpyoNo chain. Each shorter overload fills in the current row, the
' row's own cell values or an absent number, and ends in the four-argument one. Closing any of
' three form combos resets its index to a stored field. The tax-rate button confirms pending
' changes, opens AA04Form and reloads the form when that dialog saved.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports System.Text.RegularExpressions
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
Partial Public Class BG01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

#Region "DGVカレントセル"
    ''' <summary>
    ''' Runs when a combo in the grid's editing control commits a selection; what happens depends on
    ''' the column of the current cell, and any other column is left alone.
    ''' </summary>
    Private Sub comboBoxEditingControl_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' null判定
            If getCurrentMultiRow().EditingControl Is Nothing = False Then
                ' データグリッドの現在のコントロール呼び出し
                Dim comboEditingControl As ComboBoxEditingControl = _
                TryCast(getCurrentMultiRow().EditingControl, ComboBoxEditingControl)

                ' ComboBoxEditingControlでない場合何もしない
                If comboEditingControl Is Nothing = True Then
                    Exit Sub
                End If

                ' コンボボックスの要素を呼び出す
                If TblSkjmtList.CurrentCell Is Nothing = True OrElse _
                    comboEditingControl.SelectedItem Is Nothing = True Then
                    Exit Sub
                End If
                ' For CmcKmkCd, _comboMouseSelected is set to True before the selected item's text
                ' is written into the cell.
                If "CmcKmkCd".Equals(TblSkjmtList.CurrentCell.Name) Then
                    ' マウスでコンボボックスを選択時に仮想プロパティを定義
                    _comboMouseSelected = True
                    ' 定義した仮想プロパティにマウス選択したコンボボックスを代入
                    TblSkjmtList.CurrentCell.Value = comboEditingControl.SelectedItem.ToString
                ElseIf "CmcZeiKbn".Equals(TblSkjmtList.CurrentCell.Name) OrElse _
                    "CmcKrktZeiKbn".Equals(TblSkjmtList.CurrentCell.Name) Then

                    ' The chosen code is read from the editing control rather than the cell.
                    ' String.Format turns an empty cell in the other tax-category column into ""
                    ' instead of failing.
                    Dim jibnZeiKbn As String = comboEditingControl.SelectedItem.ToString
                    Dim aiteZeiKbn As String
                    If "CmcZeiKbn".Equals(TblSkjmtList.CurrentCell.Name) Then
                        aiteZeiKbn = String.Format("{0}", CType(TblSkjmtList.CurrentRow, Section).Cells("CmcKrktZeiKbn").Value)
                    Else
                        aiteZeiKbn = String.Format("{0}", CType(TblSkjmtList.CurrentRow, Section).Cells("CmcZeiKbn").Value)
                    End If

                    ' No number is passed, so the number part is taken from the cell's current
                    ' text.
                    CellUpdateDenpyoNo(jibnZeiKbn, aiteZeiKbn)
                End If

            End If
        Catch ex As Exception
            _logger.WriteErrorLog(System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(System.Reflection.MethodBase.GetCurrentMethod().Name, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Recomputes the current row from its own tax-category cells.
    ''' </summary>
    Private Sub CellUpdateDenpyoNo()
        CellUpdateDenpyoNo(CType(TblSkjmtList.CurrentRow, Section).Index)
    End Sub

    ''' <summary>
    ''' Reads both tax-category cells of the row, using "" for an empty cell, and keeps the existing
    ''' number text. The inner call catches its own errors, so this Catch only sees failures while
    ''' reading the row, such as an index out of range.
    ''' </summary>
    Private Sub CellUpdateDenpyoNo(ByVal rowIndex As Integer)
        Try
            Dim row As Row = TblSkjmtList.Rows(rowIndex)

            Dim jibnZeikbn As String = ""
            Dim aiteZeikbn As String = ""
            If IsNothing(CType(row, Section).Cells("CmcZeiKbn").Value) = False Then
                jibnZeikbn = CType(row, Section).Cells("CmcZeiKbn").Value.ToString
            End If
            If IsNothing(CType(row, Section).Cells("CmcKrktZeiKbn").Value) = False Then
                aiteZeikbn = CType(row, Section).Cells("CmcKrktZeiKbn").Value.ToString
            End If


            CellUpdateDenpyoNo(rowIndex, Nothing, jibnZeikbn, aiteZeikbn)


        Catch ex As Exception
            _logger.WriteErrorLog(System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(System.Reflection.MethodBase.GetCurrentMethod().Name, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the one-argument overload, except that the given number replaces the number part.
    ''' For example, no = 7 on a row that earns both markers gives "*軽7".
    ''' </summary>
    Private Sub CellUpdateDenpyoNo(ByVal rowIndex As Integer, ByVal no As Integer)
        Try
            Dim row As Row = TblSkjmtList.Rows(rowIndex)

            Dim jibnZeiKbn As String = ""
            Dim aiteZeikbn As String = ""
            If IsNothing(CType(row, Section).Cells("CmcZeiKbn").Value) = False Then
                jibnZeiKbn = CType(row, Section).Cells("CmcZeiKbn").Value.ToString
            End If
            If IsNothing(CType(row, Section).Cells("CmcKrktZeiKbn").Value) = False Then
                aiteZeikbn = CType(row, Section).Cells("CmcKrktZeiKbn").Value.ToString
            End If

            CellUpdateDenpyoNo(rowIndex, no, jibnZeiKbn, aiteZeikbn)
        Catch ex As Exception
            _logger.WriteErrorLog(System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(System.Reflection.MethodBase.GetCurrentMethod().Name, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub CellUpdateDenpyoNo(ByVal jibnZeiKbn As String, ByVal aiteZeiKbn As String)
        ' Declared without a value, so the callee sees an absent number and keeps the existing
        ' number text.
        Dim no As Nullable(Of Integer)
        CellUpdateDenpyoNo(CType(TblSkjmtList.CurrentRow, Section).Index, no, jibnZeiKbn, aiteZeiKbn)

    End Sub

    ''' <summary>
    ''' Adds "*" when the entry's Fti_jh_kbn is one of two ShiwakeKbn values, and "軽" when a
    ''' tax-category code passes Check軽減. The cell is written last, so an exception before that
    ''' leaves the cell unchanged. Such exceptions include a Tag that is not MultiRowTagInfoSwk, or
    ''' an empty TbcDenpNo cell when no number is given.
    ''' </summary>
    Private Sub CellUpdateDenpyoNo(ByVal rowIndex As Integer, ByVal no As Nullable(Of Integer), ByVal jibnZeiKbn As String, ByVal aiteZeiKbn As String)
        Dim cmnLogic As New NichijouCommonFLayer

        Try
            Dim row As Row = TblSkjmtList.Rows(rowIndex)
            Dim swkRow As T001_swk = CType(CType(row, Section).Tag, MultiRowTagInfoSwk).Swk


            Dim cplNo As String
            ' IsNothing is True for a Nullable without a value, because it boxes to Nothing.
            If IsNothing(no) = False Then
                cplNo = no.ToString
            Else
                ' The pattern is a character class, so every "*", "|" and "軽" is removed, not the
                ' sequence. For example, "*軽12" becomes "12", which keeps repeat calls from
                ' stacking prefixes.
                cplNo = Regex.Replace(CType(row, Section).Cells("TbcDenpNo").Value.ToString, String.Format("[{0}|{1}]", "*", "軽"), "")
            End If

            Dim isKeigen As String
            If swkRow.Fti_jh_kbn = ShiwakeKbn.Keigen_zeiritsu_Uwanose _
                OrElse swkRow.Fti_jh_kbn = ShiwakeKbn.Keigen_zeiritsu_Shitanose Then
                isKeigen = "*"
            Else
                isKeigen = ""
            End If

            Dim cplJihankeigen As String = ""
            ' Entries of _swkList that share this entry's Bic_no and have Tsrn_fzkn = 0 decide the
            ' "軽" marker whenever any exist.
            Dim cplList As List(Of T001_swk) = (From s As T001_swk In _swkList
                                                Where s.Bic_no = swkRow.Bic_no
                                                Where s.Tsrn_fzkn = 0).ToList
            ' The passed codes are used only when no such entries exist. In that case the row's
            ' own entry must pass CheckUsedShohizei, and either code must pass Check軽減.
            If cplList.Count = 0 Then
                If cmnLogic.CheckUsedShohizei(_khnjhTbl, swkRow) = True Then
                    If ZeikubunCode.Check軽減(aiteZeiKbn) = True OrElse ZeikubunCode.Check軽減(jibnZeiKbn) = True Then
                        cplJihankeigen = "軽"
                    End If
                End If
            Else
                ' Otherwise each entry's stored Krkt_z_kbn and Kskt_z_kbn are tested instead of
                ' the passed codes. The first entry that passes both checks sets the marker.
                For Each swk As T001_swk In cplList
                    If cmnLogic.CheckUsedShohizei(_khnjhTbl, swk) = True Then
                        If ZeikubunCode.Check軽減(swk.Krkt_z_kbn) = True OrElse ZeikubunCode.Check軽減(swk.Kskt_z_kbn) = True Then
                            cplJihankeigen = "軽"
                            Exit For
                        End If
                    End If
                Next
            End If


            ' Example: with no number, cell "軽5", a Fti_jh_kbn that is neither of the two kinds
            ' and no passing entry, the result is "5".
            CType(row, Section).Cells("TbcDenpNo").Value = String.Concat(isKeigen, cplJihankeigen, cplNo)

        Catch ex As Exception
            _logger.WriteErrorLog(System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(System.Reflection.MethodBase.GetCurrentMethod().Name, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

#Region "モードコンボボックス"
    ''' <summary>
    ''' Closing the drop-down always sets the index back to _Pre_CmbModeHenshu_Value, so the
    ''' selection shown afterwards is whatever that field holds at that moment.
    ''' </summary>
    Private Sub CmbModeHenshu_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbModeHenshu.DropDownClosed
        Me.CmbModeHenshu.SelectedIndex = _Pre_CmbModeHenshu_Value

    End Sub
#End Region

#Region "表示順コンボボックス"
    ''' <summary>
    ''' Same reset, using _Pre_CmbHyojiJun_Value.
    ''' </summary>
    Private Sub CmbHyojiJun_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbHyojiJun.DropDownClosed
        Me.CmbHyojiJun.SelectedIndex = _Pre_CmbHyojiJun_Value

    End Sub
#End Region

#Region "月計表示コンボボックス"
    ''' <summary>
    ''' Same reset, using _Pre_CmbGekkeiHyoji_Value.
    ''' </summary>
    Private Sub CmbGekkeiHyoji_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbGekkeiHyoji.DropDownClosed
        Me.CmbGekkeiHyoji.SelectedIndex = _Pre_CmbGekkeiHyoji_Value

    End Sub
#End Region

#Region "税率[F5]ボタンのClickイベント"
    ''' <summary>
    ''' Confirms pending changes first; answering No runs the form's Load handler again before going
    ''' on.
    ''' </summary>
    Private Sub BtnZeikuritsu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZeikuritsu.Click
        Try
            Dim mesRet As DialogResult = HenkoKakunin()
            If mesRet = Windows.Forms.DialogResult.No Then
                BG01Form_Load(Nothing, Nothing)
            End If

            ' Both flags are cleared as they are read, so each one stops only this click. On
            ' cancel, grid editing resumes before leaving.
            If _hasCanceled Then
                _hasCanceled = False
                Me.TblSkjmtList.BeginEdit(False)

                Exit Sub
            End If

            If _hasError Then
                _hasError = False
                Exit Sub
            End If


            Dim frm As AA04Form = New AA04Form()
            frm.ShowDialog()
            ' Only a dialog closed by saving triggers a reread of the settings row and the T014
            ' list. The rebuild of _available税区分CodeCollection then happens before the form reload
            ' runs.
            If frm.SaveClosed Then
                Dim cmnLogic As New NichijouCommonFLayer
                Dim khnjhTbl As T000_khnjh = cmnLogic.GetKhnjh(Nothing)
                Dim t014List As List(Of T014_zeikubun_seigyo) = cmnLogic.GetT014税区分制御List()
                _available税区分CodeCollection = New SortedZeikubunCodeCollection(khnjhTbl, t014List)
                BG01Form_Load(Nothing, Nothing)
            End If
            ' Dispose is needed because a form shown with ShowDialog is hidden, not disposed, when
            ' it closes.
            frm.Dispose()
            frm = Nothing

            ' Grid editing resumes whether or not the dialog saved.
            Me.TblSkjmtList.BeginEdit(False)

        Catch ex As Exception
            _logger.WriteErrorLog(System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(System.Reflection.MethodBase.GetCurrentMethod().Name, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub


#End Region

End Class
End Namespace
