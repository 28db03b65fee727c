' Shows one account's ledger as a book screen built on BG01Form: the cash book, the deposit books,
' or the receivable and payable ledgers. BG01Form_Load reads its settings from BRASession and
' works out the title account (_titleKmk) and its list (_titleKmkList). On the first open it
' derives them from the button key. On a later reload it finds them again in the freshly read
' account table. It then writes them back to the session, filters the journal entries by them, and
' hands off to one of FormLoad1 to FormLoad4. The sub-account combobox and the account-list button
' do not change the screen directly: each writes new title values into the session and calls
' BG01Form_Load again, so the session is the state they all share. _isLoad and
' _Pre_CmbHojoKamokuMode_Value keep the combobox events from starting a second reload while one is
' under way.
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports GrapeCity.Win.MultiRow
Imports System.Reflection
Imports System.Drawing
Imports System.IO

Namespace Player

    Public Class BC01Form
        Inherits Cylelix.BRA.Nichijou.Player.BG01Form

        ''' <summary>
        ''' Button key read again from session key NCJ.IF_BC01ButtonKbnFlag on every load and may be
        ''' Nothing. FormInit and BG01Form_ClickBtnF1 choose the book title, the column captions and
        ''' the print labels from it. Any value other than the four Btn22_n keys falls through to
        ''' the payables-ledger case.
        ''' </summary>
        Protected _bottonInfo As String
        ''' <summary>
        ''' 補助科目フラグ
        ''' </summary>
        ''' <remarks>トランザクション毎に切り替える補助科目の表示状態
        ''' 0: なし
        ''' 1: あり
        ''' </remarks>

        Private _Pre_CmbHojoKamokuMode_Value As Integer = 0

#Region " LOAD処理 "

        ' データを取得、セット
        Protected Overrides Sub BG01Form_Load(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Used as the tag for the start, end and error log entries of this load.
            Dim methodName As String = MethodInfo.GetCurrentMethod.Name
            Dim errTempInfo(14) As String
            Dim kakuteiFlgs(3) As Boolean
            Dim t001sbrkmzmSwk As List(Of T001_swk)
            Dim nichijouCommonLayer As Cylelix.BRA.Nichijou.Flayer.NichijouCommonFLayer
            Dim fb01List As FB01List
            Dim fontSize As Double
            Dim userXml As UserXmlList
            Dim newTitleKmkList As List(Of T002_knjkmk)
            Dim titleKmkList As List(Of T002_knjkmk)
            Dim tempTitleKmkList As List(Of T002_knjkmk)
            Dim syoriMethodTitleKmk As T002_knjkmk
            Dim cf As GrapeCity.Win.MultiRow.CellStyle
            Dim dataRow As Row


                ' Every exit path runs the Finally block, including the Exit Try taken when the
                ' account is missing. That block closes the loading screen, re-enables the form
                ' and clears _isLoad, so a failed load never leaves the form locked.
                Try
                    _logger.WriteInfoLog(methodName, "METHOD_START")

                    Me.Dock = DockStyle.Fill

                    ' While this is True, the combobox handler and the account-list handler return
                    ' at once. Without it, setting CmbHojoKamokuMode.SelectedIndex inside
                    ' FormLoadCommon would start a reload from inside this load.
                    _isLoad = True

                    ' マウスカーソル処理
                    _canPaste = False

                    '初期表示コントロール制御
                    Me.ParentForm.Cursor = Cursors.WaitCursor
                    ' Paired with closeLoadingScreen in Finally; the wait cursor set just above is
                    ' also restored there.
                    showLoadingScreen("")

                    ' フォームを最大化する。
                    Me.WindowState = FormWindowState.Maximized

                    ' フォームをロックする。
                    Me.Enabled = False

                    '初期表示処理
                    If BRASession.GetAttribute("NCJ.IF_GamenHyojiMode") IsNot Nothing Then
                        ' Each session value replaces the field only when present, so on a reload
                        ' a missing key leaves the value from the previous load in place.
                        _gmhjMode = BRASession.GetAttribute("NCJ.IF_GamenHyojiMode")
                    End If

                    If BRASession.GetAttribute("NCJ.IF_GamenHyojiJun") IsNot Nothing Then
                        _gmhjJun = BRASession.GetAttribute("NCJ.IF_GamenHyojiJun")
                    End If

                    If BRASession.GetAttribute("NCJ.IF_ShokiHyoji") IsNot Nothing Then
                        _shokiHyoji = BRASession.GetAttribute("NCJ.IF_ShokiHyoji")
                    End If

                    If BRASession.GetAttribute("NCJ.IF_SetKknStrDate") IsNot Nothing Then
                        _stkkFrom = BRASession.GetAttribute("NCJ.IF_SetKknStrDate")
                    End If

                    If BRASession.GetAttribute("NCJ.IF_SetKknEndDate") IsNot Nothing Then
                        _stkkTo = BRASession.GetAttribute("NCJ.IF_SetKknEndDate")
                    End If

                    If BRASession.GetAttribute("NCJ.IF_SelKsnSriswk") IsNot Nothing Then
                        _ksnFlg = BRASession.GetAttribute("NCJ.IF_SelKsnSriswk")
                    Else
                        ' When the session has no NCJ.IF_SelKsnSriswk entry, the flag defaults to
                        ' 1. It later goes to GetSwkLockKnjkmkKikan and into fb01List.KsSwkSelect.
                        _ksnFlg = 1
                    End If

                    If BRASession.GetAttribute("NCJ.IF_GekkeihyojiFlg") IsNot Nothing Then
                        _gekkeihyojiflg = BRASession.GetAttribute("NCJ.IF_GekkeihyojiFlg")
                    End If

                    If BRASession.GetAttribute("NCJ.IF_HojoKmkMode") IsNot Nothing Then
                        _hojokmkMode = BRASession.GetAttribute("NCJ.IF_HojoKmkMode")
                    End If

                    If BRASession.GetAttribute("NCJ.IF_TitleKmk") IsNot Nothing Then
                        _titleKmk = BRASession.GetAttribute("NCJ.IF_TitleKmk")
                    End If

                    If BRASession.GetAttribute("NCJ.IF_TitleKmkList") IsNot Nothing Then
                        _titleKmkList = BRASession.GetAttribute("NCJ.IF_TitleKmkList")
                    End If

                    If BRASession.GetAttribute("NCJ.IF_SkjmtHenshumotoFlg") IsNot Nothing Then
                        _skjmtHsMoto = BRASession.GetAttribute("NCJ.IF_SkjmtHenshumotoFlg")
                    Else
                        ' Defaults to 1. Only the value 0 makes the journal list come from
                        ' NCJ.IF_SbrkmzmSwkTbl instead of NCJ.IF_SwkTbl.
                        _skjmtHsMoto = 1
                    End If
                    ' Assigned unconditionally, unlike the settings above, so a missing key leaves
                    ' _bottonInfo as Nothing.
                    _bottonInfo = BRASession.GetAttribute("NCJ.IF_BC01ButtonKbnFlag")

                    '区分情報を取得
                    _t006CodeRecordList = BRASession.GetAttribute("NCJ.IF_CdTbl")
                    ' Read on every load but used only when _skjmtHsMoto is 0.
                    t001sbrkmzmSwk = BRASession.GetAttribute("NCJ.IF_SbrkmzmSwkTbl")


                    'レイヤー系の初期化
                    nichijouCommonLayer = New Flayer.NichijouCommonFLayer()
                    'MSC2018R01S009-71 add begine
                    _nchjCmmn.GetSwkLockKnjkmkKikan(Me, "BC01", _stkkFrom, _stkkTo, _ksnFlg)
                    'MSC2018R01S009-71 add end
                    'MSC2014R01-002-13 add start
                    '消費税１０％対応
                    _khnjhTbl = BRASession.GetAttribute("NCJ.IF_KhnjhTbl")
                    _knjkmkList = BRASession.GetAttribute("NCJ.IF_KnjkmkTbl")
                    _swkList = BRASession.GetAttribute("NCJ.IF_SwkTbl")
                    _lockMode = BRASession.GetAttribute("NCJ.IF_NyryklockMode")
                    ' This swap happens before CreateSwkListByKmk, so the filtered ledger rows
                    ' come from whichever list wins here.
                    If _skjmtHsMoto = 0 Then
                        Me._swkList = t001sbrkmzmSwk
                    End If

                    If _lockMode = 2 Then
                        ' Runs only in lock mode 2; the other lock modes skip this setup.
                        nichijouCommonLayer.InitializeShohizei10pc(_khnjhTbl)
                    End If

                    ' This table and _khnjhTbl decide which tax codes go into
                    ' _available税区分CodeCollection.
                    Dim t014Tbl As List(Of T014_zeikubun_seigyo) = nichijouCommonLayer.GetT014税区分制御List
                    'MSC2014R01-002-13 add end

                    ' 利用可能な税区分を取得（会計事務所回数制御による）
                    _available税区分CodeCollection = New SortedZeikubunCodeCollection(_khnjhTbl, t014Tbl)


                    'MSC2014R01-002-13 add start
                    '消費税１０％対応
                    If _khnjhTbl.Tndshhiz_flg = True _
                        OrElse _khnjhTbl.Jndshhiz_flg = True Then
                        ' The tax-rate button shows when either flag of _khnjhTbl is set and hides
                        ' only when both are False.
                        Me.BtnZeikuritsu.Visible = True
                    Else
                        Me.BtnZeikuritsu.Visible = False
                    End If
                    'MSC2014R01-002-13 add end

                    If BRASession.GetAttribute("NCJ.IF_ShokiHyoji") Is Nothing Then
                        ' The first-open branch runs only when the session has no
                        ' NCJ.IF_ShokiHyoji entry at all. A stored False still counts as present
                        ' and takes the reload branch below.
                        _gamenId = "BC01"

                        'MSC2013R01S003-20 modi start
                        Dim cmn As String = _nchjCmmn.GetKmkCdByButtonInfo(_bottonInfo)
                        'MSC2013R01S003-20 modi end

                        _titleKmkList = _knjkmkList.Where( _
                                        Function(k As T002_knjkmk) k.Kmk_cd = cmn AndAlso k.Hj_kmk_cd = "   " _
                                        ).Select(Function(k As T002_knjkmk) k).ToList()
                        '送られてきた項目コードが存在しない場合
                        If _titleKmkList Is Nothing OrElse _titleKmkList.Count <= 0 Then
                            ' When the button's account code matches no parent row, the message is
                            ' shown and closing is handed to Application.Idle. The form then
                            ' closes only after this load and its Finally block have finished, not
                            ' from inside the load.
                            BRAMsgBox.Show(Me, "AZM030E")
                            AddHandler System.Windows.Forms.Application.Idle, AddressOf Application_Idle
                            Exit Try
                        End If

                        ' Every entry here has the three-space Hj_kmk_cd, so the title starts as
                        ' the parent row of the account.
                        _titleKmk = _titleKmkList(0)

                        '補助科目フラグ
                        If _titleKmk.Hj_kmk_cd = "   " Then
                            If _titleKmk.Hj_kmk_umu_kbn = 1 Then  '補助科目有り
                                ' All sub-account rows of the same Kmk_cd, that is every row whose
                                ' Hj_kmk_cd is not three spaces, sorted by main code, sub code,
                                ' Kmk_cd and Hj_kmk_cd.
                                newTitleKmkList =
                                        _knjkmkList.Where(
                                            Function(k As T002_knjkmk) k.Kmk_cd = _titleKmk.Kmk_cd AndAlso
                                                                       k.Hj_kmk_cd <> "   "
                                        ).Select(
                                            Function(k As T002_knjkmk) k
                                        ).OrderBy(Function(t As T002_knjkmk) t.Kmk_main_cd
                                        ).ThenBy(Function(t As T002_knjkmk) t.Kmk_sub_cd
                                        ).ThenBy(Function(t As T002_knjkmk) t.Kmk_cd
                                        ).ThenBy(Function(t As T002_knjkmk) t.Hj_kmk_cd).ToList()

                                ' Sub-account mode is chosen only if such rows exist. For example,
                                ' an account flagged Hj_kmk_umu_kbn = 1 that has only its parent
                                ' row keeps the parent-row list, with _hojokmkMode 0.
                                If 0 < newTitleKmkList.Count Then
                                    _titleKmkList = newTitleKmkList
                                    _hojokmkMode = 1
                                Else
                                    _hojokmkMode = 0
                                End If
                            Else
                                _hojokmkMode = 0
                            End If
                        Else
                            _hojokmkMode = 0
                        End If

                        ' Read again from the possibly replaced list, so in mode 1 the title
                        ' becomes the first sub-account in the sort order rather than the parent
                        ' row.
                        _titleKmk = _titleKmkList(0)

                        ' Publishing these values makes every later call of this method take the
                        ' reload branch. The combobox and list handlers depend on that, because
                        ' they change only these session keys before calling BG01Form_Load.
                        BRASession.SetAttribute("NCJ.IF_TitleKmk", _titleKmk)
                        BRASession.SetAttribute("NCJ.IF_TitleKmkList", _titleKmkList)

                        _shokiHyoji = True
                        BRASession.SetAttribute("NCJ.IF_ShokiHyoji", _shokiHyoji)

                        ' The first open resets the display options to fixed starting values:
                        ' monthly-total flag 1, order 0 and display mode 0.
                        _gekkeihyojiflg = 1
                        BRASession.SetAttribute("NCJ.IF_GekkeihyojiFlg", _gekkeihyojiflg)

                        _gmhjJun = 0
                        BRASession.SetAttribute("NCJ.IF_GamenHyojiJun", _gmhjJun)

                        _gmhjMode = 0
                        BRASession.SetAttribute("NCJ.IF_GamenHyojiMode", _gmhjMode)

                        BRASession.SetAttribute("NCJ.IF_HojoKmkMode", _hojokmkMode)

                    Else
                        '初期表示以外の場合

                        '未計上仕訳タイトル、グリッドをクリア
                        If TblSkjmtList.RowCount <> 0 Then
                            ' Clears the grid before rebuilding, so a reload never leaves rows
                            ' from the previous account.
                            TblSkjmtList.Rows.Remove(0, TblSkjmtList.RowCount)
                        End If

                        tempTitleKmkList = New List(Of T002_knjkmk)
                        ' Finds the title again by all four codes in the account table just read
                        ' from the session, so _titleKmk becomes that table's object rather than
                        ' the one saved earlier.
                        titleKmkList = _knjkmkList.Where(Function(kmk As T002_knjkmk) kmk.Kmk_main_cd = _titleKmk.Kmk_main_cd AndAlso kmk.Kmk_sub_cd = _titleKmk.Kmk_sub_cd AndAlso kmk.Kmk_cd = _titleKmk.Kmk_cd AndAlso kmk.Hj_kmk_cd = _titleKmk.Hj_kmk_cd).ToList

                        ' The account stored as title no longer exists in the table; this takes
                        ' the same message-and-close path as the first open.
                        If titleKmkList.Count = 0 Then
                            BRAMsgBox.Show(Me, "AZM030E")
                            AddHandler System.Windows.Forms.Application.Idle, AddressOf Application_Idle
                            Exit Try
                        End If

                        _titleKmk = titleKmkList(0)
                        BRASession.SetAttribute("NCJ.IF_TitleKmk", _titleKmk)

                        ' Rebuilds the list in its stored order. Only the entry matching the title
                        ' by all four codes is swapped for the freshly found object; the other
                        ' entries stay as they were stored in the session.
                        For Each syoriMethodTitleKmk In _titleKmkList
                            If _titleKmk.Kmk_main_cd = syoriMethodTitleKmk.Kmk_main_cd AndAlso _titleKmk.Kmk_sub_cd = syoriMethodTitleKmk.Kmk_sub_cd AndAlso _titleKmk.Kmk_cd = syoriMethodTitleKmk.Kmk_cd AndAlso _titleKmk.Hj_kmk_cd = syoriMethodTitleKmk.Hj_kmk_cd Then
                                tempTitleKmkList.Add(_titleKmk)
                            Else
                                tempTitleKmkList.Add(syoriMethodTitleKmk)
                            End If
                        Next

                        _titleKmkList = tempTitleKmkList
                        BRASession.SetAttribute("NCJ.IF_TitleKmkList", _titleKmkList)
                    End If

                    ' 帳簿に開いた科目（タイトル科目リスト）を単票とする（1科目だけなら FormLoad2 が入力行を出す）
                    _knjkmkList.Where(Function(k) _titleKmkList.Exists(Function(t) t.Kmk_cd = k.Kmk_cd AndAlso t.Hj_kmk_cd = k.Hj_kmk_cd)).ToList().ForEach(Sub(k) k.mae_denp_kbn = 1)

                    'フィルタリングした仕訳取得
                    _skjmtList = _nchjCmmn.CreateSwkListByKmk(_swkList, _titleKmk, _gmhjJun, _hojokmkMode)

                    ' The filtered list and a cleared update flag are published for the FormLoad
                    ' methods and for other screens reading the session.
                    BRASession.SetAttribute("NCJ.IF_SkjmtList", _skjmtList)
                    BRASession.SetAttribute("NCJ.IF_KoshinFlg", False)
                    _selectChanged = False
                    ' With a lock mode set and display mode 0, the grid gets a fresh template
                    ' whose rows are selectable but read-only. Rows are cleared first, before the
                    ' template is replaced.
                    If _lockMode <> 0 AndAlso _gmhjMode = 0 Then
                        '全件表示の場合
                        TmpTblSkjmtList = New TmpTblSkjmtList()

                        TblSkjmtList.Rows.Clear()

                        TmpTblSkjmtList.Row.Selectable = True
                        TmpTblSkjmtList.Row.ReadOnly = True
                        TblSkjmtList.Template = TmpTblSkjmtList
                    End If

                    '初期設定処理
                    FormInit()

                    ' FormInit runs just before and has already put the book name into Me.Text. In
                    ' sub-account mode the account name is appended, for example "現金出納帳・" followed
                    ' by Kmk_mei.
                    If _hojokmkMode = 1 Then
                        LblTitle.Text = Me.Text & "・" & _titleKmk.Kmk_mei
                    Else
                        LblTitle.Text = Me.Text
                    End If

                    ' Binds and sets the sub-account combobox while _isLoad is still True, so its
                    ' change events are ignored here.
                    FormLoadCommon()

                    ' The lock notice shows only in lock mode 1; modes 0 and 2 hide it.
                    If _lockMode = 1 Then
                        TxtNyuryokuLock.Show()
                        TxtNyuryokuLock.Text = "入力ロック期間は表示されていません。"
                    Else
                        TxtNyuryokuLock.Hide()
                    End If

                    '初期表示/画面表示モード起動無し
                    If _lockMode = 0 Then
                        ' Lock mode 0 always uses FormLoad1 whatever _gmhjMode is. Otherwise
                        ' _gmhjMode 0 picks FormLoad2, 1 picks FormLoad3, and any other value
                        ' picks FormLoad4.
                        FormLoad1()
                        '末行が非表示の場合（空白行の削除）
                    ElseIf _gmhjMode = 0 Then
                        FormLoad2()
                        'タイトルで絞り込む
                    ElseIf _gmhjMode = 1 Then
                        FormLoad3()
                        '日付で絞り込む
                    Else
                        FormLoad4()
                    End If

                    If TblSkjmtList IsNot Nothing Then
                        TblSkjmtList.Focus()
                    End If

                    '文字サイズの変更
                    userXml = BRAUserXml.GetUserXml
                    ' The base size is 11.25 points, or 14.25 with the user's large-font option.
                    ' It is scaled by 96/DpiX so the text keeps its 96-DPI size on scaled
                    ' displays: at 120 DPI, 11.25 becomes 9.0 points. Every named style is also
                    ' reset to a regular face.
                    fontSize = 11.25
                    If userXml.UseLargeFont Then
                        fontSize = 14.25
                    End If
                    Using g As Graphics = Me.CreateGraphics()
                        For Each cf In TblSkjmtList.NamedCellStyles.Values
                            cf.Font = New Font(cf.Font.FontFamily, CSng(fontSize * 96 / g.DpiX), FontStyle.Regular)
                        Next
                    End Using

                    ' With a lock mode set and edit-mode index 0, the row menu also offers Enter,
                    ' giving four options of which only Create and Delete are enabled. Otherwise
                    ' the menu has the first three options. The options array and the enabled
                    ' array must keep the same order and length in both the menu and RowEdit.
                    If _lockMode <> 0 AndAlso CmbModeHenshu.SelectedIndex = 0 Then
                        ' if 帳簿参照時に入力ロック期間が存在する場合、行編集の入力項目は仕訳帳と同じにする

                        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, {Cylelix.BRA.Common.Common.BRACommonConst.RowEditOptions.Create,
                                                                                 Cylelix.BRA.Common.Common.BRACommonConst.RowEditOptions.Insert,
                                                                                 Cylelix.BRA.Common.Common.BRACommonConst.RowEditOptions.Delete,
                                                                                 Cylelix.BRA.Common.Common.BRACommonConst.RowEditOptions.Enter},
                                                                                 {True, False, True, False}, False)
                        RowEdit.RowEditEnabledList = {True, False, True, False}
                        RowEdit.RowEditOptionsList = {Cylelix.BRA.Common.Common.BRACommonConst.RowEditOptions.Create,
                                                      Cylelix.BRA.Common.Common.BRACommonConst.RowEditOptions.Insert,
                                                      Cylelix.BRA.Common.Common.BRACommonConst.RowEditOptions.Delete,
                                                      Cylelix.BRA.Common.Common.BRACommonConst.RowEditOptions.Enter}

                    Else
                        RowEdit.RowEditEnabledList = {True, False, True}
                        RowEdit.RowEditOptionsList = {Cylelix.BRA.Common.Common.BRACommonConst.RowEditOptions.Create,
                                                      Cylelix.BRA.Common.Common.BRACommonConst.RowEditOptions.Insert,
                                                      Cylelix.BRA.Common.Common.BRACommonConst.RowEditOptions.Delete}
                        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, {Cylelix.BRA.Common.Common.BRACommonConst.RowEditOptions.Create,
                                                                                 Cylelix.BRA.Common.Common.BRACommonConst.RowEditOptions.Insert,
                                                                                 Cylelix.BRA.Common.Common.BRACommonConst.RowEditOptions.Delete},
                                                                                 {True, False, True}, False)

                    End If


                    ' フォームをロック解除する。
                    Me.Enabled = True

                'メンバー変数への値設定
                _Pre_CmbHojoKamokuMode_Value = _hojokmkMode

                'SMSAPP-88 Add Start
                If BRASession.GetAttribute("NCJ.IF_FB01List") Is Nothing Then
                    ' The filter settings are created once per session, with all descriptions
                    ' selected and condition "1", and are reused on later loads.
                    fb01List = New FB01List()
                    fb01List.TkyoSelectAll = True
                    fb01List.TkyoSelectJken = 1.ToString
                    BRASession.SetAttribute("NCJ.IF_FB01List", fb01List)
                Else
                    fb01List = BRASession.GetAttribute("NCJ.IF_FB01List")
                End If
                ' The period and the selection flag are copied into the filter settings on every
                ' load, so they always match the range this load used.
                fb01List.KkStartYear = _stkkFrom.Year.ToString
                fb01List.KkStartMonth = _stkkFrom.Month.ToString
                fb01List.KkStartDay = _stkkFrom.Day.ToString
                fb01List.KkEndYear = _stkkTo.Year.ToString
                fb01List.KkEndMonth = _stkkTo.Month.ToString
                fb01List.KkEndDay = _stkkTo.Day.ToString
                fb01List.KsSwkSelect = _ksnFlg.ToString

                ' Runs when the flag is absent or False. Only a stored True skips moving the
                ' cursor.
                If BRASession.GetAttribute("NCJ.IF_FIRT_MINUS_FLG") Is Nothing OrElse _
                    CBool(BRASession.GetAttribute("NCJ.IF_FIRT_MINUS_FLG")) = False Then

                    ' When the filter settings are not at their initial values, the cursor moves
                    ' to the day cell of the first row whose tag has RowKbn 1, and editing starts
                    ' there.
                    If Not _nchjCmmn.checkFB01ListInitValue(_khnjhTbl, fb01List) Then
                        For Each dataRow In TblSkjmtList.Rows
                            If CType(dataRow.Tag, MultiRowTagInfoSwkRow).RowKbn = 1 Then
                                TblSkjmtList.CurrentCellPosition = New CellPosition(dataRow.Index, "TbcDenpdateDay")
                                TblSkjmtList.BeginEdit(True)
                                Exit For
                            End If
                        Next
                    End If
                End If
                'SMSAPP-88 Add End

                Catch ex As BRASystemException
                    ' Application exceptions go straight to the handler. Any other exception is
                    ' first written to the error log under ZZM499E.
                    BRAExceptionHandler.Execute(Me, ex)

                Catch ex As Exception
                    _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                    BRAExceptionHandler.Execute(Me, ex)

                Finally
                    '初期表示コントロール制御解除
                    closeLoadingScreen()

                    ' フォームをロック解除する。
                    Me.Enabled = True

                    ' マウスカーソルを通常に戻す。[5]
                    Me.ParentForm.Cursor = Cursors.Default

                    ' Focus returns to the grid even after a failed load.
                    TblSkjmtList.Focus()

                    ' The combobox handler clears this flag before a reload; it is set again only
                    ' here, once the load has ended.
                    _gamenLoaded = True

                    _isLoad = False

                    _logger.WriteInfoLog(methodName, "METHOD_END")
                End Try

        End Sub

        ''' <summary>
        ''' Runs on the first idle after a failed load: it clears the session, closes the form, then
        ''' detaches itself so it cannot run a second time.
        ''' </summary>
        Private Sub Application_Idle(ByVal sender As Object, ByVal e As System.EventArgs)
            deleteSession()
            Me.Close()
            RemoveHandler System.Windows.Forms.Application.Idle, AddressOf Application_Idle
        End Sub
#End Region

#Region "モード変更時の処理"

        ''' <summary>
        ''' 共通処理
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub FormLoadCommon()
            ' The text box is hidden because the constructor placed the combobox over its bounds.
            ' The list shows the code records of kind "011", displaying out_cd with in_cd as the
            ' value.
            TxtHojoKamokuMode.Visible = False
            Dim code As List(Of T006_cd) = _t006CodeRecordList.Where(Function(k As T006_cd) k.Code_kbn = "011"). _
                                                               ToList

            CmbHojoKamokuMode.DataSource = code
            CmbHojoKamokuMode.DisplayMember = "out_cd"
            CmbHojoKamokuMode.ValueMember = "in_cd"

            ' The box is disabled only when the title is a parent row whose Hj_kmk_umu_kbn is not
            ' 1. A sub-account title, or a parent that allows sub-accounts, keeps it enabled.
            If _titleKmk.Hj_kmk_cd = "   " Then
                If _titleKmk.Hj_kmk_umu_kbn <> 1 Then
                    CmbHojoKamokuMode.Enabled = False
                Else
                    CmbHojoKamokuMode.Enabled = True
                End If
            Else
                CmbHojoKamokuMode.Enabled = True
            End If

            ' Selects by position, so index 0 and 1 must correspond to _hojokmkMode 0 and 1 in the
            ' code list's order.
            CmbHojoKamokuMode.SelectedIndex = _hojokmkMode

            ' The base runs after the combobox is ready.
            MyBase.FormLoadCommon()

        End Sub

#End Region

#Region "補助科目モードコンボボックス選択イベント"

        ''' <summary>
        ''' Bound to both Validated and SelectionChangeCommitted, so one user change can raise it
        ''' twice. The comparison with _Pre_CmbHojoKamokuMode_Value lets only the first call
        ''' proceed.
        ''' </summary>
        Private Sub CmbHojoKamokuMode_SelectedValueChanged(sender As Object, e As EventArgs) Handles CmbHojoKamokuMode.Validated, CmbHojoKamokuMode.SelectionChangeCommitted
            ' Ignored during a load, because loading sets SelectedIndex itself.
            If _isLoad Then
                Exit Sub
            End If
            Dim methodName As String = MethodInfo.GetCurrentMethod().Name

            Try
                '静的変数とコンボボックスインデックスが同じなら何もしない
                '(割込み時、１つ前のページに戻らない為の処理)
                If _Pre_CmbHojoKamokuMode_Value = CmbHojoKamokuMode.SelectedIndex Then
                    Exit Sub
                End If

                '一時保存への回答(YES/NO)結果を判断する為の静的変数へ値設定
                _Pre_CmbHojoKamokuMode_Value = CmbHojoKamokuMode.SelectedIndex


                ' The mode is read back from the session. If it already equals the selection, the
                ' screen shows that mode and nothing reloads.
                _hojokmkMode = BRASession.GetAttribute("NCJ.IF_HojoKmkMode")
                If _hojokmkMode = CmbHojoKamokuMode.SelectedIndex Then
                    Exit Sub
                End If

                ' Cleared before HenkoKakunin so only errors from this confirmation count.
                ' _gamenLoaded stays False until the reload's Finally block sets it.
                _hasError = False
                _gamenLoaded = False
                ' 画面 初期処理を行う。

                HenkoKakunin()

                ' On cancel the box returns to the current mode and no session value has changed.
                If _hasCanceled Then
                    ' キャンセルボタン押下時はフラグを戻して処理を終了する。
                    _hasCanceled = False
                    Me.CmbHojoKamokuMode.SelectedIndex = _hojokmkMode
                    Exit Sub
                End If

                ' 入力内容エラーがある場合は、処理を終了する。
                If _hasError Then
                    'フォーカスが離れる時、FB01と同じ処理をする
                    Me.CmbHojoKamokuMode.SelectedIndex = _hojokmkMode
                    ' An input error also restores the box and leaves the screen as it is.
                    Exit Sub
                End If

                'セッション変数から情報取得
                _titleKmk = BRASession.GetAttribute("NCJ.IF_TitleKmk")
                ' The title is taken from the session rather than the field, as the last load
                ' stored it.
                _titleKmkList = BRASession.GetAttribute("NCJ.IF_TitleKmkList")
                Dim newTitleKmkList As New List(Of T002_knjkmk)

                Dim set_val As Integer = Me.CmbHojoKamokuMode.SelectedIndex

                ' Index 0 rebuilds the parent rows (three-space Hj_kmk_cd) of the title's Kmk_cd;
                ' any other index collects its sub-account rows. Both use the same four-key order
                ' as the first open.
                Select Case set_val
                    '補助科目なし
                    Case 0
                        '_titleKmkListを作る
                        newTitleKmkList = _knjkmkList.Where(Function(k As T002_knjkmk) _
                                                               k.Kmk_cd = _titleKmk.Kmk_cd AndAlso _
                                                               k.Hj_kmk_cd = "   ").
                                                              Select(Function(k As T002_knjkmk) k).
                                                              OrderBy(Function(t As T002_knjkmk) t.Kmk_main_cd).
                                                              ThenBy(Function(t As T002_knjkmk) t.Kmk_sub_cd).
                                                              ThenBy(Function(t As T002_knjkmk) t.Kmk_cd).
                                                              ThenBy(Function(t As T002_knjkmk) t.Hj_kmk_cd).ToList()

                    Case Else ' 補助科目あり
                        '_titleKmkListを作る
                        newTitleKmkList = _knjkmkList.Where(Function(k As T002_knjkmk) _
                                                               k.Kmk_cd = _titleKmk.Kmk_cd AndAlso _
                                                               k.Hj_kmk_cd <> "   ").
                                                              Select(Function(k As T002_knjkmk) k).
                                                              OrderBy(Function(t As T002_knjkmk) t.Kmk_main_cd).
                                                              ThenBy(Function(t As T002_knjkmk) t.Kmk_sub_cd).
                                                              ThenBy(Function(t As T002_knjkmk) t.Kmk_cd).
                                                              ThenBy(Function(t As T002_knjkmk) t.Hj_kmk_cd).ToList
                End Select
                ' 最初の科目を新しいTitleKmkとする
                BRASession.SetAttribute("NCJ.IF_TitleKmk", newTitleKmkList(0))
                ' If the filter found no rows, the newTitleKmkList(0) call just above throws. The
                ' Catch then logs it and Finally puts the box back to _hojokmkMode.
                BRASession.SetAttribute("NCJ.IF_TitleKmkList", newTitleKmkList)
                BRASession.SetAttribute("NCJ.IF_HojoKmkMode", CmbHojoKamokuMode.SelectedIndex)

                ' NCJ.IF_ShokiHyoji is already in the session, so this reload takes its second
                ' branch, looking up the new first row and filtering entries by the new mode.
                BG01Form_Load(Nothing, Nothing)

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)

            Finally

                'メンバー変数への値設定
                If _Pre_CmbHojoKamokuMode_Value <> _hojokmkMode Then
                    ' After a successful reload, _hojokmkMode already holds the new index read
                    ' back from the session, so nothing changes here. If the change failed, for
                    ' example from 0 to 1 with an exception before the reload, _hojokmkMode is
                    ' still 0: the recorded value and the box both return to 0.
                    _Pre_CmbHojoKamokuMode_Value = _hojokmkMode

                    '変更失敗時、メンバー変数の値によるコンボボックス値を再設定
                    Me.CmbHojoKamokuMode.SelectedIndex = _hojokmkMode
                End If

                ' No start entry is written here, only the end entry.
                _logger.WriteInfoLog(methodName, "METHOD_END")

            End Try
        End Sub



