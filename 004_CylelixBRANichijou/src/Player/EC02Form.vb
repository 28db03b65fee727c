' Searches index-table records (T500_idx) through EC02FLayer and lists in a MultiRow grid only
' those whose file exists on disk, in the folder that SdfFileCommonFLayer resolves for the record.
' Checked rows can then be deleted, which removes the record and its file. Load and the search
' button share the EC01List in _gamenInfoList: load restores it from the session's
' SearchConditions and copies it into the input controls, and search rebuilds it from the controls
' and writes it back to the session. F3 resets the session copy and reruns load. Each displayed
' row carries in its Tag the row's position in _taisyoDataList, and delete uses that to map
' checked grid rows back to records, so the grid and that list must always be rebuilt together.
Imports System.IO
Imports System.Reflection
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
Partial Public Class EC02Form
    Inherits BRABaseForm
    ''' <summary>
    ''' A single menu with no items, assigned to every text editing control the grid shows, so
    ''' right-clicking inside an edited cell opens an empty menu instead of the default one.
    ''' </summary>
    Private ReadOnly _emptyContextMenu As New ContextMenuStrip()

    ''' <summary>
    ''' NXLogger
    ''' </summary>
    Private _logger As New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)

    ''' <summary>
    ''' 処理選択画面情報
    ''' </summary>
    Private _gamenInfoList As EC01List

    ''' <summary>
    ''' グリッドで表示する帳票データ
    ''' </summary>
    Private _taisyoDataList As List(Of T500_idx)

    ''' <summary>
    ''' (フレイヤー)
    ''' </summary>
    Private _ec02Flayer As New EC02FLayer

    ''' <summary>
    ''' 日商簡易SDFフレイヤー
    ''' </summary>
    Private _sdfComFLayer As SdfFileCommonFLayer

    ''' <summary>
    ''' Formロード処理
    ''' </summary>
    ''' <param name="sender">呼び出し元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub EC02Form_Load(sender As Object, e As EventArgs) Handles Me.Load

        '開始ログを出力する
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name
        Dim selectIdxNum As Integer = 0
        ' Starts as the folder path returned for the record and then becomes the full file path,
        ' once the file name is appended below.
        Dim bunsyoNhnFilpath As String = "" '検索した簡易SDFファイル名
        Dim bunsyoNafilRfeznfilepath As String = ""
        ' A BRASystemException goes to the handler without an error log, and any other exception
        ' is logged with ZZM499E first; Finally writes METHOD_END in every case.
        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")
            '簡易SDFフレイヤー
            _sdfComFLayer = New SdfFileCommonFLayer
            ' Recreated on every load, so rows from an earlier load do not remain when F3 calls
            ' this method again; only records whose file is found are added below.
            _taisyoDataList = New List(Of T500_idx)
            'セッションオブジェクトから、「日商情報メンテナンス対象インデックステーブル情報」を取得する
            Dim searchCnd As SearchConditions = BRASearchCondition.GetSearchCondition()
            ' There are three cases: no saved conditions at all, saved conditions without an EC02
            ' part, or a saved EC02 part. The first two build a fresh EC01List with FormLoadFlag
            ' and TaishoKaikNenOnly set to True, and the third reuses the saved object.
            If searchCnd Is Nothing Then
                '検索セッション情報がないなら新しいインスタンスを作成する
                searchCnd = New SearchConditions
                _gamenInfoList = New EC01List
                _gamenInfoList.FormLoadFlag = True
                'EC02画面からの戻りフラグ(EC02帰帳票バタンじゃない目的)
                _gamenInfoList.TaishoKaikNenOnly = True
            Else
                ' Same defaults as the no-session case, used when another screen's conditions are
                ' present but this screen has never searched.
                If searchCnd.EC02SearchCondition Is Nothing Then
                    _gamenInfoList = New EC01List
                    _gamenInfoList.FormLoadFlag = True
                    'EC02画面からの戻りフラグ(EC02帰帳票バタンじゃない目的)
                    _gamenInfoList.TaishoKaikNenOnly = True
                Else
                    ' FormLoadFlag is forced to False whenever conditions are restored, even when
                    ' F3 has just stored all-empty criteria; the search button is where it becomes
                    ' True for empty criteria.
                    _gamenInfoList = searchCnd.EC02SearchCondition
                    _gamenInfoList.FormLoadFlag = False
                End If

            End If

            '検索データインスタンス
            Dim idxDataList As New List(Of T500_idx)

            'SELECT処理
            idxDataList = _ec02Flayer.SearchIndexTblData(_gamenInfoList)

            'グリッドをクリアする
            TaiSyuDataList.Rows.Clear()

            'レコードチェック
            If CheckRecordNum(idxDataList) Then
                'ループは使用して、ファイルの存在のチェック
                For selectIdxNum = 0 To idxDataList.Count - 1 Step 1
                    '「日商簡易SDFファイル」のフルパスを設定する
                    bunsyoNhnFilpath = _sdfComFLayer.GetMasterAbsolutePath(idxDataList(selectIdxNum).Trkm_mei)

                    bunsyoNafilRfeznfilepath = idxDataList(selectIdxNum).File_mei

                    ' The full path is the folder for Trkm_mei, then a backslash, then File_mei,
                    ' as in folder\file; the search button and delete build the same path.
                    bunsyoNhnFilpath = bunsyoNhnFilpath & "\" & bunsyoNafilRfeznfilepath

                    'ファイルの存在のチェック
                    If File.Exists(bunsyoNhnFilpath) Then

                        ' Records whose file is missing are dropped without a message, and the
                        ' position a record takes in _taisyoDataList, not in idxDataList, is what
                        ' DisplayIndexTblData later stores as the row Tag.
                        _taisyoDataList.Add(idxDataList(selectIdxNum))
                    End If
                    '次のデータへ
                Next

                ' When no listed file exists on disk, the grid stays empty and no message is
                ' shown here.
                If _taisyoDataList.Count <> 0 Then
                    ' The grid gets exactly one row per existing-file record, because
                    ' DisplayIndexTblData addresses Rows(index) by list position and needs the
                    ' counts to match.
                    TaiSyuDataList.Rows.Clear()
                    TaiSyuDataList.RowCount = _taisyoDataList.Count
                    'グリッドに結果を返す
                    DisplayIndexTblData(_taisyoDataList)
                End If
            End If

            ' Each restored criterion falls back to an empty box when its property is Nothing; F3
            ' stores empty strings, which also produce empty boxes.
            If _gamenInfoList.KaikNen IsNot Nothing Then
                '画面.会計年度に会計年度を再利用する
                txtKaiknen.Text = _gamenInfoList.KaikNen
            Else
                '画面.会計年度に空を設定する
                txtKaiknen.Text = ""
            End If
            '最初の項目にフォーカスをを当てる
            txtKaiknen.Focus()
            If _gamenInfoList.JgynusiMei IsNot Nothing Then
                '画面.事業主名に「事業主名」を再利用する
                TxtJgynusiMei.Text = _gamenInfoList.JgynusiMei
            Else
                '画面.事業主名に空を設定する
                TxtJgynusiMei.Text = ""
            End If
            If _gamenInfoList.KainNoStart IsNot Nothing Then
                '画面.開始回No.に「開始回No.」を再利用する
                TxtKainNoStart.Text = _gamenInfoList.KainNoStart
            Else
                '画面.開始回No.に空を設定する
                TxtKainNoStart.Text = ""
            End If
            If _gamenInfoList.KainNoEnd IsNot Nothing Then
                '画面.終了回No.に「終了回No.」を再利用する
                TxtKainNoEnd.Text = _gamenInfoList.KainNoEnd
            Else
                '画面.終了回No.に空を設定する
                TxtKainNoEnd.Text = ""
            End If
            '作成年月日に「作成年月日」を再利用する
            Dim dateGetTime As DateTime
            ' The start date was saved by the search button as year/month/day plus " 00:00:00",
            ' and TryParse splits it back into three boxes without zero padding, so "2020/4/5
            ' 00:00:00" gives 2020, 4 and 5. Text that is Nothing or cannot be parsed clears all
            ' three boxes.
            If Nothing IsNot _gamenInfoList.SishKsnStartYMD AndAlso _
                DateTime.TryParse(_gamenInfoList.SishKsnStartYMD, dateGetTime) Then
                '画面.作成年月日に「作成年月日」を再利用する
                TxtSishKsnStartYear.Text = dateGetTime.Year.ToString()
                TxtSishKsnStartMonth.Text = dateGetTime.Month.ToString()
                TxtSishKsnStartDay.Text = dateGetTime.Day.ToString()

            Else
                '画面.作成年月日に空を設定する
                TxtSishKsnStartYear.Text = ""
                TxtSishKsnStartMonth.Text = ""
                TxtSishKsnStartDay.Text = ""
            End If

            '作成年月日迄に「作成年月日終了日付」を再利用する
            If Nothing IsNot _gamenInfoList.SishKsnEndYMD AndAlso _
                DateTime.TryParse(_gamenInfoList.SishKsnEndYMD, dateGetTime) Then
                '画面.最終更新終了年月日に「日付」を再利用する
                TxtSishKsnEndYear.Text = dateGetTime.Year.ToString()
                ' The end date is split the same way, and its " 23:59:59" time part is dropped
                ' because only year, month and day are shown.
                TxtSishKsnEndMonth.Text = dateGetTime.Month.ToString()
                TxtSishKsnEndDay.Text = dateGetTime.Day.ToString()
            Else
                '画面.最終更新終了年月日に空を設定する
                TxtSishKsnEndYear.Text = ""
                TxtSishKsnEndMonth.Text = ""
                TxtSishKsnEndDay.Text = ""
            End If

            'セッションから作成者コードコンボボックスリスト作成
            Dim grwInCdList As List(Of String) = TryCast(BRASession.GetAttribute("NCJ.IF_SskCdListWithName"), List(Of String))
            Dim arrSsk() As String
            cmbSskCdFrom.Items.Clear()
            ' The creator-code items come from the session entry "NCJ.IF_SskCdListWithName", and
            ' each item text is split on ":" further down. If that entry is missing or is not a
            ' List(Of String), TryCast gives Nothing and ToArray throws, which lands in the
            ' general Catch.
            cmbSskCdFrom.Items.AddRange(grwInCdList.ToArray)


            ' Selects the first item whose text before the first ":" equals the saved start code
            ' once trimmed, so an item "00000012:..." matches "00000012". Index 0 stays selected
            ' when nothing matches.
            If Nothing IsNot _gamenInfoList.SskCdStart Then
                cmbSskCdFrom.SelectedIndex = 0
                For loopcounter As Integer = 0 To cmbSskCdFrom.Items.Count - 1
                    arrSsk = cmbSskCdFrom.Items(loopcounter).ToString.Split(":")
                    If _gamenInfoList.SskCdStart.Equals(NXStringUtil.Trim(arrSsk(0))) Then
                        cmbSskCdFrom.SelectedIndex = loopcounter
                        Exit For
                    End If
                Next
            Else
                cmbSskCdFrom.SelectedIndex = 0
            End If

            cmbSskCdTo.Items.Clear()
            cmbSskCdTo.Items.AddRange(grwInCdList.ToArray)
            ' The end-code combo gets the same item list and the same matching against SskCdEnd,
            ' so both combos can point at different codes.
            If Nothing IsNot _gamenInfoList.SskCdEnd Then

                cmbSskCdTo.SelectedIndex = 0
                For loopcounter As Integer = 0 To cmbSskCdTo.Items.Count - 1
                    arrSsk = cmbSskCdTo.Items(loopcounter).ToString.Split(":")
                    If _gamenInfoList.SskCdEnd.Equals(NXStringUtil.Trim(arrSsk(0))) Then
                        cmbSskCdTo.SelectedIndex = loopcounter
                        Exit For
                    End If
                Next
            Else
                cmbSskCdTo.SelectedIndex = 0
            End If

            ' The stored value is the literal " AND " or " OR " with its spaces, as written by the
            ' search button; any other non-null value selects OR, and Nothing selects AND.
            If Nothing IsNot _gamenInfoList.KensakuJyoken Then
                If " AND ".Equals(_gamenInfoList.KensakuJyoken) Then
                    RdiAndJyKenSearch.Checked = True
                Else
                    RdiOrJyKenSearch.Checked = True
                End If
            Else
                RdiAndJyKenSearch.Checked = True
            End If

            BtnSearch.Enabled = True
            BtnSakujyo.Enabled = True

            BtnClose.Enabled = True


            ' An unset value defaults to checked, the same default the fresh EC01List gets above.
            If Nothing Is _gamenInfoList.TaishoKaikNenOnly Then
                chkTaishoNenOnly.Checked = True
            Else
                chkTaishoNenOnly.Checked = _gamenInfoList.TaishoKaikNenOnly
            End If

            'パスを指定するコンボボックスを作成する
            NichijouCommon.CreatePathComboBox(Me, CmbPath)

            '前の検索の条件によりパスを設定
            If Nothing IsNot _gamenInfoList.TrkmMei Then
                ' The path is saved as "\name\", so every backslash is removed before comparing
                ' with the plain combo item text. For example "\Folder\" becomes "Folder". Index 0
                ' stays selected when no item matches.
                Dim strTrkmName As String = _gamenInfoList.TrkmMei
                strTrkmName = strTrkmName.Replace("\", "")
                CmbPath.SelectedIndex = 0
                For loopcounter As Integer = 0 To CmbPath.Items.Count - 1
                    If strTrkmName.Equals(CmbPath.Items(loopcounter)) Then
                        CmbPath.SelectedIndex = loopcounter
                        Exit For
                    End If
                Next
            Else
                CmbPath.SelectedIndex = 0
            End If
            ' Focus is set again at the end because the Text assignments above fire TextChanged
            ' handlers that move focus on to the next box whenever a box reaches its MaxLength.
            txtKaiknen.Focus()
        Catch bex As BRASystemException
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, bex)
        Catch ex As Exception
            ' Only non-BRASystemException errors are logged here before the shared handler decides
            ' whether the screen continues or closes.
            _logger.WriteErrorLog(_methodName, ex, "ZZM499E")
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(_methodName, "METHOD_END")
        End Try

    End Sub

    ''' <summary>
    ''' [Ｆ９]ボタンクリック処理
    ''' </summary>
    ''' <param name="sender">呼び出し元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub BtnF9_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles BtnF9.Click

        '開始ログを出力する
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")

            ' Focusing the button first also takes focus away from the grid before the check cells
            ' are changed.
            BtnF9.Focus()
            '帳票生成をデータグリッドビュー帳票行データに対しループ処理
            For Each dataRow As Row In TaiSyuDataList.Rows

                Dim cellSelect As Cell = dataRow.Cells("CkcSelect")
                ' Only enabled check cells are set, so rows whose check cell is disabled stay
                ' unchecked and remain out of any delete.
                If cellSelect.Enabled Then
                    cellSelect.Value = True
                End If

            Next
            ' Recomputes F9/F10 enabled state from the values just written, so F9 turns off when
            ' every row is now checked.
            SetBtnF9F10Enabled()
        Catch ex As Exception
            _logger.WriteErrorLog(_methodName, ex, "ZZM499E")
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, ex)

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_methodName, "METHOD_END")

        End Try
    End Sub

    ''' <summary>
    ''' [F１０]ボタンクリック処理
    ''' </summary>
    ''' <param name="sender">呼び出し元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub BtnF10_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles BtnF10.Click

        '開始ログを出力する
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")

            BtnF10.Focus()
            '全チェック解除
            For Each dataRow As Row In TaiSyuDataList.Rows
                ' Unlike F9, this clears every row, including rows whose check cell is disabled.
                dataRow.Cells("CkcSelect").Value = False
            Next
            SetBtnF9F10Enabled()
        Catch ex As Exception
            _logger.WriteErrorLog(_methodName, ex, "ZZM499E")
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, ex)

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_methodName, "METHOD_END")

        End Try
    End Sub

    ''' <summary>
    ''' [検索]ボタンクリック処理
    ''' </summary>
    ''' <param name="sender">呼び出し元コントロール</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub BtnSearch_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles BtnSearch.Click

        '開始ログを出力する
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        'Call用
        Dim cllKaikNen As String = ""
        ' These locals hold the trimmed date-box texts further down; their names do not match
        ' their content, so follow the assignments.
        Dim cllStrSishKsnStartYMD As String = ""
        Dim cllStartSishKsnStartDay As String = ""
        Dim cllEndSishKsnStartYMD As String = ""
        Dim cllEndSishKsnEndDay As String = ""
        Dim cllEndSishKsnEndMonth As String = ""
        'where句用
        Dim strSishKsnStartYMD As String = ""
        Dim strSishKsnEndYMD As String = ""

        Dim recordIndex As Integer = 0

        Dim strSskCdStart As String = ""
        Dim strSskCdEnd As String = ""
        Dim strSishKsnStartDate As String
        Dim strSishKsnEndDate As String

        ' Every exit path, including the forbidden-character Exit Try, reaches Finally, which
        ' restores the cursor.
        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")
            'waitcursolにする
            Me.Cursor = Cursors.WaitCursor

            ' Focusing the search button raises BtnSearch_GotFocus, which moves the grid's current
            ' cell to the first row when rows exist.
            BtnSearch.Focus()
            '事業主名禁則文字チエクメソッドを呼び出し
            Dim kinsokuCharFlg As Boolean = NXStringUtil.Contain(TxtJgynusiMei.Text, 131072)

            ' When the owner-name check reports true, AZM022E is shown and Exit Try leaves before
            ' any search; the conditions are not saved to the session in that case.
            If kinsokuCharFlg Then
                '入力された値に禁則文(１０２)があります。禁則文字を除いて入力してください。
                '事業主名
                BRAMsgBox.Show(Me, "AZM022E")
                TxtJgynusiMei.Focus()
                Exit Try
            End If
            ' CheckUpdateYMD shows its own message and focuses the bad box. On False, the Else
            ' branch blanks all six date boxes, and _gamenInfoList keeps its previous criteria,
            ' which are still saved to the session below.
            If CheckUpdateYMD() Then
                ' Mapping of the locals: cllKaikNen is the start year, cllStrSishKsnStartYMD the
                ' start month, cllStartSishKsnStartDay the start day, cllEndSishKsnStartYMD the
                ' end year, cllEndSishKsnEndMonth the end month and cllEndSishKsnEndDay the end
                ' day.
                cllKaikNen = NXStringUtil.Trim(TxtSishKsnStartYear.Text)
                cllStrSishKsnStartYMD = NXStringUtil.Trim(TxtSishKsnStartMonth.Text)
                cllStartSishKsnStartDay = NXStringUtil.Trim(TxtSishKsnStartDay.Text)
                cllEndSishKsnStartYMD = NXStringUtil.Trim(TxtSishKsnEndYear.Text)
                cllEndSishKsnEndMonth = NXStringUtil.Trim(TxtSishKsnEndMonth.Text)
                cllEndSishKsnEndDay = NXStringUtil.Trim(TxtSishKsnEndDay.Text)

                strSishKsnStartYMD = cllKaikNen & cllStrSishKsnStartYMD & cllStrSishKsnStartYMD
                strSishKsnEndYMD = cllEndSishKsnStartYMD & cllEndSishKsnEndMonth & cllEndSishKsnEndDay

                ' The concatenated strings are used only to tell whether the boxes are blank; a
                ' blank result stores an empty date, which the query and load both treat as no
                ' date.
                If "".Equals(strSishKsnStartYMD) Then
                    strSishKsnStartDate = ""
                Else
                    ' The start of the range is midnight and the end is 23:59:59, so the range
                    ' covers the whole end day. For example 2020, 4 and 5 give "2020/4/5
                    ' 00:00:00", which load later splits back into boxes.
                    strSishKsnStartDate = cllKaikNen & "/" & _
                                        cllStrSishKsnStartYMD & "/" & _
                                        cllStartSishKsnStartDay & " 00:00:00"
                End If

                If "".Equals(strSishKsnEndYMD) Then
                    strSishKsnEndDate = ""
                Else
                    strSishKsnEndDate = cllEndSishKsnStartYMD & "/" & _
                                       cllEndSishKsnEndMonth & "/" & _
                                       cllEndSishKsnEndDay & " 23:59:59"
                End If

                '検索処理

                _gamenInfoList.KaikNen = NXStringUtil.Trim(txtKaiknen.Text)
                _gamenInfoList.JgynusiMei = NXStringUtil.Trim(TxtJgynusiMei.Text)
                _gamenInfoList.KainNoStart = NXStringUtil.Trim(TxtKainNoStart.Text)
                _gamenInfoList.KainNoEnd = NXStringUtil.Trim(TxtKainNoEnd.Text)
                _gamenInfoList.SishKsnStartYMD = strSishKsnStartDate
                _gamenInfoList.SishKsnEndYMD = strSishKsnEndDate
                Dim arrCds() As String = cmbSskCdFrom.SelectedItem.ToString.Split(":")
                ' Only the code before the first ":" of the selected item is kept, trimmed, so
                ' "00000012:..." stores "00000012".
                _gamenInfoList.SskCdStart = NXStringUtil.Trim(NXStringUtil.Trim(arrCds(0)))

                arrCds = cmbSskCdTo.SelectedItem.ToString.Split(":")
                _gamenInfoList.SskCdEnd = NXStringUtil.Trim(NXStringUtil.Trim(arrCds(0)))

                ' The item "すべて" means no folder filter and stores Nothing; any other item is
                ' stored wrapped in backslashes, the form load strips again.
                If CmbPath.SelectedItem.Equals("すべて") Then
                    _gamenInfoList.TrkmMei = Nothing
                Else
                    _gamenInfoList.TrkmMei = "\" & CmbPath.SelectedItem.ToString() & "\"
                End If
                'any/allの再設定
                If RdiAndJyKenSearch.Checked Then
                    ' The spaces around AND and OR are part of the stored value that load compares
                    ' against.
                    _gamenInfoList.KensakuJyoken = " AND "
                Else
                    _gamenInfoList.KensakuJyoken = " OR "
                End If
                _gamenInfoList.TaishoKaikNenOnly = chkTaishoNenOnly.Checked
                ' FormLoadFlag becomes True only when every text criterion is empty and no folder
                ' is chosen; the AND/OR radio and the year-only checkbox do not count.
                If "".Equals(_gamenInfoList.KaikNen) AndAlso "".Equals(strSishKsnStartDate) AndAlso _
                    "".Equals(strSishKsnEndDate) AndAlso "".Equals(_gamenInfoList.JgynusiMei) AndAlso _
                    "".Equals(_gamenInfoList.KainNoStart) AndAlso "".Equals(_gamenInfoList.KainNoEnd) AndAlso _
                    "".Equals(_gamenInfoList.SishKsnEndYMD) AndAlso "".Equals(_gamenInfoList.SskCdStart) AndAlso _
                    "".Equals(_gamenInfoList.SskCdEnd) AndAlso Nothing Is _gamenInfoList.TrkmMei Then
                    _gamenInfoList.FormLoadFlag = True
                Else
                    _gamenInfoList.FormLoadFlag = False
                End If
                '検索インスタンス
                Dim idxInfDataList As New List(Of T500_idx)
                Dim idxInfDataRecord As New T500_idx
                ' The query runs on the updated _gamenInfoList, so the criteria saved to the
                ' session below are the ones that produced this grid.
                idxInfDataList = _ec02Flayer.SearchIndexTblData(_gamenInfoList)
                'グリッドをもう一度クリアする
                TaiSyuDataList.Rows.Clear()
                ' When CheckRecordNum rejects the count, it has already shown its message, the
                ' grid stays cleared, and _taisyoDataList keeps its previous contents.
                If CheckRecordNum(idxInfDataList) Then

                    'グリッドに前のデータをクリアする
                    _taisyoDataList = New List(Of T500_idx)


                    For recordIndex = 0 To idxInfDataList.Count - 1 Step 1

                        '「日商簡易SDFファイル」のフルパスを設定する
                        strSskCdStart = _sdfComFLayer.GetMasterAbsolutePath(idxInfDataList(recordIndex).Trkm_mei)

                        strSskCdEnd = idxInfDataList(recordIndex).File_mei

                        strSskCdStart = strSskCdStart & "\" & strSskCdEnd

                        'ファイルの存在のチェック
                        If File.Exists(strSskCdStart) Then

                            _taisyoDataList.Add(idxInfDataList(recordIndex))
                        End If
                    Next

                    ' Hits whose files are all missing give the same ECM008E message as a search
                    ' with no hits.
                    If 0 = _taisyoDataList.Count Then
                        BRAMsgBox.Show(Me, "ECM008E")
                    Else
                        'グリッドをもう一度クリアする
                        TaiSyuDataList.Rows.Clear()
                        TaiSyuDataList.RowCount = _taisyoDataList.Count

                        'グリッドに結果を返す
                        DisplayIndexTblData(_taisyoDataList)
                    End If
                End If
            Else
                ' Invalid dates are cleared so the user re-enters them; the grid and the previous
                ' conditions are left as they were.
                TxtSishKsnStartYear.Text = ""
                TxtSishKsnStartMonth.Text = ""
                TxtSishKsnStartDay.Text = ""
                TxtSishKsnEndYear.Text = ""
                TxtSishKsnEndMonth.Text = ""
                TxtSishKsnEndDay.Text = ""

            End If

            ' Reached after a search, after a date-check failure or after an empty result, but not
            ' after the forbidden-character exit or an exception.
            Dim searchCnd As SearchConditions = BRASearchCondition.GetSearchCondition()
            If searchCnd Is Nothing Then
                searchCnd = New SearchConditions
            End If

            ' This is what load restores, so reopening the screen repeats this search and refills
            ' the boxes.
            searchCnd.EC02SearchCondition = _gamenInfoList
            '検索条件をセッションに保持
            BRASearchCondition.SetSearchCondition(searchCnd)

        Catch bex As BRASystemException
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, bex)
        Catch ex As Exception
            _logger.WriteErrorLog(_methodName, ex, "ZZM499E")
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'cursolエリアに戻る
            Me.Cursor = Cursors.Default

            '終了ログを出力する
            _logger.WriteInfoLog(_methodName, "METHOD_END")

        End Try

    End Sub


    ''' <summary>
    ''' [削除]ボタンクリック処理
    ''' </summary>
    ''' <param name="sender">呼び出し元コントロール</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub BtnSakujyo_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles BtnSakujyo.Click

        'list用、indexクラスの定義
        Dim deleteList As New List(Of T500_idx)
        Dim updateList As New List(Of T500_idx)
        Dim selectedIndex As Integer = 0
        Dim strExitPath As String = ""
        Dim idxInfDataForDelRow As T500_idx
        Dim strBnsysNfzn As String = ""
        Dim delIndexBanch As Boolean = True
        Dim countOfdeleted As Integer = 0
        Dim delIndexList As New List(Of Integer)
        'エラーメッセージ用の定数
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")
            'waitcursolにする
            Me.Cursor = Cursors.WaitCursor
            BtnSakujyo.Focus()
            ' Commits any checkbox edit still in progress before the check states are read.
            TaiSyuDataList.EndEdit()
            'チエクボックス選択されているのレコードをグリットビューから取り出す
            For selectedIndex = 0 To TaiSyuDataList.RowCount - 1
                ' The row Tag holds the row's index into _taisyoDataList, set by
                ' DisplayIndexTblData. Checked rows go to deleteList along with their grid
                ' position, and unchecked rows go to updateList, both in grid order.
                If Convert.ToBoolean(TaiSyuDataList.Rows(selectedIndex).Cells("CkcSelect").EditedFormattedValue.ToString()) Then
                    deleteList.Add(_taisyoDataList(TaiSyuDataList.Rows(selectedIndex).Tag))
                    delIndexList.Add(selectedIndex)
                Else
                    updateList.Add(_taisyoDataList(TaiSyuDataList.Rows(selectedIndex).Tag))
                End If
            Next
            ' Without a checked row, ECM000E is shown and the method leaves; Finally still runs
            ' and restores the cursor a second time.
            If deleteList.Count = 0 Then
                BRAMsgBox.Show(Me, "ECM000E")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If


            ' Only a Yes answer to ECM001I proceeds; any other answer leaves the grid untouched.
            If BRAMsgBox.Show(Me, "ECM001I") = System.Windows.Forms.DialogResult.Yes Then
                delIndexBanch = True
            Else
                delIndexBanch = False
            End If

            If delIndexBanch Then

                ' Works from the last checked row back to the first, so removing a grid row never
                ' shifts a row still to be removed. With rows 1 and 3 checked, removing 3 first
                ' keeps 1 valid, whereas removing 1 first would turn the old row 3 into row 2.
                For selectedIndex = 0 To deleteList.Count - 1 Step 1
                    '出力帳票リストから行データを取得する
                    idxInfDataForDelRow = deleteList(deleteList.Count - selectedIndex - 1)
                    '一時テーブル(T500_idx)からデータの削除する
                    If CanDelete(idxInfDataForDelRow) Then
                        'update ht_flg
                        _ec02Flayer.UpdateHtFlg(idxInfDataForDelRow)
                        ' For each record the order is: update Ht_flg, delete the index row,
                        ' delete the file, then remove the grid row. If any step throws, records
                        ' handled earlier in this loop stay deleted and the rest are not
                        ' processed.
                        _ec02Flayer.DeleteIndexTbl(idxInfDataForDelRow.File_mei, idxInfDataForDelRow.Trkm_mei)
                        '簡易SDFファイルもデータを削除する
                        strExitPath = _sdfComFLayer.GetMasterAbsolutePath(idxInfDataForDelRow.Trkm_mei) & _
                                        "\" & idxInfDataForDelRow.File_mei
                        File.Delete(strExitPath)
                        'Data Gridから削除した行を削除
                        TaiSyuDataList.Rows.RemoveAt(delIndexList(delIndexList.Count - selectedIndex - 1))
                    Else
                        '削除できないので、処理を中止する
                        updateList.Add(idxInfDataForDelRow)
                        ' CanDelete has already shown why it refused. The search is rerun with the
                        ' current input to refresh the grid and _taisyoDataList from the table,
                        ' and then the method exits; records deleted earlier in this loop stay
                        ' deleted.
                        BtnSearch_Click(Nothing, Nothing)
                        Exit Sub

                    End If
                Next
                ' Renumbers LbcNo to match row positions after the removals. Then _taisyoDataList
                ' is rebuilt from the unchecked records, sorted by Kain_no, then Jgynusi_mei, then
                ' Kaik_nend descending. DisplayIndexTblData rewrites the remaining rows by list
                ' position, which is valid because the remaining row count equals
                ' updateList.Count, and it resets each Tag to match.
                For selectedIndex = 0 To TaiSyuDataList.RowCount - 1 Step 1
                    TaiSyuDataList.Rows(selectedIndex).Cells("LbcNo").Value = Convert.ToSingle(TaiSyuDataList.Rows(selectedIndex).Index + 1)
                Next
                'グリッドに前のデータをクリアする
                _taisyoDataList = updateList.Select(Function(i) i) _
                        .OrderBy(Function(i) i.Kain_no) _
                        .ThenBy(Function(i) i.Jgynusi_mei) _
                        .ThenByDescending(Function(i) i.Kaik_nend).ToList()
                'グリッドに結果を返す
                DisplayIndexTblData(_taisyoDataList)
                '画面上にメッセージを可視化し「削除されました」
                BRAMsgBox.Show(Me, "ECM003I")
            End If

        Catch bex As BRASystemException
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, bex)
        Catch ex As Exception
            '例外ログを出力する
            _logger.WriteErrorLog(_methodName, ex, "ZZM499E")
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'cursolエリアに戻る
            Me.Cursor = Cursors.Default
            '終了ログを出力する
            _logger.WriteInfoLog(_methodName, "METHOD_END")
        End Try

    End Sub

    ''' <summary>
    ''' [閉じる]ボタンクリック処理
    ''' </summary>
    ''' <param name="sender">呼び出し元コントロール</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub BtnClose_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles BtnClose.Click


        '開始ログを出力する
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")

            '前画面へ戻る
            BtnClose.Focus()
            ' Closing the form is the only step; returning to the previous screen is left to the
            ' caller of this form.
            Close()

        Catch ex As Exception
            _logger.WriteErrorLog(_methodName, ex, "ZZM499E")
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, ex)


        Finally
            '終了ログを出力する
            _logger.WriteInfoLog(_methodName, "METHOD_END")

        End Try


    End Sub


    ''' <summary>
    ''' 「データグリッドビュー」コンテンツ(Cell)が変更された時処理する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TaiSyuDataList_CellEditedFormattedValueChanged(ByVal sender As Object, _
                                                               ByVal e As GrapeCity.Win.MultiRow.CellEditedFormattedValueChangedEventArgs) _
                                                               Handles TaiSyuDataList.CellEditedFormattedValueChanged

        '開始ログを出力する
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")

            ' Fires on every check toggle, and since SetBtnF9F10Enabled reads
            ' EditedFormattedValue, a click that is not yet committed is already counted.
            SetBtnF9F10Enabled()

        Catch ex As Exception
            _logger.WriteErrorLog(_methodName, ex, "ZZM499E")
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, ex)

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_methodName, "METHOD_END")

        End Try

    End Sub

    ''' <summary>
    ''' TaiSyuDataList の CellEnterイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TaiSyuDataList_CellEnter(ByVal sender As Object, _
                                          ByVal e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TaiSyuDataList.CellEnter

        '右クリックメニューを設定する
        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me)
    End Sub

    ''' <summary>
    ''' Affects only text editing controls; other editor types keep their own behavior.
    ''' </summary>
    Private Sub TaiSyuDataList_EditingControlShowing(ByVal sender As Object, _
                                                     ByVal e As GrapeCity.Win.MultiRow.EditingControlShowingEventArgs) Handles TaiSyuDataList.EditingControlShowing

        ' TryCast gives Nothing for editors that are not text boxes, such as a check cell, so they
        ' are skipped.
        Dim txtBox As GrapeCity.Win.MultiRow.TextBoxEditingControl = TryCast(e.Control, GrapeCity.Win.MultiRow.TextBoxEditingControl)

        If txtBox IsNot Nothing Then
            '右クリックメニュー非表示
            txtBox.ContextMenuStrip = _emptyContextMenu

        End If
    End Sub
    ''' <summary>
    ''' [開始回No.]キー押下処理
    ''' </summary>
    ''' <param name="sender">呼び出し元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtKainNoStart_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtKainNoStart.KeyPress

        'エラーメッセージ用の定数
        Dim _METHODNAME As String = MethodBase.GetCurrentMethod().Name
        Dim inpVal As String = ""

        Try
            _logger.WriteInfoLog(_METHODNAME, "METHOD_START")

            '半角数字を入力する場合だけイベントを発生する
            If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(Keys.Back) Then
                ' Only digits and Backspace get through; setting Handled to True discards every
                ' other key. Char.IsDigit also accepts non-ASCII decimal digits such as full-width
                ' ones, and pasted text is not filtered here.
                e.Handled = False
            Else
                e.Handled = True
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(_METHODNAME, ex, "ZZM499E")
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, ex)

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_METHODNAME, "METHOD_END")

        End Try

    End Sub


    ''' <summary>
    ''' [終了回No.]キー押下処理
    ''' </summary>
    ''' <param name="sender">呼び出し元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtKainNoEnd_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtKainNoEnd.KeyPress

        'エラーメッセージ用の定数
        Dim _METHODNAME As String = MethodBase.GetCurrentMethod().Name
        Dim inpVal As String = ""

        Try
            _logger.WriteInfoLog(_METHODNAME, "METHOD_START")

            '半角数字を入力する場合だけイベントを発生する
            If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(Keys.Back) Then
                ' The same digit/Backspace filter as the start box; blank input is allowed and is
                ' padded only when not empty.
                e.Handled = False
            Else
                e.Handled = True
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(_METHODNAME, ex, "ZZM499E")
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, ex)

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_METHODNAME, "METHOD_END")

        End Try
    End Sub
    ''' <summary>
    ''' [作成依頼コード開始]キー押下処理
    ''' </summary>
    ''' <param name="sender">呼び出し元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtSskCdStart_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSskCdStart.KeyPress

        'エラーメッセージ用の定数
        Dim _METHODNAME As String = MethodBase.GetCurrentMethod().Name
        Dim inpVal As String = ""

        Try
            _logger.WriteInfoLog(_METHODNAME, "METHOD_START")

            '半角数字を入力する場合だけイベントを発生する
            If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(Keys.Back) Then
                ' The same key filter, applied to the creator-code start box.
                e.Handled = False
            Else
                e.Handled = True
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(_METHODNAME, ex, "ZZM499E")
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, ex)

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_METHODNAME, "METHOD_END")

        End Try

    End Sub
    ''' <summary>
    ''' [作成依頼コード終了]キー押下処理
    ''' </summary>
    ''' <param name="sender">呼び出し元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtSskCdEnd_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSskCdEnd.KeyPress

        'エラーメッセージ用の定数
        Dim _METHODNAME As String = MethodBase.GetCurrentMethod().Name
        Dim inpVal As String = ""

        Try
            _logger.WriteInfoLog(_METHODNAME, "METHOD_START")

            '半角数字を入力する場合だけイベントを発生する
            If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(Keys.Back) Then
                ' The same key filter, applied to the creator-code end box.
                e.Handled = False
            Else
                e.Handled = True
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(_METHODNAME, ex, "ZZM499E")
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, ex)

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_METHODNAME, "METHOD_END")

        End Try
    End Sub

    ''' <summary>
    ''' [事業主名]ロストフォカースイベント
    ''' </summary>
    ''' <param name="sender">呼出元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtJgynusiMei_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtJgynusiMei.LostFocus

        'エラーメッセージ用の定数
        Dim _METHODNAME As String = MethodBase.GetCurrentMethod().Name
        Dim inpVal As String = ""

        Try
            _logger.WriteInfoLog(_METHODNAME, "METHOD_START")

            ' Trims on leaving the box, so the value saved by search carries no surrounding
            ' whitespace.
            TxtJgynusiMei.Text = NXStringUtil.Trim(TxtJgynusiMei.Text)

        Catch ex As Exception
            _logger.WriteErrorLog(_METHODNAME, ex, "ZZM499E")
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, ex)

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_METHODNAME, "METHOD_END")

        End Try
    End Sub

    ''' <summary>
    ''' [開始回No.]ロストフォカースイベント
    ''' </summary>
    ''' <param name="sender">呼出元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtKainNoStart_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKainNoStart.LostFocus

        'エラーメッセージ用の定数
        Dim _METHODNAME As String = MethodBase.GetCurrentMethod().Name
        Dim inpVal As String = ""

        Try
            _logger.WriteInfoLog(_METHODNAME, "METHOD_START")

            ' A blank box is left as it is; the empty Then branch exists only to skip the padding.
            If String.IsNullOrEmpty(TxtKainNoStart.Text.Trim()) Then
            Else
                ' Left-pads with zeros to eight characters, so "123" becomes "00000123"; text
                ' already eight or more characters long is unchanged.
                inpVal = TxtKainNoStart.Text.Trim().PadLeft(8, "0")
                TxtKainNoStart.Text = inpVal
            End If

            TxtKainNoStart.Text = NXStringUtil.Trim(TxtKainNoStart.Text)

            ' The end number is overwritten with the start number every time the start box loses
            ' focus, even when the start is blank, so a single number is the default range.
            TxtKainNoEnd.Text = TxtKainNoStart.Text

        Catch ex As Exception
            _logger.WriteErrorLog(_METHODNAME, ex, "ZZM499E")
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, ex)

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_METHODNAME, "METHOD_END")

        End Try

    End Sub


    ''' <summary>
    ''' [終了回No.]ロストフォカースイベント
    ''' </summary>
    ''' <param name="sender">呼出元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtKainNoEnd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKainNoEnd.LostFocus

        'エラーメッセージ用の定数
        Dim _METHODNAME As String = MethodBase.GetCurrentMethod().Name
        Dim inpVal As String = ""

        Try
            _logger.WriteInfoLog(_METHODNAME, "METHOD_START")

            If String.IsNullOrEmpty(TxtKainNoEnd.Text.Trim()) Then
            Else
                ' The same zero padding as the start box, but nothing is copied.
                inpVal = TxtKainNoEnd.Text.Trim().PadLeft(8, "0")
                TxtKainNoEnd.Text = inpVal
            End If

            TxtKainNoEnd.Text = NXStringUtil.Trim(TxtKainNoEnd.Text)

        Catch ex As Exception
            _logger.WriteErrorLog(_METHODNAME, ex, "ZZM499E")
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, ex)

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_METHODNAME, "METHOD_END")

        End Try

    End Sub

    ''' <summary>
    ''' [作成年月日]ロストフォカースイベント
    ''' </summary>
    ''' <param name="sender">呼出元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtSishKsnStartYear_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSishKsnStartYear.LostFocus

        'エラーメッセージ用の定数
        Dim _METHODNAME As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_METHODNAME, "METHOD_START")

            ' Exceptions here are rethrown to the event source instead of going to
            ' BRAExceptionHandler as in the day handler below.
            TxtSishKsnStartYear.Text = NXStringUtil.Trim(TxtSishKsnStartYear.Text)

        Catch ex As Exception
            '例外インスタンスをスロー
            Throw ex
        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_METHODNAME, "METHOD_END")

        End Try

    End Sub

    ''' <summary>
    ''' [作成年月日]ロストフォカースイベント
    ''' </summary>
    ''' <param name="sender">呼出元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtSishKsnStartMonth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSishKsnStartMonth.LostFocus

        'エラーメッセージ用の定数
        Dim _METHODNAME As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_METHODNAME, "METHOD_START")

            TxtSishKsnStartMonth.Text = NXStringUtil.Trim(TxtSishKsnStartMonth.Text)

        Catch ex As Exception
            '例外インスタンスをスロー
            Throw ex
        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_METHODNAME, "METHOD_END")

        End Try

    End Sub


    ''' <summary>
    ''' [作成年月日]ロストフォカースイベント
    ''' </summary>
    ''' <param name="sender">呼出元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtSishKsnStartDay_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSishKsnStartDay.LostFocus

        'エラーメッセージ用の定数
        Dim _METHODNAME As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_METHODNAME, "METHOD_START")

            ' The day box is the last of the start date, so leaving it copies the start year,
            ' month and day into the end boxes, which gives a one-day range unless the user edits
            ' the end date.
            TxtSishKsnStartDay.Text = NXStringUtil.Trim(TxtSishKsnStartDay.Text)
            ' These assignments fire the end boxes' TextChanged handlers, which can move focus
            ' when a box reaches its MaxLength.
            TxtSishKsnEndYear.Text = TxtSishKsnStartYear.Text
            TxtSishKsnEndMonth.Text = TxtSishKsnStartMonth.Text

            TxtSishKsnEndDay.Text = TxtSishKsnStartDay.Text

        Catch ex As Exception
            _logger.WriteErrorLog(_METHODNAME, ex, "ZZM499E")
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, ex)

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_METHODNAME, "METHOD_END")

        End Try

    End Sub
    ''' <summary>
    ''' [作成年月日迄]ロストフォカースイベント
    ''' </summary>
    ''' <param name="sender">呼出元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtSishKsnEndYear_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSishKsnEndYear.LostFocus

        'エラーメッセージ用の定数
        Dim _METHODNAME As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_METHODNAME, "METHOD_START")
            ' Trims the end year on leaving; errors are rethrown to the event source.
            TxtSishKsnEndYear.Text = NXStringUtil.Trim(TxtSishKsnEndYear.Text)
        Catch ex As Exception
            '例外インスタンスをスロー
            Throw ex
        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_METHODNAME, "METHOD_END")

        End Try
    End Sub

    ''' <summary>
    ''' [作成年月日迄]ロストフォカースイベント
    ''' </summary>
    ''' <param name="sender">呼出元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtSishKsnEndMonth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSishKsnEndMonth.LostFocus

        'エラーメッセージ用の定数
        Dim _METHODNAME As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_METHODNAME, "METHOD_START")

            TxtSishKsnEndMonth.Text = NXStringUtil.Trim(TxtSishKsnEndMonth.Text)
        Catch ex As Exception
            '例外インスタンスをスロー
            Throw ex
        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_METHODNAME, "METHOD_END")

        End Try
    End Sub

    ''' <summary>
    ''' [作成年月日迄]ロストフォカースイベント
    ''' </summary>
    ''' <param name="sender">呼出元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtSishKsnEndDay_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSishKsnEndDay.LostFocus

        'エラーメッセージ用の定数
        Dim _METHODNAME As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_METHODNAME, "METHOD_START")

            ' The end day trim routes errors to the shared handler, unlike the end year and month
            ' trims.
            TxtSishKsnEndDay.Text = NXStringUtil.Trim(TxtSishKsnEndDay.Text)
        Catch ex As Exception
            _logger.WriteErrorLog(_METHODNAME, ex, "ZZM499E")
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, ex)

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_METHODNAME, "METHOD_END")

        End Try
    End Sub
    ''' <summary>
    ''' [作成依頼コード]ロストフォカースイベント
    ''' </summary>
    ''' <param name="sender">呼出元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtSskCdStart_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSskCdStart.LostFocus

        'エラーメッセージ用の定数
        Dim _METHODNAME As String = MethodBase.GetCurrentMethod().Name
        Dim inpVal As String = ""

        Try
            _logger.WriteInfoLog(_METHODNAME, "METHOD_START")

            ' The same blank check and eight-digit zero padding as the number boxes, applied to
            ' the creator-code start.
            If String.IsNullOrEmpty(TxtSskCdStart.Text.Trim()) Then
            Else
                inpVal = TxtSskCdStart.Text.Trim().PadLeft(8, "0")
                TxtSskCdStart.Text = inpVal
            End If

            TxtSskCdStart.Text = NXStringUtil.Trim(TxtSskCdStart.Text)

            ' Copies the start code into the end code every time the start box loses focus.
            TxtSskCdEnd.Text = TxtSskCdStart.Text

        Catch ex As Exception
            _logger.WriteErrorLog(_METHODNAME, ex, "ZZM499E")
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, ex)

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_METHODNAME, "METHOD_END")

        End Try
    End Sub
    ''' <summary>
    ''' [作成依頼コード]ロストフォカースイベント
    ''' </summary>
    ''' <param name="sender">呼出元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtSskCdEnd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSskCdEnd.LostFocus

        'エラーメッセージ用の定数
        Dim _METHODNAME As String = MethodBase.GetCurrentMethod().Name
        Dim inpVal As String = ""

        Try
            _logger.WriteInfoLog(_METHODNAME, "METHOD_START")

            If String.IsNullOrEmpty(TxtSskCdEnd.Text.Trim()) Then
            Else
                inpVal = TxtSskCdEnd.Text.Trim().PadLeft(8, "0")
                TxtSskCdEnd.Text = inpVal
            End If

            TxtSskCdEnd.Text = NXStringUtil.Trim(TxtSskCdEnd.Text)


        Catch ex As Exception
            _logger.WriteErrorLog(_METHODNAME, ex, "ZZM499E")
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, ex)

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_METHODNAME, "METHOD_END")

        End Try
    End Sub


    ''' <summary>
    ''' [事業主名]テキスト変更時イベント
    ''' </summary>
    ''' <param name="sender">呼出元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtJgynusiMei_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtJgynusiMei.TextChanged

        '開始ログを出力する
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")

            ' Each box in this chain moves focus on once its text reaches MaxLength: year, owner
            ' name, start and end number, start year, month and day, end year, month and day, then
            ' the start creator-code combo.
            If TxtJgynusiMei.TextLength = TxtJgynusiMei.MaxLength Then

                TxtKainNoStart.Focus()

            End If

        Catch ex As Exception
            '例外インスタンスをスロー
            Throw ex

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_methodName, "METHOD_END")

        End Try
    End Sub


    ''' <summary>
    ''' [開始回No.]テキスト変更時イベント
    ''' </summary>
    ''' <param name="sender">呼出元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtKainNoStart_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKainNoStart.TextChanged

        '開始ログを出力する
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")

            If TxtKainNoStart.TextLength = TxtKainNoStart.MaxLength Then

                TxtKainNoEnd.Focus()

            End If

        Catch ex As Exception
            '例外インスタンスをスロー
            Throw ex

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_methodName, "METHOD_END")

        End Try
    End Sub

    ''' <summary>
    ''' [終了回No.]テキスト変更時イベント
    ''' </summary>
    ''' <param name="sender">呼出元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtKainNoEnd_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKainNoEnd.TextChanged

        '開始ログを出力する
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")

            If TxtKainNoEnd.TextLength = TxtKainNoEnd.MaxLength Then

                TxtSishKsnStartYear.Focus()

            End If

        Catch ex As Exception
            '例外インスタンスをスロー
            Throw ex

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_methodName, "METHOD_END")

        End Try
    End Sub

    ''' <summary>
    ''' [作成年月日]テキスト変更時イベント
    ''' </summary>
    ''' <param name="sender">呼出元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtSishKsnStartYear_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSishKsnStartYear.TextChanged

        '開始ログを出力する
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")
            ' Assigning the CovertYear result back to Text raises TextChanged again only when the
            ' text actually changes, so the handler does not recurse without end.
            TxtSishKsnStartYear.Text = DateTimeCommon.CovertYear(TxtSishKsnStartYear.Text.ToString())
            If TxtSishKsnStartYear.TextLength = TxtSishKsnStartYear.MaxLength Then

                TxtSishKsnStartMonth.Focus()
            End If

        Catch ex As Exception
            '例外インスタンスをスロー
            Throw ex

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_methodName, "METHOD_END")

        End Try
    End Sub

    ''' <summary>
    ''' [作成年月日]テキスト変更時イベント
    ''' </summary>
    ''' <param name="sender">呼出元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtSishKsnStartMonth_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSishKsnStartMonth.TextChanged

        '開始ログを出力する
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")

            ' The month text goes through the same CovertYear call as the year box before the
            ' length check.
            TxtSishKsnStartMonth.Text = DateTimeCommon.CovertYear(TxtSishKsnStartMonth.Text.ToString())
            If TxtSishKsnStartMonth.TextLength = TxtSishKsnStartMonth.MaxLength Then

                TxtSishKsnStartDay.Focus()

            End If

        Catch ex As Exception
            '例外インスタンスをスロー
            Throw ex

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_methodName, "METHOD_END")

        End Try
    End Sub

    ''' <summary>
    ''' [作成年月日]テキスト変更時イベント
    ''' </summary>
    ''' <param name="sender">呼出元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtSishKsnStartDay_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSishKsnStartDay.TextChanged

        '開始ログを出力する
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")

            TxtSishKsnStartDay.Text = DateTimeCommon.CovertYear(TxtSishKsnStartDay.Text.ToString())
            If TxtSishKsnStartDay.TextLength = TxtSishKsnStartDay.MaxLength Then

                TxtSishKsnEndYear.Focus()

            End If

        Catch ex As Exception
            '例外インスタンスをスロー
            Throw ex

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_methodName, "METHOD_END")

        End Try
    End Sub

    ''' <summary>
    ''' [作成年月日迄]テキスト変更時イベント
    ''' </summary>
    ''' <param name="sender">呼出元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtSishKsnEndYear_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSishKsnEndYear.TextChanged

        '開始ログを出力する
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")

            TxtSishKsnEndYear.Text = DateTimeCommon.CovertYear(TxtSishKsnEndYear.Text.ToString())
            If TxtSishKsnEndYear.TextLength = TxtSishKsnEndYear.MaxLength Then

                TxtSishKsnEndMonth.Focus()
            End If

        Catch ex As Exception
            '例外インスタンスをスロー
            Throw ex

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_methodName, "METHOD_END")

        End Try
    End Sub

    ''' <summary>
    ''' [作成年月日迄]テキスト変更時イベント
    ''' </summary>
    ''' <param name="sender">呼出元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtSishKsnEndMonth_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSishKsnEndMonth.TextChanged

        '開始ログを出力する
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")

            TxtSishKsnEndMonth.Text = DateTimeCommon.CovertYear(TxtSishKsnEndMonth.Text.ToString())
            If TxtSishKsnEndMonth.TextLength = TxtSishKsnEndMonth.MaxLength Then

                TxtSishKsnEndDay.Focus()

            End If

        Catch ex As Exception
            '例外インスタンスをスロー
            Throw ex

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_methodName, "METHOD_END")

        End Try
    End Sub

    ''' <summary>
    ''' [作成年月日迄]テキスト変更時イベント
    ''' </summary>
    ''' <param name="sender">呼出元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtSishKsnEndDay_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSishKsnEndDay.TextChanged

        '開始ログを出力する
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")

            ' The last date box hands focus to the creator-code combo rather than to a text box.
            TxtSishKsnEndDay.Text = DateTimeCommon.CovertYear(TxtSishKsnEndDay.Text.ToString())
            If TxtSishKsnEndDay.TextLength = TxtSishKsnEndDay.MaxLength Then

                cmbSskCdFrom.Focus()

            End If

        Catch ex As Exception
            '例外インスタンスをスロー
            Throw ex

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_methodName, "METHOD_END")

        End Try
    End Sub
    ''' <summary>
    ''' [作成依頼コード]テキスト変更時イベント
    ''' </summary>
    ''' <param name="sender">呼出元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtSskCdStart_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSskCdStart.TextChanged

        '開始ログを出力する
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")

            ' Moves focus to the end code box once the start code box is full.
            If TxtSskCdStart.TextLength = TxtSskCdStart.MaxLength Then

                TxtSskCdEnd.Focus()

            End If

        Catch ex As Exception
            '例外インスタンスをスロー
            Throw ex

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_methodName, "METHOD_END")

        End Try
    End Sub

    ''' <summary>
    ''' [作成依頼コード]テキスト変更時イベント
    ''' </summary>
    ''' <param name="sender">呼出元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub TxtSskCdEnd_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSskCdEnd.TextChanged

        '開始ログを出力する
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")

            ' The end code box is full here, so focus moves to the AND radio button.
            If TxtSskCdEnd.TextLength = TxtSskCdEnd.MaxLength Then

                RdiAndJyKenSearch.Focus()

            End If

        Catch ex As Exception
            '例外インスタンスをスロー
            Throw ex

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_methodName, "METHOD_END")

        End Try
    End Sub


    ''' <summary>
    ''' [F9]および[F10]ボタンのEnabled制御
    ''' </summary>
    Private Sub SetBtnF9F10Enabled()
        ' Counts checked rows and turns F9 (check all) and F10 (uncheck all) on or off to match.
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name
        Dim f7Flg As Boolean = False
        Dim f8Flg As Boolean = False
        Dim selected As Integer = 0

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")

            '「帳票出力対象データグリッドビュー」からチェックされて数え上げる
            For Each dataRow As GrapeCity.Win.MultiRow.Row In TaiSyuDataList.Rows
                With dataRow
                    ' Only enabled check cells are counted, and EditedFormattedValue reflects a
                    ' click that has not yet been committed.
                    Dim cellSelect As GrapeCity.Win.MultiRow.Cell = .Cells("CkcSelect")
                    'チェック可能であり、選択されたならば、

                    If cellSelect.Enabled = True Then
                        If CBool(cellSelect.EditedFormattedValue) Then
                            selected += 1
                        End If
                    End If
                End With
            Next

            ' Zero checked rows enables only F9, and every row checked enables only F10; anything
            ' in between enables both. With 5 rows and 2 checked, both are enabled. An empty grid
            ' matches Case 0 first, so F9 stays enabled.
            Select Case selected
                Case 0
                    '全選択可
                    BtnF9.Enabled = True
                    BtnF10.Enabled = False
                ' RowCount includes rows hidden by the year filter and rows with disabled check
                ' cells, so while any such row is unchecked the count cannot reach this case.
                Case TaiSyuDataList.RowCount
                    '全選択解除可
                    BtnF9.Enabled = False
                    BtnF10.Enabled = True
                Case Else
                    '選択可能
                    BtnF9.Enabled = True
                    BtnF10.Enabled = True
            End Select
            ' Resets the form's context menu in the same way as the grid's CellEnter handler.
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me)
        Catch ex As Exception
            ' Rethrows to the calling handler, which logs the error and passes it to
            ' BRAExceptionHandler.
            Throw

        Finally
            _logger.WriteInfoLog(_methodName, "METHOD_END")

        End Try

    End Sub


    ''' <summary>
    ''' レコード数をチェックする
    ''' </summary>
    ''' <param name="indexList">チェックするレコード数ターゲットリスト</param>
    ''' <returns>レコードの数</returns>
    ''' <remarks></remarks>
    Private Function CheckRecordNum( _
                                    ByVal indexList As List(Of T500_idx)) As Boolean
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name
        Dim dataCount As Integer = 0

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")

            ' A list that is Nothing throws here, and the exception is rethrown to the caller.
            dataCount = indexList.Count

            If dataCount = 0 Then
                BRAMsgBox.Show(Me, "ECM008E")
                Me.txtKaiknen.Focus()
                Return False
            End If

            ' The limit is exclusive: a count equal to NCJ_MAX_REF_FILE_COUNT still passes.
            If dataCount > NCJConst.NCJ_MAX_REF_FILE_COUNT Then
                '検索結果に該当する件数が1万件を超えます。検索条件を指定して、再度、検索してください。
                BRAMsgBox.Show(Me, "ECM009E")
                Me.txtKaiknen.Focus()
                Return False
            End If

            ' True means between 1 and the limit rows; both failure paths have already shown a
            ' message and focused the year box.
            Return True

        Catch ex As Exception
            Throw ex

        Finally
            _logger.WriteInfoLog(_methodName, "METHOD_END")
        End Try

    End Function

    ''' <summary>
    ''' 行を検索する場合，入力された年月日の内容はチエック
    ''' </summary>
    ''' <returns>チエック結果Boolean値</returns>
    ''' <remarks></remarks>
    Private Function CheckUpdateYMD() As Boolean
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name
        Dim tmpStartDate As DateTime
        Dim tmpEndDate As DateTime
        Dim startYear As String = ""
        Dim startMonth As String = ""
        Dim startDay As String = ""

        Dim endYear As String = ""
        Dim endMonth As String = ""
        Dim endDay As String = ""
        Dim strStartDateTimeConect As String = ""
        Dim strEndDateTimeConect As String = ""

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")

            ' Values are trimmed here, the same way the search button trims them before building
            ' its dates.
            startYear = NXStringUtil.Trim(TxtSishKsnStartYear.Text)
            startMonth = NXStringUtil.Trim(TxtSishKsnStartMonth.Text)
            startDay = NXStringUtil.Trim(TxtSishKsnStartDay.Text)

            endYear = NXStringUtil.Trim(TxtSishKsnEndYear.Text)
            endMonth = NXStringUtil.Trim(TxtSishKsnEndMonth.Text)
            endDay = NXStringUtil.Trim(TxtSishKsnEndDay.Text)

            ' These concatenations serve only to tell whether all three boxes of each date are
            ' blank.
            strStartDateTimeConect = startYear & startMonth & startDay
            strEndDateTimeConect = endYear & endMonth & endDay


            '「最終更新開始年月日」と「最終更新終了年月日」は両方とも未入力の場合，
            ' チェックを終了する
            If "".Equals(strStartDateTimeConect) AndAlso "".Equals(strEndDateTimeConect) Then
                ' No dates at all is valid; the search then stores empty date strings.
                Return True
            End If

            '最終更新開始年月日のチェック
            If "".Equals(strStartDateTimeConect) Then
                'チェックを終了する
            Else
                '「最終更新開始年月日」は入力された場合
                '「最終更新開始年月日」の内容はチェックを行い，有効な日付ではない場合，
                'メッセージ、日付を入力してください。

                If Not DateTimeUtils.CheckDateExist(startYear, startMonth, startDay) Then
                    ' The start date is checked on its own even when the end date is blank, and
                    ' the message names the start field.
                    BRAMsgBox.Show(Me, "AZM010E", "最終更新開始年月日")
                    TxtSishKsnStartYear.Focus()
                    Return False
                End If
            End If

            '「最終更新終了年月日」のチェック
            '最終更新終了年月日は入力された場合，チェックを行う
            If "".Equals(strEndDateTimeConect) Then
                'チェックを終了する
            Else

                '「最終更新終了年月日」は入力された場合
                '「最終更新終了年月日」の内容はチェックを行い，有効な日付ではない場合
                'メッセージ、日付を入力してください。
                If Not DateTimeUtils.CheckDateExist(endYear, endMonth, endDay) Then
                    BRAMsgBox.Show(Me, "AZM010E", "最終更新終了年月日")
                    TxtSishKsnEndYear.Focus()
                    Return False
                End If
            End If

            ' The order check runs only when both dates are present and both have passed
            ' CheckDateExist above.
            If Not "".Equals(strStartDateTimeConect) Then
                If "".Equals(strEndDateTimeConect) Then
                    'チェックを終了する
                Else
                    ' Converted to integers only after CheckDateExist accepted the same three
                    ' parts.
                    tmpStartDate = New Date(Convert.ToInt32(startYear), Convert.ToInt32(startMonth) _
                                        , Convert.ToInt32(startDay))
                    tmpEndDate = New Date(Convert.ToInt32(endYear), Convert.ToInt32(endMonth) _
                                      , Convert.ToInt32(endDay))

                    ' Equal dates pass, and only a strictly later start fails; for example a start
                    ' of 2020/4/10 against an end of 2020/4/9 shows AZM016E.
                    If tmpStartDate > tmpEndDate Then
                        BRAMsgBox.Show(Me, "AZM016E", "最終更新開始年月日")
                        TxtSishKsnStartYear.Focus()
                        Return False
                    End If
                End If
            End If

            Return True

        Catch ex As Exception
            Throw ex

        Finally
            _logger.WriteInfoLog(_methodName, "METHOD_END")
        End Try

    End Function

    ''' <summary>
    ''' グリッドに日商情報メンテナンス対象インデックステーブルのデータを表示する
    ''' </summary>
    ''' <param name="idxInfData">日商情報メンテナンス対象インデックステーブルの検索結果</param>
    ''' <returns>true:成功、false:失敗</returns>
    Private Function DisplayIndexTblData(ByVal idxInfData As List(Of T500_idx)) As Boolean

        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Dim tmpIdxInfData As New T500_idx

        ''コードリストを初期化する
        Dim codeListInfo As List(Of T006_cd)
        'テキストファイルカラムデータを定義する
        Dim index As Integer = 0

        Dim updated_date As String

        Dim displayIndex As Integer

        Dim gysyuInList As List(Of String) = New List(Of String)
        Dim kengyoInList As List(Of String) = New List(Of String)

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")
            '画面のComponentを無効化する
            'System.Windows.Forms.Form の無効化
            Me.Enabled = False
            ' The form is disabled and pending window messages are processed before the grid is
            ' filled; Finally re-enables the form even when an exception escapes.
            System.Windows.Forms.Application.DoEvents()
            ''コードテーブルの項目を取得する
            codeListInfo = New List(Of T006_cd)
            ' The code table comes from the session entry "NCJ.IF_CdTbl"; CType throws when that
            ' entry holds another type.
            codeListInfo = CType(BRASession.GetAttribute("NCJ.IF_CdTbl"), List(Of T006_cd))
            ' displayIndex counts only visible rows, so LbcNo has no gaps: with three records
            ' where only the first is older than NCJ_NENDO, the first row is hidden and the other
            ' two get 1 and 2.
            displayIndex = -1
            For index = 0 To idxInfData.Count - 1

                'グリッドを設定する
                tmpIdxInfData = idxInfData(index)

                '対象年度のみの場合、対象年度より前のデータは非表示にする
                If _gamenInfoList.TaishoKaikNenOnly = True Then
                    ' Hidden rows are skipped with Continue For, so their cells and Tag are not
                    ' written in this pass.
                    If tmpIdxInfData.Kaik_nend < CInt(NCJConst.NCJ_NENDO) Then
                        TaiSyuDataList.Rows(index).Visible = False
                        Continue For
                    End If
                End If

                ' Visible rows start unchecked with their numbers running 1, 2, 3 and so on, in
                ' list order.
                displayIndex += 1
                '表示行の連番を設定する
                TaiSyuDataList.Rows(index).Cells("LbcNo").Value = displayIndex + 1
                '選択しない 
                TaiSyuDataList.Rows(index).Cells("CkcSelect").Value = False
                TaiSyuDataList.Rows(index).Cells("LbcKainNo").Value = tmpIdxInfData.Kain_no
                '事業主名
                TaiSyuDataList.Rows(index).Cells("LbcJgynusiMei").Value = tmpIdxInfData.Jgynusi_mei
                TaiSyuDataList.Rows(index).Cells("LbcSskCd").Value = tmpIdxInfData.Ssk_cd
                TaiSyuDataList.Rows(index).Cells("LbcSskCd").Visible = True
                TaiSyuDataList.Rows(index).Cells("CbcSskCd").Visible = False
                ' The industry text is the Out_cd of the first code-table entry with Code_kbn
                ' "001" whose trimmed In_cd equals Gysh_kbn as a string; when no entry matches,
                ' Item(0) throws.
                gysyuInList = (From i In codeListInfo Where i.Code_kbn = "001" _
                                AndAlso i.In_cd.TrimEnd() = Convert.ToString(tmpIdxInfData.Gysh_kbn) _
                                Select i.Out_cd).ToList()
                TaiSyuDataList.Rows(index).Cells("LbcGyosyu").Value = gysyuInList(0)

                '両方
                If tmpIdxInfData.Fdsnchntikng_flg AndAlso tmpIdxInfData.Nogykng_flg Then
                    ' Both flags select In_cd "3", only Fdsnchntikng_flg selects "1" and only
                    ' Nogykng_flg selects "2", all under Code_kbn "003"; neither flag shows an
                    ' empty string.
                    kengyoInList = (From i In codeListInfo Where "003".Equals(i.Code_kbn) _
                                  AndAlso i.In_cd.TrimEnd() = "3" _
                                  Select i.Out_cd).ToList()
                ElseIf tmpIdxInfData.Fdsnchntikng_flg Then
                    kengyoInList = (From i In codeListInfo Where i.Code_kbn = "003" _
                                  AndAlso i.In_cd.TrimEnd() = "1" _
                                  Select i.Out_cd).ToList()
                    '農業
                ElseIf tmpIdxInfData.Nogykng_flg Then
                    kengyoInList = (From i In codeListInfo Where i.Code_kbn = "003" _
                                  AndAlso i.In_cd.TrimEnd() = "2" _
                                  Select i.Out_cd).ToList()
                Else
                    ' A one-element list keeps the Item(0) read below the same for every branch.
                    kengyoInList = New List(Of String)
                    kengyoInList.Add("")
                End If
                TaiSyuDataList.Rows(index).Cells("LbcKengyo").Value = kengyoInList(0)

                '簿書名
                TaiSyuDataList.Rows(index).Cells("TxtBk").Value = tmpIdxInfData.Bk_mei
                'Section の ReadOnly を設定する
                TaiSyuDataList.Rows(index).Cells("TxtBk").ReadOnly = True
                TaiSyuDataList.Rows(index).Cells("LbcKaikNend").Value = tmpIdxInfData.Kaik_nend
                '(11)最終更新日時
                '(12)最終日商計算書番号
                updated_date = ""
                ' Update_date goes through Convert.ToDateTime and is shown as yyyy/MM/dd HH:mm:ss,
                ' for example 2020/04/05 09:03:00.
                updated_date = NXDateFormat.Format("yyyy/MM/dd HH:mm:ss",
                                        Convert.ToDateTime(tmpIdxInfData.Update_date),
                                        NXDateFormatAttribute.DEFAULT)

                TaiSyuDataList.Rows(index).Cells("LbcSishksnDate").Value = updated_date
                ' A missing document number is shown as "-" rather than as an empty cell.
                If tmpIdxInfData.Ssyswkdnpy_no Is Nothing Then
                    TaiSyuDataList.Rows(index).Cells("LbcSaisyuDenpyoBno").Value = "-"
                Else
                    TaiSyuDataList.Rows(index).Cells("LbcSaisyuDenpyoBno").Value = tmpIdxInfData.Ssyswkdnpy_no
                End If
                ' The Tag is the position in the list passed in, and delete uses it to index
                ' _taisyoDataList, so callers pass _taisyoDataList itself.
                TaiSyuDataList.Rows(index).Tag = index


            Next
            '改行設定
            NichijouCommon.AdjustMultiRow(TaiSyuDataList)
            ' Focus ends on the grid after every refill.
            TaiSyuDataList.Focus()
            Return True

        Catch ex As Exception
            ''≪例外発生時≫
            ''処理中にエラーがある場合

            Throw ex

        Finally
            '画面のComponentを有効にする
            'System.Windows.Forms.Form の有効化
            Me.Enabled = True

            _logger.WriteInfoLog(_methodName, "METHOD_END")
        End Try
    End Function
    ''' <summary>
    ''' 日商情報メンテナンス対象インデックステーブルのデータが削除できるかチェックする
    ''' </summary>
    ''' <returns>true:削除可、false:削除不可</returns>
    Private Function CanDelete(ByVal indexTbl As T500_idx) As Boolean

        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Dim strTrkm_mei As String = ""

        Dim before = 0

        Dim after = 0

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")

            ' A record with Ht_flg set is refused with ECM002E, which shows its file name; the
            ' count check is not reached.
            If indexTbl.Ht_flg Then
                '簿書が新規登録モードであります。
                BRAMsgBox.Show(Me, "ECM002E", indexTbl.File_mei)
                Return False
            End If
            ' Ksn_cnt is the count read when the grid was filled, and the flayer returns the
            ' current count for the same file and folder.
            before = Convert.ToInt32(indexTbl.Ksn_cnt)
            after = _ec02Flayer.SearchIdxTblKsnCnt(indexTbl.File_mei, indexTbl.Trkm_mei)
            ' Any difference means the record changed after the search, and it is refused with
            ' ECM011E; for example a count of 3 at display time and 4 now refuses the delete.
            If after - before = 0 Then
                Return True
            Else
                BRAMsgBox.Show(Me, "ECM011E")
                Return False
            End If


        Catch ex As Exception
            ''≪例外発生時≫
            ''処理中にエラーがある場合

            Throw ex

        Finally
            _logger.WriteInfoLog(_methodName, "METHOD_END")
        End Try
    End Function

    ''' <summary>
    ''' Rows keep their Tags when sorted, so delete still maps rows to records; only the visible
    ''' numbering in LbcNo is redone.
    ''' </summary>
    Private Sub TaiSyuDataList_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaiSyuDataList.Sorted
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")
            '並べ替え後に行番号を振り直す
            For Each dataRow As GrapeCity.Win.MultiRow.Row In TaiSyuDataList.Rows
                '行座標 + 1
                dataRow.Cells("LbcNo").Value = dataRow.Index + 1
            Next

        Catch ex As Exception
            _logger.WriteErrorLog(_methodName, ex, "ZZM499E")
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(_methodName, "METHOD_END")
        End Try

    End Sub

    ''' <summary>
    ''' [年月日]テキストを全選択する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TxtDateSelectAll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSishKsnStartYear.Click, TxtSishKsnStartYear.GotFocus,
                        TxtSishKsnStartMonth.Click, TxtSishKsnStartMonth.GotFocus,
                        TxtSishKsnStartDay.Click, TxtSishKsnStartDay.GotFocus,
                        TxtSishKsnEndYear.Click, TxtSishKsnEndYear.GotFocus,
                        TxtSishKsnEndMonth.Click, TxtSishKsnEndMonth.GotFocus,
                        TxtSishKsnEndDay.Click, TxtSishKsnEndDay.GotFocus
        ' Runs on Click and GotFocus of any of the six date boxes, so typing into a date box
        ' replaces its whole content.
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")

            'コントロールが TextBox の場合は SelectAll メソッドを呼び出す
            If TypeOf Me.ActiveControl Is TextBox Then
                ' Uses ActiveControl rather than sender, so it selects the text of whichever text
                ' box holds focus when the event fires.
                TryCast(Me.ActiveControl, TextBox).SelectAll()
            End If


        Catch ex As Exception
            _logger.WriteErrorLog(_methodName, ex, "ZZM499E")
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(_methodName, "METHOD_END")

        End Try

    End Sub

    ''' <summary>
    ''' InitializeMultiRow must run after InitializeComponent, because it registers keys on the grid
    ''' the designer creates.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()


        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Call InitializeMultiRow()

        ' Prepends a fixed label to the designer's checkbox caption on every construction.
        chkTaishoNenOnly.Text = "ブルーリターンＡ 2019 " + chkTaishoNenOnly.Text

    End Sub

    ''' <summary>
    ''' マルチロー初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeMultiRow()

        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            ' Tab and Enter are each unregistered first and then mapped to a new CustomNext
            ' instance, so each key is bound to only that action.
            _logger.WriteInfoLog(_methodName, "METHOD_START")
            'Tabキーの動作のカスタマイズ
            'まず、標準状態を解除
            TaiSyuDataList.ShortcutKeyManager.Unregister(Keys.Tab)
            'すると設定したコードに切り替わる
            TaiSyuDataList.ShortcutKeyManager.Register(New CustomNext, Keys.Tab)
            'Enterキーの動作のカスタマイズ
            'まず、標準状態を解除
            TaiSyuDataList.ShortcutKeyManager.Unregister(Keys.Enter)
            'すると設定したコードに切り替わる
            TaiSyuDataList.ShortcutKeyManager.Register(New CustomNext, Keys.Enter)
        Catch ex As Exception
            '例外をスロー
            Throw ex
        Finally
            _logger.WriteInfoLog(_methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 検索ボタンでフォーカスを来る場合，グリッドビューの最初の行にフォーカスが設定する
    ''' </summary>
    ''' <param name="sender">呼び出し元コントロール</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub BtnSearch_GotFocus(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) Handles BtnSearch.GotFocus

        ' Runs whenever the search button gains focus, including the Focus call at the start of a
        ' search.
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")
            'データグリットにデータがある場合、最初の行を選択する
            If TaiSyuDataList.RowCount = 0 Then
                ' An empty grid has no cell to select; Exit Sub still passes through Finally.
                Exit Sub
            End If

            ' The first cell of the first row becomes current, even when that row is hidden by the
            ' year filter.
            TaiSyuDataList.CurrentCell = TaiSyuDataList.Rows(0).Cells(0)

        Catch ex As Exception

            Throw ex

        Finally
            _logger.WriteInfoLog(_methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' Resets the inputs to their defaults; the grid, _gamenInfoList and the session keep their
    ''' values until the next search.
    ''' </summary>
    Private Sub BtnF4_Click(sender As System.Object, e As System.EventArgs) Handles BtnF4.Click
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Try

            _logger.WriteInfoLog(_methodName, "METHOD_START")


            ' Focus is placed on the year box before the other boxes are cleared.
            txtKaiknen.Text = ""
            txtKaiknen.Focus()
            TxtJgynusiMei.Text = ""
            TxtKainNoStart.Text = ""
            TxtKainNoEnd.Text = ""
            TxtSishKsnStartYear.Text = ""
            TxtSishKsnStartMonth.Text = ""
            TxtSishKsnStartDay.Text = ""
            TxtSishKsnEndYear.Text = ""
            TxtSishKsnEndMonth.Text = ""
            TxtSishKsnEndDay.Text = ""
            ' Index 0 is also the fallback that load uses when no saved code matches.
            cmbSskCdFrom.SelectedIndex = 0
            cmbSskCdTo.SelectedIndex = 0
            RdiAndJyKenSearch.Checked = True

            BtnSearch.Enabled = True
            BtnSakujyo.Enabled = True

            BtnClose.Enabled = True

            chkTaishoNenOnly.Checked = True
            'パスを指定するコンボボックスを作成する
            NichijouCommon.CreatePathComboBox(Me, CmbPath)

        Catch bex As BRASystemException
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, bex)
        Catch ex As Exception
            '例外ログを出力する
            _logger.WriteErrorLog(_methodName, ex, "ZZM499E")
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(_methodName, "METHOD_END")
        End Try

    End Sub
    ''' <summary>
    ''' [F3]ボタンクリック処理
    ''' </summary>
    ''' <param name="sender">呼出元コントロール</param>
    ''' <param name="e">イベント</param>
    Private Sub BtnF3_Click(ByVal sender As System.Object,
                                  ByVal e As System.EventArgs) Handles BtnF3.Click
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")

            ' F3 resets the saved conditions and reloads, unlike F4, which only clears the boxes.
            Dim searchCnd As SearchConditions = BRASearchCondition.GetSearchCondition()
            If searchCnd Is Nothing Then
                searchCnd = New SearchConditions
            End If
            ' A new EC01List with empty criteria replaces this screen's part of the session;
            ' TrkmMei is left unset, so load falls back to path index 0.
            searchCnd.EC02SearchCondition = New EC01List()
            searchCnd.EC02SearchCondition.KaikNen = ""
            searchCnd.EC02SearchCondition.JgynusiMei = ""
            searchCnd.EC02SearchCondition.KainNoStart = ""
            searchCnd.EC02SearchCondition.KainNoEnd = ""
            searchCnd.EC02SearchCondition.SishKsnStartYMD = ""
            searchCnd.EC02SearchCondition.SishKsnEndYMD = ""
            searchCnd.EC02SearchCondition.SskCdStart = ""
            searchCnd.EC02SearchCondition.SskCdEnd = ""
            searchCnd.EC02SearchCondition.KensakuJyoken = " AND "
            ' Matches the defaults load applies when no conditions exist.
            searchCnd.EC02SearchCondition.TaishoKaikNenOnly = True
            BRASearchCondition.SetSearchCondition(searchCnd)

            ' Because EC02SearchCondition is now non-null, load takes its restore path and sets
            ' FormLoadFlag to False before querying.
            EC02Form_Load(sender, e)

        Catch bex As BRASystemException
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, bex)
        Catch ex As Exception
            '例外ログを出力する
            _logger.WriteErrorLog(_methodName, ex, "ZZM499E")
            '例外ハンドラーをコールして、画面を遷移（継続／終了）する
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(_methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' The year box is the first link in the focus chain driven by the TextChanged handlers.
    ''' </summary>
    Private Sub txtKaikNen_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtKaiknen.TextChanged
        Dim _methodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(_methodName, "METHOD_START")

            ' Focus moves only when the text length equals MaxLength exactly.
            If txtKaiknen.TextLength = txtKaiknen.MaxLength Then
                '会計年度の入力が終わった場合、カーソルを事業主名に移動する
                TxtJgynusiMei.Focus()

            End If
        Catch ex As Exception
            '例外インスタンスをスロー
            Throw ex

        Finally

            '終了ログを出力する
            _logger.WriteInfoLog(_methodName, "METHOD_END")

        End Try

    End Sub

End Class
End Namespace
