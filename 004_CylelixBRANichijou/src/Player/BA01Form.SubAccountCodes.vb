' Two row-level handlers keep a grid row's sub-account code and name cells consistent with the
' account code being edited on the Kashikata or Karikata side of TblFrkeDnpyNyryList. Each handler
' reads the code table list stored in BRASession under "NCJ.IF_KnjkmkTbl" and checks the edited
' account code. It then clears, rewrites or partly clears that row's sub-account cells. Both
' handlers share the form's _needClear flag and act only on the row index their caller passes.
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Common


Namespace Player
Partial Public Class BA01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm


#Region "メンバ変数"

#End Region


#Region "ラッピング削除イベント"
    Private Sub TbcKskthjkmkCd_CellEditedFormattedValueChanged(rowIndex As Integer)
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' Reset to True on every call, so it stays False only after this call has written a
            ' name.
            _needClear = True

            ' DirectCast throws if the session value is another type, and a Nothing list fails in
            ' the queries below, after the length check.
            Dim knjkmkList = DirectCast(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))

            ' EditedFormattedValue reads the text still being typed, not only the committed value;
            ' Nothing becomes empty before trimming.
            Dim inputValue = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKashikataCode").EditedFormattedValue))

            Dim kashikataHojoCode As String


            ' Only a three-character code is looked up. For example, "10" or "1000" blanks both
            ' sub-account cells and exits, and Finally still logs the end.
            If inputValue.Length <> 3 Then
                ' Editing is ended before the cells are written and resumed afterwards with
                ' BeginEdit(False); the other branches follow the same order.
                TblFrkeDnpyNyryList.EndEdit()
                TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKashikatahojokamokuCode").Value = ""
                TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKashikatahojokamokuName").Value = ""
                TblFrkeDnpyNyryList.BeginEdit(False)
                Exit Sub
            End If


            kashikataHojoCode = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKashikatahojokamokuCode").EditedFormattedValue))

            '勘定科目
            Dim kmkList As List(Of T002_knjkmk) = (From nm As T002_knjkmk In knjkmkList Where nm.Kmk_cd = inputValue).ToList()

            '補助科目
            Dim hjkmkList As List(Of T002_knjkmk) = (From ho As T002_knjkmk In knjkmkList Where ho.Hjokmk_cd = kashikataHojoCode).ToList()

            ' Kmk_cd is compared exactly, with no trimming of the table value, and the sub code is
            ' compared with Hjokmk_cd. Both cells are blanked only when neither matches, as with
            ' account "100" and sub "001" when no entry has either.
            If kmkList.Count = 0 AndAlso hjkmkList.Count = 0 Then
                TblFrkeDnpyNyryList.EndEdit()
                TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKashikatahojokamokuCode").Value = ""
                TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKashikatahojokamokuName").Value = ""
                TblFrkeDnpyNyryList.BeginEdit(False)
            ElseIf kashikataHojoCode.Length = 3 Then
                ' Reached when some entry matched and the sub code has three characters. The code
                ' is written back, and the name is the first Kmk_mei among the account's entries
                ' whose trimmed Hj_kmk_cd equals it, or Nothing if none does.
                TblFrkeDnpyNyryList.EndEdit()
                TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKashikatahojokamokuCode").Value = kashikataHojoCode
                TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKashikatahojokamokuName").Value = kmkList.Where(Function(k) NXStringUtil.Trim(ConverNullToEmpty(k.Hj_kmk_cd)) = kashikataHojoCode).Select(Function(k) k.Kmk_mei).FirstOrDefault()
                _needClear = False
                TblFrkeDnpyNyryList.BeginEdit(False)
            Else
                ' _needClear still holds the True set at the start of this call, so any other sub
                ' code length clears the name but leaves the typed code.
                If _needClear Then
                    TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKashikatahojokamokuName").Value = ""
                    TblFrkeDnpyNyryList.BeginEdit(False)
                End If
                TblFrkeDnpyNyryList.BeginEdit(False)
            End If
        Catch
            ' The exception is rethrown unchanged after Finally writes the end log.
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same steps as the Kashikata handler, using CmcKarikataCode and the Karikata
    ''' sub-account cells of the same row.
    ''' </summary>
    Private Sub TbcKrkthjkmkCd_CellEditedFormattedValueChanged(rowIndex As Integer)
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' Like the handler above, it resets the shared flag at entry.
            _needClear = True

            Dim knjkmkList = DirectCast(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))

            Dim inputValue = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(rowIndex).Cells("CmcKarikataCode").EditedFormattedValue))

            Dim karikataHojoCode As String


            ' Any code length other than three blanks both Karikata cells and exits early.
            If inputValue.Length <> 3 Then
                TblFrkeDnpyNyryList.EndEdit()
                TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKarikatahojokamokuCode").Value = ""
                TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKarikatahojokamokuName").Value = ""
                TblFrkeDnpyNyryList.BeginEdit(False)
                Exit Sub
            End If

            karikataHojoCode = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKarikatahojokamokuCode").EditedFormattedValue))

            '勘定科目
            Dim kmkList As List(Of T002_knjkmk) = (From nm As T002_knjkmk In knjkmkList Where nm.Kmk_cd = inputValue).ToList()

            '補助科目
            Dim hjkmkList As List(Of T002_knjkmk) = (From ho As T002_knjkmk In knjkmkList Where ho.Hjokmk_cd = karikataHojoCode).ToList()

            If kmkList.Count = 0 AndAlso hjkmkList.Count = 0 Then
                TblFrkeDnpyNyryList.EndEdit()
                TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKarikatahojokamokuCode").Value = ""
                TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKarikatahojokamokuName").Value = ""
                TblFrkeDnpyNyryList.BeginEdit(False)
            ElseIf karikataHojoCode.Length = 3 Then
                TblFrkeDnpyNyryList.EndEdit()
                TblFrkeDnpyNyryList.Rows(rowIndex).Cells("TbcKarikatahojokamokuCode").Value = karikataHojoCode
                ' The name may end up Nothing when no entry for the account carries this sub code.
                TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKarikatahojokamokuName").Value = kmkList.Where(Function(k) NXStringUtil.Trim(ConverNullToEmpty(k.Hj_kmk_cd)) = karikataHojoCode).Select(Function(k) k.Kmk_mei).FirstOrDefault()
                _needClear = False
                TblFrkeDnpyNyryList.BeginEdit(False)
            Else
                ' The flag is unchanged since entry here, so the name cell is always cleared on
                ' this path.
                If _needClear Then
                    TblFrkeDnpyNyryList.Rows(rowIndex).Cells("LbcKarikatahojokamokuName").Value = ""
                    TblFrkeDnpyNyryList.BeginEdit(False)
                End If
                TblFrkeDnpyNyryList.BeginEdit(False)
            End If
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

#End Region
End Class
End Namespace
