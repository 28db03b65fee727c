' Sets up the screen state of BG01Form when it loads. FormLoadCommon fills the combo boxes, the
' period text, the account navigation buttons, the grid contents, the footer totals and the
' function-key labels. It detaches the grid's SelectionChanged handler and does not reattach it.
' FormLoad1 (a browse-only state) and FormLoad2 (an entry state) then work on the rows left in
' TblSkjmtList, and both can reattach that handler. SetFirstMinusLine highlights negative
' balances. Values other screens read are passed through BRASession keys such as the period dates,
' the DPI, the entry start row and the first negative row.
Imports BRCommon
Imports Cylelix.BRA.Common.Common.BRANXApplicationLogger
Imports System.ComponentModel
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports NXLogger
Imports Cylelix.BRA.Common.Player.FormData
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player
Partial Public Class BG01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

    '登録開始行

#Region "FormLoad1"
    Protected Overridable Sub FormLoadCommon()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim buttonNames(15 - 1) As String

        ' Both handlers are detached so that filling the grid below does not run the edit and
        ' selection logic. The Finally block restores only CellValueChanged, so SelectionChanged
        ' stays off until FormLoad1 or FormLoad2 reattaches it.
        RemoveHandler TblSkjmtList.CellValueChanged, AddressOf TblSkjmtList_CellValueChanged
        RemoveHandler TblSkjmtList.SelectionChanged, AddressOf TblSkjmtList_SelectionChanged

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' 44.1.17 change mode start
            TblSkjmtList.SuspendLayout()
            ' 44.1.17 change mode end

            BRACommonPlayer.ResizeMultiRow(TblSkjmtList)

            'ヘッダー伝票文字列改行
            CType(TblSkjmtList.ColumnHeaders(0), ColumnHeaderSection).Cells("ColumnHeaderCell6").Value = "伝票" + vbLf + "番号"

            _knjkmkMstList = _nchjCmmn.InitKamokuCdCmb
            ' 2022.03.22 画面仕様変更(No198) start
            Dim cmbHyojiJunSource As List(Of T006_cd) = _t006CodeRecordList.Where(
            Function(a)
                Return a.cd_kbn = "010"
            End Function).ToList

            CmbHyojiJun.DataSource = cmbHyojiJunSource
            ' 2022.03.22 画面仕様変更(No198) end
            CmbHyojiJun.DisplayMember = "out_cd"
            CmbHyojiJun.ValueMember = "in_cd"
            CmbHyojiJun.Enabled = True
            ' _gmhjJun is used directly as a list position, so it must fall within the number of
            ' code-kind "010" records.
            CmbHyojiJun.SelectedIndex = _gmhjJun
            '先頭マイナス行表示時は表示順を変更不可とする
            If BRASession.GetAttribute("NCJ.IF_FIRT_MINUS_FLG") IsNot Nothing AndAlso CType(BRASession.GetAttribute("NCJ.IF_FIRT_MINUS_FLG"), Boolean) = True Then
                CmbHyojiJun.Enabled = False
            End If


            Dim decisionCode As Integer '表示条件判定用コード

            ' A _hojokmkMode of 0 picks in_cd "1" and any other value picks "2".
            If _hojokmkMode = 0 Then
                decisionCode = 1
            Else
                decisionCode = 2
            End If
            ' The display mode name is the code kind 011 entry whose in_cd is the decision code. It
            ' throws if no record matches.
            TxtHojoKamokuMode.Text = _t006CodeRecordList.Where(
                Function(a)
                    Return a.Code_kbn = "011" AndAlso a.In_cd.Trim() = decisionCode.ToString()
                End Function).Select(
                Function(a)
                    Return a.out_cd
                End Function).ToList()(0).ToString

            Dim cmbGekkeiHyojiSource As List(Of T006_cd) = _t006CodeRecordList.Where(
            Function(a)
                Return a.cd_kbn = FormDefine.CmbKeigen
            End Function).ToList

            CmbGekkeiHyoji.DataSource = cmbGekkeiHyojiSource
            CmbGekkeiHyoji.DisplayMember = "out_cd"
            CmbGekkeiHyoji.ValueMember = "in_cd"
            ' _gekkeihyojiflg is likewise a position in the filtered list. When _gmhjJun is 1,
            ' this combo is disabled below.
            CmbGekkeiHyoji.SelectedIndex = _gekkeihyojiflg
            If _gmhjJun = 1 Then
                CmbGekkeiHyoji.Enabled = False
            Else
                CmbGekkeiHyoji.Enabled = True
            End If
            Dim tmpAcntnm As String = ""
            Dim tmpMaeAcntcd As String = ""
            Dim kmkName As String = _nchjCmmn.GetKmkName(_titleKmk, tmpMaeAcntcd, tmpAcntnm)
            txtKmk.Text = kmkName

            Dim settaiStr As New System.Text.StringBuilder
            '科目一覧表の設定が無い場合、設定範囲(表示されているデータの期間）
            If _shokiHyoji Then
                ' The period is built as year/month/day with no zero padding, so month 4 appears
                ' as "4". The two dates are joined by "～", which the split at the session step
                ' relies on.
                settaiStr.Append(_khnjhTbl.Kaiszndksete_date.Value.Year)
                settaiStr.Append("/")
                settaiStr.Append(_khnjhTbl.Kaiszndksete_date.Value.Month)
                settaiStr.Append("/")
                settaiStr.Append(_khnjhTbl.Kaiszndksete_date.Value.Day)
                settaiStr.Append("～")
                settaiStr.Append(_khnjhTbl.Kaikkknend_date.Value.Year)
                settaiStr.Append("/")
                settaiStr.Append(_khnjhTbl.Kaikkknend_date.Value.Month)
                settaiStr.Append("/")
                settaiStr.Append(_khnjhTbl.Kaikkknend_date.Value.Day)
                ' The stored dates are read back through their string form into _stkkFrom/_stkkTo,
                ' so the else branch on a later load shows the same range. Both dates must have a
                ' value, or .Value above throws.
                _stkkFrom = DateTime.Parse(_khnjhTbl.Kaiszndksete_date.ToString) '期間From
                _stkkTo = DateTime.Parse(_khnjhTbl.Kaikkknend_date.ToString) '期間To
            Else
                settaiStr.Append(_stkkFrom.Year)
                settaiStr.Append("/")
                settaiStr.Append(_stkkFrom.Month)
                settaiStr.Append("/")
                settaiStr.Append(_stkkFrom.Day)
                settaiStr.Append("～")
                settaiStr.Append(_stkkTo.Year)
                settaiStr.Append("/")
                settaiStr.Append(_stkkTo.Month)
                settaiStr.Append("/")
                settaiStr.Append(_stkkTo.Day)
            End If

            TxtSetteiKikan.Text = settaiStr.ToString
            ' The text is split at "～" and each half is parsed back to a DateTime for the session.
            ' For example, with "～" at index 9, the start uses characters 0–8 and the end starts
            ' at index 10.
            Dim kigenwk As Integer = TxtSetteiKikan.Text.IndexOf("～")

            BRASession.SetAttribute("NCJ.IF_SetKknStrDate", DateTime.Parse(TxtSetteiKikan.Text.Substring(0, kigenwk)))
            BRASession.SetAttribute("NCJ.IF_SetKknEndDate", DateTime.Parse(TxtSetteiKikan.Text.Substring(kigenwk + 1)))

            BtnKamokuIchiran.Enabled = True
            ' Previous and next are disabled at the ends of _titleKmkList. With three entries,
            ' index 0 disables only previous and index 2 disables only next. A title that is not
            ' in the list gives -1, which leaves both enabled unless the list is empty.
            If _titleKmkList.IndexOf(_titleKmk) = 0 Then
                BtnMaeKamoku.Enabled = False
            Else
                BtnMaeKamoku.Enabled = True
            End If
            If _titleKmkList.IndexOf(_titleKmk) = _titleKmkList.Count - 1 Then
                BtntsuKamoku.Enabled = False
            Else
                BtntsuKamoku.Enabled = True
            End If
            Dim skjmtData As New SkjmtData

            '横方向の解像度取得
            Dim dpiX As Single
            ' The horizontal DPI is read from a temporary Graphics that is disposed at once. It is
            ' kept in the session and also scales the period font below.
            Using g As Graphics = Me.CreateGraphics
                dpiX = g.DpiX
            End Using
            BRASession.SetAttribute("NCJ.IF_DPI", dpiX)
            _nchjCmmn.SetMutiRowFont(TblSkjmtList)
            ' 44.1.17 add start
            TxtSetteiKikan.Font = New Font("MS UI Gothic", CSng(936.0 / dpiX), FontStyle.Regular)
            ' 44.1.17 add end

            RemoveHandler TblSkjmtList.CellValueChanged, AddressOf TblSkjmtList_CellValueChanged
            ' This call fills the grid and the skjmtData totals that the footer lines read next.
            ' CellValueChanged stays detached so that loading cell values is not treated as user
            ' edits.
            _nchjCmmn.ShowBCBGMutiRow(Me, skjmtData, _available税区分CodeCollection)

            CType(TblSkjmtList.ColumnFooters.First, ColumnFooterSection).Cells("LbcDenpsu").Value = skjmtData.DnpyNo
            CType(TblSkjmtList.ColumnFooters.First, ColumnFooterSection).Cells("LbcSumName").Value = skjmtData.Tky
            ' The debit and credit totals are converted to Decimal and formatted with the
            ' grouped-digit pattern before display.
            CType(TblSkjmtList.ColumnFooters.First, ColumnFooterSection).Cells("LbcTotalKrktMoney").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+--,.\,.", CDec(skjmtData.KrktKngk))
            CType(TblSkjmtList.ColumnFooters.First, ColumnFooterSection).Cells("LbcTotalKsktMoney").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+--,.\,.", CDec(skjmtData.KsktKngk))
            ' The two label arrays differ only in their last entry. The F4 key reads "戻る" when the
            ' Esc button already shows that caption, and "メニューへ" otherwise.
            If "戻る".Equals(BtnEsc.Caption) Then
                buttonNames = New String() {
                "印刷",
                "半角/全角",
                "最新表示",
                String.Empty,
                String.Empty,
                "科目設定",    '10Fキー
                "科目参照",    '11Fキー
                "摘要設定",    '12Fキー
                "摘要参照",    '13Fキー
                "行編集", '15Fキー
                "検索条件",     '16Fキー
                "複合仕訳",     '17Fキー
                "登録",   'AlternateF4キー
                "戻る"}                  'F4キー
            Else
                buttonNames = New String() {
                "印刷",
                "半角/全角",
                "最新表示",
                String.Empty,
                String.Empty,
                "科目設定",    '10Fキー
                "科目参照",    '11Fキー
                "摘要設定",    '12Fキー
                "摘要参照",    '13Fキー
                "行編集", '15Fキー
                "検索条件",     '16Fキー
                "複合仕訳",     '17Fキー
                "登録",   'AlternateF4キー
                "メニューへ"}                  'F4キー
            End If

            MyBase.SetBtnNameList(buttonNames)
            ' 44.1.17 change mode start
            TblSkjmtList.ResumeLayout()
            ' 44.1.17 change mode end

        Catch ex As Exception
            ' The exception is rethrown unchanged, and METHOD_END is still logged in Finally.
            Throw
        Finally
            ' 44.1.17 add start
            RemoveHandler TblSkjmtList.CellValueChanged, AddressOf TblSkjmtList_CellValueChanged
            ' Removing before adding keeps exactly one CellValueChanged subscription, whether or
            ' not the handler was attached when an exception occurred.
            AddHandler TblSkjmtList.CellValueChanged, AddressOf TblSkjmtList_CellValueChanged
            ' 44.1.17 add end
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub
#End Region

