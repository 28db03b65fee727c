' Windows form that lists index records whose data file is missing from disk and lets the user
' delete the ones they tick. On load and on search, the EC01List conditions go to
' EC03FLayer.SearchIndexTblData. CheckRecordNum rejects an empty or oversized result. Each
' record's path is built from SdfFileCommonFLayer.GetMasterAbsolutePath plus File_mei, and only
' records with no file at that path reach _taisyoDataList and the MultiRow grid through
' DisplayIndexTblData. Each grid row's Tag holds its record's position in _taisyoDataList, which
' the delete handler uses, and CanDelete rechecks each record before the layer calls run.
' Conditions are saved through BRASearchCondition so the load handler can restore them, and
' private helpers rethrow so the event handlers report failures through BRAExceptionHandler.
Imports System.IO
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Common.BRACommonConst
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
''' <summary>
''' Grid rows and _taisyoDataList must stay in step: DisplayIndexTblData writes rows by position and
''' tags each with its list index, and the delete handler reads those tags back, so any code that
''' reorders or filters the list has to redisplay the grid afterwards.
''' </summary>
Public Class EC03Form

    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm
    ''' <summary>
    ''' One shared, never-replaced menu strip that TaiSyuDataList_EditingControlShowing attaches to
    ''' each text editor the grid opens.
    ''' </summary>
    Private ReadOnly _emptyContextMenu As New ContextMenuStrip()

    ''' <summary>
    ''' The log source name is the declaring class name, found by reflection on the field
    ''' initialiser's method.
    ''' </summary>
    Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    ''' <summary>
    ''' Current search conditions. The load handler fills this from the stored condition or a new
    ''' EC01List, the search handler overwrites it from the controls, DisplayIndexTblData reads its
    ''' TaishoKaikNenOnly, and the search handler saves it back to BRASearchCondition.
    ''' </summary>
    Private _gamenInfoList As EC01List

    ''' <summary>対象IDX情報を</summary>
    Private _taisyoDataList As List(Of T500_idx)

    ''' <summary>
    ''' Layer object for the index query, the flag update, the delete and the count lookup; it lives
    ''' as long as the form.
    ''' </summary>
    Dim _ec03Flayer As EC03FLayer = New EC03FLayer

    ''' <summary>
    ''' Created in the load handler rather than the constructor, so the search and delete paths
    ''' depend on the load handler having run first.
    ''' </summary>
    Dim _sdfComFLayer As SdfFileCommonFLayer

    ''' <summary>
    ''' Runs on the Load event and is also called directly by BtnF3_Click, so it rebuilds everything
    ''' it touches: new lists, a cleared grid, and combo items cleared before they are refilled.
    ''' </summary>
    Private Sub EC03Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every handler logs METHOD_START and METHOD_END under its reflected method name; the
        ' Finally block writes the end entry on every exit path, early exits included.
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Dim path As String = ""
        Dim fileFullPath As String = ""
        Dim idxCnt As Integer = 0

        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)
            ' A new instance on each run, including runs started by BtnF3_Click.
            _sdfComFLayer = New SdfFileCommonFLayer
            _taisyoDataList = New List(Of T500_idx)


            'BRASeisionに保持している検索条件を取得
            Dim gamenInfo As SearchConditions = BRASearchCondition.GetSearchCondition

            'BRASeisionに画面の検索条件が無い場合
            '画面項目を初期化する
            If gamenInfo Is Nothing Then
                gamenInfo = New SearchConditions()
                ' With no stored conditions, the first query runs with FormLoadFlag True and
                ' TaishoKaikNenOnly True and every other field left as a new EC01List holds it.
                _gamenInfoList = New EC01List()
                _gamenInfoList.FormLoadFlag = True
                _gamenInfoList.TaishoKaikNenOnly = True
            ElseIf gamenInfo.EC03SearchCondition Is Nothing Then
                _gamenInfoList = New EC01List()
                _gamenInfoList.FormLoadFlag = True
                _gamenInfoList.TaishoKaikNenOnly = True
            Else
                '画面項目を設定
                _gamenInfoList = gamenInfo.EC03SearchCondition
                ' Any stored EC03 condition takes this branch, including the one BtnF3_Click
                ' writes with every field empty, so FormLoadFlag is False there even though
                ' nothing is filtered.
                _gamenInfoList.FormLoadFlag = False
            End If

            Dim getIdxDataList As New List(Of T500_idx)
            '最終更新情報を取得する
            getIdxDataList = _ec03Flayer.SearchIndexTblData(_gamenInfoList)

            'グリッドのクリア
            TaiSyuDataList.Rows.Clear()

            '対象IDX情報件数チェック
            If CheckRecordNum(getIdxDataList) Then

                '取得したIDX情報の中からファイルが存在しない対象のデータを抽出する
                For idxCnt = 0 To getIdxDataList.Count - 1
                    ' The record's Trkm_mei is mapped to a folder, and File_mei is appended after
                    ' a backslash. When File.Exists is True for that path the record is skipped,
                    ' so only records whose file is absent are kept.
                    fileFullPath = _sdfComFLayer.GetMasterAbsolutePath(getIdxDataList(idxCnt).Trkm_mei)
                    path = getIdxDataList(idxCnt).File_mei
                    fileFullPath = fileFullPath & "\" & path
                    If (System.IO.File.Exists(fileFullPath)) Then
                        Continue For
                    End If

                    ' Records keep the query's order here; a record's index in this list becomes
                    ' its grid row's Tag in DisplayIndexTblData.
                    _taisyoDataList.Add(getIdxDataList(idxCnt))
                Next

                ' If every record's file exists, the grid stays empty and no message is shown
                ' here, unlike the search handler, which shows ECM008E in that case. RowCount must
                ' be set before DisplayIndexTblData runs because that method addresses rows by
                ' position.
                If _taisyoDataList.Count <> 0 Then
                    'グリッドのクリア
                    TaiSyuDataList.Rows.Clear()

                    'グリッドへデータを設定する
                    TaiSyuDataList.RowCount = _taisyoDataList.Count

                    'グリッドにパラメータより取得した対象IDX情報を表示を行う。
                    DisplayIndexTblData(_taisyoDataList)
                End If

            End If
            '階年度（検索条件）を設定する
            If _gamenInfoList.KaikNen IsNot Nothing Then
                ' Null condition fields become empty text. Setting Text fires the TextChanged
                ' handlers, which can move focus when a box reaches MaxLength, so focus is set
                ' back to txtKaiknen at the end of the handler.
                txtKaiknen.Text = _gamenInfoList.KaikNen
            Else
                txtKaiknen.Text = ""
            End If
            ' フォの場所に移動
            txtKaiknen.Focus()

            '事業主名（検索条件）を設定する
            If _gamenInfoList.JgynusiMei IsNot Nothing Then
                TxtJgynusiMei.Text = _gamenInfoList.JgynusiMei
            Else
                TxtJgynusiMei.Text = ""
            End If

            '口座No(開始)（検索条件）を設定する
            If _gamenInfoList.KainNoStart IsNot Nothing Then
                TxtKainNoStart.Text = _gamenInfoList.KainNoStart
            Else
                TxtKainNoStart.Text = ""
            End If

            '口座No(終了)（検索条件）を設定する
            If _gamenInfoList.KainNoEnd IsNot Nothing Then
                TxtKainNoEnd.Text = _gamenInfoList.KainNoEnd
            Else
                TxtKainNoEnd.Text = ""
            End If

            ' 最終更新年月日（開始）の設定
            Dim sishKsnStartYMD As DateTime
            ' The stored string has the "Y/M/D 00:00:00" form the search handler writes.
            ' DateTime.TryParse turns it back into year, month and day without leading zeros, so
            ' month 4 shows as "4". An empty or unparsable value clears all three boxes.
            If Not _gamenInfoList.SishKsnStartYMD Is Nothing AndAlso DateTime.TryParse(_gamenInfoList.SishKsnStartYMD, sishKsnStartYMD) Then
                TxtSishKsnStartYear.Text = sishKsnStartYMD.Year.ToString
                TxtSishKsnStartMonth.Text = sishKsnStartYMD.Month.ToString
                TxtSishKsnStartDay.Text = sishKsnStartYMD.Day.ToString
            Else
                TxtSishKsnStartYear.Text = ""
                TxtSishKsnStartMonth.Text = ""
                TxtSishKsnStartDay.Text = ""
            End If

            ' 最終更新年月日（終了）の設定
            Dim sishKsnEndYMD As DateTime
            ' The end value carries 23:59:59. Only the date parts are put back into the boxes, so
            ' the time part is dropped here and added again on the next search.
            If Not _gamenInfoList.SishKsnEndYMD Is Nothing AndAlso DateTime.TryParse(_gamenInfoList.SishKsnEndYMD, sishKsnEndYMD) Then
                TxtSishKsnEndYear.Text = sishKsnEndYMD.Year.ToString
                TxtSishKsnEndMonth.Text = sishKsnEndYMD.Month.ToString
                TxtSishKsnEndDay.Text = sishKsnEndYMD.Day.ToString
            Else
                TxtSishKsnEndYear.Text = ""
                TxtSishKsnEndMonth.Text = ""
                TxtSishKsnEndDay.Text = ""
            End If

            '******************************
            '事機（開始）コンボボックスの設定
            '******************************
            Dim sskCdList As List(Of String) = TryCast(BRASession.GetAttribute("NCJ.IF_SskCdListWithName"), List(Of String))
            ' Both code combos are filled from the session list "NCJ.IF_SskCdListWithName"; in
            ' each item, the text before the first ':' is treated as the code.
            cmbSskCdFrom.Items.Clear()
            cmbSskCdFrom.Items.AddRange(sskCdList.ToArray)

            If _gamenInfoList.SskCdStart IsNot Nothing Then
                ' セッション情報より、対象データがある場合
                cmbSskCdFrom.SelectedIndex = 0
                ' The stored code is compared with the trimmed text before the first ':' of each
                ' item; for an item "123 : name" the compared text is "123". Index 0 is set before
                ' the loop, so a stored code with no matching item selects the first item.
                For i As Integer = 0 To cmbSskCdFrom.Items.Count - 1
                    Dim sskCdItem As String = cmbSskCdFrom.Items(i).ToString
                    Dim sskCdArr As String() = sskCdItem.Split(CChar(":"))

                    If _gamenInfoList.SskCdStart.Equals(NXStringUtil.Trim(sskCdArr(0))) Then
                        cmbSskCdFrom.SelectedIndex = i
                        Exit For
                    End If
                Next
            Else
                ' 対象データがない場合、先頭にインデックスを置く
                cmbSskCdFrom.SelectedIndex = 0
            End If

            '******************************
            '事機（終了）コンボボックスの設定
            '******************************

            cmbSskCdTo.Items.Clear()
            ' Each combo gets its own AddRange from the same list, so its items can be cleared and
            ' refilled independently.
            cmbSskCdTo.Items.AddRange(sskCdList.ToArray)

            If _gamenInfoList.SskCdEnd IsNot Nothing Then
                ' セッション情報より、対象データがある場合
                cmbSskCdTo.SelectedIndex = 0
                For i As Integer = 0 To cmbSskCdTo.Items.Count - 1
                    Dim sskCdItem As String = cmbSskCdTo.Items(i).ToString
                    Dim sskCdArr As String() = sskCdItem.Split(CChar(":"))

                    If _gamenInfoList.SskCdEnd.Equals(NXStringUtil.Trim(sskCdArr(0))) Then
                        cmbSskCdTo.SelectedIndex = i
                        Exit For
                    End If
                Next
            Else
                ' 対象データがない場合、先頭にインデックスを置く
                cmbSskCdTo.SelectedIndex = 0
            End If

            '検索条件のセット
            If _gamenInfoList.KensakuJyoken IsNot Nothing Then
                ' Only the exact string " AND ", spaces included, selects the AND radio. Any other
                ' stored non-null value, " OR " among them, selects OR, and a null value defaults
                ' to AND.
                If " AND ".Equals(_gamenInfoList.KensakuJyoken) Then
                    RdiAndJyKenSearch.Checked = True
                Else
                    RdiOrJyKenSearch.Checked = True
                End If
            Else
                RdiAndJyKenSearch.Checked = True
            End If

            ' 制御ボタンの設定
            BtnSearch.Enabled = True
            BtnSakujyo.Enabled = True
            BtnClose.Enabled = True

            '対象開年度のみの検索条件の設定
            If _gamenInfoList.TaishoKaikNenOnly Is Nothing Then
                ' A TaishoKaikNenOnly of Nothing defaults the box to checked; any other value is
                ' converted with CBool.
                chkTaishoNenOnly.Checked = True
            Else
                chkTaishoNenOnly.Checked = CBool(_gamenInfoList.TaishoKaikNenOnly)
            End If

            'パスの設定
            ' データのコンボボックスアイテムを設定します。
            NichijouCommon.CreatePathComboBox(Me, CmbPath)

            If _gamenInfoList.TrkmMei IsNot Nothing Then

                ' The search handler stores TrkmMei as "\name\". Removing every backslash turns
                ' "\abc\" back into "abc" for comparison with the items CreatePathComboBox has
                ' just rebuilt. With no match or a null TrkmMei, index 0 stays selected.
                Dim selectedPath As String = Me._gamenInfoList.TrkmMei
                selectedPath = selectedPath.Replace("\", "")
                CmbPath.SelectedIndex = 0
                For i As Integer = 0 To CmbPath.Items.Count - 1
                    If selectedPath.Equals(CmbPath.Items(i)) Then
                        CmbPath.SelectedIndex = i
                        Exit For
                    End If
                Next
            Else
                ' 対象データがない場合、先頭にインデックスを置く
                CmbPath.SelectedIndex = 0
            End If


            ' デフォルトフォーカス
            txtKaiknen.Focus()

        Catch ex As BRASystemException
            ' A BRASystemException goes straight to the handler; any other exception is first
            ' logged with ZZM499E.
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(Message, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' [F9 選択(全てチェック)]クリック処理
    ''' </summary>
    Private Sub BtnF9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnF9.Click
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            BtnF9.Focus()

            For Each row As Row In TaiSyuDataList.Rows
                ' Only enabled boxes are ticked. Rows hidden by DisplayIndexTblData have disabled
                ' boxes, so they stay unticked and the delete handler never selects them.
                Dim checkBoxCell As Cell = row.Cells("CkcSelect")

                ' チェックボックスの制御（活性でない場合チェックしない）
                If checkBoxCell.Enabled Then
                    checkBoxCell.Value = True
                End If
            Next

            ' ボタンの活性制御
            SetBtnF9F10Enabled()


        Catch ex As Exception
            _logger.WriteErrorLog(Message, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' [F10 選択(全てチェックを外す)]クリック処理
    ''' </summary>
    Private Sub BtnF10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnF10.Click
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            BtnF10.Focus()

            For Each row As Row In TaiSyuDataList.Rows
                ' F10 clears every row's box, disabled ones included; hidden rows are already
                ' False, so the result is the same.
                row.Cells("CkcSelect").Value = False
            Next

            ' ボタンの活性制御
            SetBtnF9F10Enabled()

        Catch ex As Exception
            _logger.WriteErrorLog(Message, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' [検索]クリック処理
    ''' </summary>
    Private Sub BtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSearch.Click
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Dim sishKsnStartYear As String = ""
        Dim sishKsnStartMonth As String = ""
        Dim sishKsnStartDay As String = ""
        Dim sishKsnEndtYear As String = ""
        Dim sishKsnEndtMonth As String = ""
        Dim sishKsnEndDay As String = ""
        Dim updateStartYMD As String = ""
        Dim updateEndYMD As String = ""
        Dim sishKsnEndYMD As String
        Dim idxCnt As Integer = 0
        Dim path As String = ""
        Dim fileFullPath As String = ""
        Try
            Dim sishKsnStartYMD As String

            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            '砂時計表示
            Me.Cursor = Cursors.WaitCursor

            ' Moving focus to the button before reading the controls fires the LostFocus handlers
            ' of the box being left, so its trimmed and padded value is what gets read below.
            BtnSearch.Focus()

            '全角文字チェック
            Dim jgynusiMeiChk As Boolean = NXStringUtil.Contain(TxtJgynusiMei.Text, 131072)
            ' When the check on the owner name returns True, Exit Try jumps to Finally. The search
            ' is skipped, the conditions are not saved, and the cursor is still restored.
            If jgynusiMeiChk Then
                '全角が含まれる場合エラーメッセージを表示する。
                ' AZM022E 事業主名に全角は入力できません。
                BRAMsgBox.Show(Me, "AZM022E")
                TxtJgynusiMei.Focus()
                Exit Try
            End If
            ' When CheckUpdateYMD returns False, the Else branch below clears all six date boxes
            ' and _gamenInfoList is left as it was. The unchanged conditions are still saved after
            ' the If.
            If CheckUpdateYMD() = True Then
                '最終更新開始年月日
                sishKsnStartYear = NXStringUtil.Trim(TxtSishKsnStartYear.Text)
                sishKsnStartMonth = NXStringUtil.Trim(TxtSishKsnStartMonth.Text)
                sishKsnStartDay = NXStringUtil.Trim(TxtSishKsnStartDay.Text)
                '最終更新終了年月日
                sishKsnEndtYear = NXStringUtil.Trim(TxtSishKsnEndYear.Text)
                sishKsnEndtMonth = NXStringUtil.Trim(TxtSishKsnEndMonth.Text)
                sishKsnEndDay = NXStringUtil.Trim(TxtSishKsnEndDay.Text)

                updateStartYMD = sishKsnStartYear & sishKsnStartMonth & sishKsnStartMonth
                updateEndYMD = sishKsnEndtYear & sishKsnEndtMonth & sishKsnEndDay


                If "".Equals(updateStartYMD) Then
                    sishKsnStartYMD = ""
                Else
                    ' A non-empty start becomes "Y/M/D 00:00:00" and a non-empty end becomes
                    ' "Y/M/D 23:59:59", so a range whose start and end are the same day covers
                    ' that whole day. The load handler parses these strings back into the boxes.
                    sishKsnStartYMD = sishKsnStartYear & "/" & sishKsnStartMonth & "/" & sishKsnStartDay & " 00:00:00"
                End If

                If "".Equals(updateEndYMD) Then
                    sishKsnEndYMD = ""
                Else
                    sishKsnEndYMD = sishKsnEndtYear & "/" & sishKsnEndtMonth & "/" & sishKsnEndDay & " 23:59:59"
                End If

                ' Text conditions are stored trimmed; empty boxes become empty strings, which the
                ' FormLoadFlag test below compares against.
                _gamenInfoList.KaikNen = NXStringUtil.Trim(txtKaiknen.Text)

                _gamenInfoList.JgynusiMei = NXStringUtil.Trim(TxtJgynusiMei.Text)

                _gamenInfoList.KainNoStart = NXStringUtil.Trim(TxtKainNoStart.Text)

                _gamenInfoList.KainNoEnd = NXStringUtil.Trim(TxtKainNoEnd.Text)

                _gamenInfoList.SishKsnStartYMD = sishKsnStartYMD

                _gamenInfoList.SishKsnEndYMD = sishKsnEndYMD

                '******************************
                '事機（開始）
                '******************************
                Dim sskCdItem As String = cmbSskCdFrom.SelectedItem.ToString
                Dim sskCdArr As String() = sskCdItem.Split(CChar(":"))

                ' SelectedItem.ToString needs a selection; the load handler and BtnF4_Click both
                ' set index 0, so a combo with items always has one. The text before ':' becomes
                ' the code.
                _gamenInfoList.SskCdStart = NXStringUtil.Trim(NXStringUtil.Trim(sskCdArr(0)))

                '******************************
                '事機（終了）
                '******************************
                Dim sskCdItem2 As String = cmbSskCdTo.SelectedItem.ToString
                Dim sskCdArr2 As String() = sskCdItem2.Split(CChar(":"))

                _gamenInfoList.SskCdEnd = NXStringUtil.Trim(NXStringUtil.Trim(sskCdArr2(0)))

                '検索条件のセット
                If CmbPath.SelectedItem.Equals("すべて") Then
                    ' "すべて" means no path filter, so TrkmMei becomes Nothing; any other item is
                    ' wrapped in backslashes, so "abc" is stored as "\abc\".
                    _gamenInfoList.TrkmMei = Nothing
                Else
                    _gamenInfoList.TrkmMei = "\" & CmbPath.SelectedItem.ToString & "\"
                End If

                If RdiAndJyKenSearch.Checked Then
                    ' The AND and OR values keep their surrounding spaces; the load handler
                    ' matches " AND " exactly.
                    _gamenInfoList.KensakuJyoken = " AND "
                Else
                    _gamenInfoList.KensakuJyoken = " OR "
                End If

                '対象開年度のみ
                _gamenInfoList.TaishoKaikNenOnly = chkTaishoNenOnly.Checked

                '検索条件全てがひとつもない場合、初期表示フラグをONにする
                If "".Equals(_gamenInfoList.KaikNen) AndAlso _
                   "".Equals(sishKsnStartYMD) AndAlso _
                   "".Equals(sishKsnEndYMD) AndAlso _
                   "".Equals(_gamenInfoList.JgynusiMei) AndAlso _
                   "".Equals(_gamenInfoList.KainNoStart) AndAlso _
                   "".Equals(_gamenInfoList.KainNoEnd) AndAlso _
                   "".Equals(_gamenInfoList.SishKsnEndYMD) AndAlso _
                   "".Equals(_gamenInfoList.SskCdStart) AndAlso _
                   "".Equals(_gamenInfoList.SskCdEnd) AndAlso _
                   _gamenInfoList.TrkmMei Is Nothing Then
                    ' FormLoadFlag is True only when every text and date condition is empty, both
                    ' codes are empty, and the path is "すべて". KensakuJyoken and TaishoKaikNenOnly
                    ' play no part in it. The flag goes to SearchIndexTblData with the other
                    ' conditions.
                    _gamenInfoList.FormLoadFlag = True
                Else
                    _gamenInfoList.FormLoadFlag = False
                End If


                Dim getIdxList As New List(Of T500_idx)
                Dim idxInf As New T500_idx()

                '最終更新情報を取得する
                getIdxList = _ec03Flayer.SearchIndexTblData(_gamenInfoList)

                'グリッドのクリア
                TaiSyuDataList.Rows.Clear()

                '対象IDX情報件数チェック
                If CheckRecordNum(getIdxList) Then
                    ' _taisyoDataList is replaced only when the result passes CheckRecordNum;
                    ' after ECM008E or ECM009E the previous list stays in place while the grid is
                    ' already empty.
                    _taisyoDataList = New List(Of T500_idx)
                    'パスの存在するデータのみを取得する
                    For idxCnt = 0 To getIdxList.Count - 1
                        ' Same file-absent filter as the load handler: a record is kept only when
                        ' no file exists at its master folder plus File_mei.
                        fileFullPath = _sdfComFLayer.GetMasterAbsolutePath(getIdxList(idxCnt).Trkm_mei)
                        path = getIdxList(idxCnt).File_mei
                        fileFullPath = fileFullPath & "\" & path
                        If (System.IO.File.Exists(fileFullPath)) Then
                            Continue For
                        End If
                        _taisyoDataList.Add(getIdxList(idxCnt))
                    Next

                    '2016/05/20 課題No.141 Start
                    If _taisyoDataList.Count = 0 Then
                        ' 検索条件に該当するデータがありません。
                        BRAMsgBox.Show(Me, "ECM008E")
                    Else
                        'グリッドのクリア
                        TaiSyuDataList.Rows.Clear()

                        'グリッドへデータを設定する
                        TaiSyuDataList.RowCount = _taisyoDataList.Count

                        'グリッドにパラメータより取得した対象IDX情報を表示を行う。
                        DisplayIndexTblData(_taisyoDataList)
                    End If
                    '2016/05/20 課題No.141 End

                End If
            Else
                TxtSishKsnStartYear.Text = ""
                TxtSishKsnStartMonth.Text = ""
                TxtSishKsnStartDay.Text = ""
                TxtSishKsnEndYear.Text = ""
                TxtSishKsnEndMonth.Text = ""
                TxtSishKsnEndDay.Text = ""
            End If
            ' The save below runs after both date-check outcomes. A new SearchConditions is made
            ' when none is stored, and its EC03SearchCondition is set to _gamenInfoList so the
            ' load handler can restore it later.
            Dim gamenInfo As SearchConditions = BRASearchCondition.GetSearchCondition
            If gamenInfo Is Nothing Then
                gamenInfo = New SearchConditions
            End If
            '画面項目を設定
            gamenInfo.EC03SearchCondition = _gamenInfoList
            BRASearchCondition.SetSearchCondition(gamenInfo)

        Catch ex As BRASystemException
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(Message, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            '砂時計非表示
            Me.Cursor = Cursors.Default
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' [削除]クリック処理
    ''' </summary>
    Private Sub BtnSakujyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSakujyo.Click
        ' Deletes ticked records: it collects them, asks for confirmation, checks and deletes each
        ' one, then rebuilds the list and grid from the unticked records.
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Dim idxCnt As Integer = 0
        Dim rowIdxinf As List(Of T500_idx) = New List(Of T500_idx)
        Dim buf_rowIdxinf As List(Of T500_idx) = New List(Of T500_idx)
        Dim buf_delRowNo As Integer = 0
        Dim delFileName As String = ""
        Dim nonDelete As Boolean = True
        Dim delRowNoList As New List(Of Integer)()

        '備考：前に入力されていたメッセの選択はＯＫと押下して、データが削除される。
        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)
            ' 砂時計表示
            Me.Cursor = Cursors.WaitCursor
            'F5:削除ボタン押下時の処理
            'グリッドが編集中の場合、編集を完了する
            TaiSyuDataList.EndEdit()

            ' EndEdit commits a tick still being edited; the loop below still reads
            ' EditedFormattedValue, so a pending tick is counted either way.
            BtnSakujyo.Focus()

            For idxCnt = 0 To TaiSyuDataList.RowCount - 1
                Dim ckcSelectValue As String = TaiSyuDataList.Rows(idxCnt).Cells("CkcSelect").EditedFormattedValue.ToString
                Dim isSelected As Boolean = Convert.ToBoolean(ckcSelectValue)

                ' チェック状態であれば、削除処理実施
                If isSelected Then
                    ' Ticked records go to rowIdxinf, and their grid positions go to delRowNoList
                    ' at the same index. Unticked records, hidden rows included, go to
                    ' buf_rowIdxinf. Each row's Tag from DisplayIndexTblData is its record's index
                    ' in _taisyoDataList.
                    rowIdxinf.Add(_taisyoDataList(CInt(TaiSyuDataList.Rows(idxCnt).Tag)))
                    delRowNoList.Add(idxCnt)
                Else
                    buf_rowIdxinf.Add(_taisyoDataList(CInt(TaiSyuDataList.Rows(idxCnt).Tag)))
                End If


            Next
            ' Nothing ticked: ECM000E is shown and Exit Try skips the prompt and any deletion.
            If rowIdxinf.Count = 0 Then
                ' 警告メッセージを表示する
                ' ECM000E 選択されているデータはありません。処理を中止します。
                BRAMsgBox.Show(Me, "ECM000E")
                Me.Cursor = Cursors.Default
                Exit Try
            End If
            ' nonDelete is True only when the ECM012I prompt returns Yes, and only then does the
            ' deletion loop run; any other answer leaves the data and the grid untouched.
            If BRAMsgBox.Show(Me, "ECM012I") = Windows.Forms.DialogResult.Yes Then
                nonDelete = True
            Else
                nonDelete = False
            End If
            If nonDelete = True Then
                '対象IDX情報より指定された項目の削除処理を行う。
                For idxCnt = 0 To rowIdxinf.Count - 1
                    ' Ticked records are handled from the last one back to the first. buf_delRowNo
                    ' and delRowNoList.Count - idxCnt - 1 point at the same entry because
                    ' rowIdxinf and delRowNoList were filled together. RemoveAt takes the row's
                    ' current position. Removing the higher row first leaves the lower rows
                    ' where they were, so with ticked rows 1 and 4, row 4 is removed before row 1.
                    buf_delRowNo = rowIdxinf.Count - idxCnt - 1
                    Dim buf_idxInf As T500_idx = rowIdxinf(buf_delRowNo)
                    ' Each record is checked just before its own deletion, so records handled
                    ' earlier in the loop may already be deleted when a later one is refused.
                    If CanDelete(buf_idxInf) Then
                        '変更中を解除
                        _ec03Flayer.UpdateHtFlg(buf_idxInf)
                        'データ削除
                        _ec03Flayer.DeleteIndexTbl(buf_idxInf.File_mei, buf_idxInf.Trkm_mei)
                        'グリッド削除
                        TaiSyuDataList.Rows.RemoveAt(delRowNoList(delRowNoList.Count - idxCnt - 1))
                    Else
                        'データ削除してる途中では、別の端末が変更した場合、ログインしてるデータがなくなる
                        buf_rowIdxinf.Add(buf_idxInf)
                        'ロジック中止し、検索処理再実行
                        BtnSearch_Click(Nothing, Nothing)
                        Exit Try
                    End If
                Next

                ' After every removal, the grid holds exactly the unticked rows, so its row count
                ' equals buf_rowIdxinf.Count. The rows are numbered by position here.
                ' _taisyoDataList is then rebuilt from the unticked records, ordered by Kain_no
                ' and Jgynusi_mei ascending and Kaik_nend descending. DisplayIndexTblData rewrites
                ' every row in that order with new Tags, so the rows and the list match again.
                For idxCnt = 0 To TaiSyuDataList.RowCount - 1
                    TaiSyuDataList.Rows(idxCnt).Cells("LbcNo").Value = Convert.ToSingle(TaiSyuDataList.Rows(idxCnt).Index + 1)
                Next

                '削除後にソートする
                _taisyoDataList = (From i As T500_idx In buf_rowIdxinf
                           Order By i.Kain_no, i.Jgynusi_mei, i.Kaik_nend Descending).ToList()

                'グリッドにパラメータより取得した対象IDX情報を表示を行う。
                DisplayIndexTblData(_taisyoDataList)
                ' 情報メッセージを表示する
                ' ECM013I 選択されているデータの削除処理を完了しました。
                BRAMsgBox.Show(Me, "ECM013I")
            End If

        Catch ex As BRASystemException
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(Message, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me.Cursor = Cursors.Default
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' [閉じる]クリック処理
    ''' </summary>
    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)
            BtnClose.Focus()

            ' Closing goes through the form's normal Close path; the search conditions were
            ' already saved by the last search.
            Me.Close()

        Catch ex As Exception
            _logger.WriteErrorLog(Message, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' TaiSyuDataList_CellEditedFormattedValueChangedイベント
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">イベント発生時に発生する引数</param>
    Private Sub TaiSyuDataList_CellEditedFormattedValueChanged(ByVal sender As Object, ByVal e As CellEditedFormattedValueChangedEventArgs) Handles TaiSyuDataList.CellEditedFormattedValueChanged
        ' Fires while a checkbox cell is still being edited, before the value is committed;
        ' SetBtnF9F10Enabled reads EditedFormattedValue, so the pending tick already counts.
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)
            'チェック状態変更時に、ボタンの活性を制御する
            SetBtnF9F10Enabled()
        Catch ex As Exception
            _logger.WriteErrorLog(Message, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' セル移動時にコンテキストメニューを取得する
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">イベント発生時に発生する引数</param>
    Private Sub TaiSyuDataList_CellEnter(sender As Object, e As CellEventArgs) Handles TaiSyuDataList.CellEnter

        ' The form's menu is fetched again from BRACommonPlayer on each cell entry, with the same
        ' arguments SetBtnF9F10Enabled uses.
        Me.ContextMenuStrip() = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)

    End Sub

    ''' <summary>
    ''' 標準メニューとオリジナルメニューを併用する場合
    ''' </summary>
    Private Sub TaiSyuDataList_EditingControlShowing(sender As Object, e As EditingControlShowingEventArgs) Handles TaiSyuDataList.EditingControlShowing
        Dim ctlTxt As TextBoxEditingControl = TryCast(e.Control, TextBoxEditingControl)

        If ctlTxt IsNot Nothing Then
            ' Grid text editors get the shared empty strip, so a right-click in an editing cell
            ' shows no items in place of the text box's own menu.
            ctlTxt.ContextMenuStrip() = _emptyContextMenu
        End If
    End Sub


    Private Sub TxtKainNoStart_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtKainNoStart.KeyPress
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Dim kainPad As String = ""

        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            ' Backspace is let through so digits can be erased; every other key is discarded by
            ' Handled = True. Char.IsDigit accepts any Unicode decimal digit, not only 0 to 9.
            If Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Then
                e.Handled = False

            Else
                e.Handled = True
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(Message, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    Private Sub TxtKainNoEnd_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtKainNoEnd.KeyPress
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Dim kainPad As String = ""
        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            ' Same digit-and-backspace filter as the start box.
            If Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Then
                e.Handled = False

            Else
                e.Handled = True
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(Message, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    Private Sub TxtSskCdStart_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSskCdStart.KeyPress
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Dim sskCdPad As String = ""
        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            ' Same filter for the code text boxes.
            If Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Then
                e.Handled = False

            Else
                e.Handled = True
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(Message, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    Private Sub TxtSskCdEnd_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSskCdEnd.KeyPress
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Dim sskCdPad As String = ""
        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            ' Same filter for the end code box.
            If Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Then
                e.Handled = False

            Else
                e.Handled = True
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(Message, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub


    Private Sub TxtJgynusiMei_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtJgynusiMei.LostFocus
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Dim kainPad As String = ""
        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)
            ' The name is trimmed when the box is left; the search handler trims it again when it
            ' stores it.
            TxtJgynusiMei.Text = NXStringUtil.Trim(TxtJgynusiMei.Text)
        Catch ex As Exception
            _logger.WriteErrorLog(Message, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtKainNoStart_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKainNoStart.LostFocus
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Dim kainPad As String = ""
        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)
            ' A non-blank value is trimmed and left-padded with zeros to 8 characters, so "123"
            ' becomes "00000123" and longer input stays as it is. The end box then always receives
            ' a copy, blank included, so leaving the start box overwrites any end value.
            If Not String.IsNullOrEmpty(TxtKainNoStart.Text.Trim) Then
                kainPad = TxtKainNoStart.Text.Trim.PadLeft(8, "0"c)

                TxtKainNoStart.Text = kainPad
            End If

            TxtKainNoEnd.Text = TxtKainNoStart.Text

        Catch ex As Exception
            _logger.WriteErrorLog(Message, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtKainNoEnd_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKainNoEnd.LostFocus
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Dim kainPad As String = ""
        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            ' A blank end value is left alone; Return still runs Finally, so the end log entry is
            ' written.
            If String.IsNullOrEmpty(TxtKainNoEnd.Text.Trim) Then
                Return
            End If

            ' Same padding as the start box: " 45 " becomes "00000045".
            kainPad = TxtKainNoEnd.Text.Trim.PadLeft(8, "0"c)

            TxtKainNoEnd.Text = kainPad

        Catch ex As Exception
            _logger.WriteErrorLog(Message, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtSishKsnStartYear_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSishKsnStartYear.LostFocus

        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            ' The year is trimmed on leaving. A failure here is rethrown to the caller rather than
            ' passed to BRAExceptionHandler.
            TxtSishKsnStartYear.Text = NXStringUtil.Trim(TxtSishKsnStartYear.Text)

        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtSishKsnStartMonth_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSishKsnStartMonth.LostFocus
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            ' Same trimming for the start month.
            TxtSishKsnStartMonth.Text = NXStringUtil.Trim(TxtSishKsnStartMonth.Text)

        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtSishKsnStartDay_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSishKsnStartDay.LostFocus

        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            ' Leaving the start day copies the whole start date into the three end boxes and
            ' overwrites any end date, so a one-day range needs only the start fields. Setting
            ' those texts fires the end boxes' TextChanged handlers, which can move focus.
            TxtSishKsnEndYear.Text = TxtSishKsnStartYear.Text
            TxtSishKsnEndMonth.Text = TxtSishKsnStartMonth.Text
            TxtSishKsnEndDay.Text = TxtSishKsnStartDay.Text
        Catch ex As Exception
            _logger.WriteErrorLog(Message, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    Private Sub TxtSishKsnEndYear_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSishKsnEndYear.LostFocus
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            ' Same trimming for the end year.
            TxtSishKsnEndYear.Text = NXStringUtil.Trim(TxtSishKsnEndYear.Text)
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtSishKsnEndMonth_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSishKsnEndMonth.LostFocus
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            ' Same trimming for the end month.
            TxtSishKsnEndMonth.Text = NXStringUtil.Trim(TxtSishKsnEndMonth.Text)
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub


    Private Sub TxtSishKsnEndDay_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSishKsnEndDay.LostFocus
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)
            ' Same trimming for the end day; unlike the other date boxes, a failure here goes to
            ' BRAExceptionHandler.
            TxtSishKsnEndDay.Text = NXStringUtil.Trim(TxtSishKsnEndDay.Text)
        Catch ex As Exception
            _logger.WriteErrorLog(Message, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtSskCdStart_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSskCdStart.LostFocus
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Dim pad As String = ""

        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            ' Same rule as the account number: a non-blank code is padded to 8 with zeros and then
            ' copied to the end box, blank included.
            If Not String.IsNullOrEmpty(TxtSskCdStart.Text.Trim) Then
                pad = TxtSskCdStart.Text.Trim.PadLeft(8, "0"c)
                TxtSskCdStart.Text = pad
            End If
            TxtSskCdEnd.Text = TxtSskCdStart.Text

        Catch ex As Exception
            _logger.WriteErrorLog(Message, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtSskCdEnd_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSskCdEnd.LostFocus
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Dim pad As String = ""
        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            If String.IsNullOrEmpty(TxtSskCdEnd.Text.Trim) Then
                Return
            End If

            ' Only a non-blank end code is padded; a blank one is left as it is.
            pad = TxtSskCdEnd.Text.Trim.PadLeft(8, "0"c)

            TxtSskCdEnd.Text = pad
        Catch ex As Exception
            _logger.WriteErrorLog(Message, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub


    Private Sub TxtJgynusiMei_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtJgynusiMei.TextChanged
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            ' 項目に入力があった後、入力最大桁に達したら、その次項目にカーソル移動
            If TxtJgynusiMei.TextLength = TxtJgynusiMei.MaxLength Then
                ' The auto-advance chain is txtKaiknen, TxtJgynusiMei, TxtKainNoStart,
                ' TxtKainNoEnd, the start year, month and day, the end year, month and day, then
                ' cmbSskCdFrom. The code boxes advance from TxtSskCdStart to TxtSskCdEnd to the
                ' AND radio.
                TxtKainNoStart.Focus()
            End If
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtKainNoStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKainNoStart.TextChanged
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)
            ' 項目に入力があった後、入力最大桁に達したら、その次項目にカーソル移動
            If TxtKainNoStart.TextLength = TxtKainNoStart.MaxLength Then
                ' A full start account number moves focus to the end box; the start box's
                ' LostFocus then pads it and copies it into the end box.
                TxtKainNoEnd.Focus()
            End If
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtKainNoEnd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKainNoEnd.TextChanged
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)
            ' 項目に入力があった後、入力最大桁に達したら、その次項目にカーソル移動
            If TxtKainNoEnd.TextLength = TxtKainNoEnd.MaxLength Then
                ' A full end account number moves on to the start year.
                TxtSishKsnStartYear.Focus()
            End If
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtSishKsnStartYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSishKsnStartYear.TextChanged
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            ' The text goes through DateTimeCommon.CovertYear before the length test. Assigning
            ' Text inside its own TextChanged handler runs this handler again when the converted
            ' text differs.
            TxtSishKsnStartYear.Text = DateTimeCommon.CovertYear(TxtSishKsnStartYear.Text.ToString)
            ' 項目に入力があった後、入力最大桁に達したら、その次項目にカーソル移動
            If TxtSishKsnStartYear.TextLength = TxtSishKsnStartYear.MaxLength Then
                TxtSishKsnStartMonth.Focus()
            End If
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtSishKsnStartMonth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSishKsnStartMonth.TextChanged
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            ' Same conversion and length test as the start year; a full month moves on to the
            ' start day.
            TxtSishKsnStartMonth.Text = DateTimeCommon.CovertYear(TxtSishKsnStartMonth.Text.ToString)

            ' 項目に入力があった後、入力最大桁に達したら、その次項目にカーソル移動
            If TxtSishKsnStartMonth.TextLength = TxtSishKsnStartMonth.MaxLength Then
                TxtSishKsnStartDay.Focus()
            End If
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtSishKsnStartDay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSishKsnStartDay.TextChanged
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            ' Same conversion; a full start day moves on to the end year, and the day box's
            ' LostFocus then copies the start date into the end boxes.
            TxtSishKsnStartDay.Text = DateTimeCommon.CovertYear(TxtSishKsnStartDay.Text.ToString)

            ' 項目に入力があった後、入力最大桁に達したら、その次項目にカーソル移動
            If TxtSishKsnStartDay.TextLength = TxtSishKsnStartDay.MaxLength Then
                TxtSishKsnEndYear.Focus()
            End If
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtSishKsnEndYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSishKsnEndYear.TextChanged
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            ' Same conversion; a full end year moves on to the end month.
            TxtSishKsnEndYear.Text = DateTimeCommon.CovertYear(TxtSishKsnEndYear.Text.ToString)

            ' 項目に入力があった後、入力最大桁に達したら、その次項目にカーソル移動
            If TxtSishKsnEndYear.TextLength = TxtSishKsnEndYear.MaxLength Then
                TxtSishKsnEndMonth.Focus()
            End If
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtSishKsnEndMonth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSishKsnEndMonth.TextChanged
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            ' Same conversion; a full end month moves on to the end day.
            TxtSishKsnEndMonth.Text = DateTimeCommon.CovertYear(TxtSishKsnEndMonth.Text.ToString)

            ' 項目に入力があった後、入力最大桁に達したら、その次項目にカーソル移動
            If TxtSishKsnEndMonth.TextLength = TxtSishKsnEndMonth.MaxLength Then
                TxtSishKsnEndDay.Focus()
            End If
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtSishKsnEndDay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSishKsnEndDay.TextChanged
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            ' Same conversion; a full end day leaves the date boxes for the first code combo.
            TxtSishKsnEndDay.Text = DateTimeCommon.CovertYear(TxtSishKsnEndDay.Text.ToString)

            ' 項目に入力があった後、入力最大桁に達したら、その次項目にカーソル移動
            If TxtSishKsnEndDay.TextLength = TxtSishKsnEndDay.MaxLength Then
                cmbSskCdFrom.Focus()
            End If
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtSskCdStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSskCdStart.TextChanged
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)
            ' 項目に入力があった後、入力最大桁に達したら、その次項目にカーソル移動
            If TxtSskCdStart.TextLength = TxtSskCdStart.MaxLength Then
                ' A full start code moves on to the end code box.
                TxtSskCdEnd.Focus()
            End If
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtSskCdEnd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSskCdEnd.TextChanged
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)
            ' 項目に入力があった後、入力最大桁に達したら、その次項目にカーソル移動
            If TxtSskCdEnd.TextLength = TxtSskCdEnd.MaxLength Then
                ' A full end code moves on to the AND radio.
                RdiAndJyKenSearch.Focus()
            End If
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' ボタンの活性制御<br/>
    ''' チェック状態に応じて、F9/F10を活性にする
    ''' </summary>
    Private Sub SetBtnF9F10Enabled()
        ' Works out the F9 and F10 states from how many enabled checkboxes are ticked, using
        ' edited values so an uncommitted tick counts.
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Dim buf_ChkFlg As Boolean = False
        Dim buf_ChkFlg_F9F10 As Boolean = False
        Dim chkCnt As Integer = 0

        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            ' チェックがされているデータの件数を確認
            For Each row As Row In TaiSyuDataList.Rows
                Dim checkBoxCell As Cell = row.Cells("CkcSelect")

                ' チェックボックスの制御（活性でない場合チェックされている可能性がないので無視）
                If checkBoxCell.Enabled Then
                    ' Disabled boxes belong to hidden rows and are skipped. CBool on
                    ' EditedFormattedValue reads the value as shown, including an edit not yet
                    ' committed.
                    If CBool(checkBoxCell.EditedFormattedValue) Then
                        chkCnt += 1
                    End If
                End If
            Next

            ' With 3 rows and 1 ticked, Case Else enables both buttons; with 0 ticked only F9 is
            ' enabled; with 3 ticked only F10 is. With an empty grid, chkCnt and RowCount are both
            ' 0, and Case 0 matches first, leaving F9 on and F10 off.
            Select Case chkCnt
                Case 0  ' すべてチェックが外れている場合
                    BtnF9.Enabled = True
                    BtnF10.Enabled = False
                Case TaiSyuDataList.RowCount    ' すべてチェックが入っている場合
                    BtnF9.Enabled = False
                    BtnF10.Enabled = True
                Case Else       ' それ以外（一部チェックがされている場合）
                    BtnF9.Enabled = True
                    BtnF10.Enabled = True
            End Select
            ' The context menu is refreshed with the same call the CellEnter handler uses.
            Me.ContextMenuStrip() = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)

        Catch ex As Exception
            ' A bare Throw passes the exception to the calling handler with its original stack
            ' trace.
            Throw
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' 対象IDX情報件数チェック処理
    ''' </summary>
    Private Function CheckRecordNum(ByVal indexList As List(Of T500_idx)) As Boolean
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Dim idxCnt As Integer = 0
        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)
            ' The count is taken on the raw query result, before the file-absent filter. Zero
            ' records gives ECM008E; more than NCJ_MAX_REF_FILE_COUNT gives ECM009E, and a count
            ' equal to the limit passes. Either failure moves focus to txtKaiknen and returns
            ' False.
            idxCnt = indexList.Count

            If idxCnt = 0 Then
                ' 警告メッセージを表示する
                ' ECM008E 検索条件に該当するデータがありません。
                BRAMsgBox.Show(Me, "ECM008E")
                txtKaiknen.Focus()
                Return False
            End If
            If idxCnt > NCJConst.NCJ_MAX_REF_FILE_COUNT Then
                ' 警告メッセージを表示する
                ' ECM009E 検索条件に該当するデータが多すぎます。検索条件を再設定してください。
                BRAMsgBox.Show(Me, "ECM009E")
                txtKaiknen.Focus()
                Return False

            End If

            Return True
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try

    End Function
    ''' <summary>
    ''' 更新年月日チェック処理
    ''' </summary>
    Private Function CheckUpdateYMD() As Boolean
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Dim sishKsnStartYear As String = ""
        Dim sishKsnStartMonth As String = ""
        Dim sishKsnStartDay As String = ""
        Dim sishKsnEndYear As String = ""
        Dim sishKsnEndMonth As String = ""
        Dim sishKsnEndDay As String = ""
        Dim updateStartYMD As String = ""
        Dim updateEndYMD As String = ""

        Dim updateStartDate As Date
        Dim updateEndDate As Date

        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)
            ' 最終更新開始年月日
            sishKsnStartYear = NXStringUtil.Trim(TxtSishKsnStartYear.Text)
            sishKsnStartMonth = NXStringUtil.Trim(TxtSishKsnStartMonth.Text)
            sishKsnStartDay = NXStringUtil.Trim(TxtSishKsnStartDay.Text)
            ' 最終更新終了年月日
            sishKsnEndYear = NXStringUtil.Trim(TxtSishKsnEndYear.Text)
            sishKsnEndMonth = NXStringUtil.Trim(TxtSishKsnEndMonth.Text)
            sishKsnEndDay = NXStringUtil.Trim(TxtSishKsnEndDay.Text)

            updateStartYMD = sishKsnStartYear & sishKsnStartMonth & sishKsnStartDay
            updateEndYMD = sishKsnEndYear & sishKsnEndMonth & sishKsnEndDay

            ' When every start and end part is empty, there is no date filter and the method
            ' returns True without any checks.
            If "".Equals(updateStartYMD) AndAlso "".Equals(updateEndYMD) Then
                Return True
            Else
                ' 最終更新開始年月日と最終更新終了年月日が未入力の場合チェックを行わない。
                If "".Equals(updateStartYMD) Then
                Else
                    ' A start with any part filled has all three parts checked by
                    ' DateTimeUtils.CheckDateExist. On failure, AZM010E names the start field,
                    ' focus goes to the start year and False is returned, and the caller then
                    ' clears all six boxes.
                    If Not DateTimeUtils.CheckDateExist(sishKsnStartYear, sishKsnStartMonth, sishKsnStartDay) Then

                        ' 警告メッセージを表示する
                        ' AZM010E {1} に無効な日付が入力されました。
                        BRAMsgBox.Show(Me, "AZM010E", "最終更新開始年月日")
                        TxtSishKsnStartYear.Focus()

                        Return False
                    End If
                End If
                '  最終更新終了年月日チェック


                If "".Equals(updateEndYMD) Then
                Else
                    ' Same check for the end date, with the end field's label and focus on the end
                    ' year.
                    If Not DateTimeUtils.CheckDateExist(sishKsnEndYear, sishKsnEndMonth, sishKsnEndDay) Then


                        ' 警告メッセージを表示する
                        ' AZM010E {1} に無効な日付が入力されました。
                        BRAMsgBox.Show(Me, "AZM010E", "最終更新終了年月日")
                        TxtSishKsnEndYear.Focus()
                        Return False
                    End If
                End If
                ' どちらも入力がある場合チェックを行う。

                If "".Equals(updateStartYMD) Then
                Else
                    If "".Equals(updateEndYMD) Then
                    Else
                        ' Range order is compared only when both halves are filled and passed
                        ' CheckDateExist, which is what lets Convert.ToInt32 and New Date run on
                        ' each part. Equal start and end pass, because only Compare > 0 is
                        ' rejected; a start later than the end gives AZM016E.
                        updateStartDate = New Date(Convert.ToInt32(sishKsnStartYear), Convert.ToInt32(sishKsnStartMonth), Convert.ToInt32(sishKsnStartDay))
                        updateEndDate = New Date(Convert.ToInt32(sishKsnEndYear), Convert.ToInt32(sishKsnEndMonth), Convert.ToInt32(sishKsnEndDay))

                        If Date.Compare(updateStartDate, updateEndDate) > 0 Then
                            ' 警告メッセージを表示する
                            ' AZM016E {1} は範囲指定がおかしい値が入力されています。
                            BRAMsgBox.Show(Me, "AZM016E", "最終更新開始年月日")
                            TxtSishKsnStartYear.Focus()
                            Return False
                        End If

                    End If
                End If
                Return True
            End If

        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' 対象年月日の設定を行う。
    ''' </summary>
    ''' <param name="idxInfData">id組み合わせ・対象年月日・最終更新回数(IDX)</param>
    Private Function DisplayIndexTblData(ByVal idxInfData As List(Of T500_idx)) As Boolean
        ' Writes each record into the grid row at the same position, hides old-year rows when the
        ' current-year-only option is set, and then refreshes the button states.
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Dim i As T500_idx = New T500_idx()

        Dim gyosyuListTemp As List(Of String) = New List(Of String)
        Dim kengyoListTemp As List(Of String) = New List(Of String)

        Dim cellNo As Integer = 0

        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            ' 描画中は編集出来ない
            ' イベントなどを無視する
            Me.Enabled = False
            ' The form is disabled while rows are written, and DoEvents lets that state take
            ' effect before the loop. Finally re-enables the form even when a lookup throws.
            Application.DoEvents()

            ' コードマスタ
            Dim cdList As List(Of T006_cd) = New List(Of T006_cd)
            ' The code table comes from the session entry "NCJ.IF_CdTbl" and is shared by the
            ' work-type and Kengyo lookups below.
            cdList = CType(BRASession.GetAttribute("NCJ.IF_CdTbl"), List(Of T006_cd))

            Dim rowIndex As Integer = -1

            ' Rows are addressed by position, so the grid must already have at least
            ' idxInfData.Count rows. The search and load handlers set RowCount first, and after a
            ' deletion the remaining row count already matches.
            For idxCount As Integer = 0 To idxInfData.Count - 1

                i = idxInfData(idxCount)

                Dim bln_Wk As Boolean = True
                ' With the current-year-only option set, records whose Kaik_nend is below
                ' NCJ_NENDO stay in the grid as hidden, unticked rows and get no number or values,
                ' only a Tag. rowIndex counts only shown rows, so if the second of three records is
                ' older, the shown rows are numbered 1 and 2.
                If _gamenInfoList.TaishoKaikNenOnly = bln_Wk AndAlso i.Kaik_nend < CInt(NCJConst.NCJ_NENDO) Then
                    TaiSyuDataList.Rows(idxCount).Visible = False
                    TaiSyuDataList.Rows(idxCount).Cells("CkcSelect").Value = False
                    TaiSyuDataList.Rows(idxCount).Cells("CkcSelect").Enabled = False
                    ' The Tag is set on hidden rows too, so the delete handler can still map the
                    ' row back to its record when it collects unticked rows.
                    TaiSyuDataList.Rows(idxCount).Tag = idxCount
                Else
                    rowIndex += 1
                    TaiSyuDataList.Rows(idxCount).Visible = True
                    TaiSyuDataList.Rows(idxCount).Cells("CkcSelect").Enabled = True
                    ' Numbers shown rows only, so a hidden row leaves no gap in the numbering.
                    TaiSyuDataList.Rows(idxCount).Cells("LbcNo").Value = rowIndex + 1
                    TaiSyuDataList.Rows(idxCount).Cells("CkcSelect").Value = False 'チェックを外す
                    TaiSyuDataList.Rows(idxCount).Cells("LbcKainNo").Value = i.Kain_no
                    TaiSyuDataList.Rows(idxCount).Cells("LbcJgynusiMei").Value = i.Jgynusi_mei

                    '2015/09/17 #62817 Start
                    '数値情報は非表示
                    TaiSyuDataList.Rows(idxCount).Cells("LbcSskCd").Value = i.Ssk_cd
                    ' On every shown row the label cell carries the code and the combo cell is
                    ' hidden.
                    TaiSyuDataList.Rows(idxCount).Cells("LbcSskCd").Visible = True ' 20151207 #83291
                    TaiSyuDataList.Rows(idxCount).Cells("CbcSskCd").Visible = False ' 20151207 #83291

                    '選択されている行の作業種類を抽出
                    gyosyuListTemp = (From ii As T006_cd In cdList
                                      Where ii.Code_kbn = "001" _
                                      AndAlso ii.In_cd.TrimEnd() = Convert.ToString(i.Gysh_kbn) _
                                      Select ii.Out_cd).ToList

                    ' The work type is the first Out_cd whose code class is "001" and whose In_cd,
                    ' with trailing spaces removed, equals Gysh_kbn as a string.
                    TaiSyuDataList.Rows(idxCount).Cells("LbcGyosyu").Value = gyosyuListTemp(0)

                    ' 20151203 #83277 Start
                    '選択されている行の圃場の色コード1_フラグが true and 
                    '選択されている行の農業用用途フラグが true
                    If (i.Fdsnchntikng_flg IsNot Nothing AndAlso i.Fdsnchntikng_flg = True) AndAlso _
                       (i.Nogykng_flg IsNot Nothing AndAlso i.Nogykng_flg = True) Then

                        ' Kengyo uses code class "003" with In_cd "3" when both flags are True,
                        ' "1" when only Fdsnchntikng_flg is True, "2" when only Nogykng_flg is
                        ' True, and an empty string otherwise. A flag that is Nothing makes its =
                        ' True test Nothing, which the ElseIf treats as False, so Fdsn True with
                        ' Nogy Nothing takes the "1" branch.
                        kengyoListTemp = (From ii As T006_cd In cdList
                                          Where "003".Equals(ii.Code_kbn) _
                                          AndAlso ii.In_cd.TrimEnd() = "3" _
                                          Select ii.Out_cd).ToList

                    ElseIf i.Fdsnchntikng_flg = True Then

                        kengyoListTemp = (From ii As T006_cd In cdList
                                          Where ii.Code_kbn = "003" _
                                          AndAlso ii.In_cd.TrimEnd() = "1" _
                                          Select ii.Out_cd).ToList

                    ElseIf i.Nogykng_flg = True Then

                        kengyoListTemp = (From ii As T006_cd In cdList
                                          Where ii.Code_kbn = "003" _
                                          AndAlso ii.In_cd.TrimEnd() = "2" _
                                          Select ii.Out_cd).ToList
                    Else
                        kengyoListTemp = New List(Of String)
                        kengyoListTemp.Add("")
                    End If

                    TaiSyuDataList.Rows(idxCount).Cells("LbcKengyo").Value = kengyoListTemp(0)
                    ' 20151203 #83277 End

                    TaiSyuDataList.Rows(idxCount).Cells("TxtBk").Value = i.Bk_mei
                    ' The Bk text cell is for display only; read-only keeps it from being edited
                    ' in the grid.
                    TaiSyuDataList.Rows(idxCount).Cells("TxtBk").ReadOnly = True
                    TaiSyuDataList.Rows(idxCount).Cells("LbcKaikNend").Value = i.Kaik_nend


                    Dim wk_BuffStr As String = ""
                    wk_BuffStr = ""
                    ' Update_date is converted with Convert.ToDateTime and shown with seconds in
                    ' the "yyyy/MM/dd HH:mm:ss" pattern.
                    wk_BuffStr = NXDateFormat.Format("yyyy/MM/dd HH:mm:ss", _
                                                     Convert.ToDateTime(i.Update_date), _
                                                     NXDateFormatAttribute.DEFAULT)
                    TaiSyuDataList.Rows(idxCount).Cells("LbcSishksnDate").Value = wk_BuffStr

                    ' A record with no slip number shows "-" so the column never looks blank.
                    If i.Ssyswkdnpy_no Is Nothing Then
                        TaiSyuDataList.Rows(idxCount).Cells("LbcSaisyuDenpyoBno").Value = "-"
                    Else
                        TaiSyuDataList.Rows(idxCount).Cells("LbcSaisyuDenpyoBno").Value = i.Ssyswkdnpy_no
                    End If

                    ' The Tag is the record's position in the list passed in; both callers pass
                    ' _taisyoDataList, and the delete handler uses this index to find the record
                    ' for a row.
                    TaiSyuDataList.Rows(idxCount).Tag = idxCount
                    '2015/09/17 #62817 End
                End If
            Next

            ' 行の高さを調整する
            NichijouCommon.AdjustMultiRow(TaiSyuDataList)
            ' Focus moves to the grid once it is filled; the load handler then moves it back to
            ' txtKaiknen.
            TaiSyuDataList.Focus()

            ' ボタンの活性制御
            SetBtnF9F10Enabled()

            Return True

        Catch ex As Exception
            Throw ex
        Finally
            Me.Enabled = True
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try

    End Function

    ''' <summary>
    ''' 対象IDX情報に指定された項目の削除を行う事が出来るかを判定する。
    ''' </summary>
    ''' <param name="indexTbl">対象IDX情報</param>
    ''' <returns>true:削除可 false:削除不可</returns>
    Private Function CanDelete(ByVal indexTbl As T500_idx) As Boolean
        ' Returns True only when the record is not flagged and its stored update count still
        ' matches the count read now; each refusal shows its own message.
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Dim oreIDXRowCnt As Integer = 0
        Dim newIDXRowCnt As Integer = 0
        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)


            'HT_FLG=1の場合は削除不可（ECM002E表示）※変更中
            'HT_FLG=0の場合は削除処理を継続する。（問題なし）
            If indexTbl.Ht_flg = True Then
                'ECM002E  {1} は変更中のため削除できません。

                BRAMsgBox.Show(Me, "ECM002E", indexTbl.File_mei)
                ' A flagged record is refused with ECM002E, which names its File_mei.
                Return False
            Else
                ' Ksn_cnt is the count the record carried when the grid was filled, and
                ' SearchIdxTblKsnCnt reads the current count for the same File_mei and Trkm_mei.
                ' Only equal counts allow deletion; loaded 3 and now 4 gives a difference of 1, so
                ' ECM011E is shown and False is returned.
                oreIDXRowCnt = Convert.ToInt32(indexTbl.Ksn_cnt)
                '対象IDX情報.最終更新回数　=1　の時
                'Idx_info tableに対象file_mei(対象IDX情報.File_mei)=1　のデータを
                '読み取り、その件数をIdx_info件数に置き、一メモリに保存
                newIDXRowCnt = _ec03Flayer.SearchIdxTblKsnCnt(indexTbl.File_mei, indexTbl.Trkm_mei)

                If newIDXRowCnt - oreIDXRowCnt = 0 Then
                    Return True
                Else
                    ' 更新ファイル数と削除改年度のみのメッセージ。以降は何も処理しない（ECM011E表示）※処理終了
                    BRAMsgBox.Show(Me, "ECM011E")
                    Return False
                End If

            End If

        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Function
    ''' <summary>
    ''' ソート後の値を設定する
    ''' </summary>
    Private Sub TaiSyuDataList_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaiSyuDataList.Sorted
        Dim Message As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(Message, "METHOD_START", Nothing, Nothing)

            For Each row As Row In TaiSyuDataList.Rows
                ' After the user sorts the grid, each row is numbered by its new display index
                ' plus one; hidden rows are numbered as well.
                row.Cells("LbcNo").Value = row.Index + 1
            Next

        Catch ex As Exception
            _logger.WriteErrorLog(Message, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(Message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' テキスト全選択処理
    ''' </summary>
    Private Sub TxtDateSelectAll(sender As Object, e As EventArgs) Handles _
        TxtSishKsnStartYear.Click,
        TxtSishKsnStartYear.GotFocus,
        TxtSishKsnStartMonth.Click,
        TxtSishKsnStartMonth.GotFocus,
        TxtSishKsnStartDay.Click,
        TxtSishKsnStartDay.GotFocus,
        TxtSishKsnEndYear.Click,
        TxtSishKsnEndYear.GotFocus,
        TxtSishKsnEndMonth.Click,
        TxtSishKsnEndMonth.GotFocus,
        TxtSishKsnEndDay.Click,
        TxtSishKsnEndDay.GotFocus

        Dim message As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(message, "METHOD_START", Nothing, Nothing)

            '選択項目が文字入力エリアならテキストを全選択する
            If TypeOf ActiveControl Is TextBox Then
                TryCast(ActiveControl, TextBox).SelectAll()
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(message, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

#Region "Aクリア時 Idx検索処理"
    ''' <summary>コンストラクタ</summary>
    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' Key bindings are changed only after InitializeComponent, because the grid must already
        ' exist.
        Me.InitializeMultiRow()
        ' A fixed label is put in front of the designer caption of the current-year-only box.
        Me.chkTaishoNenOnly.Text = "ブルーリターンＡ 2019 " & Me.chkTaishoNenOnly.Text

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' マルチロウ初期化処理
    ''' </summary>
    Private Sub InitializeMultiRow()
        Dim message As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(message, "METHOD_START", Nothing, Nothing)

            ''Tabキーのデフォルト操作を消す
            Me.TaiSyuDataList.ShortcutKeyManager.Unregister(Keys.Tab)
            '別の操作で上書き
            Me.TaiSyuDataList.ShortcutKeyManager.Register(New CustomNext(), Keys.Tab)

            ''Enterキーのデフォルト操作を消す
            Me.TaiSyuDataList.ShortcutKeyManager.Unregister(Keys.Enter)
            '別の操作で上書き
            Me.TaiSyuDataList.ShortcutKeyManager.Register(New CustomNext(), Keys.Enter)

        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 検索ボタングットフォーカス処理
    ''' </summary>
    Private Sub BtnSearch_GotFocus(sender As Object, e As EventArgs) Handles BtnSearch.GotFocus

        Dim message As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(message, "METHOD_START", Nothing, Nothing)

            ' With no rows there is no cell to select; otherwise the first cell of row 0 becomes
            ' current when the search button gets focus.
            If Me.TaiSyuDataList.RowCount = 0 Then
                Return
            End If
            Me.TaiSyuDataList.CurrentCell = Me.TaiSyuDataList.Rows(0).Cells(0)
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(message, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' クリアボタンクリック処理
    ''' </summary>
    Private Sub BtnF4_Click(sender As Object, e As EventArgs) Handles BtnF4.Click
        Dim message As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(message, "METHOD_START", Nothing, Nothing)
            ' Clears the controls only; grid rows and the stored conditions stay as they are until
            ' the next search. Setting the date texts fires their TextChanged handlers.
            Me.txtKaiknen.Text = ""
            Me.txtKaiknen.Focus()
            Me.TxtJgynusiMei.Text = ""
            Me.TxtKainNoStart.Text = ""
            Me.TxtKainNoEnd.Text = ""

            Me.TxtSishKsnStartYear.Text = ""
            Me.TxtSishKsnStartMonth.Text = ""
            Me.TxtSishKsnStartDay.Text = ""
            Me.TxtSishKsnEndYear.Text = ""
            Me.TxtSishKsnEndMonth.Text = ""
            Me.TxtSishKsnEndDay.Text = ""

            ' 事機コンボボックス 先頭にインデックスを置く
            Me.cmbSskCdFrom.SelectedIndex = 0
            Me.cmbSskCdTo.SelectedIndex = 0

            ' 検索条件 And検索のセット
            Me.RdiAndJyKenSearch.Checked = True

            ' 制御ボタンの設定
            Me.BtnSearch.Enabled = True
            ' The three action buttons are enabled again, as the load handler does.
            Me.BtnSakujyo.Enabled = True
            Me.BtnClose.Enabled = True

            '対象開年度のみの検索条件の設定
            Me.chkTaishoNenOnly.Checked = True

            'パスの設定
            NichijouCommon.CreatePathComboBox(Me, CmbPath)

        Catch ex As BRASystemException
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(message, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' クリアボタンクリック処理
    ''' </summary>
    Private Sub BtnF3_Click(sender As Object, e As EventArgs) Handles BtnF3.Click
        Dim message As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(message, "METHOD_START", Nothing, Nothing)

            Dim gamenInfo As SearchConditions = BRASearchCondition.GetSearchCondition

            If gamenInfo Is Nothing Then
                gamenInfo = New SearchConditions
            End If
            ' Stores a new EC01List with empty strings, AND matching, and TaishoKaikNenOnly True,
            ' leaving TrkmMei unset. Because EC03SearchCondition is then non-null, the load
            ' handler takes its stored-condition branch, sets FormLoadFlag False and selects the
            ' first path item.
            gamenInfo.EC03SearchCondition = New EC01List
            gamenInfo.EC03SearchCondition.KaikNen = ""
            gamenInfo.EC03SearchCondition.JgynusiMei = ""
            gamenInfo.EC03SearchCondition.KainNoStart = ""
            gamenInfo.EC03SearchCondition.KainNoEnd = ""
            gamenInfo.EC03SearchCondition.SishKsnStartYMD = ""
            gamenInfo.EC03SearchCondition.SishKsnEndYMD = ""
            gamenInfo.EC03SearchCondition.SskCdStart = ""
            gamenInfo.EC03SearchCondition.SskCdEnd = ""

            '検索条件のセット
            gamenInfo.EC03SearchCondition.KensakuJyoken = " AND "

            '対象開年度のみの検索条件の設定
            gamenInfo.EC03SearchCondition.TaishoKaikNenOnly = True

            BRASearchCondition.SetSearchCondition(gamenInfo)
            ' The load handler is called directly with the same arguments. It reruns the query and
            ' rebuilds the grid, the combos and every input from the condition just stored.
            EC03Form_Load(sender, e)

        Catch ex As BRASystemException
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(message, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub txtKaikNen_TextChanged(sender As Object, e As EventArgs) Handles txtKaiknen.TextChanged
        Dim message As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(message, "METHOD_START", Nothing, Nothing)

            ' 項目に入力があった後、入力最大桁に達したら、その次項目にカーソル移動
            If txtKaiknen.TextLength = txtKaiknen.MaxLength Then
                ' A full year box moves focus on to the owner name, the first step of the
                ' auto-advance chain.
                TxtJgynusiMei.Focus()
            End If

        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(message, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

#End Region

End Class
End Namespace
