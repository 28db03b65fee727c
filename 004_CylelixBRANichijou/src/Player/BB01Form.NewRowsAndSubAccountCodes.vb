' Prepares each journal row added to the TblSwkList grid and keeps the sub-account code and name
' cells in step on the debit and credit sides. The RowsAdded handler first has CreateNewLine reset
' the row. That step blanks the cells, fills the account and tax combo lists, sets the voucher
' date and locks the sub-code and tax cells. When _khnjhTbl.Kgds_zgcp_flg is set, the handler then
' copies the row above over the new row and unlocks the cells that received values, then renumbers
' vouchers and checks the row limit. CreateNewLine takes the date from the accounting start date,
' from the last saved BB01 record, or from the previous grid row, and uses the shared _newRowCount
' to tell the first created row from later ones. The two sub-code handlers look codes up in
' _knjkmkList and share the _needClear flag.
Imports System.Reflection
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Player
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Hitachi.Cocktail.NXpand.Util
Imports GrapeCity.Win.MultiRow

Namespace Player
Partial Public Class BB01Form
    Inherits BaseForm.BRABusinessBaseForm

    ''' <summary>
    ''' DBRowsAdded時のイベント
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub TblSwkList_RowsAdded(ByVal sender As Object, _
                                     ByVal e As GrapeCity.Win.MultiRow.RowsAddedEventArgs) _
                                     Handles TblSwkList.RowsAdded
        ' Method holds this routine's name so the start, error and end log entries all carry the
        ' same label.
        Dim Method As String = MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(Method, "METHOD_START", Nothing, Nothing)

            ' Rows added while _isLoad is set are left untouched: no initialization, copying,
            ' renumbering or row-limit check runs for them.
            If _isLoad Then
                Exit Sub
            End If

            ' CreateNewLine must run before the copy because it blanks the cells and locks the
            ' sub-code and tax cells. The copy below then overwrites those blanks and unlocks only
            ' the cells that got a value. Reversing the order would wipe the copied data.
            Call CreateNewLine(_khnjhTbl, TblSwkList.Rows(e.RowIndex))

            '項目設定へ登録されている仕訳を行追加する
            If _khnjhTbl.Kgds_zgcp_flg = True AndAlso e.RowIndex > 0 Then
                ' The date parts are read through EditedFormattedValue, so text still being edited
                ' in the row above is carried over, while the other cells take the committed
                ' Value. The amounts and the voucher number are not copied and keep what
                ' CreateNewLine set.
                With TblSwkList.Rows(e.RowIndex)
                    ' The copy runs only when a row lies above the new one, at e.RowIndex - 1.
                    Dim beforeRow As GrapeCity.Win.MultiRow.Row = TblSwkList.Rows(e.RowIndex - 1)

                    '伝票日付（仮）
                    .Cells.Item("TbcDenpdateYear").Value _
                        = beforeRow.Cells.Item("TbcDenpdateYear").EditedFormattedValue
                    .Cells.Item("TbcDenpdateMonth").Value _
                        = beforeRow.Cells.Item("TbcDenpdateMonth").EditedFormattedValue
                    .Cells.Item("TbcDenpdateDay").Value _
                        = beforeRow.Cells.Item("TbcDenpdateDay").EditedFormattedValue

                    '借方勘定科目コード（仮）
                    .Cells.Item("CmcKrktKmkCd").Value _
                        = beforeRow.Cells.Item("CmcKrktKmkCd").Value

                    '借方補助科目コード（仮）
                    .Cells.Item("TbcKrktHjKmkCd").Value _
                        = beforeRow.Cells.Item("TbcKrktHjKmkCd").Value
                    ' A copied debit sub code that is non-blank after trimming makes the cell
                    ' editable again; a blank one leaves the lock from CreateNewLine in place.
                    If Not "".Equals(NXStringUtil.Trim(ConverNullToEmpty(.Cells.Item("TbcKrktHjKmkCd").Value))) Then
                        .Cells.Item("TbcKrktHjKmkCd").ReadOnly = False
                    End If

                    '借方勘定科目名（仮）
                    .Cells.Item("LbcKrktKmkMei").Value _
                        = beforeRow.Cells.Item("LbcKrktKmkMei").Value

                    '借方補助科目名（仮）
                    .Cells.Item("LbcKrktHjKmkMei").Value _
                        = beforeRow.Cells.Item("LbcKrktHjKmkMei").Value

                    '貸方勘定科目コード（仮）
                    .Cells.Item("CmcKsktKmkCd").Value _
                        = beforeRow.Cells.Item("CmcKsktKmkCd").Value

                    '貸方補助科目コード（仮）
                    .Cells.Item("TbcKsktHjKmkCd").Value _
                        = beforeRow.Cells.Item("TbcKsktHjKmkCd").Value
                    If Not "".Equals(NXStringUtil.Trim(ConverNullToEmpty(.Cells.Item("TbcKsktHjKmkCd").Value))) Then
                        .Cells.Item("TbcKsktHjKmkCd").ReadOnly = False
                    End If

                    '貸方勘定科目名（仮）
                    .Cells.Item("LbcKsktKmkMei").Value _
                        = beforeRow.Cells.Item("LbcKsktKmkMei").Value

                    '貸方補助科目名（仮）
                    .Cells.Item("LbcKsktHjKmkMei").Value _
                        = beforeRow.Cells.Item("LbcKsktHjKmkMei").Value

                    '借方税区分（仮）
                    .Cells.Item("CmcKrktZeiKbn").Value _
                        = beforeRow.Cells.Item("CmcKrktZeiKbn").Value

                    '借方税区分（仮）
                    Dim krktZeiKbnDisplayItem As DisplayItem(Of ZeikubunCode)
                    ' The copied tax division is read as a DisplayItem(Of ZeikubunCode), and the
                    ' combo is unlocked only when IsEmpty is false; otherwise it keeps the
                    ' read-only state set by CreateNewLine.
                    With .Cells.Item("CmcKrktZeiKbn")
                        krktZeiKbnDisplayItem _
                            = TryCast(.Value, DisplayItem(Of ZeikubunCode))
                        If Not krktZeiKbnDisplayItem.IsEmpty() Then
                            .ReadOnly = False
                        End If
                    End With

                    '貸方税区分（仮）
                    .Cells.Item("CmcKsktZeiKbn").Value _
                        = beforeRow.Cells.Item("CmcKsktZeiKbn").Value

                    '貸方税区分（仮）
                    Dim ksktZeiKbnDisplayItem As DisplayItem(Of ZeikubunCode)
                    ' Same unlock rule for the credit tax division.
                    With .Cells.Item("CmcKsktZeiKbn")
                        ksktZeiKbnDisplayItem _
                            = TryCast(.Value, DisplayItem(Of ZeikubunCode))
                        If Not ksktZeiKbnDisplayItem.IsEmpty() Then
                            .ReadOnly = False
                        End If
                    End With

                    '摘要（仮）
                    .Cells.Item("TbcTkyMei").Value _
                        = beforeRow.Cells.Item("TbcTkyMei").Value

                    '資金区分（仮）
                    .Cells.Item("LbcFkgKbn").Value _
                        = beforeRow.Cells.Item("LbcFkgKbn").Value

                End With


            End If

            '伝票№の再採番
            Call ResetDnpyNo()


            '行数制限チェック
            Const KIJYUN_GYOSU As Integer = 40
            ' torokusuu counts the rows entered after the first _torokukaishiGyo rows, leaving out
            ' the trailing new row; e.g. with _torokukaishiGyo = 5 and RowCount = 46 it is 46 - 1
            ' - 5 = 40.
            Dim torokusuu = TblSwkList.RowCount - 1 - _torokukaishiGyo
            ' The prompt fires only when the count equals KIJYUN_GYOSU (40) exactly, so it appears
            ' at the row that reaches the limit, not on each later row.
            If TblSwkList.RowCount > 1 _
                    AndAlso torokusuu > 0 _
                    AndAlso torokusuu = KIJYUN_GYOSU Then


                'メッセージボックス
                If BRAMsgBox.Show(Me, "BAM020I", New String() {}) = DialogResult.Yes Then
                    'BB01F 登録ボタンクリック
                    Call BB01Form_ClickBtnEnter(Nothing, Nothing)
                    ' The enter handler is called directly with no sender or event args. BtnEnter
                    ' still being enabled afterwards is taken to mean the rows were not
                    ' registered, and the last row is removed. On a No answer, the edit is ended
                    ' before the current row is removed.
                    If BtnEnter.Enabled Then
                        '未登録だった場合
                        '行を削除
                        TblSwkList.Rows.Remove(TblSwkList.RowCount - 1, 1)
                    End If
                Else
                    '終了編集
                    TblSwkList.EndEdit()
                    '行を削除
                    TblSwkList.Rows.Remove(TblSwkList.CurrentRow)
                End If

            End If
        Catch ex As Exception
            ' Errors are logged with ZZM499E and passed to BRAExceptionHandler rather than
            ' rethrown. An exception from CreateNewLine or the copy stops here and leaves the row
            ' as far as it got.
            _logger.WriteErrorLog(Method, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(Method, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 行の新規作成
    ''' </summary>
    ''' <param name="khnjhTbl"></param>
    ''' <param name="row"></param>
    ''' <remarks></remarks>
    Private Sub CreateNewLine(ByVal khnjhTbl As T000_khnjh, _
                              ByVal row As GrapeCity.Win.MultiRow.Row)

        Dim Method As String = MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(Method, "METHOD_START", Nothing, Nothing)

            ' フロア取得
            Dim commonFLayer As New NichijouCommonFLayer

            ' プレイヤー取得
            Dim commonPLayer As New NichijouCommonPLayer

            '勘定科目コードコンボ用のデータソース作成
            Dim kamokuCdList As List(Of KnjkmkMst) = commonPLayer.InitKamokuCdCmb()

            '現在処理中の行に新規インスタンスを割り当てる
            Dim tag As New MultiRowTagInfoSwk
            ' Each new row gets its own tag holding a fresh T001_swk, marked unchanged and with
            ' IsRowNothing set, replacing any tag already on the row.
            tag.Swk = New T001_swk
            tag.IsChanged = False
            tag.IsRowNothing = True
            row.Tag = tag

            '前回登録データ取得
            Dim lastSwkData As T001_swk
            ' The last saved record for "BB01" decides the date source below; it is fetched again
            ' on every call.
            lastSwkData = commonFLayer.GetLastSwkData("BB01")

            ' The accounting start date and the initial voucher number Dnpysiban_no are used only
            ' when no saved record exists and the grid holds just this one row. The year keeps its
            ' last two digits: a year of 2024 gives "2024".Substring(2, 2) = "24".
            If lastSwkData Is Nothing AndAlso _
                TblSwkList.RowCount = 1 Then
                '前回登録データがなく、且つ、1件目の場合、会計開始設定開始日付を活用する

                '伝票日付（仮）
                row.Cells.Item("TbcDenpdateYear").Value _
                    = ConverNullToEmpty( _
                    khnjhTbl.Kaiszndksete_date.Value.Year).Substring(2, 2)

                row.Cells.Item("TbcDenpdateMonth").Value _
                    = khnjhTbl.Kaiszndksete_date.Value.Month

                row.Cells.Item("TbcDenpdateDay").Value _
                    = khnjhTbl.Kaiszndksete_date.Value.Day

                '伝票№（仮）
                row.Cells.Item("TbcDenpNo").Value _
                    = khnjhTbl.Dnpysiban_no.ToString()

            Else
                '前回データのコピー

                If _newRowCount = 0 Then
                    '伝票日付（仮）
                    row.Cells.Item("TbcDenpdateYear").Value _
                        = ConverNullToEmpty( _
                        lastSwkData.Denp_date.Year).Substring(2, 2)
                    ' On this path _newRowCount is 0, so the month and day come from the saved
                    ' record's Denp_date, after its year has been cut to two digits in the same
                    ' way.
                    row.Cells.Item("TbcDenpdateMonth").Value _
                        = lastSwkData.Denp_date.Month
                    row.Cells.Item("TbcDenpdateDay").Value _
                        = lastSwkData.Denp_date.Day
                Else
                    ' Later rows take the date from the row at Rows.Count - 2, just above the last
                    ' row, using EditedFormattedValue so an uncommitted edit there is carried
                    ' over; e.g. with 4 rows, index 2 supplies the date for index 3.
                    row.Cells.Item("TbcDenpdateYear").Value _
                        = TblSwkList.Rows(TblSwkList.Rows.Count - 2).Cells.Item("TbcDenpdateYear").EditedFormattedValue
                    row.Cells.Item("TbcDenpdateMonth").Value _
                        = TblSwkList.Rows(TblSwkList.Rows.Count - 2).Cells.Item("TbcDenpdateMonth").EditedFormattedValue
                    row.Cells.Item("TbcDenpdateDay").Value _
                        = TblSwkList.Rows(TblSwkList.Rows.Count - 2).Cells.Item("TbcDenpdateDay").EditedFormattedValue
                End If

                ' Voucher numbers are renumbered on this path; the start-date path writes
                ' TbcDenpNo directly instead.
                ResetDnpyNo()

            End If

            ' _newRowCount rises on every call, and once it is non-zero later rows copy their date
            ' from the row above instead of the saved record.
            _newRowCount += 1

            '借方金額（仮）
            row.Cells.Item("TbcKrktMoney").Value = ""

            '勘定科目コードコンボ用のデータソース作成
            kamokuCdList = commonPLayer.InitKamokuCdCmb()
            ' The same account display members go into both the debit and credit code combos;
            ' Items.Add appends to whatever the cells already list.
            For i As Integer = 0 To kamokuCdList.Count - 1
                Dim kamoku As KnjkmkMst = kamokuCdList(i)
                ' 借方勘定科目コードコンボ用
                CType(row.Cells.Item("CmcKrktKmkCd"), ComboBoxCell).Items.Add(kamoku.DisplayMember)
                ' 貸方勘定科目コードコンボ用
                CType(row.Cells.Item("CmcKsktKmkCd"), ComboBoxCell).Items.Add(kamoku.DisplayMember)
            Next

            '借方勘定科目コード
            row.Cells.Item("CmcKrktKmkCd").Value = ""

            '借方補助科目コード
            row.Cells.Item("TbcKrktHjKmkCd").Value = ""
            ' Sub-code cells start locked; RowsAdded unlocks them when it copies a non-blank code.
            row.Cells.Item("TbcKrktHjKmkCd").ReadOnly = True

            '借方勘定科目名（仮）
            row.Cells.Item("LbcKrktKmkMei").Value = ""

            '借方補助科目名（仮）
            row.Cells.Item("LbcKrktHjKmkMei").Value = ""

            '貸方勘定科目コード
            row.Cells.Item("CmcKsktKmkCd").Value = ""
            '貸方補助科目コード
            row.Cells.Item("TbcKsktHjKmkCd").Value = ""
            row.Cells.Item("TbcKsktHjKmkCd").ReadOnly = True

            '貸方勘定科目名（仮）
            row.Cells.Item("LbcKsktKmkMei").Value = ""

            '貸方補助科目名（仮）
            row.Cells.Item("LbcKsktHjKmkMei").Value = ""

            ' 税区分コンボボックスデータ用
            Dim zeiKbnDisplayItemList As List(Of DisplayItem(Of ZeikubunCode)) _
                = commonPLayer.Create税区分ComboBoxListWithBlank(_available税区分CodeCollection)
            ' The list built from _available税区分CodeCollection is added item by item to both the
            ' debit and credit tax combos.
            For Each zeiKbnDiplayItem As DisplayItem(Of ZeikubunCode) _
                In zeiKbnDisplayItemList

                ' 借方税区分コンボボックスの項目設定
                row.ComboBoxCell("CmcKrktZeiKbn").Items.Add(zeiKbnDiplayItem)
                ' 貸方税区分コンボボックスの項目設定
                row.ComboBoxCell("CmcKsktZeiKbn").Items.Add(zeiKbnDiplayItem)
            Next


            ' 借方税区分コンボボックスの初期選択割当、ReadOnly設定
            row.ComboBoxCell("CmcKrktZeiKbn").SelectComboItem(0)
            ' Index 0 is selected and the cell locked; the copy in RowsAdded unlocks it when the
            ' copied item is not empty.
            row.Cells("CmcKrktZeiKbn").ReadOnly = True

            ' 貸方税区分コンボボックスの初期選択割当、ReadOnly設定
            row.ComboBoxCell("CmcKsktZeiKbn").SelectComboItem(0)
            ' Same initial selection and lock for the credit tax division.
            row.Cells("CmcKsktZeiKbn").ReadOnly = True

            '摘要名（仮）
            row.Cells.Item("TbcTkyMei").Value = ""

            '貸方金額（仮）
            row.Cells.Item("TbcKsktMoney").Value = ""

            '資金区分（仮）
            row.Cells.Item("LbcFkgKbn").Value = ""

            '行削除等のできない行を作成する
            TblSwkList.Rows.Last.ReadOnly = False
            ' These settings act on the grid's last row, not on the row argument; the two are the
            ' same row only when the new row was appended at the end.
            TblSwkList.Rows.Last.Selectable = True


            ' The cursor moves to the day cell of the last row and editing starts at once, so the
            ' day is the first value the user types.
            TblSwkList.CurrentCellPosition = _
                New CellPosition(TblSwkList.Rows.Count - 1, "TbcDenpdateDay")
            ' カーソルを移動させる行の編集開始
            TblSwkList.BeginEdit(False)

        Catch ex As Exception
            ' Exceptions are rethrown to the caller; the RowsAdded handler's Catch logs and
            ' reports them, and the end log here still runs in Finally.
            Throw
        Finally
            _logger.WriteInfoLog(Method, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub

    ''' <summary>
    ''' 指定した行のセル「借方補助科目CD」の値が変更された時のイベント
    ''' </summary>
    ''' <param name="rowIndex">対象の行インデックス番号</param>
    ''' <remarks></remarks>
    Private Sub TbcKrkthjkmkCd_CellEditedFormattedValueChanged(ByVal rowIndex As Integer)
        Dim Method As String = MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(Method, "METHOD_START", Nothing, Nothing)

            'もし画面から値を削除した時は一旦、借方科目名をクリアする
            _needClear = True

            Dim txtKrktKmkCd As String
            ' The debit account code is read from the edited text, with null turned into an empty
            ' string and then trimmed, so a blank cell gives length 0.
            txtKrktKmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.Rows(rowIndex).Cells("CmcKrktKmkCd").EditedFormattedValue))

            ' Sub-account lookup needs a full 3-character account code. For any other length, e.g.
            ' "11" or "1111", the sub code and its name are cleared and the handler stops.
            If txtKrktKmkCd.Length <> 3 Then
                '3桁に満たないときは科目名名をクリアする
                TblSwkList.EndEdit()
                ' Editing is ended before these writes and resumed after them, the same bracket
                ' used on the other write paths below, so no cell editor is open while values are
                ' written.
                TblSwkList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").Value = ""
                TblSwkList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = ""
                TblSwkList.BeginEdit(False)
                Exit Sub
            End If

            Dim txtKrktHjKmkCd As String
            ' The sub code is read the same way, trimmed, and compared as text against Hkm_cd.
            txtKrktHjKmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").EditedFormattedValue))

            '入力されている借方勘定科目と補助科目がマスタに存在するか確認する
            '借方勘定科目
            Dim listKrktKmk As List(Of T002_knjkmk) = (From tempList In _knjkmkList Where tempList.Kmk_cd = txtKrktKmkCd).ToList
            '借方補助科目
            Dim listKrktHjKmkCd As List(Of T002_knjkmk) = (From tempList In _knjkmkList Where tempList.Kmk_cd = txtKrktKmkCd _
                                                              AndAlso tempList.Hkm_cd = txtKrktHjKmkCd).ToList

            ' listKrktHjKmkCd is a subset of listKrktKmk, so this holds exactly when the account
            ' code has no entry in _knjkmkList. An existing account with an unknown sub code
            ' passes on to the next step.
            If listKrktKmk.Count = 0 AndAlso listKrktHjKmkCd.Count = 0 Then
                '勘定科目も補助科目コードも存在しない
                TblSwkList.EndEdit()
                TblSwkList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").Value = ""  '補助科目コードをクリア
                TblSwkList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = ""  '補助科目名をクリア
                TblSwkList.BeginEdit(False)
                Exit Sub
            End If

            '科目名表示設定
            If txtKrktHjKmkCd.Length = 3 Then
                '補助科目マスタにヒットした場合のみ補助科目名表示
                TblSwkList.EndEdit()
                ' A 3-character sub code is written back in trimmed form; e.g. " 001" becomes
                ' "001".
                TblSwkList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").Value = txtKrktHjKmkCd '補助科目コードを設定
                ' The name is Kmk_mei of the first _knjkmkList entry matching both codes, or blank
                ' when that sub code is not on file for the account.
                TblSwkList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = If(listKrktHjKmkCd.Count > 0, listKrktHjKmkCd(0).Kmk_mei, "") '補助科目名を設定
                ' _needClear is reset only on this path, and every call sets it True again at
                ' entry.
                _needClear = False
                TblSwkList.BeginEdit(False)
                Exit Sub
            ElseIf _needClear Then
                '画面から科目コードが削除されたとき科目名も削除する
                TblSwkList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = ""
                ' Since _needClear is set True at entry, this branch runs for every sub code that
                ' is not 3 characters, including an empty one. It clears only the name and keeps
                ' the typed code.
                TblSwkList.BeginEdit(False)
            End If

            ' Editing resumes here for the paths that did not exit earlier.
            TblSwkList.BeginEdit(False)

        Catch
            ' Errors propagate unchanged to the caller, and the end log still runs in Finally.
            Throw
        Finally
            _logger.WriteInfoLog(Method, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' 指定した行のセル「貸方補助科目CD」の値が変更された時のイベント
    ''' </summary>
    ''' <param name="rowIndex">対象の行インデックス番号</param>
    ''' <remarks></remarks>
    Private Sub TbcKskthjkmkCd_CellEditedFormattedValueChanged(ByVal rowIndex As Integer)
        Dim Method As String = MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(Method, "METHOD_START", Nothing, Nothing)

            'もし画面から値を削除した時は一旦科目名をクリアする
            _needClear = True

            Dim txtKsktKmkCd As String
            ' Mirrors the debit handler on the credit cells CmcKsktKmkCd, TbcKsktHjKmkCd and
            ' LbcKsktHjKmkMei, and shares the same _needClear field with it.
            txtKsktKmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.Rows(rowIndex).Cells("CmcKsktKmkCd").EditedFormattedValue))

            ' Same 3-character rule for the credit account code: any other length clears the
            ' credit sub code and name.
            If txtKsktKmkCd.Length <> 3 Then
                '3桁に満たないときは科目名名をクリアする
                TblSwkList.EndEdit()
                TblSwkList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").Value = ""
                TblSwkList.Rows(rowIndex).Cells("LbcKsktHjKmkMei").Value = ""
                TblSwkList.BeginEdit(False)
                Exit Sub
            End If

            Dim txtKsktHjKmkCd As String
            txtKsktHjKmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").EditedFormattedValue))


            '入力されている勘定科目と補助科目がマスタに存在するか確認する
            '勘定科目
            Dim listKsktKmk As List(Of T002_knjkmk) = (From tempList In _knjkmkList Where tempList.Kmk_cd = txtKsktKmkCd).ToList
            '補助科目
            Dim listKsktHjKmkCd As List(Of T002_knjkmk) = (From tempList In _knjkmkList Where tempList.Kmk_cd = txtKsktKmkCd _
                                                       AndAlso tempList.Hkm_cd = txtKsktHjKmkCd).ToList

            ' As on the debit side, this holds only when the credit account code itself is absent
            ' from _knjkmkList.
            If listKsktKmk.Count = 0 AndAlso listKsktHjKmkCd.Count = 0 Then
                '勘定科目も補助科目コードも存在しない
                TblSwkList.EndEdit()
                TblSwkList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").Value = ""  '補助科目コードをクリア
                TblSwkList.Rows(rowIndex).Cells("LbcKsktHjKmkMei").Value = ""  '補助科目名をクリア
                TblSwkList.BeginEdit(False)
                Exit Sub
            End If

            '科目名表示設定
            If txtKsktHjKmkCd.Length = 3 Then
                '補助科目マスタにヒットした場合のみ補助科目名表示
                TblSwkList.EndEdit()
                ' The trimmed 3-character credit sub code is written back, and the name is looked
                ' up as on the debit side.
                TblSwkList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").Value = txtKsktHjKmkCd    '補助科目コードを設定
                TblSwkList.Rows(rowIndex).Cells("LbcKsktHjKmkMei").Value = If(listKsktHjKmkCd.Count > 0, listKsktHjKmkCd(0).Kmk_mei, "")  '補助科目名を設定
                ' Reset only here; the next call sets it True again.
                _needClear = False
                TblSwkList.BeginEdit(False)
                Exit Sub
            ElseIf _needClear Then
                '画面上から科目コードが削除されたとき科目名も削除する
                TblSwkList.Rows(rowIndex).Cells("LbcKsktHjKmkMei").Value = ""
                ' Reached for any credit sub code that is not 3 characters, clearing only the
                ' name.
                TblSwkList.BeginEdit(False)
            End If

            TblSwkList.BeginEdit(False)

        Catch
            ' Errors propagate unchanged, and the end log still runs in Finally.
            Throw
        Finally
            _logger.WriteInfoLog(Method, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

End Class
End Namespace