#Region "マイナスのチェック"
    '収支残高がマイナスの時の色付けの処理&最初にマイナスの時の行数をセッションに入れる
    Protected Sub SetFirstMinusLine()
        ' Only the first highlighted row index is written to the session. If no row qualifies, the
        ' key is not touched here.
        Dim flgCheckFirstLine As Boolean = False
        ' Every row's Tag must be a MultiRowTagInfoSwkRow, because the cast and the RowKbn read
        ' have no null check. The balance text has its commas removed, and blanks count as zero
        ' before the sign test.
        For i = 0 To TblSkjmtList.RowCount - 1
            If CType(TblSkjmtList.Rows(i).Tag, MultiRowTagInfoSwkRow).RowKbn = 1 AndAlso _
                     _nchjCmmn.ConverNullEmptyToZero(NXStringUtil.Trim(
                                ConverNullToEmpty(TblSkjmtList.Rows(i).Cells("LbcSshkZndk").Value).Replace(",", ""))) < 0 Then
                'マイナスの行なら色付け
                If i = TblSkjmtList.RowCount - 1 Then
                    TblSkjmtList.Rows(i).Cells("LbcSshkZndk").Style.BackColor = Color.LightPink
                    If flgCheckFirstLine Then
                        Exit For
                    Else
                        flgCheckFirstLine = True
                        BRASession.SetAttribute("NCJ.IF_FIRST_MINUS_LINE", i)
                        Exit For
                    End If
                End If
                ' Only the last entry row of each slip date is highlighted. If rows 1 and 2 share
                ' a date and row 3 has a later one, all negative, then row 1 is skipped, row 2 is
                ' coloured and recorded as the first line, and row 3 (the last row) is coloured
                ' and ends the loop.
                If CType(TblSkjmtList.Rows(i + 1).Tag, MultiRowTagInfoSwkRow).RowKbn = 1 Then

                    If CType(TblSkjmtList.Rows(i).Tag, MultiRowTagInfoSwkRow).Swk.Denp_date <> CType(TblSkjmtList.Rows(i + 1).Tag, MultiRowTagInfoSwkRow).Swk.Denp_date Then
                        TblSkjmtList.Rows(i).Cells("LbcSshkZndk").Style.BackColor = Color.LightPink
                        If flgCheckFirstLine Then
                            Continue For
                        Else
                            flgCheckFirstLine = True
                            BRASession.SetAttribute("NCJ.IF_FIRST_MINUS_LINE", i)
                        End If
                    End If
                Else
                    '空行ならまず色付け
                    TblSkjmtList.Rows(i).Cells("LbcSshkZndk").Style.BackColor = Color.LightPink

                    '最初にマイナスの時の行数をセッションに入れる
                    If flgCheckFirstLine Then
                    Else
                        flgCheckFirstLine = True
                        BRASession.SetAttribute("NCJ.IF_FIRST_MINUS_LINE", i)
                    End If
                End If
            End If
        Next

    End Sub
