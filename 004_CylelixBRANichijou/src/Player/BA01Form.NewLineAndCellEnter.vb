' Prepares new rows of the TblFrkeDnpyNyryList grid and adjusts the form as its cells are entered
' and begin editing. CreateNewLine fills a row's code and tax-category combo boxes, blanks its
' cells, and decides from _lockMode, _dnpymainnoIndex, _dnpymainnoList and _displayMode whether
' the whole row is read-only. The CellEnter handler applies the same test to stop before enabling
' buttons or row editing, so a locked row also gets no lookup buttons when entered. Otherwise
' CellEnter records the current hojokamoku codes in _preHjKrCd and _preHjKsCd and starts editing,
' and CellBeginEdit strips commas from the amount cells.
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Common.BRACommonConst
Imports Cylelix.BRA.Nichijou.Common.NCJConst
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player

Partial Public Class BA01Form
    Inherits BRA.Common.Player.BaseForm.BRABaseForm

#Region "メンバ変数"

#End Region

#Region "private Method"

    ''' <summary>
    ''' Sets up a newly added row with its tag object, combo items, blank values and lock state; any
    ''' exception is rethrown unchanged after Finally writes the end log line.
    ''' </summary>
    Private Sub CreateNewLine(ByVal row As GrapeCity.Win.MultiRow.Row)
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            Dim nichijouCommonFLayer As New NichijouCommonFLayer
            Dim nichijouCommonPLayer As New NichijouCommonPLayer


            Dim LstKamokucd As List(Of KnjkmkMst)
            LstKamokucd = nichijouCommonPLayer.InitKamokuCdCmb

            Dim displayItemCollection = nichijouCommonPLayer.Create税区分ComboBoxListWithBlank(_available税区分CodeCollection)

            Dim Swk As New MultiRowTagInfoSwk
            Swk.Swk = New T001_swk
            ' Each row gets its own new T001_swk inside its tag, so rows never share tag data.
            row.Tag = Swk

            '２行目以降のときは空
            row.Cells("TbcKashikataKingaku").Value = ""

            LstKamokucd = nichijouCommonPLayer.InitKamokuCdCmb

            '科目コードComboBox
            For ii As Integer = 0 To LstKamokucd.Count - 1
                CType(row.Cells("CmcKarikataCode"), GrapeCity.Win.MultiRow.ComboBoxCell).Items.Add(LstKamokucd(ii).DisplayMember)
                CType(row.Cells("CmcKashikataCode"), GrapeCity.Win.MultiRow.ComboBoxCell).Items.Add(LstKamokucd(ii).DisplayMember)
            Next

            row.Cells("CmcKarikataCode").Value = ""
            row.Cells("TbcKarikatahojokamokuCode").Value = ""
            ' The hojokamoku code cells start empty and read-only, and nothing in this method
            ' unlocks them.
            row.Cells("TbcKarikatahojokamokuCode").ReadOnly = True
            row.Cells("LbcKarikatakamokuName").Value = ""
            row.Cells("LbcKarikatahojokamokuName").Value = ""

            row.Cells("CmcKashikataCode").Value = ""
            row.Cells("TbcKashikatahojokamokuCode").Value = ""
            row.Cells("TbcKashikatahojokamokuCode").ReadOnly = True
            row.Cells("LbcKashikataName").Value = ""
            row.Cells("LbcKashikatahojokamokuName").Value = ""


            ' 税区分リストのデータ追加
            For Each item As DisplayItem(Of ZeikubunCode) In displayItemCollection
                ' The same DisplayItem objects are added to both tax-category cells.
                row.ComboBoxCell("CmcKashikatazeikubun").Items.Add(item)
                row.ComboBoxCell("CmcKarikatazeikubun").Items.Add(item)
            Next

            ' 初期選択値は空（先頭行）
            row.ComboBoxCell("CmcKashikatazeikubun").SelectComboItem(0)
            row.ComboBoxCell("CmcKarikatazeikubun").SelectComboItem(0)



            ' Both tax-category combos are locked when the row is created.
            row.Cells("CmcKarikatazeikubun").ReadOnly = True
            row.Cells("CmcKashikatazeikubun").ReadOnly = True

            '2行目以降のときは空
            row.Cells("TbcTekiyo").Value = ""
            row.Cells("TbcKarikataKingaku").Value = ""

            ' In KizonJireiSettei mode only the amount cells are locked here, unless the check
            ' below locks the whole row.
            If _displayMode = NCJBA01DisplayMode.KizonJireiSettei Then
                CType(row.Cells("TbcKarikataKingaku"), GrapeCity.Win.MultiRow.TextBoxCell).ReadOnly = True
                CType(row.Cells("TbcKashikataKingaku"), GrapeCity.Win.MultiRow.TextBoxCell).ReadOnly = True
            End If

            ' The row is locked when _lockMode is 0 and _dnpymainnoIndex is still inside
            ' _dnpymainnoList (for example index 2 with 5 entries), or in Sakujyo mode; Selectable
            ' stays True either way so the row can still take focus.
            If (_lockMode = 0 AndAlso _dnpymainnoIndex < _dnpymainnoList.Count) OrElse _
                _displayMode = NCJBA01DisplayMode.Sakujyo Then
                row.ReadOnly = True
                row.Selectable = True
            Else
                row.ReadOnly = False
                row.Selectable = True
            End If

        Catch
            ' A bare Throw keeps the original stack trace.
            Throw

        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub

