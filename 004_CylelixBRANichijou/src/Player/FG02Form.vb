' Implements a picker dialog that shows the T002_knjkmk records handed over in BRASession as a
' collapsible MultiRow tree of header rows, Kmk rows and Hj item rows, and returns the records the
' user picks. The Load handler reads its inputs from session keys, sorts them, and chooses one of
' three setup paths by the button flag. Each path binds the two combo boxes and calls
' SearchTblKmkList, which rebuilds the rows and stores an FG02MultiRowTagInfo in every row Tag.
' The click handlers read those tags to expand, collapse and select blocks of rows, and they keep
' _rowCount and _selectedRowIndex in step with what is visible. BtnEnter_Click stores the gathered
' records under NCJ.IF_FG02SelectedKmkList and closes the form, while BtnEsc_Click stores Nothing
' there instead.
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.UserContorl


Namespace Player
''' <summary>
''' Once SearchTblKmkList has run, every row Tag holds an FG02MultiRowTagInfo. The handlers cast Tag
''' back and read CurrentKmk without checking it, so each row has to be built through that method.
''' </summary>
Public Class FG02Form
    Inherits BRABaseForm

    'ロガークラス
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    ''' <summary>
    ''' Working record list. Load replaces it with the session list and re-sorts it, so the mode,
    ''' combo and click handlers that read it later all see that sorted order.
    ''' </summary>
    Private _knjKmkTbl As New List(Of T002_knjkmk)

    ''' <summary>
    ''' Caller screen id taken from the session. The values "BG01" and "IM01" change checkbox
    ''' visibility and how item rows are shown, expanded and collected.
    ''' </summary>
    Private _gamenID As String

    ''' <summary>
    ''' Setup path selector read from the session: 1 runs FG02Form_Load1, 2 runs FG02Form_Load2, and
    ''' any other value runs FG02Form_Load3.
    ''' </summary>
    Private _buttonFlag As Integer

    ''' <summary>
    ''' Holds 1 or 2, matching CmbHyjMode index 0 or 1. It is read from the session on paths 1 and 2
    ''' and reset whenever the mode combo changes.
    ''' </summary>
    Private _modeFlag As Integer

    ''' <summary>
    ''' Code table rows from the session. Only entries with Code_kbn "011" are used, and they become
    ''' the choices of the display mode combo.
    ''' </summary>
    Private _cdList As List(Of T006_cd)

    ''' <summary>
    ''' Single session record; its Nyrkkhhjkmkhj_kbn value picks the sort order applied in Load.
    ''' </summary>
    Private _khnjhList As T000_khnjh

    ''' <summary>
    ''' Text of CmbKmkKb, captured after each binding of that combo.
    ''' </summary>
    Private _kmkKbnName As String

    Private _krktMoney As Decimal

    Private _ksktMoney As Decimal


    ''' <summary>
    ''' Compared with TblKmkList.SelectedRows.Count to decide whether every row counts as selected.
    ''' It is reset to Rows.Count after each rebuild and moved by one for each row that
    ''' CellContentClick hides or shows.
    ''' </summary>
    Private _rowCount As Decimal

    ''' <summary>
    ''' Row indexes recorded when a block is collapsed and replayed when it is expanded, to restore
    ''' selection. The replay walks the list with one forward cursor, so the indexes must be stored
    ''' in ascending order, as the forward scans add them.
    ''' </summary>
    Private _selectedRowIndex As New List(Of Integer)

    Public Sub New()
        InitializeComponent()
        ' The checkbox handler is attached only after InitializeComponent has created ChckFirt.
        AddHandler ChckFirt.CheckedChanged, AddressOf ChckFirt_CheckedChanged
    End Sub

    ''' <summary>
    ''' Runs once when the form loads. Errors from any of the setup helpers are rethrown up to the
    ''' catch here, which logs them with ZZM499E and shows them through BRAExceptionHandler.
    ''' </summary>
    Private Sub FG02Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' ロガー出力用 メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' メソッドスタート
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' All inputs arrive through session keys set by the calling screen. A stored value of
            ' the wrong type makes these casts throw, and the catch below reports it.
            _knjKmkTbl = CType(BRASession.GetAttribute("NCJ.IF_ToFg02KmkList"), List(Of T002_knjkmk))
            _gamenID = DirectCast(BRASession.GetAttribute("NCJ.IF_FG02SenimotoGamen"), String)
            _buttonFlag = DirectCast(BRASession.GetAttribute("NCJ.IF_ButtonKbnFlag"), Integer)
            _cdList = CType(BRASession.GetAttribute("NCJ.IF_CdTbl"), List(Of T006_cd))
            _khnjhList = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            ' Without a record list the grid stays empty. Exit Sub still passes through Finally,
            ' so METHOD_END is still logged.
            If _knjKmkTbl Is Nothing Then
                Exit Sub
            End If
            ' With Nyrkkhhjkmkhj_kbn = 2, records under the same Kmk_cd are ordered by
            ' Hj_kmk_umu_kbn, then by Use_cnt descending, then by Hj_kmk_cd. For example, items
            ' with Use_cnt 9 and 2 and equal flags list the 9 first even if its Hj_kmk_cd is
            ' higher. Otherwise the order is plain code order.
            If _khnjhList.Nyrkkhhjkmkhj_kbn = 2 Then
                _knjKmkTbl = _knjKmkTbl.OrderBy(Function(k) k.Kmk_main_cd).ThenBy(Function(k) k.Kmk_cd).ThenBy(Function(k) k.Hj_kmk_umu_kbn).ThenByDescending(Function(k) k.Use_cnt).ThenBy(Function(k) k.Hj_kmk_cd).ToList
            Else
                _knjKmkTbl = _knjKmkTbl.OrderBy(Function(k) k.Kmk_main_cd).ThenBy(Function(k) k.Kmk_cd).ThenBy(Function(k) k.Hj_kmk_cd).ToList
            End If
            ' Paths 1 and 2 also read the start mode from the session, while path 3 never uses it.
            If _buttonFlag = 1 Then
                _modeFlag = DirectCast(BRASession.GetAttribute("NCJ.IF_HyojMdStartValue"), Integer)
                FG02Form_Load1(_gamenID, _modeFlag, _knjKmkTbl)
            ElseIf _buttonFlag = 2 Then
                _modeFlag = DirectCast(BRASession.GetAttribute("NCJ.IF_HyojMdStartValue"), Integer)
                ' The start mode is read here, but FG02Form_Load2 always sets the form up in mode
                ' 1.
                FG02Form_Load2(_knjKmkTbl)
            Else
                ' Path 3 builds a single-select list, so the first plain row is preselected so
                ' that a row is already chosen.
                FG02Form_Load3(_knjKmkTbl)
                ' 1行目選択
                SelectFirstKmk()
            End If
            ' Baseline count of counted rows for the select-all check. It repeats the value
            ' SearchTblKmkList has already stored.
            _rowCount = TblKmkList.Rows.Count

            ' Each named style gets MS UI Gothic at 1080 / DpiX points, so the size falls as DPI
            ' rises: 96 DPI gives 11.25 points and 144 DPI gives 7.5. The Graphics object is used
            ' only to read DpiX, and Using disposes it on each pass.
            For Each namedCellStyle As CellStyle In TblKmkList.NamedCellStyles.Values
                Using g As Graphics = Me.CreateGraphics()
                    namedCellStyle.Font = New Font(
                        "MS UI Gothic", CSng(1080.0 / g.DpiX), FontStyle.Regular)
                End Using
            Next

        Catch ex As Exception
            ' エラーログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            ' エラーメッセージ表示処理を行うメッセージを出力
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッドエンド
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

    End Sub

    ''' <summary>
    ''' Sets up the tree view for mode 1 or 2. It binds the category combo and the mode combo, shows
    ''' the checkbox only for caller "BG01", enables F9 only when there is more than one candidate,
    ''' and then builds the grid. Exceptions are rethrown to the Load handler.
    ''' </summary>
    Private Sub FG02Form_Load1(gamenID As String, modeFlag As Integer, knjKmkTbl As List(Of T002_knjkmk))
        ' ロガー出力用 メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            Dim kmkMainCd As String
            ' メソッドスタート
            _logger.WriteInfoLog(methodName, "METHOD_START")

            Dim sortedKmk As List(Of T002_knjkmk) = New List(Of T002_knjkmk)
            Dim sortedKmkMainCds As List(Of String)
            Dim filteredKmkAndHjCds As New List(Of T002_knjkmk)
            Dim filteredKmkList As New List(Of T002_knjkmk)


            'モードFlag1（科目）の場合
            If modeFlag = 1 Then

                ' Mode 1 combo source: header records, whose Kmk_sub_cd is three spaces, ordered
                ' by Kmk_main_cd. Kmk_mei is shown and Kmk_main_cd is the value, which
                ' CellContentClick relies on when it sets SelectedValue.
                filteredKmkAndHjCds = knjKmkTbl.Where(
                Function(k As T002_knjkmk) k.Kmk_sub_cd = "   ").OrderBy(
                Function(k) k.Kmk_main_cd).Select(Of T002_knjkmk)(
                Function(k) k).ToList

                CmbKmkKb.DataSource = filteredKmkAndHjCds
                CmbKmkKb.DisplayMember = "Kmk_mei"
                CmbKmkKb.ValueMember = "Kmk_main_cd"

                If filteredKmkAndHjCds.Count <> 0 Then
                    CmbKmkKb.SelectedIndex = 0
                End If
                ' With exactly one header there is nothing to choose, so the combo is disabled.
                If Not filteredKmkAndHjCds Is Nothing AndAlso filteredKmkAndHjCds.Count = 1 Then
                    CmbKmkKb.Enabled = False
                End If

                _kmkKbnName = CmbKmkKb.Text


            ElseIf modeFlag = 2 Then

                ' Mode 2 combo source: only main codes that have at least one record with
                ' Hj_kmk_umu_kbn = 1, with repeats removed.
                sortedKmkMainCds = knjKmkTbl.Where(
                Function(k) k.Hj_kmk_umu_kbn = 1).Select(
                Function(k) k.Kmk_main_cd).Distinct.ToList

                For i As Integer = 0 To sortedKmkMainCds.Count - 1
                    kmkMainCd = sortedKmkMainCds(i)
                    ' Each pass places the header records of that code in front of the earlier
                    ' results through Concat, which builds the list in reverse order; the sort
                    ' below puts it back in order. For example, codes 10 then 20 give [20, 10]
                    ' after the loop and [10, 20] after sorting.
                    sortedKmk = knjKmkTbl.Where(
                    Function(k) k.Kmk_sub_cd = "   " AndAlso k.Kmk_main_cd = kmkMainCd).Select(
                    Function(k) k).Concat(sortedKmk).ToList()
                Next
                sortedKmk = sortedKmk.OrderBy(
                Function(k) k.Kmk_main_cd).Select(
                Function(k) k).ToList

                CmbKmkKb.DataSource = sortedKmk
                CmbKmkKb.DisplayMember = "Kmk_mei"
                CmbKmkKb.ValueMember = "Kmk_main_cd"


                ' Here disabling depends on how many main codes qualify, not on how many items the
                ' combo holds.
                If Not sortedKmk Is Nothing AndAlso sortedKmkMainCds.Count = 1 Then
                    CmbKmkKb.Enabled = False
                End If

            End If
            ' Only one of the two lists is filled, depending on the mode, so either one being
            ' non-empty means the combo has entries and the first one is selected.
            If (sortedKmk.Count <> 0) OrElse (filteredKmkAndHjCds.Count <> 0) Then
                CmbKmkKb.SelectedIndex = 0
            End If
            _kmkKbnName = CmbKmkKb.Text
            'コードテーブル6から「011」の「変更モード」を取得
            Dim cdList6 As List(Of T006_cd) = _cdList.Where(
                Function(k As T006_cd) k.Code_kbn = "011"
                ).OrderBy(
                Function(k As T006_cd) k.Hj_jun_no
                ).Select(
                Function(k As T006_cd) k
                ).ToList
            ' The mode combo shows Out_cd and uses In_cd as its value. Assigning the data source
            ' and the selected value can raise CmbHyjMode_SelectedIndexChanged, which rebuilds the
            ' grid early; the SearchTblKmkList call further down builds it again for the final
            ' index.
            CmbHyjMode.DataSource = cdList6
            CmbHyjMode.DisplayMember = "Out_cd"
            CmbHyjMode.ValueMember = "In_cd"


            If modeFlag = 1 Then
                ' In_cd is matched as five-character text, so the mode number is padded on the
                ' right: 1 becomes "1" followed by four spaces.
                CmbHyjMode.SelectedValue = CStr(1).PadRight(5, " "c)
            ElseIf modeFlag = 2 Then
                CmbHyjMode.SelectedValue = CStr(2).PadRight(5, " "c)
            End If

            ' In mode index 0, the mode combo is disabled when no record has Hj_kmk_umu_kbn = 1,
            ' so index 1 cannot be chosen.
            If CmbHyjMode.SelectedIndex = 0 Then

                filteredKmkList = knjKmkTbl.Where(
                Function(k As T002_knjkmk) k.Hj_kmk_umu_kbn = 1).Select(
                Function(k As T002_knjkmk) k
                ).ToList
                If filteredKmkList.Count < 1 Then
                    CmbHyjMode.Enabled = False
                End If
            End If

            ' あと返し仕訳区分チェックボックス
            If Equals(gamenID, "BG01") Then
                ' The checkbox and its two labels are shown only when the caller is "BG01".
                ChckFirt.Visible = True
                lblField.Visible = True
                lblField0.Visible = True
            Else
                ChckFirt.Visible = False
                lblField.Visible = False
                lblField0.Visible = False
            End If

            ' F9 candidates: at index 0, records with a Kmk_cd that is not blank; at index 1,
            ' records with an Hj_kmk_cd that is not blank. At any other index the list stays empty
            ' and F9 is disabled.
            If CmbHyjMode.SelectedIndex = 0 Then
                filteredKmkList = knjKmkTbl.Where(
                Function(k As T002_knjkmk) ((k.Kmk_cd <> "   "))).Select(
                Function(k As T002_knjkmk) k
                ).ToList

            ElseIf CmbHyjMode.SelectedIndex = 1 Then
                filteredKmkList = knjKmkTbl.Where(
                 Function(k As T002_knjkmk) ((k.Hj_kmk_cd <> "   "))).Select(
                 Function(k As T002_knjkmk) k
                    ).ToList
            End If
            ' F9 needs at least two candidates; a single record disables it.
            If filteredKmkList.Count > 1 Then
                BtnF9.Enabled = True
            Else
                BtnF9.Enabled = False
            End If

            ' Display view with MultiSelect allows several rows to be selected; SetRowSelected
            ' acts only while MultiSelect is True.
            TblKmkList.ViewMode = ViewMode.Display

            SearchTblKmkList(knjKmkTbl)

            TblKmkList.MultiSelect = True

        Catch ex As Exception
            Throw
        Finally

            ' メソッドエンド
            _logger.WriteInfoLog(methodName, "METHOD_END")

        End Try
    End Sub

    ''' <summary>
    ''' Reuses the mode 1 setup, then shows and enables the checkbox and labels whatever the caller
    ''' id is, and forces the mode combo to index 0.
    ''' </summary>
    Private Sub FG02Form_Load2(knjKmkTbl As List(Of T002_knjkmk))
        ' ロガー出力用 メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' メソッドスタート
            _logger.WriteInfoLog(methodName, "METHOD_START")
            'FG02Form_Load1（科目モードの設定）
            FG02Form_Load1(_gamenID, 1, knjKmkTbl)
            'ボタン設定のためのモード変更
            ChckFirt.Visible = True
            ChckFirt.Enabled = True
            lblField.Visible = True
            lblField0.Visible = True
            CmbHyjMode.SelectedIndex = 0

        Catch ex As Exception
            Throw
        Finally
            ' メソッドエンド
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' Sets up a flat single-select list. The mode combo, checkbox, labels and F9 are hidden, and
    ''' the mode combo is not bound here, so SearchTblKmkList falls through to the branch that
    ''' checks for a hidden mode combo.
    ''' </summary>
    Private Sub FG02Form_Load3(knjKmkTbl As List(Of T002_knjkmk))
        ' ロガー出力用 メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' メソッドスタート
            _logger.WriteInfoLog(methodName, "METHOD_START")
            'ボタンが選択科目わけの場合

            ' 科目区分索引コンボボックスを編集可能

            Dim knjKmbTbl2 = knjKmkTbl.Where(
                   Function(k As T002_knjkmk) k.Kmk_sub_cd = "   "
               ).OrderBy(
                    Function(k) k.Kmk_main_cd
                ).Select(Of T002_knjkmk)(
                    Function(k) k
                       ).ToList

            CmbKmkKb.DataSource = knjKmbTbl2
            CmbKmkKb.DisplayMember = "Kmk_mei"
            CmbKmkKb.ValueMember = "Kmk_main_cd"

            ' The category combo is editable only when there are two or more header records.
            If knjKmbTbl2.Count > 1 Then
                CmbKmkKb.Enabled = True
            Else
                CmbKmkKb.Enabled = False
            End If

            _kmkKbnName = CmbKmkKb.Text

            CmbHyjMode.Visible = False
            ChckFirt.Visible = False
            lblField.Visible = False
            lblField0.Visible = False
            BtnF9.Visible = False
            SearchTblKmkList(knjKmkTbl)
            ' ListBox view with MultiSelect False makes SetRowSelected return at once. Clearing
            ' CurrentCell leaves no cell focused until SelectFirstKmk runs from Load.
            TblKmkList.ViewMode = ViewMode.ListBox
            TblKmkList.MultiSelect = False
            TblKmkList.CurrentCell = Nothing
        Catch ex As Exception
            Throw
        Finally
            ' メソッドエンド
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds every grid row from the record list according to CmbHyjMode.SelectedIndex. Index 0
    ''' shows headers and Kmk rows; index 1 shows headers, Kmk rows and Hj item rows for the groups
    ''' that have items; any other index, with the mode combo hidden, shows the flat list of path 3.
    ''' Errors are reported here rather than rethrown.
    ''' </summary>
    Private Sub SearchTblKmkList(knjKmkTbl As List(Of T002_knjkmk))
        Dim rowKmk As T002_knjkmk
        Dim row As Row
        Dim carNmbprm As List(Of T002_knjkmk)
        ' ロガー出力用 メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' メソッドスタート
            _logger.WriteInfoLog(methodName, "METHOD_START")

            If CmbHyjMode.SelectedIndex = 0 Then
                ' Rows for index 0 are records that have a Kmk_cd but no Hj_kmk_cd, plus every
                ' header (Kmk_sub_cd of three spaces). They are ordered by main, sub, Kmk and Hj
                ' codes, so each main code forms one block of rows.
                carNmbprm = knjKmkTbl.Where(
                        Function(k) (k.Kmk_cd <> "   " AndAlso k.Hj_kmk_cd = "   ") OrElse k.Kmk_sub_cd = "   "
                   ).OrderBy(
                        Function(k) k.Kmk_main_cd
                   ).ThenBy(
                        Function(k) k.Kmk_sub_cd
                   ).ThenBy(
                        Function(k) k.Kmk_cd
                   ).ThenBy(
                        Function(k) k.Hj_kmk_cd
                   ).ToList

                ' Rows are cleared before RowCount is set, so no old row or Tag survives a mode
                ' switch.
                TblKmkList.Rows.Clear()
                TblKmkList.RowCount = carNmbprm.Count

                '科目区分コンボボックスに要素を追加
                Dim filteredKmk As List(Of T002_knjkmk) = knjKmkTbl.Where(
                        Function(k) k.Kmk_sub_cd = "   "
                       ).OrderBy(
                        Function(k) k.Kmk_main_cd
                       ).Select(Of T002_knjkmk)(
                        Function(k) k).ToList

                ' The category combo is bound again to header records, but only when there are
                ' any, and it is enabled only for two or more.
                If filteredKmk.Count <> 0 Then
                    CmbKmkKb.DataSource = filteredKmk
                    CmbKmkKb.DisplayMember = "Kmk_mei"
                    CmbKmkKb.ValueMember = "Kmk_main_cd"

                    If filteredKmk.Count < 2 Then
                        CmbKmkKb.Enabled = False
                    Else
                        CmbKmkKb.Enabled = True
                    End If
                End If

                '取得した科目コードリストからテーブルコントロールを設定
                For i As Integer = 0 To TblKmkList.RowCount - 1
                    row = TblKmkList.Rows(i)
                    rowKmk = carNmbprm(i)

                    Dim multiRowTagInfo As New FG02MultiRowTagInfo()
                    multiRowTagInfo.CurrentKmk = rowKmk
                    ' Both states start as INVISIBLE; only the row kinds below set one of them to
                    ' OPEN.
                    multiRowTagInfo.KmkKbnRootIconState = RowIconState.INVISIBLE
                    multiRowTagInfo.KmkRootIconState = RowIconState.INVISIBLE


                    ' In this mode a header is recognised by a blank Kmk_cd. It gets the minus
                    ' icon in column 0 and a bracketed name, and KmkKbnRootIconState OPEN lets
                    ' column 0 collapse it and lets SetRowSelected treat it as a block selector.
                    If String.Equals(rowKmk.Kmk_cd, "   ") Then
                        'テーブルコントロールが小計行の場合のアイコン設定
                        row.Cells("ImcAllitemsIcon").Value = My.Resources.icnMinus
                        row.Cells("ImcKmkkbuIcon").Value = My.Resources.dbnr_subject_icon
                        row.Cells("ImcHjkmkIcon").Visible = False

                        row.Cells("LbcKnjkmkCd").Value = "【" + rowKmk.Kmk_mei + "】"
                        row.Cells("LbcHjkmkCd").Value = Nothing
                        row.Cells("LbcKmkMei").Value = Nothing

                        multiRowTagInfo.KmkKbnRootIconState = RowIconState.OPEN

                    Else
                        'テーブルコントロールが科目行の場合のアイコン設定
                        row.Cells("ImcAllitemsIcon").Value = Nothing
                        row.Cells("ImcKmkkbuIcon").Value = Nothing
                        row.Cells("ImcKnjKmkIcon").Value = My.Resources.folder_icon
                        row.Cells("ImcHjkmkIcon").Value = Nothing
                        row.Cells("ImcHjkmkIcon").Visible = True

                        ' Kmk rows show their code and name, get no collapse icon, and keep both
                        ' states INVISIBLE.
                        row.Cells("LbcKnjkmkCd").Value = rowKmk.Kmk_cd
                        row.Cells("LbcHjkmkCd").Value = Nothing
                        row.Cells("LbcKmkMei").Value = rowKmk.Kmk_mei

                    End If
                    ' Every row must get its Tag here, because all the handlers cast it back.
                    row.Tag = multiRowTagInfo
                Next

            ElseIf CmbHyjMode.SelectedIndex = 1 Then
                Dim kmkMainCds As List(Of String)
                Dim currentKmkMainCd As String
                '科目品目表示順のリスト
                Dim dispKmkAndHjList As New List(Of T002_knjkmk)()

                '品目コードリストを作成
                Dim hjCds As New List(Of T002_knjkmk)()
                Dim sortedKmkMains As List(Of String) = Nothing
                ' Main codes of records with items, kept with repeats and in list order. Repeats
                ' do no harm, because the later Union keeps only one copy of each record.
                kmkMainCds = knjKmkTbl.Where(
                    Function(k) k.Hj_kmk_umu_kbn = 1
                    ).Select(
                    Function(k) k.Kmk_main_cd).ToList

                ' The combo items are the distinct header names for those main codes. They are
                ' added as plain strings, so in this mode SelectedValue has no meaning and
                ' CellContentClick sets SelectedItem instead.
                sortedKmkMains = knjKmkTbl.Where(
                    Function(k) k.Kmk_sub_cd = "   " AndAlso kmkMainCds.Contains(k.Kmk_main_cd)
                    ).Select(
                    Function(k) k.Kmk_mei).Distinct.ToList

                '科目区分コンボボックスに要素を追加
                'コンボボックスを初期化
                CmbKmkKb.DataSource = Nothing
                ' DataSource has to be cleared before Items can be changed directly.
                CmbKmkKb.Items.Clear()
                ' コンボボックスにアイテムを追加
                For i As Integer = 0 To sortedKmkMains.Count - 1
                    CmbKmkKb.Items.Add(sortedKmkMains(i))
                Next

                If CmbKmkKb.Items.Count <> 0 Then
                    CmbKmkKb.SelectedIndex = 0
                End If
                If sortedKmkMains.Count < 2 Then
                    CmbKmkKb.Enabled = False
                Else
                    CmbKmkKb.Enabled = True
                End If

                For i As Integer = 0 To kmkMainCds.Count - 1
                    currentKmkMainCd = kmkMainCds(i)
                    ' 科目ごとに科目と品目の組み合わせを作成して表示順に並び替え
                    dispKmkAndHjList = knjKmkTbl.Where(
                    Function(k) k.Kmk_main_cd = currentKmkMainCd AndAlso (k.Kmk_sub_cd = "   " OrElse k.Hj_kmk_umu_kbn = 1 OrElse k.Hj_kmk_cd <> "   ")).OrderBy(
                    Function(k) k.Kmk_main_cd).ThenBy(
                    Function(k) k.Kmk_sub_cd).ThenBy(
                    Function(k) k.Kmk_cd).ThenBy(
                    Function(k) k.Hj_kmk_cd
                    ).Select(
                    Function(k) k).ToList()

                    ' The first group seeds hjCds, and each Union then appends only records not
                    ' yet collected, so rows follow the order in which each record first appears
                    ' across kmkMainCds.
                    If i = 0 Then
                        hjCds = dispKmkAndHjList
                    End If
                    hjCds = hjCds.Union(dispKmkAndHjList).ToList
                Next

                TblKmkList.Rows.Clear()
                Dim cnt As Integer = hjCds.Count ' 科目品目表示リストの要素数を取得
                TblKmkList.RowCount = cnt

                For m As Integer = 0 To cnt - 1
                    rowKmk = hjCds(m)
                    row = TblKmkList.Rows(m)

                    Dim multiRowTagInfo As New FG02MultiRowTagInfo()
                    multiRowTagInfo.CurrentKmk = rowKmk
                    multiRowTagInfo.KmkKbnRootIconState = RowIconState.INVISIBLE
                    multiRowTagInfo.KmkRootIconState = RowIconState.INVISIBLE


                    ' Row kind is decided from the codes. A blank sub code means a header. A blank
                    ' Hj code with a Kmk_cd that is not blank means a Kmk row, which has its own
                    ' collapse icon in column 1. An Hj code that is not blank means an item row,
                    ' which hides its code label and shows the Hj code.
                    If String.Equals(rowKmk.Kmk_sub_cd, "   ") Then
                        '科目区分の場合
                        '科目区分行の場合のアイコン設定
                        row.Cells("ImcAllitemsIcon").Value = My.Resources.icnMinus
                        row.Cells("ImcKmkkbuIcon").Value = My.Resources.dbnr_subject_icon
                        row.Cells("LbcKnjkmkCd").Value = "【" + rowKmk.Kmk_mei + "】"
                        multiRowTagInfo.KmkKbnRootIconState = RowIconState.OPEN

                    ElseIf String.Equals(rowKmk.Hj_kmk_cd, "   ") AndAlso Not String.Equals(rowKmk.Kmk_cd, "   ") Then
                        '科目の場合
                        '科目行の場合のアイコン設定
                        row.Cells("ImcKmkkbuIcon").Value = My.Resources.icnMinus
                        row.Cells("ImcKnjKmkIcon").Value = My.Resources.folder_icon

                        row.Cells("LbcKnjkmkCd").Value = rowKmk.Kmk_cd
                        row.Cells("LbcKmkMei").Value = rowKmk.Kmk_mei

                        multiRowTagInfo.KmkRootIconState = RowIconState.OPEN

                    ElseIf Not String.Equals(rowKmk.Hj_kmk_cd, "   ") Then
                        '品目の場合
                        row.Cells("LbcKnjkmkCd").Visible = False
                        row.Cells("ImcHjkmkIcon").Visible = True
                        row.Cells("LbcHjkmkCd").Visible = True
                        row.Cells("LbcHjkmkCd").Value = rowKmk.Hj_kmk_cd
                        row.Cells("LbcKmkMei").Value = rowKmk.Kmk_mei
                    End If
                    row.Tag = multiRowTagInfo
                Next
            Else
                'ボタンが選択科目わけの場合
                If Not CmbHyjMode.Visible Then
                    Dim excludeKmk As List(Of T002_knjkmk)
                    ' Records that have a sub code but a blank Kmk_cd are dropped, and all others
                    ' keep the order set in Load. Rows are not cleared here; only RowCount is set.
                    excludeKmk = knjKmkTbl.Where(
                    Function(k) k.Kmk_sub_cd <> "   " AndAlso k.Kmk_cd = "   "
                   ).Select(
                      Function(k) k
                     ).ToList

                    carNmbprm = knjKmkTbl.Except(excludeKmk).ToList
                    TblKmkList.RowCount = carNmbprm.Count

                    Dim multiRowTagInfo As New FG02MultiRowTagInfo()

                    For i As Integer = 0 To TblKmkList.RowCount - 1
                        rowKmk = carNmbprm(i)
                        row = TblKmkList.Rows(i)


                        multiRowTagInfo = New FG02MultiRowTagInfo()
                        multiRowTagInfo.CurrentKmk = rowKmk
                        multiRowTagInfo.KmkKbnRootIconState = RowIconState.INVISIBLE
                        multiRowTagInfo.KmkRootIconState = RowIconState.INVISIBLE


                        If String.Equals(rowKmk.Kmk_sub_cd, "   ") Then
                            '科目区分の場合

                            '科目区分行の場合のアイコン設定
                            row.Cells("ImcAllitemsIcon").Value = My.Resources.icnMinus
                            row.Cells("ImcKmkkbuIcon").Value = My.Resources.dbnr_subject_icon
                            row.Cells("LbcKnjkmkCd").Value = "【" + rowKmk.Kmk_mei + "】"

                            multiRowTagInfo.KmkKbnRootIconState = RowIconState.OPEN


                        ElseIf String.Equals(rowKmk.Hj_kmk_cd, "   ") AndAlso Not String.Equals(rowKmk.Kmk_cd, "   ") Then
                            '科目の場合

                            '科目行の場合のアイコン設定
                            Dim filteredKmkList As List(Of T002_knjkmk)
                            ' For caller "IM01", Kmk rows never get an expand icon. Otherwise the
                            ' icon appears only when some record shares this Kmk_cd and has an Hj
                            ' code.
                            If String.Equals(_gamenID, "IM01") Then
                                filteredKmkList = New List(Of T002_knjkmk)
                            Else
                                filteredKmkList = knjKmkTbl.Where(
                               Function(k) k.Kmk_cd = rowKmk.Kmk_cd AndAlso
                                           k.Hj_kmk_cd <> "   "
                              ).Select(
                                Function(k) k
                               ).ToList
                            End If

                            If filteredKmkList.Count = 0 Then
                                row.Cells("ImcKmkkbuIcon").Value = Nothing
                                multiRowTagInfo.KmkRootIconState = RowIconState.INVISIBLE
                            Else
                                row.Cells("ImcKmkkbuIcon").Value = My.Resources.icnMinus
                                multiRowTagInfo.KmkRootIconState = RowIconState.OPEN
                            End If

                            row.Cells("ImcKnjKmkIcon").Value = My.Resources.folder_icon
                            row.Cells("LbcKnjkmkCd").Value = rowKmk.Kmk_cd
                            row.Cells("LbcKmkMei").Value = rowKmk.Kmk_mei

                        ElseIf Not String.Equals(rowKmk.Hj_kmk_cd, "   ") Then
                            '品目の場合
                            row.Cells("LbcKnjkmkCd").Visible = False
                            row.Cells("ImcHjkmkIcon").Value = My.Resources.folder_icon

                            ' For "IM01", item rows are created but hidden, with their Tag still
                            ' set, so the expand handler and BtnEnter_Click can still reach them.
                            If String.Equals(_gamenID, "IM01") Then
                                row.Visible = False
                            Else
                                row.Cells("LbcHjkmkCd").Value = rowKmk.Hj_kmk_cd
                                row.Cells("LbcKmkMei").Value = rowKmk.Kmk_mei
                            End If

                        End If
                        row.Tag = multiRowTagInfo

                    Next
                End If

            End If

            For i As Integer = 0 To TblKmkList.Rows.Count - 1
                For m As Integer = 0 To TblKmkList.Rows(i).Cells.Count - 1
                    ' Every cell gets the same fixed RGB selection colour, 255, 230, 164.
                    TblKmkList.Rows(i).Cells(m).Style.SelectionBackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(164, Byte), Integer))
                Next
            Next
            ' This count includes rows created hidden, such as the "IM01" item rows.
            _rowCount = TblKmkList.Rows.Count
        Catch ex As Exception

            ' エラーログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            ' エラーメッセージ表示処理を行うメッセージを出力
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッドエンド
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

    End Sub
    ''' <summary>
    ''' Handles single clicks. Column 0 collapses or expands a whole header block, column 1 a Kmk
    ''' block, and other columns go to SetRowSelected; afterwards the F9 caption is set by comparing
    ''' the selected count with _rowCount. Blocks are found by scanning forward from the clicked row
    ''' until Kmk_main_cd or Kmk_cd changes, so each block must be contiguous in the grid.
    ''' </summary>
    Private Sub TblKmkList_CellContentClick(sender As Object, e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblKmkList.CellContentClick
        Dim clickedKmkAndHj As T002_knjkmk
        Dim row As Row
        Dim rowInfo As FG02MultiRowTagInfo
        Dim currentIndex2 As Integer = 0
        Dim currentKmkAndHj As T002_knjkmk
        ' ロガー出力用 メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        clickedKmkAndHj = New T002_knjkmk()
        Try
            ' メソッドスタート
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' A negative row index comes from a click outside the data rows, which is ignored.
            If e.RowIndex < 0 Then
                Exit Sub
            End If
            row = TblKmkList.Rows(e.RowIndex)

            rowInfo = CType(TblKmkList.Rows(e.RowIndex).Tag, FG02MultiRowTagInfo)
            clickedKmkAndHj = rowInfo.CurrentKmk

            ' Keeps the category combo on the clicked row's group: by value in the bound modes,
            ' and by header name in mode index 1, where the combo holds plain strings.
            ' sortedKmkMains(0) needs a header record for the clicked main code.
            CmbKmkKb.SelectedValue = clickedKmkAndHj.Kmk_main_cd
            If Not (CmbHyjMode Is Nothing) Then
                If CmbHyjMode.SelectedIndex = 1 Then
                    Dim clickedKmkMainCd As String
                    clickedKmkMainCd = clickedKmkAndHj.Kmk_main_cd
                    Dim sortedKmkMains As List(Of String) = _knjKmkTbl.Where(
                    Function(k) k.Kmk_sub_cd = "   " AndAlso k.Kmk_main_cd = clickedKmkMainCd
                     ).Select(
                     Function(k) k.Kmk_mei).ToList
                    '科目区分名をコンボボックスに設定する
                    CmbKmkKb.SelectedItem = sortedKmkMains(0)
                End If
            End If

            Dim currentIndex As Integer = e.RowIndex
            If e.CellIndex = 0 Then
                ' 第一列：全体アイコン
                If rowInfo.KmkKbnRootIconState = RowIconState.OPEN Then
                    ' Collapsing starts a fresh _selectedRowIndex, records which rows of the group
                    ' were selected, lowers _rowCount once for each row that was still visible,
                    ' and hides them all. For example, a header at row 4 with rows 5 to 7 visible
                    ' and row 6 selected leaves _selectedRowIndex = [6] and lowers _rowCount by 3.
                    _selectedRowIndex = New List(Of Integer)
                    rowInfo.KmkKbnRootIconState = RowIconState.ClOSE
                    ' 「科目区分行」小計行アイコン　＋
                    row.Cells("ImcAllitemsIcon").Value = My.Resources.icnPlus

                    For i As Integer = currentIndex + 1 To TblKmkList.RowCount - 1
                        currentKmkAndHj = CType(TblKmkList.Rows(i).Tag, FG02MultiRowTagInfo).CurrentKmk
                        ' 「対象科目区分」の「科目区分行」「詳細科目行」「品目行」非表示
                        If Not currentKmkAndHj.Kmk_main_cd.Equals(clickedKmkAndHj.Kmk_main_cd) Then
                            Exit For
                        End If
                        ' 選択行セット
                        If TblKmkList.Rows(i).Selected Then
                            _selectedRowIndex.Add(i)
                        End If
                        If TblKmkList.Rows(i).Visible Then
                            _rowCount -= 1
                        End If
                        TblKmkList.Rows(i).Visible = False
                    Next

                ElseIf rowInfo.KmkKbnRootIconState = RowIconState.ClOSE Then
                    ' Expanding resets the replay cursor, marks the header and every row below it
                    ' that has a column 1 icon as OPEN, and shows the group's rows again.
                    currentIndex2 = 0

                    rowInfo.KmkKbnRootIconState = RowIconState.OPEN
                    rowInfo.KmkRootIconState = RowIconState.OPEN
                    '　　「科目区分行」小計行アイコン　－
                    row.Cells("ImcAllitemsIcon").Value = My.Resources.icnMinus


                    For i As Integer = currentIndex + 1 To TblKmkList.RowCount - 1
                        currentKmkAndHj = CType(TblKmkList.Rows(i).Tag, FG02MultiRowTagInfo).CurrentKmk

                        ' 「対象科目区分」「科目区分行」のすべての行表示
                        If Not currentKmkAndHj.Kmk_main_cd.Equals(clickedKmkAndHj.Kmk_main_cd) Then
                            Exit For
                        End If

                        If Not (TblKmkList.Rows(i).Cells("ImcKmkkbuIcon").Value Is Nothing) Then
                            TblKmkList.Rows(i).Cells("ImcKmkkbuIcon").Value = My.Resources.icnMinus
                            CType(TblKmkList.Rows(i).Tag, FG02MultiRowTagInfo).KmkRootIconState = RowIconState.OPEN
                        End If

                        ' For "IM01", item rows are hidden again and only Kmk rows are shown.
                        ' Elsewhere every row is shown, and the rows listed in _selectedRowIndex
                        ' are selected again in ascending order, the same order in which they were
                        ' recorded.
                        If String.Equals(_gamenID, "IM01") Then
                            '「科目品目」
                            If Not String.Equals(currentKmkAndHj.Hj_kmk_cd, "   ") Then

                                TblKmkList.Rows(i).Visible = False
                                _rowCount -= 1
                            Else
                                '「科目」
                                TblKmkList.Rows(i).Visible = True
                                _rowCount += 1
                            End If
                        Else
                            '「科目品目」
                            '「科目」
                            TblKmkList.Rows(i).Visible = True
                            ' 選択されていた行の選択

                            If currentIndex2 < _selectedRowIndex.Count AndAlso i = _selectedRowIndex(currentIndex2) Then
                                TblKmkList.Rows(i).Selected = True

                                currentIndex2 += 1
                            End If

                            _rowCount += 1
                        End If

                    Next

                End If
                ' The clicked header row itself is left unselected after either a collapse or an
                ' expand.
                TblKmkList.Rows(e.RowIndex).Selected = False
            ElseIf e.CellIndex = 1 Then
                ' 第二列：科目区分アイコン
                If rowInfo.KmkRootIconState = RowIconState.OPEN Then
                    ' Column 1 works the same way for one Kmk_cd inside a main code. Here every
                    ' hidden row index is recorded, not only the selected ones, and the plus icon
                    ' goes on the clicked row.
                    _selectedRowIndex = New List(Of Integer)
                    rowInfo.KmkRootIconState = RowIconState.ClOSE

                    For i As Integer = currentIndex + 1 To TblKmkList.RowCount - 1
                        currentKmkAndHj = CType(TblKmkList.Rows(i).Tag, FG02MultiRowTagInfo).CurrentKmk
                        ' 「対象科目区分」内の「詳細科目」「品目」非表示
                        If Not currentKmkAndHj.Kmk_main_cd.Equals(clickedKmkAndHj.Kmk_main_cd) OrElse
                            Not (currentKmkAndHj.Kmk_cd.Equals(clickedKmkAndHj.Kmk_cd)) Then
                            Exit For
                        End If
                        row.Cells("ImcKmkkbuIcon").Value = My.Resources.icnPlus

                        TblKmkList.Rows(i).Visible = False
                        _selectedRowIndex.Add(i)
                        _rowCount -= 1
                    Next

                ElseIf rowInfo.KmkRootIconState = RowIconState.ClOSE Then
                    ' Expanding shows the block again and selects the rows recorded in
                    ' _selectedRowIndex; currentIndex2 starts at 0 from its declaration.
                    rowInfo.KmkRootIconState = RowIconState.OPEN
                    For i As Integer = currentIndex + 1 To TblKmkList.RowCount - 1
                        currentKmkAndHj = CType(TblKmkList.Rows(i).Tag, FG02MultiRowTagInfo).CurrentKmk
                        ' 「対象科目区分」内の「科目」のすべての行表示
                        If Not currentKmkAndHj.Kmk_main_cd.Equals(clickedKmkAndHj.Kmk_main_cd) OrElse
                            Not (currentKmkAndHj.Kmk_cd.Equals(clickedKmkAndHj.Kmk_cd)) Then
                            Exit For
                        End If
                        row.Cells("ImcKmkkbuIcon").Value = My.Resources.icnMinus
                        TblKmkList.Rows(i).Visible = True
                        ' 選択されていた行の選択
                        If currentIndex2 < _selectedRowIndex.Count AndAlso i = _selectedRowIndex(currentIndex2) Then
                            TblKmkList.Rows(i).Selected = True

                            currentIndex2 += 1
                        End If

                        _rowCount += 1
                    Next

                End If

                TblKmkList.Rows(e.RowIndex).Selected = False

            ElseIf e.CellIndex = 5 Then
                ' In ListBox view, a click on column 5 moves the current cell to column 2 of the
                ' current row before the selection logic runs.
                If TblKmkList.ViewMode = ViewMode.ListBox Then
                    TblKmkList.CurrentCellPosition = New CellPosition(TblKmkList.CurrentRow.Index, 2)
                End If


                SetRowSelected(e.RowIndex)

            Else
                SetRowSelected(e.RowIndex)

            End If

            ' 選択行数と表示行数が等しい場合
            If TblKmkList.SelectedRows.Count = _rowCount Then
                ' 「全科目」ボタン「全解除」ボタン
                BtnF9.Caption = "全解除"
            Else
                ' Otherwise the caption goes back to "全科目". The comparison above is only as
                ' accurate as the counts kept by the collapse and expand branches.
                BtnF9.Caption = "全科目"
            End If

        Catch ex As Exception

            ' エラーログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            ' エラーメッセージ表示処理を行うメッセージを出力
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッドエンド
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

    End Sub

    ''' <summary>
    ''' Double-clicking an icon column does the same as the collapse/expand click. Any other column
    ''' selects the row and confirms at once through BtnEnter_Click.
    ''' </summary>
    Private Sub TblKmkList_CellDoubleClick(sender As Object, e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblKmkList.CellDoubleClick
        ' ロガー出力用 メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim currentKmkAndHj As New List(Of T002_knjkmk)()

        Try
            ' メソッドスタート
            _logger.WriteInfoLog(methodName, "METHOD_START")

            If e.RowIndex < 0 Then
                Exit Sub
            End If

            If e.CellIndex = 0 OrElse e.CellIndex = 1 Then
                ' 「全体アイコン」の場合、「科目区分行」展開毎の処理とする
                TblKmkList_CellContentClick(TblKmkList, e)
            Else
                If Not (TblKmkList.Rows(e.RowIndex).Selected) Then
                    TblKmkList.Rows(e.RowIndex).Selected = True
                End If
                ' BtnEnter_Click ignores its sender and event arguments, so Nothing is passed.
                BtnEnter_Click(Nothing, Nothing)

            End If

        Catch ex As Exception

            ' エラーログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            ' エラーメッセージ表示処理を行うメッセージを出力
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' メソッドエンド
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

    End Sub


    ''' <summary>
    ''' Changing the display mode rebuilds the grid, unless the checkbox is visible and checked, in
    ''' which case ChckFirt_CheckedChanged runs instead. The DataSource check skips events raised
    ''' before the combo is bound.
    ''' </summary>
    Private Sub CmbHyjMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbHyjMode.SelectedIndexChanged
        ' ロガー出力用 メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' メソッドスタート
            _logger.WriteInfoLog(methodName, "METHOD_START")

            If CmbHyjMode.DataSource Is Nothing Then
                Exit Sub
            End If

            If CmbHyjMode.SelectedIndex = 0 Then
                _modeFlag = 1
            Else
                _modeFlag = 2
            End If
            If ChckFirt.Visible AndAlso ChckFirt.Checked Then
                ChckFirt_CheckedChanged(Nothing, Nothing)
            Else
                SearchTblKmkList(_knjKmkTbl)
            End If
            ' After a mode change the caption is reset to "全科目".
            BtnF9.Caption = "全科目"

        Catch ex As Exception

            ' エラーログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            ' エラーメッセージ表示処理を行うメッセージを出力
            BRAExceptionHandler.Execute(Me, ex)
        Finally

            ' メソッドエンド
            _logger.WriteInfoLog(methodName, "METHOD_END")

        End Try

    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only when the user makes a choice, so the programmatic
    ''' changes in CellContentClick do not scroll the grid. The chosen header name is matched
    ''' against the bracketed label of header rows, and the first match is scrolled to the top.
    ''' filteredKmkMains(0) throws when no header record has that name, and the catch then reports
    ''' the error.
    ''' </summary>
    Private Sub CmbKmkKb_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbKmkKb.SelectionChangeCommitted

        Dim kmkKbnName As String
        ' ロガー出力用 メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            Dim filteredKmkMains As String()
            ' メソッドスタート
            _logger.WriteInfoLog(methodName, "METHOD_START")

            'コンボボックスのデータソースが空の場合及び選択対象が存在しない場合は処理を行わない
            If CmbKmkKb.SelectedItem Is Nothing Then
                Exit Sub
            End If

            '選択された科目区分名を取得する
            kmkKbnName = CmbKmkKb.Text
            filteredKmkMains = _knjKmkTbl.Where(
                Function(k As T002_knjkmk) k.Kmk_mei = kmkKbnName AndAlso k.Kmk_sub_cd = "   "
                ).Select(
                Function(k As T002_knjkmk) k.Kmk_main_cd
                ).ToArray

            Dim currentKmks As List(Of T002_knjkmk) = _knjKmkTbl.Where(
                Function(k As T002_knjkmk) k.Kmk_main_cd = filteredKmkMains(0) AndAlso k.Hj_kmk_umu_kbn = 1
                ).Select(
                Function(k As T002_knjkmk) k
                ).ToList

            ' 先頭の科目区分行に移動する
            For i As Integer = 0 To TblKmkList.RowCount - 1

                '全体アイコンが表示されていない行は対象外
                If TblKmkList.Rows(i).Cells("ImcAllitemsIcon").Value Is Nothing Then
                    ' Only header rows carry the column 0 icon, so all other rows are skipped.
                    Continue For
                End If

                '科目区分名文字列を作成する
                Dim kmkCdAndNm As String = "【" + kmkKbnName + "】"

                If String.Equals(CType(TblKmkList.Rows(i).Cells("LbcKnjkmkCd").Value, String), kmkCdAndNm) Then
                    ' Scrolling puts the matching header row at the top of the view; the selection
                    ' does not change.
                    TblKmkList.FirstDisplayedCellPosition = New CellPosition(i, 0)
                    Exit For
                End If
            Next
        Catch ex As Exception

            ' エラーログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            ' エラーメッセージ表示処理を行うメッセージを出力
            BRAExceptionHandler.Execute(Me, ex)
        Finally

            ' メソッドエンド
            _logger.WriteInfoLog(methodName, "METHOD_END")

        End Try

    End Sub

    ''' <summary>
    ''' Toggles select-all. When the selected count equals _rowCount, every row, hidden or not, is
    ''' deselected and styled white; otherwise only visible rows are selected and styled. The
    ''' caption then flips according to its own current text, not according to which branch ran.
    ''' </summary>
    Private Sub BtnF9_Click(sender As Object, e As EventArgs) Handles BtnF9.Click
        ' ロガー出力用 メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' メソッドスタート
            _logger.WriteInfoLog(methodName, "METHOD_START")

            If TblKmkList.SelectedRows.Count = _rowCount Then
                ' 全解除
                For i As Integer = 0 To TblKmkList.Rows.Count - 1
                    TblKmkList.Rows(i).Selected = False
                    TblKmkList.Rows(i).DefaultCellStyle = New NamedCellStyle("RowsDefaultCellStyle2_White")
                Next
            Else
                For i As Integer = 0 To TblKmkList.Rows.Count - 1
                    If TblKmkList.Rows(i).Visible Then
                        TblKmkList.Rows(i).Selected = True
                        TblKmkList.Rows(i).DefaultCellStyle = New NamedCellStyle("RowsDefaultCellSelectedStyle1")
                    End If
                Next

            End If

            If "全科目".Equals(BtnF9.Caption) Then
                BtnF9.Caption = "全解除"
            Else
                BtnF9.Caption = "全科目"
            End If

        Catch ex As Exception

            ' エラーログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            ' エラーメッセージ表示処理を行うメッセージを出力
            BRAExceptionHandler.Execute(Me, ex)
        Finally

            ' メソッドエンド
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' Collects the records behind the selected rows, turning selected collapsed blocks into their
    ''' hidden rows. It sorts them by Kmk_cd and then Hj_kmk_cd, stores them in the session, removes
    ''' the input keys and closes the form.
    ''' </summary>
    Private Sub BtnEnter_Click(sender As Object, e As EventArgs) Handles BtnEnter.Click
        ' ロガー出力用 メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim currentKmk As New T002_knjkmk
        Dim currentKmkList As New List(Of T002_knjkmk)
        Try

            ' メソッドスタート
            _logger.WriteInfoLog(methodName, "METHOD_START")
            '実行中カーソルの設定
            Me.Cursor = Cursors.WaitCursor

            For i As Integer = 0 To TblKmkList.SelectedRows.Count - 1
                Dim carInfo As FG02MultiRowTagInfo = CType(TblKmkList.SelectedRows(i).Tag, FG02MultiRowTagInfo)

                ' Path 3 list: header rows are skipped, and outside caller "IM01" any record with
                ' Hj_kmk_umu_kbn = 1 is skipped as well.
                If Not CmbHyjMode.Visible Then
                    ' 詳細科目を含む
                    If String.Equals(carInfo.CurrentKmk.Kmk_sub_cd, "   ") Then
                        Continue For
                    End If
                    currentKmk = carInfo.CurrentKmk

                    ' 帳票起動IDがIM01以外の場合
                    If Not _gamenID = "IM01" Then
                        '選択項目が科目の場合
                        If currentKmk.Hj_kmk_umu_kbn = 1 Then
                            Continue For
                        End If
                    End If
                    currentKmkList.Add(currentKmk)

                Else

                    If CmbHyjMode.SelectedIndex = 0 Then

                        ' At index 0, a selected header adds the non-header records of the hidden
                        ' rows right after it, stopping at the first visible row. For an expanded
                        ' header that row is visible at once, so its rows count only if they are
                        ' selected themselves. For example, a collapsed header at row 2 with
                        ' hidden rows 3 to 5 and a visible row 6 adds rows 3 to 5.
                        If String.Equals(carInfo.CurrentKmk.Kmk_sub_cd, "   ") Then
                            For j As Integer = TblKmkList.SelectedRows(i).Index + 1 To TblKmkList.RowCount - 1
                                If TblKmkList.Rows(j).Visible Then
                                    Exit For
                                End If
                                If (Not String.Equals(CType(TblKmkList.Rows(j).Tag, FG02MultiRowTagInfo).CurrentKmk.Kmk_sub_cd,
                                "   ")) Then
                                    carInfo = CType(TblKmkList.Rows(j).Tag, FG02MultiRowTagInfo)
                                    currentKmkList.Add(carInfo.CurrentKmk)
                                End If
                            Next
                        Else
                            currentKmk = carInfo.CurrentKmk
                            currentKmkList.Add(currentKmk)
                        End If
                    ElseIf CmbHyjMode.SelectedIndex = 1 Then

                        ' At index 1, a selected row with a blank Hj code (a header or Kmk row)
                        ' adds the hidden item rows after it, up to the next visible row, while a
                        ' selected item row adds itself.
                        If String.Equals(carInfo.CurrentKmk.Hj_kmk_cd, "   ") Then

                            For j As Integer = TblKmkList.SelectedRows(i).Index + 1 To TblKmkList.RowCount - 1
                                If TblKmkList.Rows(j).Visible Then
                                    Exit For
                                End If
                                If Not String.Equals(CType(TblKmkList.Rows(j).Tag, FG02MultiRowTagInfo).CurrentKmk.Hj_kmk_cd,
                                "   ") Then
                                    carInfo = CType(TblKmkList.Rows(j).Tag, FG02MultiRowTagInfo)
                                    currentKmkList.Add(carInfo.CurrentKmk)
                                End If
                            Next

                        Else
                            currentKmk = carInfo.CurrentKmk
                            currentKmkList.Add(currentKmk)
                        End If
                    End If
                End If
            Next


            ' When nothing was collected, message FGM002E is shown for mode index 1 and FGM000E
            ' otherwise. The cursor is reset by hand before each exit, because Finally only logs.
            If currentKmkList.Count <= 0 Then

                If CmbHyjMode.Visible AndAlso CmbHyjMode.SelectedIndex = 1 Then

                    BRAMsgBox.Show(Me, "FGM002E")

                    Me.Cursor = Cursors.Default
                    Exit Sub

                End If
                BRAMsgBox.Show(Me, "FGM000E")

                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            '科目コードの昇順、品目コードの昇順でソート
            currentKmkList = currentKmkList.OrderBy(Function(k) k.Kmk_cd).ThenBy(Function(k) k.Hj_kmk_cd).ToList()

            '取得した科目リストをセッションに設定
            BRASession.RemoveAttribute("NCJ.IF_FG02SenimotoGamen")
            BRASession.RemoveAttribute("NCJ.IF_ButtonKbnFlag")
            BRASession.RemoveAttribute("NCJ.IF_HyojMdStartValue")
            BRASession.RemoveAttribute("NCJ.IF_ToFg02KmkList")
            ' The keys for the list, caller id, button flag and start mode are removed before the
            ' result is stored; NCJ.IF_CdTbl and NCJ.IF_KhnjhTbl are left in place.
            BRASession.SetAttribute("NCJ.IF_FG02SelectedKmkList", currentKmkList)
            Me.Cursor = Cursors.Default
            If _buttonFlag = 2 Then
                Me.Close()
                Exit Sub
            End If

            Me.Close()

        Catch ex As Exception
            ' エラーログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            ' エラーメッセージ表示処理を行うメッセージを出力
            BRAExceptionHandler.Execute(Me, ex)
        Finally

            ' メソッドエンド
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

    End Sub

    ''' <summary>
    ''' Cancels the dialog. It removes the input keys, also removes two more keys when the button
    ''' flag is 2, and stores Nothing as the result.
    ''' </summary>
    Private Sub BtnEsc_Click(sender As Object, e As EventArgs) Handles BtnEsc.Click
        ' ロガー出力用 メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' メソッドスタート
            _logger.WriteInfoLog(methodName, "METHOD_START")
            BRASession.RemoveAttribute("NCJ.IF_FG02SenimotoGamen")
            BRASession.RemoveAttribute("NCJ.IF_HyojMdStartValue")
            BRASession.RemoveAttribute("NCJ.IF_ToFg02KmkList")

            ' The flag is read here before it is removed below, and the IsNot Nothing test keeps
            ' the Integer cast from running on an empty key.
            If BRASession.GetAttribute("NCJ.IF_ButtonKbnFlag") IsNot Nothing AndAlso
                DirectCast(BRASession.GetAttribute("NCJ.IF_ButtonKbnFlag"), Integer) = 2 Then
                BRASession.RemoveAttribute("NCJ.IF_FIRT_MINUS_FLG")
                BRASession.RemoveAttribute("NCJ.IF_FIRST_MINUS_LINE")
            End If
            BRASession.RemoveAttribute("NCJ.IF_ButtonKbnFlag")

            BRASession.SetAttribute("NCJ.IF_FG02SelectedKmkList", Nothing)
            Me.Close()


        Catch ex As Exception

            ' エラーログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            ' エラーメッセージ表示処理を行うメッセージを出力
            BRAExceptionHandler.Execute(Me, ex)
        Finally


            ' メソッドエンド
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

    End Sub

    ''' <summary>
    ''' Replays a balance across dates and returns True as soon as it falls below zero. The starting
    ''' balance is krktMoney − ksktMoney when Fsk_kbn is 1, and the reverse otherwise. For each
    ''' date, that day's Krkt and Kskt sums are then added the same way round. For example, with
    ''' Fsk_kbn 1, 100 − 30 = 70; a date with Krkt 20 and Kskt 100 gives 70 + 20 − 100 = −10, so the
    ''' result is True.
    ''' </summary>
    Private Function GetKngk(krktMoney As Decimal, ksktMoney As Decimal, krktSwkList As List(Of T001_swk), ksktSwkList As List(Of T001_swk), kmkList As T002_knjkmk, swkDate As List(Of Date)) As Boolean
        ' ロガー出力用 メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' メソッドスタート
            _logger.WriteInfoLog(methodName, "METHOD_START")

            Dim changeMoney As Decimal = krktMoney - ksktMoney
            Dim krktKngk As Decimal
            Dim ksktKngk As Decimal
            '貸借区分が借方の場合
            If kmkList.Fsk_kbn = 1 Then
                changeMoney = krktMoney - ksktMoney
            Else
                changeMoney = ksktMoney - krktMoney
            End If
            For rowIndex As Integer = 0 To swkDate.Count - 1
                Dim dt As Date = swkDate(rowIndex)
                ' Dates are matched by exact equality, time part included, and a date with no
                ' entries adds 0.
                krktKngk = krktSwkList.Where(Function(s) s.Denp_date = dt).Select(Function(s) s.Krkt_kmk_kngk).Sum()
                ksktKngk = ksktSwkList.Where(Function(s) s.Denp_date = dt).Select(Function(s) s.Kskt_kmk_kngk).Sum()

                If kmkList.Fsk_kbn = 1 Then
                    changeMoney += krktKngk - ksktKngk
                    If changeMoney < 0 Then
                        changeMoney = 0
                        Return True
                    End If
                ElseIf kmkList.Fsk_kbn = 2 Then
                    changeMoney += ksktKngk - krktKngk
                    If changeMoney < 0 Then
                        changeMoney = 0
                        Return True
                    End If
                End If

            Next


            Return False

        Catch ex As Exception
            Throw

        Finally

            ' メソッドエンド
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

    End Function


    ''' <summary>
    ''' Applies block selection after a click. An OPEN header toggles all following rows with its
    ''' Kmk_main_cd, an OPEN Kmk row toggles the following rows with its Kmk_cd, and any other row
    ''' only gets the style that matches its Selected state. A block becomes selected if any of its
    ''' rows is unselected, and is cleared otherwise; for example, with rows 4 to 6 under a header
    ''' and row 5 unselected, one click selects rows 4 to 6 and a second click clears them.
    ''' </summary>
    Private Sub SetRowSelected(rowIndex As Integer)

        ' ロガー出力用 メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim currentKmk As New T002_knjkmk

        Try

            ' メソッドスタート
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' Single-select ListBox view needs no block logic.
            If Not TblKmkList.MultiSelect Then
                Exit Sub
            End If

            Dim row As Row = TblKmkList.Rows(rowIndex)

            Dim rowInfo As FG02MultiRowTagInfo = CType(TblKmkList.Rows(rowIndex).Tag, FG02MultiRowTagInfo)
            currentKmk = rowInfo.CurrentKmk
            Dim currentKmkAndHj As T002_knjkmk
            If rowInfo.KmkKbnRootIconState = RowIconState.OPEN Then
                ' 科目区分行をクリックした場合
                Dim isSameKmnkbnFirstName = False

                ' This check scans to the end of the grid but looks only at rows with the same
                ' main code, while the apply loops below stop at the first row with a different
                ' code.
                For i As Integer = rowIndex + 1 To TblKmkList.RowCount - 1
                    currentKmkAndHj = CType(TblKmkList.Rows(i).Tag, FG02MultiRowTagInfo).CurrentKmk

                    ' 科目区分の系統
                    If currentKmkAndHj.Kmk_main_cd.Equals(currentKmk.Kmk_main_cd) = True Then

                        ' 未選択の行がある場合
                        If TblKmkList.Rows(i).Selected = False Then
                            isSameKmnkbnFirstName = True
                            Exit For
                        End If

                    End If
                Next
                If isSameKmnkbnFirstName = True Then
                    For i As Integer = rowIndex + 1 To TblKmkList.RowCount - 1
                        currentKmkAndHj = CType(TblKmkList.Rows(i).Tag, FG02MultiRowTagInfo).CurrentKmk
                        '科目区分が異なった場合
                        If Not currentKmkAndHj.Kmk_main_cd.Equals(currentKmk.Kmk_main_cd) Then
                            Exit For
                        End If
                        TblKmkList.Rows(i).Selected = True
                        TblKmkList.Rows(i).DefaultCellStyle = New NamedCellStyle("RowsDefaultCellSelectedStyle1")
                    Next

                Else
                    For i As Integer = rowIndex + 1 To TblKmkList.RowCount - 1
                        currentKmkAndHj = CType(TblKmkList.Rows(i).Tag, FG02MultiRowTagInfo).CurrentKmk
                        '科目区分が異なった場合
                        If Not currentKmkAndHj.Kmk_main_cd.Equals(currentKmk.Kmk_main_cd) Then
                            Exit For
                        End If
                        TblKmkList.Rows(i).Selected = False
                        TblKmkList.Rows(i).DefaultCellStyle = New NamedCellStyle("RowsDefaultCellStyle2_White")
                    Next
                End If
                ' The header row itself ends up unselected in both cases.
                TblKmkList.Rows(rowIndex).Selected = False
            ElseIf rowInfo.KmkRootIconState = RowIconState.OPEN Then

                ' ②－1．科目の選択/解除
                ' 科目行をクリックした場合
                Dim isSameMainKmkFirstName As Boolean = False

                isSameMainKmkFirstName = False
                ' Only rows with the same Kmk_cd are considered, and the clicked Kmk row keeps
                ' whatever selection the grid gave it.
                For i As Integer = rowIndex + 1 To TblKmkList.RowCount - 1
                    currentKmkAndHj = CType(TblKmkList.Rows(i).Tag, FG02MultiRowTagInfo).CurrentKmk
                    If currentKmkAndHj.Kmk_cd.Equals(currentKmk.Kmk_cd) = True Then
                        ' 未選択の行がある場合
                        If TblKmkList.Rows(i).Selected = False Then
                            isSameMainKmkFirstName = True
                            Exit For
                        End If
                    End If
                Next

                '  上記の科目を持つ品目行のすべてのON  上記の科目を持つ品目行のすべてのOFF
                If isSameMainKmkFirstName = True Then
                    For i As Integer = rowIndex + 1 To TblKmkList.RowCount - 1
                        currentKmkAndHj = CType(TblKmkList.Rows(i).Tag, FG02MultiRowTagInfo).CurrentKmk
                        ' 科目が異なった場合
                        If Not currentKmkAndHj.Kmk_cd.Equals(currentKmk.Kmk_cd) Then
                            Exit For
                        End If

                        TblKmkList.Rows(i).Selected = True
                        TblKmkList.Rows(i).DefaultCellStyle = New NamedCellStyle("RowsDefaultCellSelectedStyle1")
                    Next

                Else
                    For i As Integer = rowIndex + 1 To TblKmkList.RowCount - 1
                        currentKmkAndHj = CType(TblKmkList.Rows(i).Tag, FG02MultiRowTagInfo).CurrentKmk
                        ' 科目が異なった場合
                        If Not currentKmkAndHj.Kmk_cd.Equals(currentKmk.Kmk_cd) Then
                            Exit For
                        End If
                        TblKmkList.Rows(i).Selected = False
                        TblKmkList.Rows(i).DefaultCellStyle = New NamedCellStyle("RowsDefaultCellStyle2_White")
                    Next

                End If

            Else
                ' ②－2．品目の選択/解除
                If row.Selected Then
                    ' Item rows, and headers whose state is no longer OPEN, only get their style
                    ' brought in line with their Selected state.
                    row.DefaultCellStyle = New NamedCellStyle("RowsDefaultCellSelectedStyle1")

                Else
                    row.DefaultCellStyle = New NamedCellStyle("RowsDefaultCellStyle2_White")

                End If


            End If

        Catch ex As Exception
            Throw

        Finally

            ' メソッドエンド
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try


    End Sub
    ''' <summary>
    ''' Selects and focuses the first row whose two icon states are both INVISIBLE, meaning the
    ''' first row that is neither a header nor an expandable Kmk row. If there is no such row,
    ''' nothing is selected.
    ''' </summary>
    Private Sub SelectFirstKmk()
        ' ロガー出力用 メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' メソッドスタート
            _logger.WriteInfoLog(methodName, "METHOD_START")


            Dim rowInfo As FG02MultiRowTagInfo

            For i As Integer = 0 To TblKmkList.RowCount - 1
                rowInfo = CType(TblKmkList.Rows(i).Tag, FG02MultiRowTagInfo)
                ' 先頭の科目行を選択
                If rowInfo.KmkKbnRootIconState = RowIconState.INVISIBLE AndAlso
                   rowInfo.KmkRootIconState = RowIconState.INVISIBLE Then
                    TblKmkList.Rows(i).Selected = True
                    TblKmkList.Focus()
                    Exit For
                End If
            Next

        Catch ex As Exception
            Throw
        Finally
            ' メソッドエンド
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub
    ''' <summary>
    ''' Routes keys. Plain Enter confirms through BtnEnter_Click. Ctrl+Enter, F1 to F12 and Escape
    ''' are turned into a key name, and the first button that BRACommonPlayer.FindBRAButtonControl
    ''' finds for that name is clicked if it is enabled. Since KeyData includes modifier bits,
    ''' Shift+F5 or Alt+F4 falls outside the F1 to F12 range and is not mapped; for the same reason
    ''' Ctrl+Enter is not equal to plain Enter and reaches the else branch.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        ' ロガー出力用 メソッド名取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' メソッドスタート
            _logger.WriteInfoLog(methodName, "METHOD_START")

            If (e.Handled) Then
                Return
            End If

            If (e.KeyData = Keys.Enter) Then
                ' ENTERボタンクリック処理
                BtnEnter_Click(Nothing, Nothing)
            Else

                ' ファンクション関連
                Dim keyEventStr As String = Nothing

                If e.Control AndAlso Not e.Alt AndAlso Not e.Shift AndAlso e.KeyCode = Keys.Enter Then
                    keyEventStr = BRAReSizeButton.ShortcutKeyEnum.CTRLENTER.ToString() ' ←内部的にこの文字列を扱う
                ElseIf (e.KeyData >= Keys.F1 AndAlso e.KeyData <= Keys.F12) OrElse e.KeyData = Keys.Escape Then
                    ' FキーとEscだけ処理する
                    keyEventStr = e.KeyData.ToString() ' ←内部的にこの文字列を扱う
                Else
                    keyEventStr = Nothing
                End If

                If Not (keyEventStr Is Nothing) Then
                    Dim bralist As List(Of BRAReSizeButton) = BRACommonPlayer.FindBRAButtonControl(Me, keyEventStr)
                    If Not (bralist Is Nothing) AndAlso (bralist.Count > 0) Then
                        Dim bra As BRAReSizeButton = bralist(0)
                        If (bra.Enabled) Then
                            bra.PerformClick(Nothing, e)
                        End If
                    End If
                End If
            End If


            ' Only F1 to F12 without modifiers are marked as handled.
            If CType(e.KeyData, Integer) >= Keys.F1 AndAlso CType(e.KeyData, Integer) <= Keys.F12 Then
                e.Handled = True
            End If

        Catch ex As Exception
            ' エラーログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")

            ' エラーメッセージ表示処理を行うメッセージを出力
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            ' メソッドエンド
            _logger.WriteInfoLog(methodName, "METHOD_END")

        End Try

    End Sub

    Private Sub TblKmkList_CellEnter(sender As Object, e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblKmkList.CellEnter
        ' Entering a cell gives the current row the highlighted named style, the same style
        ' SetRowSelected uses for selected rows.
        TblKmkList.CurrentRow.DefaultCellStyle = New NamedCellStyle("RowsDefaultCellSelectedStyle1")

    End Sub

    Private Sub TblKmkList_CellLeave(sender As Object, e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblKmkList.CellLeave
        ' Leaving a cell gives the current row the white style back, whatever its selection state.
        TblKmkList.CurrentRow.DefaultCellStyle = New NamedCellStyle("RowsDefaultCellStyle2_White")
    End Sub

    ''' <summary>
    ''' Only digits and backspace are accepted; the TextChanged handlers compare the codes as
    ''' three-character text.
    ''' </summary>
    Private Sub TxtKmkCd_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtHjKmkCd.KeyPress, TxtKmkCd.KeyPress
        '数字とバックスペース以外の時はイベントをキャンセルする
        If ((e.KeyChar < "0"c Or e.KeyChar > "9"c) And CStr(e.KeyChar) <> vbBack) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Jumps to the first row with the typed Kmk_cd once exactly three characters are present;
    ''' typing "1", "10" and "105" searches only at "105". When that record has Hj_kmk_umu_kbn = 1,
    ''' the next row is selected as well and focus moves to the item code box.
    ''' </summary>
    Private Sub TxtKmkCd_TextChanged(sender As Object, e As EventArgs) Handles TxtKmkCd.TextChanged

        Dim txtString = TxtKmkCd.Text
        '科目コードが3桁ではない場合終了
        If txtString.Length <> 3 Then
            Exit Sub
        End If

        For i As Integer = 0 To TblKmkList.RowCount - 1
            Dim rowInfo As FG02MultiRowTagInfo = CType(TblKmkList.Rows(i).Tag, FG02MultiRowTagInfo)

            If txtString.Equals(rowInfo.CurrentKmk.Kmk_cd) Then
                ' 科目コードと一致する最初の行を表示
                TblKmkList.FirstDisplayedCellPosition = New CellPosition(i, 0)

                TblKmkList.Rows(i).Selected = True

                If rowInfo.CurrentKmk.Hj_kmk_umu_kbn = 1 Then
                    ' The next row is selected only if it exists, so a match on the last row does
                    ' not index past the end.
                    If i + 1 < TblKmkList.RowCount Then
                        TblKmkList.Rows(i + 1).Selected = True
                    End If

                    TxtHjKmkCd.Focus()
                End If
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Needs both boxes. The first row whose Kmk_cd and Hj_kmk_cd both equal the typed texts is
    ''' scrolled to the top and selected, once the item code has three characters.
    ''' </summary>
    Private Sub TxtHjKmkCd_TextChanged(sender As Object, e As EventArgs) Handles TxtHjKmkCd.TextChanged
        Dim txtString1 = TxtKmkCd.Text
        Dim txtString2 = TxtHjKmkCd.Text

        '品目コードが3桁ではない場合終了
        If txtString2.Length <> 3 Then
            Exit Sub
        End If
        For i As Integer = 0 To TblKmkList.RowCount - 1
            Dim rowInfo As FG02MultiRowTagInfo = CType(TblKmkList.Rows(i).Tag, FG02MultiRowTagInfo)
            If txtString1.Equals(rowInfo.CurrentKmk.Kmk_cd) AndAlso txtString2.Equals(rowInfo.CurrentKmk.Hj_kmk_cd) Then
                ' 科目コードと品目コードと一致する最初の行を表示
                TblKmkList.FirstDisplayedCellPosition = New CellPosition(i, 0)

                TblKmkList.Rows(i).Selected = True
                Exit For

            End If

        Next
    End Sub
    ''' <summary>
    ''' Copies the current row's codes into the two text boxes. The TextChanged handlers are
    ''' detached while writing; otherwise writing a three-character code would start a search and
    ''' select rows in the middle of a selection change. Trim turns the three-space blank code into
    ''' empty text, so a row without an item leaves the item box empty.
    ''' </summary>
    Private Sub TblKmkList_SelectionChanged(sender As Object, e As EventArgs) Handles TblKmkList.SelectionChanged

        If TblKmkList.CurrentRow Is Nothing Then
            Exit Sub
        End If

        If TblKmkList.CurrentRow.Tag Is Nothing Then
            Exit Sub
        End If
        Dim rowInfo As FG02MultiRowTagInfo = CType(TblKmkList.CurrentRow.Tag, FG02MultiRowTagInfo)
        RemoveHandler TxtKmkCd.TextChanged, AddressOf TxtKmkCd_TextChanged
        RemoveHandler TxtHjKmkCd.TextChanged, AddressOf TxtHjKmkCd_TextChanged

        TxtKmkCd.Text = rowInfo.CurrentKmk.Kmk_cd.Trim
        TxtHjKmkCd.Text = rowInfo.CurrentKmk.Hj_kmk_cd.Trim
        AddHandler TxtKmkCd.TextChanged, AddressOf TxtKmkCd_TextChanged
        AddHandler TxtHjKmkCd.TextChanged, AddressOf TxtHjKmkCd_TextChanged

    End Sub

End Class
End Namespace