#End Region

#Region "FormLoad"
    Protected Sub FormLoad1()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Browse state: the edit-mode combo is fixed at its first entry, and only the F1, F6,
            ' F11 and Esc keys stay usable.
            CmbModeHenshu.SelectedIndex = 0
            CmbModeHenshu.Enabled = False
            BtnF1.Enabled = True
            BtnF2.Enabled = False
            BtnF6.Enabled = True
            BtnF7.Enabled = False
            BtnF8.Enabled = False
            BtnF9.Enabled = False
            BtnF10.Enabled = False
            BtnF11.Enabled = True
            BtnF12.Enabled = False
            BtnEnter.Enabled = False
            BtnEsc.Enabled = True

            TblSkjmtList.ViewMode = ViewMode.ListBox

            '全行操作不可とする
            For Each rowSw As GrapeCity.Win.MultiRow.Row In TblSkjmtList.Rows
                ' Entry rows (RowKbn 1) can be selected but not edited. All other rows cannot be
                ' selected at all.
                If CType(rowSw.Tag, Common.MultiRowTagInfoSwkRow).RowKbn = 1 Then
                    '転記済み明細行の編集をロックする
                    rowSw.ReadOnly = True  '書き込み禁止
                    rowSw.Selectable = True  '選択は許可
                Else
                    rowSw.Selectable = False  '選択は不可
                End If
            Next

            If 0 < _skjmtList.Count Then

                ' The search runs backwards so the most recent entry row is selected.
                ' _selectChanged is set and the handler is reattached before Selected is set, so
                ' the handler sees this selection. If no rows exist, the handler stays detached.
                For i As Integer = TblSkjmtList.RowCount - 1 To 0 Step -1
                    If CType(TblSkjmtList.Rows(i).Tag, Common.MultiRowTagInfoSwkRow).RowKbn = 1 Then
                        _selectChanged = True

                        RemoveHandler TblSkjmtList.SelectionChanged, AddressOf TblSkjmtList_SelectionChanged
                        AddHandler TblSkjmtList.SelectionChanged, AddressOf TblSkjmtList_SelectionChanged
                        TblSkjmtList.Rows(i).Selected = True

                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception
            Throw
        Finally

            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub
    Protected Sub FormLoad2()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            Dim appCnt As Integer

            ' Entry state: the edit-mode combo is enabled only when there is existing data. F2,
            ' F10 and F12 start enabled but may be turned off below.
            CmbModeHenshu.SelectedIndex = 0
            If 0 < _skjmtList.Count Then
                CmbModeHenshu.Enabled = True
            Else
                CmbModeHenshu.Enabled = False
            End If
            BtnF1.Enabled = True
            BtnF2.Enabled = True
            BtnF6.Enabled = True
            BtnF7.Enabled = False
            BtnF8.Enabled = False
            BtnF9.Enabled = False
            BtnF10.Enabled = True
            BtnF11.Enabled = True
            BtnF12.Enabled = True
            BtnEnter.Enabled = False
            BtnEnter.Caption = "登録"
            BtnEsc.Enabled = True

            '仕訳行以外は選択不可とする

            For Each rowSw As GrapeCity.Win.MultiRow.Row In TblSkjmtList.Rows
                ' Unlike FormLoad1, rows with no Tag are tolerated here and are made unselectable.
                If rowSw.Tag Is Nothing OrElse
                    CType(rowSw.Tag, Common.MultiRowTagInfoSwkRow).RowKbn <> 1 Then
                    rowSw.Selectable = False  '選択は不可
                End If

            Next
            ' The row count is taken before any row is added, so it equals the index of the new
            ' input row. With 10 existing rows, _torokukaishiGyo becomes 10.
            _torokukaishiGyo = TblSkjmtList.RowCount
            BRASession.SetAttribute("NCJ.IF_TorokukaishiGyo", _torokukaishiGyo)
            ' appCnt counts the account entries whose mae_denp_kbn is 1.
            appCnt = _knjkmkList.Where(
            Function(r)
                Return r.mae_denp_kbn = 1 '単票
            End Function).ToList.Count


            ' A new input line is offered when _hojokmkMode is 1 or exactly one such entry exists.
            ' Otherwise the grid stays read-only and F2/F10 are disabled.
            If _hojokmkMode = 1 OrElse appCnt = 1 Then

                TblSkjmtList.ViewMode = ViewMode.ListBox
                ' The index is captured before Rows.Add, so it addresses the row that was just
                ' appended.
                Dim newRowIndex As Integer = TblSkjmtList.RowCount
                TblSkjmtList.Rows.Add()

                CreateNewLine(_khnjhTbl, TblSkjmtList.Rows(newRowIndex))
                ' The cursor is placed on the day cell of the last row, which is the new line.
                TblSkjmtList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(TblSkjmtList.Rows.Count - 1, "TbcDenpdateDay")

                TblSkjmtList.MultiSelect = False
                TblSkjmtList.ReadOnly = False

            Else
                BtnF2.Enabled = False
                BtnF10.Enabled = False

                TblSkjmtList.ReadOnly = True

                TblSkjmtList.ViewMode = ViewMode.ListBox
                ' In the read-only case, the cursor goes to the day cell of the last entry row. If
                ' none exists, the cursor is left where it was.
                For i As Integer = TblSkjmtList.RowCount - 1 To 0 Step -1
                    If CType(TblSkjmtList.Rows(i).Tag, Common.MultiRowTagInfoSwkRow).RowKbn = 1 Then

                        TblSkjmtList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(i, "TbcDenpdateDay")
                        Exit For
                    End If
                Next

            End If
            _selectChanged = True

            ' SelectionChanged is reattached on every path here, once, after the cursor has been
            ' positioned.
            RemoveHandler TblSkjmtList.SelectionChanged, AddressOf TblSkjmtList_SelectionChanged
            AddHandler TblSkjmtList.SelectionChanged, AddressOf TblSkjmtList_SelectionChanged
            ' Users cannot add or delete rows directly, so rows change only through the form's own
            ' code.
            TblSkjmtList.AllowUserToAddRows = False
            TblSkjmtList.AllowUserToDeleteRows = False
        Catch ex As Exception
            Throw
        Finally

            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

End Class


End Namespace