#End Region

#Region " 一覧ボタン押下時の処理 "

        ''' <summary>
        ''' Opens the account list dialog and reloads the screen with the accounts chosen there.
        ''' </summary>
        Protected Overrides Sub BtnKamokuIchiran_Click(ByVal sender As Object, ByVal e As System.EventArgs)

            If _isLoad Then
                Return
            End If

            Dim methodName As String = MethodInfo.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")

                ' Takes focus from the grid before the confirmation step runs.
                Me.BtnKamokuIchiran.Focus()

                ' 計上中の仕訳を一時保存
                _hasError = False
                ' On a No answer the screen is first rebuilt from the session before the list
                ' opens.
                If HenkoKakunin() = Windows.Forms.DialogResult.No Then
                    BG01Form_Load(Nothing, Nothing)
                End If

                If _hasCanceled Then
                    ' キャンセルボタン押下時はフラグを戻して処理を終了する。
                    _hasCanceled = False
                    Exit Sub
                End If

                ' 入力内容エラーがある場合は、処理を終了する。
                If _hasError Then
                    Exit Sub
                End If

                ' Tells the list dialog that it was opened from this screen.
                BRASession.SetAttribute("NCJ.IF_FG02SenimotoGamen", "BC01")

                BRASession.SetAttribute("NCJ.IF_ButtonKbnFlag", 1)

                'MSC2014R01-002-09 modifi start
                Dim newTitleKmkList As New List(Of T002_knjkmk)

                ' The candidates go into three groups in order: main-level rows of the title's
                ' main code, then sub-level rows of its sub code, then every row with the same
                ' Kmk_cd, sub-accounts included. For example, a cash title yields its main
                ' heading, its sub heading, and the cash account with its sub-accounts.
                newTitleKmkList = _knjkmkList.Where(Function(k As T002_knjkmk) _
                                               k.Kmk_main_cd = _titleKmk.Kmk_main_cd AndAlso _
                                               k.Kmk_sub_cd = "   " AndAlso _
                                               k.Kmk_cd = "   " AndAlso _
                                               k.Hj_kmk_cd = "   ").
                                              Select(Function(k As T002_knjkmk) k).
                                              OrderBy(Function(t As T002_knjkmk) t.Kmk_main_cd).
                                              ThenBy(Function(t As T002_knjkmk) t.Kmk_sub_cd).
                                              ThenBy(Function(t As T002_knjkmk) t.Kmk_cd).
                                              ThenBy(Function(t As T002_knjkmk) t.Hj_kmk_cd).ToList()

                newTitleKmkList.AddRange(_knjkmkList.Where(Function(k As T002_knjkmk) _
                                               k.Kmk_main_cd = _titleKmk.Kmk_main_cd AndAlso _
                                               k.Kmk_sub_cd = _titleKmk.Kmk_sub_cd AndAlso _
                                               k.Kmk_cd = "   " AndAlso _
                                               k.Hj_kmk_cd = "   ").
                                              Select(Function(k As T002_knjkmk) k).
                                              OrderBy(Function(t As T002_knjkmk) t.Kmk_main_cd).
                                              ThenBy(Function(t As T002_knjkmk) t.Kmk_sub_cd).
                                              ThenBy(Function(t As T002_knjkmk) t.Kmk_cd).
                                              ThenBy(Function(t As T002_knjkmk) t.Hj_kmk_cd).ToList())

                newTitleKmkList.AddRange(_knjkmkList.Where(Function(k As T002_knjkmk) _
                                               k.Kmk_cd = _titleKmk.Kmk_cd).
                                              Select(Function(k As T002_knjkmk) k).
                                              OrderBy(Function(t As T002_knjkmk) t.Kmk_main_cd).
                                              ThenBy(Function(t As T002_knjkmk) t.Kmk_sub_cd).
                                              ThenBy(Function(t As T002_knjkmk) t.Kmk_cd).
                                              ThenBy(Function(t As T002_knjkmk) t.Hj_kmk_cd).ToList())
                'MSC2014R01-002-09 modifi end
                BRASession.SetAttribute("NCJ.IF_ToFg02KmkList", newTitleKmkList)
                ' The dialog's start value is offset by one, so mode 0 is passed as 1 and mode 1
                ' as 2.
                BRASession.SetAttribute("NCJ.IF_HyojMdStartValue", _hojokmkMode + 1)

                'フォームを読み込む
                Using kmkSelectForm As New FG02Form
                    ' Shown modally and disposed on return; its result arrives only through the
                    ' session.
                    kmkSelectForm.ShowDialog()
                End Using

                Dim returnList As List(Of T002_knjkmk) = BRASession.GetAttribute("NCJ.IF_FG02SelectedKmkList")
                ' Nothing from the dialog means no choice was made, and the screen stays
                ' unchanged.
                If returnList Is Nothing Then
                    Exit Sub
                End If

                ' The mode follows the first returned row. A three-space Hj_kmk_cd counts as
                ' whitespace, giving mode 0; any real sub-account code gives mode 1. An empty list
                ' makes returnList(0) throw, which the Catch logs.
                If String.IsNullOrWhiteSpace(returnList(0).Hj_kmk_cd) Then
                    _hojokmkMode = 0
                    BRASession.SetAttribute("NCJ.IF_HojoKmkMode", _hojokmkMode)
                Else
                    _hojokmkMode = 1
                    BRASession.SetAttribute("NCJ.IF_HojoKmkMode", _hojokmkMode)
                End If

                ' The first returned row becomes the title, and the whole returned list becomes
                ' the title list.
                _titleKmk = returnList(0)
                BRASession.SetAttribute("NCJ.IF_TitleKmk", _titleKmk)

                _titleKmkList = returnList

                BRASession.SetAttribute("NCJ.IF_TitleKmkList", _titleKmkList)
                ' Stored as False rather than removed, so the reload takes the reload branch,
                ' which checks only whether the key is absent.
                BRASession.SetAttribute("NCJ.IF_ShokiHyoji", False)

                BG01Form_Load(Nothing, Nothing)

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)

            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Sub

#End Region

#Region " 印刷時の処理 "

        ''' <summary>
        ''' Fills the book name, the debit and credit column captions, the print labels and the
        ''' footer total captions from _bottonInfo. When _bottonInfo is Nothing it returns at once
        ''' and the designer's texts remain.
        ''' </summary>
        Private Sub FormInit()

            If _bottonInfo Is Nothing Then
                Return
            End If

            Select Case _bottonInfo
                Case "Btn22_1BC01"
                    ' フォームのタイトルを設定する。
                    Me.Text = "現金出納帳"
                    LblTitle.Text = "現金出納帳"
                    ' Header cell 12 always gets the same caption as _printKrktKngk, and cell 15
                    ' the same as _printKsktKngk, so the screen and the printout name the columns
                    ' alike.
                    TblSkjmtList.ColumnHeaders(0).Cells("ColumnHeaderCell12").Value = "収入金額"
                    TblSkjmtList.ColumnHeaders(0).Cells("ColumnHeaderCell15").Value = "支払金額"

                    _printTitle = "現金出納帳"
                    _printKrktKngk = "収入金額"
                    _printKsktKngk = "支払金額"

                    'MSC2013R01S003-11 modi start
                    TblSkjmtList.ColumnFooters(0).Cells("LbcTotalKrktMoneyName").Value = "収入金額合計"
                    TblSkjmtList.ColumnFooters(0).Cells("LbcTotalKsktMoneyName").Value = "支払金額合計"
                    'MSC2013R01S003-11 modi end

                Case "Btn22_2BC01"
                    ' フォームのタイトルを設定する。
                    Me.Text = "普通預金出納帳"
                    LblTitle.Text = "普通預金出納帳"
                    TblSkjmtList.ColumnHeaders(0).Cells("ColumnHeaderCell12").Value = "預入"
                    TblSkjmtList.ColumnHeaders(0).Cells("ColumnHeaderCell15").Value = "引出"

                    _printTitle = "普通預金出納帳"
                    _printKrktKngk = "預入"
                    _printKsktKngk = "引出"

                    'MSC2013R01S003-11 modi start
                    TblSkjmtList.ColumnFooters(0).Cells("LbcTotalKrktMoneyName").Value = "預入合計"
                    TblSkjmtList.ColumnFooters(0).Cells("LbcTotalKsktMoneyName").Value = "引出合計"
                    'MSC2013R01S003-11 modi end

                Case "Btn22_3BC01"
                    ' フォームのタイトルを設定する。
                    Me.Text = "当座預金出納帳"
                    LblTitle.Text = "当座預金出納帳"
                    TblSkjmtList.ColumnHeaders(0).Cells("ColumnHeaderCell12").Value = "預入"
                    TblSkjmtList.ColumnHeaders(0).Cells("ColumnHeaderCell15").Value = "引出"

                    _printTitle = "当座預金出納帳"
                    _printKrktKngk = "預入"
                    _printKsktKngk = "引出"

                    'MSC2013R01S003-11 modi start
                    TblSkjmtList.ColumnFooters(0).Cells("LbcTotalKrktMoneyName").Value = "預入合計"
                    TblSkjmtList.ColumnFooters(0).Cells("LbcTotalKsktMoneyName").Value = "引出合計"
                    'MSC2013R01S003-11 modi end

                Case "Btn22_4BC01"
                    ' フォームのタイトルを設定する。
                    Me.Text = "売掛帳"
                    LblTitle.Text = "売掛帳"
                    TblSkjmtList.ColumnHeaders(0).Cells("ColumnHeaderCell12").Value = "売上金額"
                    TblSkjmtList.ColumnHeaders(0).Cells("ColumnHeaderCell15").Value = "受入金額"

                    _printTitle = "売掛帳"
                    _printKrktKngk = "売上金額"
                    _printKsktKngk = "受入金額"

                    'MSC2013R01S003-11 modi start
                    TblSkjmtList.ColumnFooters(0).Cells("LbcTotalKrktMoneyName").Value = "売上金額合計"
                    TblSkjmtList.ColumnFooters(0).Cells("LbcTotalKsktMoneyName").Value = "受入金額合計"
                    'MSC2013R01S003-11 modi end

                Case Else
                    ' フォームのタイトルを設定する。
                    Me.Text = "買掛帳"
                    ' Reached for any key other than the four listed above, which all fall to the
                    ' payables ledger.
                    LblTitle.Text = "買掛帳"
                    TblSkjmtList.ColumnHeaders(0).Cells("ColumnHeaderCell12").Value = "支払金額"
                    TblSkjmtList.ColumnHeaders(0).Cells("ColumnHeaderCell15").Value = "仕入金額"

                    _printTitle = "買掛帳"
                    _printKrktKngk = "支払金額"
                    _printKsktKngk = "仕入金額"

                    'MSC2013R01S003-11 modi start
                    TblSkjmtList.ColumnFooters(0).Cells("LbcTotalKrktMoneyName").Value = "支払金額合計"
                    TblSkjmtList.ColumnFooters(0).Cells("LbcTotalKsktMoneyName").Value = "仕入金額合計"
                    'MSC2013R01S003-11 modi end
            End Select

        End Sub