#End Region

#Region "イベント"

    ''' <summary>セル選択時　イベント</summary>
    Private Sub TblDenpyu_CellEnter(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblFrkeDnpyNyryList.CellEnter
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' While _isLoad is set, entering a cell has no effect.
            If _isLoad Then
                Exit Sub
            End If

            ' Editable combo cells always show their drop-down button, while read-only ones show
            ' it only while current; this runs before the lock check, so it covers locked rows
            ' too.
            If e.CellName = "CmcKarikataCode" OrElse _
                e.CellName = "CmcKashikataCode" OrElse _
                e.CellName = "CmcKarikatazeikubun" OrElse _
                e.CellName = "CmcKashikatazeikubun" Then
                If Not TblFrkeDnpyNyryList.CurrentCell.ReadOnly Then
                    TblFrkeDnpyNyryList.CurrentComboBoxCell.ShowDropDownButton = GrapeCity.Win.MultiRow.CellButtonVisibility.ShowAlways
                Else
                    TblFrkeDnpyNyryList.CurrentComboBoxCell.ShowDropDownButton = GrapeCity.Win.MultiRow.CellButtonVisibility.ShowForCurrentCell
                End If
            End If

            ' Locked rows and Sakujyo mode end here, skipping the buttons, context menu and
            ' BeginEdit below.
            If _lockMode = 0 AndAlso _dnpymainnoIndex < _dnpymainnoList.Count Then
                Exit Sub
            ElseIf _displayMode = NCJBA01DisplayMode.Sakujyo Then
                Exit Sub
            End If


            If e.CellName = "CmcKarikataCode" OrElse _
                e.CellName = "CmcKashikataCode" OrElse _
                        e.CellName = "TbcKashikatahojokamokuCode" OrElse _
                e.CellName = "TbcKarikatahojokamokuCode" Then
                ' BtnkamokuSansho is only ever enabled in this handler, never disabled.
                BtnkamokuSansho.Enabled = True

                If e.CellName = "TbcKarikatahojokamokuCode" Then
                    ' Keeps the code the cell held on entry, read from the first selected row.
                    _preHjKrCd = ConverNullToEmpty(TblFrkeDnpyNyryList.SelectedRows(0).Cells("TbcKarikatahojokamokuCode").Value)
                ElseIf e.CellName = "TbcKashikatahojokamokuCode" Then
                    _preHjKsCd = ConverNullToEmpty(TblFrkeDnpyNyryList.SelectedRows(0).Cells("TbcKashikatahojokamokuCode").Value)
                End If

            ElseIf e.CellName = "TbcTekiyo" Then
                ' The edited text is trimmed, so a value of only spaces gives "" and disables
                ' BtnTekiyoSettei, while BtnTekiyoSansho is enabled either way.
                Dim tekiyoName As String = Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.SelectedRows(0).Cells("TbcTekiyo").EditedFormattedValue))
                If "".Equals(tekiyoName) Then
                    BtnTekiyoSettei.Enabled = False
                Else
                    BtnTekiyoSettei.Enabled = True
                End If
                BtnTekiyoSansho.Enabled = True
            End If

            '行編集を設定
            ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, _
                                                                New RowEditOptions() {RowEditOptions.AddRow, RowEditOptions.DeleteRow, _
                                                                                      RowEditOptions.Cut, RowEditOptions.Copy, RowEditOptions.Paste},
                                                                _rowEditEnabledList, True)
            ' The menu is rebuilt on each entry with add, delete, cut, copy and paste, and RowEdit
            ' is given the same _rowEditEnabledList.
            RowEdit.RowEditEnabledList = _rowEditEnabledList

            ' Starts editing the current cell at once, which leads into the CellBeginEdit handler.
            TblFrkeDnpyNyryList.BeginEdit(True)
        Catch ex As Exception
            ' Errors are logged with code ZZM499E and passed to BRAExceptionHandler instead of
            ' leaving the event handler.
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub

    ''' <summary>セル入力開始時 イベント</summary>
    Private Sub TblDenpyu_CellBeginEdit(sender As Object, e As GrapeCity.Win.MultiRow.CellBeginEditEventArgs) Handles TblFrkeDnpyNyryList.CellBeginEdit
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' Thousands separators are removed before editing, so "1,234,000" becomes "1234000";
            ' the value is read from and written back to CurrentRow.
            Select Case e.CellName
                Case "TbcKarikataKingaku"
                    'カンマ抜き
                    TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKarikataKingaku").Value = ConverNullToEmpty(TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKarikataKingaku").Value).Replace(",", "")
                Case "TbcKashikataKingaku"
                    'カンマ抜き
                    TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKashikataKingaku").Value = ConverNullToEmpty(TblFrkeDnpyNyryList.CurrentRow.Cells("TbcKashikataKingaku").Value).Replace(",", "")
            End Select

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub

#End Region

#Region "補助機能"


#End Region

End Class
End Namespace