#End Region

        ''' <summary>
        ''' Sets the print labels again from _bottonInfo before the base handler prints. Unlike
        ''' FormInit, a Nothing key falls to Case Else here, which gives the payables labels.
        ''' </summary>
        Protected Overrides Sub BG01Form_ClickBtnF1(ByVal sender As Object, ByVal e As System.EventArgs)


            Select Case _bottonInfo
                Case "Btn22_1BC01"
                    ' フォームのタイトルを設定する。

                    _printTitle = "現金出納帳"
                    _printKrktKngk = "収入金額"
                    _printKsktKngk = "支払金額"

                Case "Btn22_2BC01"
                    ' フォームのタイトルを設定する。
                    _printTitle = "普通預金出納帳"
                    _printKrktKngk = "預入"
                    _printKsktKngk = "引出"

                Case "Btn22_3BC01"
                    ' フォームのタイトルを設定する。
                    _printTitle = "当座預金出納帳"
                    _printKrktKngk = "預入"
                    _printKsktKngk = "引出"
                Case "Btn22_4BC01"
                    ' フォームのタイトルを設定する。
                    _printTitle = "売掛帳"
                    _printKrktKngk = "売上金額"
                    _printKsktKngk = "受入金額"

                Case Else
                    ' フォームのタイトルを設定する。
                    _printTitle = "買掛帳"
                    _printKrktKngk = "支払金額"
                    _printKsktKngk = "仕入金額"

            End Select

            ' The base is called last so that it sees the labels set above.
            MyBase.BG01Form_ClickBtnF1(sender, e)
        End Sub

        ''' <summary>
        ''' Adds nothing to the base load behaviour.
        ''' </summary>
        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
        End Sub

        ''' <summary>
        ''' The tax-code collection goes to the base form; BG01Form_Load later replaces
        ''' _available税区分CodeCollection with one built from the session tables.
        ''' </summary>
        Public Sub New(available税区分CodeCollection As SortedZeikubunCodeCollection)
            MyBase.New(available税区分CodeCollection)

            ' この呼び出しは、Windows フォーム デザイナで必要です。
            ' インスタンス生成時の位置・サイズは、インポートしたフォームの位置・サイズを設定
            InitializeComponent()
            ' The combobox takes the text box's place, one pixel higher and one pixel taller.
            ' FormLoadCommon then hides the text box so only the combobox shows.
            CmbHojoKamokuMode.SetBounds(TxtHojoKamokuMode.Left, TxtHojoKamokuMode.Top - 1, TxtHojoKamokuMode.Width, TxtHojoKamokuMode.Height + 1)

            ' InitializeComponent() 呼び出しの後で初期化を追加します。
            _gamenId = "BC01"
        End Sub

        ''' <summary>
        ''' When the list closes, the box shows the index in _Pre_CmbHojoKamokuMode_Value, which
        ''' only the selection handler and the load move. A highlighted item that the handler did
        ''' not accept is therefore not left on display.
        ''' </summary>
        Private Sub CmbHojoKamokuMode_DropDownClosed(sender As Object, e As EventArgs) Handles CmbHojoKamokuMode.DropDownClosed
            CmbHojoKamokuMode.SelectedIndex = _Pre_CmbHojoKamokuMode_Value
        End Sub
    End Class
End Namespace
